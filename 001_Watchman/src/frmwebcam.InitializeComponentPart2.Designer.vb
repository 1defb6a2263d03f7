Partial Class frmwebcam
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmwebcam))
        lbcam2.ForeColor = System.Drawing.Color.Red
        Me.lbcam2.Location = New System.Drawing.Point(751, 403)
        Me.lbcam2.Name = "lbcam2"
        Me.lbcam2.Size = New System.Drawing.Size(53, 19)
        Me.lbcam2.TabIndex = 100
        Me.lbcam2.Text = "CAM 2"
        Me.lbcam2.Visible = False
        '
        'lbcam1
        '
        Me.lbcam1.AutoSize = True
        Me.lbcam1.BackColor = System.Drawing.Color.Black
        Me.lbcam1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbcam1.ForeColor = System.Drawing.Color.Red
        Me.lbcam1.Location = New System.Drawing.Point(751, 430)
        Me.lbcam1.Name = "lbcam1"
        Me.lbcam1.Size = New System.Drawing.Size(53, 19)
        Me.lbcam1.TabIndex = 99
        Me.lbcam1.Text = "CAM 1"
        Me.lbcam1.Visible = False
        '
        'chlist1
        '
        Me.chlist1.FormattingEnabled = True
        Me.chlist1.Location = New System.Drawing.Point(763, 36)
        Me.chlist1.Name = "chlist1"
        Me.chlist1.Size = New System.Drawing.Size(262, 154)
        Me.chlist1.TabIndex = 105
        Me.chlist1.Visible = False
        '
        'chlist
        '
        Me.chlist.FormattingEnabled = True
        Me.chlist.Location = New System.Drawing.Point(335, 91)
        Me.chlist.Name = "chlist"
        Me.chlist.Size = New System.Drawing.Size(168, 94)
        Me.chlist.TabIndex = 102
        Me.chlist.Visible = False
        '
        'ComboBox4
        '
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Location = New System.Drawing.Point(12, 205)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox4.TabIndex = 102
        Me.ComboBox4.Visible = False
        '
        'sourcelist
        '
        Me.sourcelist.FormattingEnabled = True
        Me.sourcelist.Location = New System.Drawing.Point(12, 93)
        Me.sourcelist.Name = "sourcelist"
        Me.sourcelist.Size = New System.Drawing.Size(317, 95)
        Me.sourcelist.TabIndex = 33
        Me.sourcelist.Visible = False
        '
        'b9
        '
        Me.b9.Image = CType(resources.GetObject("b9.Image"), System.Drawing.Image)
        Me.b9.Location = New System.Drawing.Point(771, 177)
        Me.b9.Name = "b9"
        Me.b9.Size = New System.Drawing.Size(29, 32)
        Me.b9.TabIndex = 97
        Me.b9.TabStop = False
        Me.b9.UseVisualStyleBackColor = True
        Me.b9.Visible = False
        '
        'b9a
        '
        Me.b9a.Image = CType(resources.GetObject("b9a.Image"), System.Drawing.Image)
        Me.b9a.Location = New System.Drawing.Point(773, 215)
        Me.b9a.Name = "b9a"
        Me.b9a.Size = New System.Drawing.Size(31, 31)
        Me.b9a.TabIndex = 98
        Me.b9a.TabStop = False
        Me.b9a.UseVisualStyleBackColor = True
        Me.b9a.Visible = False
        '
        'b8
        '
        Me.b8.Image = CType(resources.GetObject("b8.Image"), System.Drawing.Image)
        Me.b8.Location = New System.Drawing.Point(734, 177)
        Me.b8.Name = "b8"
        Me.b8.Size = New System.Drawing.Size(29, 32)
        Me.b8.TabIndex = 95
        Me.b8.TabStop = False
        Me.b8.UseVisualStyleBackColor = True
        Me.b8.Visible = False
        '
        'b8a
        '
        Me.b8a.Image = CType(resources.GetObject("b8a.Image"), System.Drawing.Image)
        Me.b8a.Location = New System.Drawing.Point(736, 215)
        Me.b8a.Name = "b8a"
        Me.b8a.Size = New System.Drawing.Size(31, 31)
        Me.b8a.TabIndex = 96
        Me.b8a.TabStop = False
        Me.b8a.UseVisualStyleBackColor = True
        Me.b8a.Visible = False
        '
        'AxSlider2
        '
        Me.AxSlider2.FormattingEnabled = True
        Me.AxSlider2.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50"})
        Me.AxSlider2.Location = New System.Drawing.Point(728, 342)
        Me.AxSlider2.Name = "AxSlider2"
        Me.AxSlider2.Size = New System.Drawing.Size(121, 21)
        Me.AxSlider2.TabIndex = 94
        Me.AxSlider2.Text = "12"
        Me.AxSlider2.Visible = False
        '
        'AxSlider1
        '
        Me.AxSlider1.FormattingEnabled = True
        Me.AxSlider1.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50"})
        Me.AxSlider1.Location = New System.Drawing.Point(723, 312)
        Me.AxSlider1.Name = "AxSlider1"
        Me.AxSlider1.Size = New System.Drawing.Size(121, 21)
        Me.AxSlider1.TabIndex = 93
        Me.AxSlider1.Text = "1"
        Me.AxSlider1.Visible = False
        '
        'lbdemo4
        '
        Me.lbdemo4.AutoSize = True
        Me.lbdemo4.BackColor = System.Drawing.Color.Black
        Me.lbdemo4.Font = New System.Drawing.Font("Calibri", 72.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbdemo4.ForeColor = System.Drawing.Color.Red
        Me.lbdemo4.Location = New System.Drawing.Point(402, 205)
        Me.lbdemo4.Name = "lbdemo4"
        Me.lbdemo4.Size = New System.Drawing.Size(307, 117)
        Me.lbdemo4.TabIndex = 91
        Me.lbdemo4.Text = "DEMO"
        Me.lbdemo4.Visible = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Black
        Me.Panel4.ErrorImage = CType(resources.GetObject("Panel4.ErrorImage"), System.Drawing.Image)
        Me.Panel4.Image = CType(resources.GetObject("Panel4.Image"), System.Drawing.Image)
        Me.Panel4.Location = New System.Drawing.Point(370, 267)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(352, 257)
        Me.Panel4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Panel4.TabIndex = 83
        Me.Panel4.TabStop = False
        '
        'lbdemo1
        '
        Me.lbdemo1.AutoSize = True
        Me.lbdemo1.BackColor = System.Drawing.Color.Black
        Me.lbdemo1.Font = New System.Drawing.Font("Calibri", 72.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbdemo1.ForeColor = System.Drawing.Color.Red
        Me.lbdemo1.Location = New System.Drawing.Point(303, -10)
        Me.lbdemo1.Name = "lbdemo1"
        Me.lbdemo1.Size = New System.Drawing.Size(307, 117)
        Me.lbdemo1.TabIndex = 92
        Me.lbdemo1.Text = "DEMO"
        Me.lbdemo1.Visible = False
        '
        'lbdemo3
        '
        Me.lbdemo3.AutoSize = True
        Me.lbdemo3.BackColor = System.Drawing.Color.Black
        Me.lbdemo3.Font = New System.Drawing.Font("Calibri", 72.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbdemo3.ForeColor = System.Drawing.Color.Red
        Me.lbdemo3.Location = New System.Drawing.Point(206, 144)
        Me.lbdemo3.Name = "lbdemo3"
        Me.lbdemo3.Size = New System.Drawing.Size(307, 117)
        Me.lbdemo3.TabIndex = 90
        Me.lbdemo3.Text = "DEMO"
        Me.lbdemo3.Visible = False
        '
        'lbdemo2
        '
        Me.lbdemo2.AutoSize = True
        Me.lbdemo2.BackColor = System.Drawing.Color.Black
        Me.lbdemo2.Font = New System.Drawing.Font("Calibri", 72.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbdemo2.ForeColor = System.Drawing.Color.Red
        Me.lbdemo2.Location = New System.Drawing.Point(370, 87)
        Me.lbdemo2.Name = "lbdemo2"
        Me.lbdemo2.Size = New System.Drawing.Size(307, 117)
        Me.lbdemo2.TabIndex = 89
        Me.lbdemo2.Text = "DEMO"
        Me.lbdemo2.Visible = False
        '
        'lbrec2
        '
        Me.lbrec2.AutoSize = True
        Me.lbrec2.BackColor = System.Drawing.Color.Black
        Me.lbrec2.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbrec2.ForeColor = System.Drawing.Color.Red
        Me.lbrec2.Location = New System.Drawing.Point(345, 97)
        Me.lbrec2.Name = "lbrec2"
        Me.lbrec2.Size = New System.Drawing.Size(34, 19)
        Me.lbrec2.TabIndex = 88
        Me.lbrec2.Text = "REC"
        Me.lbrec2.Visible = False
        '
        'lbrec4
        '
        Me.lbrec4.AutoSize = True
        Me.lbrec4.BackColor = System.Drawing.Color.Black
        Me.lbrec4.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbrec4.ForeColor = System.Drawing.Color.Red
        Me.lbrec4.Location = New System.Drawing.Point(345, 205)
        Me.lbrec4.Name = "lbrec4"
        Me.lbrec4.Size = New System.Drawing.Size(34, 19)
        Me.lbrec4.TabIndex = 87
        Me.lbrec4.Text = "REC"
        Me.lbrec4.Visible = False
        '
        'lbrec3
        '
        Me.lbrec3.AutoSize = True
        Me.lbrec3.BackColor = System.Drawing.Color.Black
        Me.lbrec3.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbrec3.ForeColor = System.Drawing.Color.Red
        Me.lbrec3.Location = New System.Drawing.Point(345, 169)
        Me.lbrec3.Name = "lbrec3"
        Me.lbrec3.Size = New System.Drawing.Size(34, 19)
        Me.lbrec3.TabIndex = 86
        Me.lbrec3.Text = "REC"
        Me.lbrec3.Visible = False
        '
        'lbrec1
        '
        Me.lbrec1.AutoSize = True
        Me.lbrec1.BackColor = System.Drawing.Color.Black
        Me.lbrec1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbrec1.ForeColor = System.Drawing.Color.Red
        Me.lbrec1.Location = New System.Drawing.Point(345, 133)
        Me.lbrec1.Name = "lbrec1"
        Me.lbrec1.Size = New System.Drawing.Size(34, 19)
        Me.lbrec1.TabIndex = 85
        Me.lbrec1.Text = "REC"
        Me.lbrec1.Visible = False
        '
        'b7
        '
        Me.b7.Image = CType(resources.GetObject("b7.Image"), System.Drawing.Image)
        Me.b7.Location = New System.Drawing.Point(732, 49)
        Me.b7.Name = "b7"
        Me.b7.Size = New System.Drawing.Size(29, 32)
        Me.b7.TabIndex = 79
        Me.b7.TabStop = False
        Me.b7.UseVisualStyleBackColor = True
        Me.b7.Visible = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Black
        Me.Panel3.Image = CType(resources.GetObject("Panel3.Image"), System.Drawing.Image)
        Me.Panel3.Location = New System.Drawing.Point(12, 269)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(352, 257)
        Me.Panel3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Panel3.TabIndex = 82
        Me.Panel3.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Black
        Me.Panel2.Image = CType(resources.GetObject("Panel2.Image"), System.Drawing.Image)
        Me.Panel2.Location = New System.Drawing.Point(365, 6)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(352, 257)
        Me.Panel2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Panel2.TabIndex = 81
        Me.Panel2.TabStop = False
        '
        'l1
        '
        Me.l1.AutoSize = True
        Me.l1.BackColor = System.Drawing.Color.Transparent
        Me.l1.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l1.ForeColor = System.Drawing.Color.Red
        Me.l1.Location = New System.Drawing.Point(22, 3)
        Me.l1.Name = "l1"
        Me.l1.Size = New System.Drawing.Size(146, 18)
        Me.l1.TabIndex = 0
        Me.l1.Text = "Camera Driver Conflict"
        Me.l1.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Black
        Me.Panel1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Panel1.Image = CType(resources.GetObject("Panel1.Image"), System.Drawing.Image)
        Me.Panel1.Location = New System.Drawing.Point(12, 6)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(352, 257)
        Me.Panel1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Panel1.TabIndex = 2
        Me.Panel1.TabStop = False
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.ListView1.Location = New System.Drawing.Point(728, 133)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(232, 34)
        Me.ListView1.TabIndex = 79
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.ListView1.Visible = False
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Protocol"
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Port"
        Me.ColumnHeader2.Width = 56
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Description"
        Me.ColumnHeader3.Width = 96
        '
        'b7a
        '
        Me.b7a.Image = CType(resources.GetObject("b7a.Image"), System.Drawing.Image)
        Me.b7a.Location = New System.Drawing.Point(734, 87)
        Me.b7a.Name = "b7a"
        Me.b7a.Size = New System.Drawing.Size(31, 31)
        Me.b7a.TabIndex = 80
        Me.b7a.TabStop = False
        Me.b7a.UseVisualStyleBackColor = True
        Me.b7a.Visible = False
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Black
        Me.Panel6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.lbcam4a)
        Me.Panel6.Controls.Add(Me.lbcam3a)
        Me.Panel6.Controls.Add(Me.lbcam2a)
        Me.Panel6.Controls.Add(Me.lbcam1a)
        Me.Panel6.Controls.Add(Me.lb1demo1)
        Me.Panel6.Controls.Add(Me.lb1demo3)
        Me.Panel6.Controls.Add(Me.lb1demo2)
        Me.Panel6.Controls.Add(Me.lb1rec1)
        Me.Panel6.Controls.Add(Me.lb1rec3)
        Me.Panel6.Controls.Add(Me.lb1rec2)
        Me.Panel6.Controls.Add(Me.v1)
        Me.Panel6.Controls.Add(Me.v2)
        Me.Panel6.Controls.Add(Me.v3)
        Me.Panel6.Controls.Add(Me.v4)
        Me.Panel6.Controls.Add(Me.v5)
        Me.Panel6.Controls.Add(Me.r1)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel6.Location = New System.Drawing.Point(1025, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(243, 526)
        Me.Panel6.TabIndex = 43
        '
        'lbcam4a
        '
        Me.lbcam4a.AutoSize = True
        Me.lbcam4a.BackColor = System.Drawing.Color.Black
        Me.lbcam4a.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbcam4a.ForeColor = System.Drawing.Color.Red
        Me.lbcam4a.Location = New System.Drawing.Point(98, 384)
        Me.lbcam4a.Name = "lbcam4a"
        Me.lbcam4a.Size = New System.Drawing.Size(53, 19)
        Me.lbcam4a.TabIndex = 106
        Me.lbcam4a.Text = "CAM 4"
        Me.lbcam4a.Visible = False
        '
        'lbcam3a
        '
        Me.lbcam3a.AutoSize = True
        Me.lbcam3a.BackColor = System.Drawing.Color.Black
        Me.lbcam3a.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbcam3a.ForeColor = System.Drawing.Color.Red
        Me.lbcam3a.Location = New System.Drawing.Point(98, 358)
        Me.lbcam3a.Name = "lbcam3a"
        Me.lbcam3a.Size = New System.Drawing.Size(53, 19)
        Me.lbcam3a.TabIndex = 105
        Me.lbcam3a.Text = "CAM 3"
        Me.lbcam3a.Visible = False
        '
        'lbcam2a
        '
        Me.lbcam2a.AutoSize = True
        Me.lbcam2a.BackColor = System.Drawing.Color.Black
        Me.lbcam2a.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbcam2a.ForeColor = System.Drawing.Color.Red
        Me.lbcam2a.Location = New System.Drawing.Point(12, 357)
        Me.lbcam2a.Name = "lbcam2a"
        Me.lbcam2a.Size = New System.Drawing.Size(53, 19)
        Me.lbcam2a.TabIndex = 104
        Me.lbcam2a.Text = "CAM 2"
        Me.lbcam2a.Visible = False
        '
        'lbcam1a
        '
        Me.lbcam1a.AutoSize = True
        Me.lbcam1a.BackColor = System.Drawing.Color.Black
        Me.lbcam1a.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbcam1a.ForeColor = System.Drawing.Color.Red
        Me.lbcam1a.Location = New System.Drawing.Point(12, 384)
        Me.lbcam1a.Name = "lbcam1a"
        Me.lbcam1a.Size = New System.Drawing.Size(53, 19)
        Me.lbcam1a.TabIndex = 103
        Me.lbcam1a.Text = "CAM 1"
        Me.lbcam1a.Visible = False
        '
        'lb1demo1
        '
        Me.lb1demo1.AutoSize = True
        Me.lb1demo1.BackColor = System.Drawing.Color.Black
        Me.lb1demo1.Font = New System.Drawing.Font("Calibri", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb1demo1.ForeColor = System.Drawing.Color.Red
        Me.lb1demo1.Location = New System.Drawing.Point(89, 191)
        Me.lb1demo1.Name = "lb1demo1"
        Me.lb1demo1.Size = New System.Drawing.Size(103, 39)
        Me.lb1demo1.TabIndex = 100
        Me.lb1demo1.Text = "DEMO"
        Me.lb1demo1.Visible = False
        '
        'lb1demo3
        '
        Me.lb1demo3.AutoSize = True
        Me.lb1demo3.BackColor = System.Drawing.Color.Black
        Me.lb1demo3.Font = New System.Drawing.Font("Calibri", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb1demo3.ForeColor = System.Drawing.Color.Red
        Me.lb1demo3.Location = New System.Drawing.Point(89, 266)
        Me.lb1demo3.Name = "lb1demo3"
        Me.lb1demo3.Size = New System.Drawing.Size(103, 39)
        Me.lb1demo3.TabIndex = 98
        Me.lb1demo3.Text = "DEMO"
        Me.lb1demo3.Visible = False
        '
        'lb1demo2
        '
        Me.lb1demo2.AutoSize = True
        Me.lb1demo2.BackColor = System.Drawing.Color.Black
        Me.lb1demo2.Font = New System.Drawing.Font("Calibri", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb1demo2.ForeColor = System.Drawing.Color.Red
        Me.lb1demo2.Location = New System.Drawing.Point(89, 230)
        Me.lb1demo2.Name = "lb1demo2"
        Me.lb1demo2.Size = New System.Drawing.Size(103, 39)
        Me.lb1demo2.TabIndex = 97
        Me.lb1demo2.Text = "DEMO"
        Me.lb1demo2.Visible = False
        '
        'lb1rec1
        '
        Me.lb1rec1.AutoSize = True
        Me.lb1rec1.BackColor = System.Drawing.Color.Black
        Me.lb1rec1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb1rec1.ForeColor = System.Drawing.Color.Red
        Me.lb1rec1.Location = New System.Drawing.Point(49, 194)
        Me.lb1rec1.Name = "lb1rec1"
        Me.lb1rec1.Size = New System.Drawing.Size(34, 19)
        Me.lb1rec1.TabIndex = 96
        Me.lb1rec1.Text = "REC"
        Me.lb1rec1.Visible = False
        '
        'lb1rec3
        '
        Me.lb1rec3.AutoSize = True
        Me.lb1rec3.BackColor = System.Drawing.Color.Black
        Me.lb1rec3.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb1rec3.ForeColor = System.Drawing.Color.Red
        Me.lb1rec3.Location = New System.Drawing.Point(49, 266)
        Me.lb1rec3.Name = "lb1rec3"
        Me.lb1rec3.Size = New System.Drawing.Size(34, 19)
        Me.lb1rec3.TabIndex = 94
        Me.lb1rec3.Text = "REC"
        Me.lb1rec3.Visible = False
        '
        'lb1rec2
        '
        Me.lb1rec2.AutoSize = True
        Me.lb1rec2.BackColor = System.Drawing.Color.Black
        Me.lb1rec2.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb1rec2.ForeColor = System.Drawing.Color.Red
        Me.lb1rec2.Location = New System.Drawing.Point(49, 230)
        Me.lb1rec2.Name = "lb1rec2"
        Me.lb1rec2.Size = New System.Drawing.Size(34, 19)
        Me.lb1rec2.TabIndex = 93
        Me.lb1rec2.Text = "REC"
        Me.lb1rec2.Visible = False
        '
        'v1
        '
        Me.v1.BackColor = System.Drawing.Color.Red
        Me.v1.Location = New System.Drawing.Point(81, 456)
        Me.v1.Name = "v1"
        Me.v1.Size = New System.Drawing.Size(14, 14)
        Me.v1.TabIndex = 67
        Me.v1.Text = ".."
        Me.v1.UseVisualStyleBackColor = False
        Me.v1.Visible = False
        '
        'v2
        '
        Me.v2.BackColor = System.Drawing.SystemColors.Control
        Me.v2.Location = New System.Drawing.Point(95, 456)
        Me.v2.Name = "v2"
        Me.v2.Size = New System.Drawing.Size(14, 14)
        Me.v2.TabIndex = 68
        Me.v2.Text = ".."
        Me.v2.UseVisualStyleBackColor = False
        Me.v2.Visible = False
        '
        'v3
        '
        Me.v3.Location = New System.Drawing.Point(109, 456)
        Me.v3.Name = "v3"
        Me.v3.Size = New System.Drawing.Size(14, 14)
        Me.v3.TabIndex = 69
        Me.v3.Text = ".."
        Me.v3.UseVisualStyleBackColor = True
        Me.v3.Visible = False
        '
        'v4
        '
        Me.v4.Location = New System.Drawing.Point(123, 456)
        Me.v4.Name = "v4"
        Me.v4.Size = New System.Drawing.Size(14, 14)
        Me.v4.TabIndex = 70
        Me.v4.Text = ".."
        Me.v4.UseVisualStyleBackColor = True
        Me.v4.Visible = False
        '
        'v5
        '
        Me.v5.Location = New System.Drawing.Point(137, 456)
        Me.v5.Name = "v5"
        Me.v5.Size = New System.Drawing.Size(14, 14)
        Me.v5.TabIndex = 71
        Me.v5.Text = ".."
        Me.v5.UseVisualStyleBackColor = True
        Me.v5.Visible = False
        '
        'r1
        '
        Me.r1.BackColor = System.Drawing.Color.White
        Me.r1.Location = New System.Drawing.Point(67, 456)
        Me.r1.Name = "r1"
        Me.r1.Size = New System.Drawing.Size(14, 14)
        Me.r1.TabIndex = 72
        Me.r1.Text = ".."
        Me.r1.UseVisualStyleBackColor = False
        Me.r1.Visible = False
        '
        'motmr
        '
        Me.motmr.Interval = 60000
        '
        'li
        '
        Me.li.ActiveLinkColor = System.Drawing.Color.White
        Me.li.AutoSize = True
        Me.li.BackColor = System.Drawing.Color.Black
        Me.li.LinkColor = System.Drawing.Color.White
        Me.li.Location = New System.Drawing.Point(9, 618)
        Me.li.Name = "li"
        Me.li.Size = New System.Drawing.Size(97, 13)
        Me.li.TabIndex = 9
        Me.li.TabStop = True
        Me.li.Text = "Refresh All Camera"
        '
        'li1
        '
        Me.li1.ActiveLinkColor = System.Drawing.Color.White
        Me.li1.AutoSize = True
        Me.li1.BackColor = System.Drawing.Color.Black
        Me.li1.LinkColor = System.Drawing.Color.White
        Me.li1.Location = New System.Drawing.Point(112, 618)
        Me.li1.Name = "li1"
        Me.li1.Size = New System.Drawing.Size(83, 13)
        Me.li1.TabIndex = 10
        Me.li1.TabStop = True
        Me.li1.Text = "View All Camera"
        '
        'li2
        '
        Me.li2.ActiveLinkColor = System.Drawing.Color.White
        Me.li2.AutoSize = True
        Me.li2.BackColor = System.Drawing.Color.Black
        Me.li2.LinkColor = System.Drawing.Color.White
        Me.li2.Location = New System.Drawing.Point(344, 618)
        Me.li2.Name = "li2"
        Me.li2.Size = New System.Drawing.Size(82, 13)
        Me.li2.TabIndex = 13
        Me.li2.TabStop = True
        Me.li2.Text = "Zoom Camera 1"
        '
        'li3
        '
        Me.li3.ActiveLinkColor = System.Drawing.Color.White
        Me.li3.AutoSize = True
        Me.li3.BackColor = System.Drawing.Color.Black
        Me.li3.LinkColor = System.Drawing.Color.White
        Me.li3.Location = New System.Drawing.Point(431, 618)
        Me.li3.Name = "li3"
        Me.li3.Size = New System.Drawing.Size(82, 13)
        Me.li3.TabIndex = 14
        Me.li3.TabStop = True
        Me.li3.Text = "Zoom Camera 2"
        '
        'li4
        '
        Me.li4.ActiveLinkColor = System.Drawing.Color.White
        Me.li4.AutoSize = True
        Me.li4.BackColor = System.Drawing.Color.Black
        Me.li4.LinkColor = System.Drawing.Color.White
        Me.li4.Location = New System.Drawing.Point(519, 618)
        Me.li4.Name = "li4"
        Me.li4.Size = New System.Drawing.Size(82, 13)
        Me.li4.TabIndex = 15
        Me.li4.TabStop = True
        Me.li4.Text = "Zoom Camera 3"
        '
        'li5
        '
        Me.li5.ActiveLinkColor = System.Drawing.Color.White
        Me.li5.AutoSize = True
        Me.li5.BackColor = System.Drawing.Color.Black
        Me.li5.LinkColor = System.Drawing.Color.White
        Me.li5.Location = New System.Drawing.Point(607, 618)
        Me.li5.Name = "li5"
        Me.li5.Size = New System.Drawing.Size(82, 13)
        Me.li5.TabIndex = 16
        Me.li5.TabStop = True
        Me.li5.Text = "Zoom Camera 4"
        '
        'ComboBox3
        '
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Items.AddRange(New Object() {"TCP", "UDP"})
        Me.ComboBox3.Location = New System.Drawing.Point(389, 417)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(59, 21)
        Me.ComboBox3.TabIndex = 82
        Me.ComboBox3.Visible = False
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(454, 417)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(56, 20)
        Me.TextBox3.TabIndex = 81
        Me.TextBox3.Visible = False
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(516, 417)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(105, 20)
        Me.TextBox2.TabIndex = 80
        Me.TextBox2.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 10000
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Location = New System.Drawing.Point(113, 126)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(31, 34)
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControl1.TabIndex = 84
        Me.TabControl1.Visible = False
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.t1c8)
        Me.TabPage1.Controls.Add(Me.t1c9)
        Me.TabPage1.Controls.Add(Me.Label60)
        Me.TabPage1.Controls.Add(Me.t1c7)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.t1c6)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.t1c5)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.t1c4)
        Me.TabPage1.Controls.Add(Me.t1c3)
        Me.TabPage1.Controls.Add(Me.t1c2)
        Me.TabPage1.Controls.Add(Me.t1c1)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage1.Size = New System.Drawing.Size(23, 8)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "General"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        't1c8
        '
        Me.t1c8.Location = New System.Drawing.Point(389, 193)
        Me.t1c8.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.t1c8.Name = "t1c8"
        Me.t1c8.Size = New System.Drawing.Size(74, 20)
        Me.t1c8.TabIndex = 47
        '
        't1c9
        '
        Me.t1c9.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t1c9.Location = New System.Drawing.Point(469, 193)
        Me.t1c9.Name = "t1c9"
        Me.t1c9.Size = New System.Drawing.Size(75, 23)
        Me.t1c9.TabIndex = 46
        Me.t1c9.Text = "Set"
        Me.t1c9.UseVisualStyleBackColor = True
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(239, 197)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(147, 14)
        Me.Label60.TabIndex = 45
        Me.Label60.Text = "Set mobile server port"
        '
        't1c7
        '
        Me.t1c7.Location = New System.Drawing.Point(650, 326)
        Me.t1c7.Name = "t1c7"
        Me.t1c7.Size = New System.Drawing.Size(120, 23)
        Me.t1c7.TabIndex = 3
        Me.t1c7.Text = "Restore Defaults"
        Me.t1c7.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Red
        Me.Label13.Location = New System.Drawing.Point(156, 277)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(137, 14)
        Me.Label13.TabIndex = 16
        Me.Label13.Text = "Ctrl + Alt + Up Arrow"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Red
        Me.Label12.Location = New System.Drawing.Point(156, 248)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(148, 14)
        Me.Label12.TabIndex = 15
        Me.Label12.Text = "Ctrl + Alt + Dwn Arrow"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(17, 277)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(89, 13)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "Restore Software"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(17, 248)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(74, 13)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "Hide Software"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(7, 216)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(112, 18)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "Shortcut keys"
        '
        't1c6
        '
        Me.t1c6.AutoSize = True
        Me.t1c6.Location = New System.Drawing.Point(20, 183)
        Me.t1c6.Name = "t1c6"
        Me.t1c6.Size = New System.Drawing.Size(176, 17)
        Me.t1c6.TabIndex = 11
        Me.t1c6.Text = "Software minimize in system tray"
        Me.t1c6.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(239, 151)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(44, 13)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Second"
        '
        't1c5
        '
        Me.t1c5.Location = New System.Drawing.Point(159, 149)
        Me.t1c5.Maximum = New Decimal(New Integer() {4000, 0, 0, 0})
        Me.t1c5.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.t1c5.Name = "t1c5"
        Me.t1c5.Size = New System.Drawing.Size(74, 20)
        Me.t1c5.TabIndex = 9
        Me.t1c5.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(17, 151)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(105, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Cycle cameras every"
        '
        't1c4
        '
        Me.t1c4.AutoSize = True
        Me.t1c4.Location = New System.Drawing.Point(20, 115)
        Me.t1c4.Name = "t1c4"
        Me.t1c4.Size = New System.Drawing.Size(334, 17)
        Me.t1c4.TabIndex = 7
        Me.t1c4.Text = "When Watchman launches, restart the previously running actions"
        Me.t1c4.UseVisualStyleBackColor = True
        '
        't1c3
        '
        Me.t1c3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.t1c3.FormattingEnabled = True
        Me.t1c3.Items.AddRange(New Object() {"Normal Mode", "Hide Mode"})
        Me.t1c3.Location = New System.Drawing.Point(188, 77)
        Me.t1c3.Name = "t1c3"
        Me.t1c3.Size = New System.Drawing.Size(121, 21)
        Me.t1c3.TabIndex = 6
        '
        't1c2
        '
        Me.t1c2.AutoSize = True
        Me.t1c2.Location = New System.Drawing.Point(20, 79)
        Me.t1c2.Name = "t1c2"
        Me.t1c2.Size = New System.Drawing.Size(131, 17)
        Me.t1c2.TabIndex = 5
        Me.t1c2.Text = "Launch Watchman in:"
        Me.t1c2.UseVisualStyleBackColor = True
        '
        't1c1
        '
        Me.t1c1.AutoSize = True
        Me.t1c1.Location = New System.Drawing.Point(20, 43)
        Me.t1c1.Name = "t1c1"
        Me.t1c1.Size = New System.Drawing.Size(199, 17)
        Me.t1c1.TabIndex = 4
        Me.t1c1.Text = "Launch Watchman on windows start"
        Me.t1c1.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(7, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(269, 18)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Change general application settings"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.t2c30)
        Me.TabPage2.Controls.Add(Me.t2c14)
        Me.TabPage2.Controls.Add(Me.Label65)
        Me.TabPage2.Controls.Add(Me.t2c13)
        Me.TabPage2.Controls.Add(Me.t2c11)
        Me.TabPage2.Controls.Add(Me.t2c12)
        Me.TabPage2.Controls.Add(Me.t2c10)
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.Label24)
        Me.TabPage2.Controls.Add(Me.t2c8)
        Me.TabPage2.Controls.Add(Me.t2c9)
        Me.TabPage2.Controls.Add(Me.t2c7)
        Me.TabPage2.Controls.Add(Me.Label26)
        Me.TabPage2.Controls.Add(Me.Label27)
        Me.TabPage2.Controls.Add(Me.t2c5)
        Me.TabPage2.Controls.Add(Me.t2c6)
        Me.TabPage2.Controls.Add(Me.t2c4)
        Me.TabPage2.Controls.Add(Me.Label20)
        Me.TabPage2.Controls.Add(Me.Label21)
        Me.TabPage2.Controls.Add(Me.t2c2)
        Me.TabPage2.Controls.Add(Me.t2c3)
        Me.TabPage2.Controls.Add(Me.t2c1)
        Me.TabPage2.Controls.Add(Me.Label17)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage2.Size = New System.Drawing.Size(23, 8)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Camera"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        't2c30
        '
        Me.t2c30.AutoSize = True
        Me.t2c30.Location = New System.Drawing.Point(554, 90)
        Me.t2c30.Name = "t2c30"
        Me.t2c30.Size = New System.Drawing.Size(147, 17)
        Me.t2c30.TabIndex = 38
        Me.t2c30.Text = "All cam live on zoom view"
        Me.t2c30.UseVisualStyleBackColor = True
        '
        't2c14
        '
        Me.t2c14.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.t2c14.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t2c14.FormattingEnabled = True
        Me.t2c14.Items.AddRange(New Object() {"Low (Minimum CPU Load)", "Medium (Normal CPU Load)", "Live (High CPU Load)"})
        Me.t2c14.Location = New System.Drawing.Point(554, 65)
        Me.t2c14.Name = "t2c14"
        Me.t2c14.Size = New System.Drawing.Size(196, 22)
        Me.t2c14.TabIndex = 37
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.Label65.Location = New System.Drawing.Point(551, 38)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(183, 16)
        Me.Label65.TabIndex = 36
        Me.Label65.Text = "Camera mode (frame rate)"
        '
        't2c13
        '
        Me.t2c13.Location = New System.Drawing.Point(650, 326)
        Me.t2c13.Name = "t2c13"
        Me.t2c13.Size = New System.Drawing.Size(120, 23)
        Me.t2c13.TabIndex = 27
        Me.t2c13.Text = "Restore Defaults"
        Me.t2c13.UseVisualStyleBackColor = True
        '
        't2c11
        '
        Me.t2c11.AutoSize = True
        Me.t2c11.Location = New System.Drawing.Point(305, 259)
        Me.t2c11.Name = "t2c11"
        Me.t2c11.Size = New System.Drawing.Size(138, 13)
        Me.t2c11.TabIndex = 26
        Me.t2c11.Text = "Decrease camera speed (0)"
        '
        't2c12
        '
        Me.t2c12.Location = New System.Drawing.Point(308, 284)
        Me.t2c12.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.t2c12.Maximum = 50
        Me.t2c12.Name = "t2c12"
        Me.t2c12.Size = New System.Drawing.Size(214, 45)
        Me.t2c12.TabIndex = 22
        Me.t2c12.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        't2c10
        '
        Me.t2c10.Location = New System.Drawing.Point(420, 226)
        Me.t2c10.Name = "t2c10"
        Me.t2c10.Size = New System.Drawing.Size(102, 23)
        Me.t2c10.TabIndex = 25
        Me.t2c10.Text = "Configure"
        Me.t2c10.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(305, 230)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(82, 13)
        Me.Label23.TabIndex = 24
        Me.Label23.Text = "Camera Poperty"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.Label24.Location = New System.Drawing.Point(305, 199)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(70, 16)
        Me.Label24.TabIndex = 23
        Me.Label24.Text = "Camera 4"
        '
        't2c8
        '
        Me.t2c8.AutoSize = True
        Me.t2c8.Location = New System.Drawing.Point(305, 103)
        Me.t2c8.Name = "t2c8"
        Me.t2c8.Size = New System.Drawing.Size(138, 13)
        Me.t2c8.TabIndex = 21
        Me.t2c8.Text = "Decrease camera speed (0)"
        '
        't2c9
        '
        Me.t2c9.Location = New System.Drawing.Point(308, 128)
        Me.t2c9.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.t2c9.Maximum = 50
        Me.t2c9.Name = "t2c9"
        Me.t2c9.Size = New System.Drawing.Size(214, 45)
        Me.t2c9.TabIndex = 17
        Me.t2c9.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        't2c7
        '
        Me.t2c7.Location = New System.Drawing.Point(420, 70)
        Me.t2c7.Name = "t2c7"
        Me.t2c7.Size = New System.Drawing.Size(102, 23)
        Me.t2c7.TabIndex = 20
        Me.t2c7.Text = "Configure"
        Me.t2c7.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(305, 74)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(82, 13)
        Me.Label26.TabIndex = 19
        Me.Label26.Text = "Camera Poperty"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.Label27.Location = New System.Drawing.Point(305, 43)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(70, 16)
        Me.Label27.TabIndex = 18
        Me.Label27.Text = "Camera 3"
        '
        't2c5
        '
        Me.t2c5.AutoSize = True
        Me.t2c5.Location = New System.Drawing.Point(20, 259)
        Me.t2c5.Name = "t2c5"
        Me.t2c5.Size = New System.Drawing.Size(138, 13)
        Me.t2c5.TabIndex = 16
        Me.t2c5.Text = "Decrease camera speed (0)"
        '
        't2c6
        '
        Me.t2c6.Location = New System.Drawing.Point(23, 284)
        Me.t2c6.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.t2c6.Maximum = 50
        Me.t2c6.Name = "t2c6"
        Me.t2c6.Size = New System.Drawing.Size(214, 45)
        Me.t2c6.TabIndex = 12
        Me.t2c6.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        't2c4
        '
        Me.t2c4.Location = New System.Drawing.Point(135, 226)
        Me.t2c4.Name = "t2c4"
        Me.t2c4.Size = New System.Drawing.Size(102, 23)
        Me.t2c4.TabIndex = 15
        Me.t2c4.Text = "Configure"
        Me.t2c4.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(20, 230)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(82, 13)
        Me.Label20.TabIndex = 14
        Me.Label20.Text = "Camera Poperty"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.Label21.Location = New System.Drawing.Point(20, 199)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(70, 16)
        Me.Label21.TabIndex = 13
        Me.Label21.Text = "Camera 2"
        '
        't2c2
        '
        Me.t2c2.AutoSize = True
        Me.t2c2.Location = New System.Drawing.Point(20, 103)
        Me.t2c2.Name = "t2c2"
        Me.t2c2.Size = New System.Drawing.Size(138, 13)
        Me.t2c2.TabIndex = 11
        Me.t2c2.Text = "Decrease camera speed (0)"
        '
        't2c3
        '
        Me.t2c3.Location = New System.Drawing.Point(23, 128)
        Me.t2c3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.t2c3.Maximum = 50
        Me.t2c3.Name = "t2c3"
        Me.t2c3.Size = New System.Drawing.Size(214, 45)
        Me.t2c3.TabIndex = 2
        Me.t2c3.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        't2c1
        '
        Me.t2c1.Location = New System.Drawing.Point(135, 70)
        Me.t2c1.Name = "t2c1"
        Me.t2c1.Size = New System.Drawing.Size(102, 23)
        Me.t2c1.TabIndex = 10
        Me.t2c1.Text = "Configure"
        Me.t2c1.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(20, 74)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(82, 13)
        Me.Label17.TabIndex = 9
        Me.Label17.Text = "Camera Poperty"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(20, 43)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(70, 16)
        Me.Label16.TabIndex = 5
        Me.Label16.Text = "Camera 1"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(7, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(188, 18)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Change camera settings"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.t3c16)
        Me.TabPage3.Controls.Add(Me.t3c15)
        Me.TabPage3.Controls.Add(Me.t3c14)
        Me.TabPage3.Controls.Add(Me.t3c12)
        Me.TabPage3.Controls.Add(Me.t3c13)
        Me.TabPage3.Controls.Add(Me.Label75)
    End Sub

End Class
