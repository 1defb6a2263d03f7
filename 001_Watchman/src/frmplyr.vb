Imports System.Management
Imports System.IO.Ports
Imports AForge.Video
Imports AForge.Video.DirectShow
Imports AForge.Video.FFMPEG
Imports AForge.Imaging.Filters
Imports AForge.Imaging
Imports System.ComponentModel
Imports System.Drawing.Imaging
Imports System.Drawing
Imports System.Runtime.InteropServices
Imports System.Net.WebRequestMethods

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmplyr
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds and lays out every child control through InitializeComponent, so no control field may
    ''' be used before this call returns.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components stays Nothing when the designer adds no non-visual components, as here,
            ' so the check keeps Dispose from failing. When disposing is False, only the base
            ' class runs.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form is disposed even if components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmplyr))
        Me.tab1 = New System.Windows.Forms.Label
        Me.tab2 = New System.Windows.Forms.Label
        Me.tab3 = New System.Windows.Forms.Label
        Me.tab4 = New System.Windows.Forms.Label
        Me.flist = New System.Windows.Forms.ListBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.pg = New System.Windows.Forms.ListBox
        Me.dbl = New System.Windows.Forms.ListBox
        Me.drf = New System.Windows.Forms.ComboBox
        Me.procn = New System.Windows.Forms.ListBox
        Me.yg = New System.Windows.Forms.ListBox
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'tab1
        '
        Me.tab1.BackColor = System.Drawing.Color.Black
        Me.tab1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tab1.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tab1.ForeColor = System.Drawing.Color.White
        Me.tab1.Location = New System.Drawing.Point(4, 2)
        Me.tab1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.tab1.Name = "tab1"
        Me.tab1.Size = New System.Drawing.Size(162, 28)
        Me.tab1.TabIndex = 0
        Me.tab1.Text = "CAM 1"
        Me.tab1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tab2
        '
        Me.tab2.BackColor = System.Drawing.Color.Black
        Me.tab2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tab2.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tab2.ForeColor = System.Drawing.Color.White
        Me.tab2.Location = New System.Drawing.Point(4, 240)
        Me.tab2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.tab2.Name = "tab2"
        Me.tab2.Size = New System.Drawing.Size(162, 28)
        Me.tab2.TabIndex = 1
        Me.tab2.Text = "CAM 2"
        Me.tab2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tab3
        '
        Me.tab3.BackColor = System.Drawing.Color.Black
        Me.tab3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tab3.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tab3.ForeColor = System.Drawing.Color.White
        Me.tab3.Location = New System.Drawing.Point(4, 268)
        Me.tab3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.tab3.Name = "tab3"
        Me.tab3.Size = New System.Drawing.Size(162, 28)
        Me.tab3.TabIndex = 2
        Me.tab3.Text = "CAM 3"
        Me.tab3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tab4
        '
        Me.tab4.BackColor = System.Drawing.Color.Black
        Me.tab4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tab4.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tab4.ForeColor = System.Drawing.Color.White
        Me.tab4.Location = New System.Drawing.Point(4, 296)
        Me.tab4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.tab4.Name = "tab4"
        Me.tab4.Size = New System.Drawing.Size(162, 28)
        Me.tab4.TabIndex = 3
        Me.tab4.Text = "CAM 4"
        Me.tab4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'flist
        '
        Me.flist.FormattingEnabled = True
        Me.flist.ItemHeight = 18
        Me.flist.Location = New System.Drawing.Point(3, 33)
        Me.flist.Name = "flist"
        Me.flist.Size = New System.Drawing.Size(163, 202)
        Me.flist.TabIndex = 4
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.pg)
        Me.GroupBox5.Controls.Add(Me.dbl)
        Me.GroupBox5.Controls.Add(Me.drf)
        Me.GroupBox5.Controls.Add(Me.procn)
        Me.GroupBox5.Controls.Add(Me.yg)
        Me.GroupBox5.Location = New System.Drawing.Point(66, 155)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox5.Size = New System.Drawing.Size(36, 17)
        Me.GroupBox5.TabIndex = 88
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "GroupBox5"
        Me.GroupBox5.Visible = False
        '
        'pg
        '
        Me.pg.FormattingEnabled = True
        Me.pg.ItemHeight = 18
        Me.pg.Location = New System.Drawing.Point(347, 123)
        Me.pg.Margin = New System.Windows.Forms.Padding(4)
        Me.pg.Name = "pg"
        Me.pg.Size = New System.Drawing.Size(259, 148)
        Me.pg.TabIndex = 84
        '
        'dbl
        '
        Me.dbl.FormattingEnabled = True
        Me.dbl.ItemHeight = 18
        Me.dbl.Items.AddRange(New Object() {"\windrvmi\8300\A86251\M87139\A70128", "\windrvmi\8300\A86251\M87139\B70128", "\windrvmi\8300\A86251\M87139\C70128", "\windrvmi\8300\A86251\N87139\A70128", "\windrvmi\8300\A86251\N87139\B70128", "\windrvmi\8300\A86251\N87139\C70128", "\windrvmi\8300\B86251\M87139\A70128", "\windrvmi\8300\B86251\M87139\B70128", "\windrvmi\8300\B86251\M87139\C70128", "\windrvmi\8300\B86251\N87139\A70128", "\windrvmi\8300\B86251\N87139\B70128", "\windrvmi\8300\B86251\N87139\C70128", "\windrvmi\8300\C86251\M87139\A70128", "\windrvmi\8300\C86251\M87139\B70128", "\windrvmi\8300\C86251\M87139\C70128", "\windrvmi\8300\C86251\N87139\A70128", "\windrvmi\8300\C86251\N87139\B70128", "\windrvmi\8300\C86251\N87139\C70128", "\winsys.mis", "\winreg.mis", "3258", "3825", "Select * From Win32_Processor", "ProcessorID", "select * from Win32_DiskDrive", "SerialNumber", "Registration Fail.", "http://vendor.example/vtplink.php", "/provfy.aspx"})
        Me.dbl.Location = New System.Drawing.Point(11, 19)
        Me.dbl.Margin = New System.Windows.Forms.Padding(4)
        Me.dbl.Name = "dbl"
        Me.dbl.Size = New System.Drawing.Size(445, 76)
        Me.dbl.TabIndex = 5
        Me.dbl.TabStop = False
        '
        'drf
        '
        Me.drf.FormattingEnabled = True
        Me.drf.Location = New System.Drawing.Point(11, 123)
        Me.drf.Margin = New System.Windows.Forms.Padding(4)
        Me.drf.Name = "drf"
        Me.drf.Size = New System.Drawing.Size(160, 26)
        Me.drf.TabIndex = 83
        '
        'procn
        '
        Me.procn.FormattingEnabled = True
        Me.procn.ItemHeight = 18
        Me.procn.Items.AddRange(New Object() {"HexWorks", "OWL_Window", "NMSCMW", "OllyDbg", "AQtime", "MASM32", "WinDbg", "dump", "ETViewer", "symget", "Global Flags", "Simple debugger", "Omnuscient debugger", "dump flash decompiler", "VBReFormer", "Softice"})
        Me.procn.Location = New System.Drawing.Point(465, 19)
        Me.procn.Margin = New System.Windows.Forms.Padding(4)
        Me.procn.Name = "procn"
        Me.procn.Size = New System.Drawing.Size(141, 76)
        Me.procn.TabIndex = 81
        Me.procn.TabStop = False
        Me.procn.Visible = False
        '
        'yg
        '
        Me.yg.FormattingEnabled = True
        Me.yg.ItemHeight = 18
        Me.yg.Location = New System.Drawing.Point(180, 123)
        Me.yg.Margin = New System.Windows.Forms.Padding(4)
        Me.yg.Name = "yg"
        Me.yg.Size = New System.Drawing.Size(159, 148)
        Me.yg.TabIndex = 82
        '
        'frmplyr
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(168, 326)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.flist)
        Me.Controls.Add(Me.tab4)
        Me.Controls.Add(Me.tab3)
        Me.Controls.Add(Me.tab2)
        Me.Controls.Add(Me.tab1)
        Me.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "frmplyr"
        Me.Text = "Watchman Player"
        Me.GroupBox5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    ''' <summary>
    ''' The four labels act as camera tabs down the left edge: tab1 sits at y 2, flist fills y 33 to
    ''' 235, then tab2, tab3 and tab4 sit at 240, 268 and 296, 28 pixels apart.
    ''' </summary>
    Friend WithEvents tab1 As System.Windows.Forms.Label
    Friend WithEvents tab2 As System.Windows.Forms.Label
    Friend WithEvents tab3 As System.Windows.Forms.Label
    Friend WithEvents tab4 As System.Windows.Forms.Label
    Friend WithEvents flist As System.Windows.Forms.ListBox
    ''' <summary>
    ''' Hidden and only 36 by 17 pixels, so the five lists inside it hold data at run time but are
    ''' never seen.
    ''' </summary>
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents pg As System.Windows.Forms.ListBox
    Friend WithEvents dbl As System.Windows.Forms.ListBox
    Friend WithEvents drf As System.Windows.Forms.ComboBox
    Friend WithEvents procn As System.Windows.Forms.ListBox
    Friend WithEvents yg As System.Windows.Forms.ListBox
    Private wmi As wmireg
    ''' <summary>
    ''' Starts True for each new form instance.
    ''' </summary>
    Private dmv As Boolean = True
    Dim crk As String
    Dim recordingpath As String
    Dim filepath As String

    ''' <summary>
    ''' Runs after this form is disposed, so it touches only frmwebcam and never this form's
    ''' controls. It puts b7's image back into bb7.
    ''' </summary>
    Private Sub frmplyr_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Assigns the same Image reference rather than a copy, so both picture boxes then share
        ' one bitmap.
        frmwebcam.bb7.Image = frmwebcam.b7.Image
        ' Starts the compressor only if the user ticked t3c16. Any failure to start it is
        ' swallowed, so closing the player never throws.
        If frmwebcam.t3c16.Checked = True Then
            Try
                ' The path is built from the application folder, not the current working
                ' directory.
                Process.Start(Application.StartupPath + IO.Path.DirectorySeparatorChar + "VideoCompressor.exe")
            Catch ex As Exception

            End Try
        End If
    End Sub
End Class
