<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmaudplyr
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tab1 = New System.Windows.Forms.Label
        Me.flist = New System.Windows.Forms.ListBox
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
        Me.tab1.Text = "AUDIO"
        Me.tab1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'flist
        '
        Me.flist.FormattingEnabled = True
        Me.flist.ItemHeight = 18
        Me.flist.Location = New System.Drawing.Point(3, 33)
        Me.flist.Name = "flist"
        Me.flist.Size = New System.Drawing.Size(163, 202)
        Me.flist.TabIndex = 1
        '
        'frmaudplyr
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(168, 240)
        Me.Controls.Add(Me.flist)
        Me.Controls.Add(Me.tab1)
        Me.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "frmaudplyr"
        Me.Text = "Watchman Audio Player"
        Me.ResumeLayout(False)

    End Sub
End Class
