<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class videoplayer
    Inherits System.Windows.Forms.Form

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(videoplayer))
        Me.Label7 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.t2 = New System.Windows.Forms.DateTimePicker
        Me.t1 = New System.Windows.Forms.ComboBox
        Me.t3 = New System.Windows.Forms.ListBox
        Me.t4 = New System.Windows.Forms.ListBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(4, 37)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(98, 14)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Select Camera"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox1.Location = New System.Drawing.Point(282, -6)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(226, 85)
        Me.PictureBox1.TabIndex = 29
        Me.PictureBox1.TabStop = False
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.Label36.Location = New System.Drawing.Point(4, 9)
        Me.Label36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(99, 18)
        Me.Label36.TabIndex = 31
        Me.Label36.Text = "Video Player"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Location = New System.Drawing.Point(115, 38)
        Me.Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(79, 14)
        Me.Label40.TabIndex = 33
        Me.Label40.Text = "Select Date"
        '
        't2
        '
        Me.t2.CustomFormat = "hh:mm"
        Me.t2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.t2.Location = New System.Drawing.Point(119, 57)
        Me.t2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.t2.Name = "t2"
        Me.t2.Size = New System.Drawing.Size(123, 22)
        Me.t2.TabIndex = 32
        '
        't1
        '
        Me.t1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.t1.FormattingEnabled = True
        Me.t1.Items.AddRange(New Object() {"Camera 1", "Camera 2", "Camera 3", "Camera 4"})
        Me.t1.Location = New System.Drawing.Point(7, 57)
        Me.t1.Name = "t1"
        Me.t1.Size = New System.Drawing.Size(96, 22)
        Me.t1.TabIndex = 34
        '
        't3
        '
        Me.t3.BackColor = System.Drawing.Color.Black
        Me.t3.ForeColor = System.Drawing.Color.White
        Me.t3.FormattingEnabled = True
        Me.t3.ItemHeight = 14
        Me.t3.Location = New System.Drawing.Point(3, 85)
        Me.t3.Name = "t3"
        Me.t3.Size = New System.Drawing.Size(502, 186)
        Me.t3.TabIndex = 35
        '
        't4
        '
        Me.t4.BackColor = System.Drawing.Color.Black
        Me.t4.ForeColor = System.Drawing.Color.White
        Me.t4.FormattingEnabled = True
        Me.t4.ItemHeight = 14
        Me.t4.Location = New System.Drawing.Point(511, 85)
        Me.t4.Name = "t4"
        Me.t4.Size = New System.Drawing.Size(234, 186)
        Me.t4.TabIndex = 36
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Black
        Me.Label1.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(524, 288)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(508, 271)
        Me.Label1.TabIndex = 37
        Me.Label1.Text = "Please wait loading media files"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label1.Visible = False
        '
        'Timer1
        '
        '
        'videoplayer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(902, 410)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.t4)
        Me.Controls.Add(Me.t3)
        Me.Controls.Add(Me.t1)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.t2)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label7)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.Name = "videoplayer"
        Me.Text = "Video Player"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents t2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents t1 As System.Windows.Forms.ComboBox
    Friend WithEvents t3 As System.Windows.Forms.ListBox
    Friend WithEvents t4 As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
