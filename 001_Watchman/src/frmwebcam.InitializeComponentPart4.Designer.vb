Partial Class frmwebcam
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmwebcam))
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(9, 74)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(241, 23)
        Me.Button8.TabIndex = 41
        Me.Button8.Text = "Click here for sms balance"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.Location = New System.Drawing.Point(9, 23)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(241, 23)
        Me.Button9.TabIndex = 40
        Me.Button9.Text = "Click here for sms pack expiry date"
        Me.Button9.UseVisualStyleBackColor = True
        '
        't6c14
        '
        Me.t6c14.AutoSize = True
        Me.t6c14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.t6c14.Location = New System.Drawing.Point(275, 21)
        Me.t6c14.Name = "t6c14"
        Me.t6c14.Size = New System.Drawing.Size(103, 17)
        Me.t6c14.TabIndex = 36
        Me.t6c14.Text = "Send online sms"
        Me.t6c14.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.t6c13)
        Me.GroupBox8.Controls.Add(Me.Label38)
        Me.GroupBox8.Controls.Add(Me.Label51)
        Me.GroupBox8.Controls.Add(Me.t6c2)
        Me.GroupBox8.Controls.Add(Me.t6c1)
        Me.GroupBox8.Controls.Add(Me.Label50)
        Me.GroupBox8.Controls.Add(Me.Label44)
        Me.GroupBox8.Controls.Add(Me.t6c8)
        Me.GroupBox8.Location = New System.Drawing.Point(21, 24)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(411, 175)
        Me.GroupBox8.TabIndex = 45
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Offline SMS parameters"
        '
        't6c13
        '
        Me.t6c13.AutoSize = True
        Me.t6c13.BackColor = System.Drawing.Color.White
        Me.t6c13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.t6c13.Location = New System.Drawing.Point(277, 21)
        Me.t6c13.Name = "t6c13"
        Me.t6c13.Size = New System.Drawing.Size(103, 17)
        Me.t6c13.TabIndex = 35
        Me.t6c13.Text = "Send offline sms"
        Me.t6c13.UseVisualStyleBackColor = False
        '
        'Label38
        '
        Me.Label38.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Red
        Me.Label38.Location = New System.Drawing.Point(6, 26)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(274, 27)
        Me.Label38.TabIndex = 34
        Me.Label38.Text = "Note:SMS will send through sim card via usb internet stick/dongle."
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(6, 57)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(66, 14)
        Me.Label51.TabIndex = 19
        Me.Label51.Text = "COM Port"
        '
        't6c2
        '
        Me.t6c2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.t6c2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t6c2.Location = New System.Drawing.Point(121, 87)
        Me.t6c2.Name = "t6c2"
        Me.t6c2.Size = New System.Drawing.Size(116, 22)
        Me.t6c2.TabIndex = 20
        '
        't6c1
        '
        Me.t6c1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.t6c1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t6c1.FormattingEnabled = True
        Me.t6c1.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30"})
        Me.t6c1.Location = New System.Drawing.Point(121, 55)
        Me.t6c1.Name = "t6c1"
        Me.t6c1.Size = New System.Drawing.Size(116, 22)
        Me.t6c1.TabIndex = 18
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(6, 89)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(109, 14)
        Me.Label50.TabIndex = 23
        Me.Label50.Text = "Frequency (bps)"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(6, 121)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(63, 14)
        Me.Label44.TabIndex = 33
        Me.Label44.Text = "Message"
        '
        't6c8
        '
        Me.t6c8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.t6c8.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t6c8.Location = New System.Drawing.Point(121, 119)
        Me.t6c8.MaxLength = 160
        Me.t6c8.Multiline = True
        Me.t6c8.Name = "t6c8"
        Me.t6c8.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.t6c8.Size = New System.Drawing.Size(275, 49)
        Me.t6c8.TabIndex = 29
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.Label52.Location = New System.Drawing.Point(421, 12)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(117, 18)
        Me.Label52.TabIndex = 35
        Me.Label52.Text = "Send test SMS"
        '
        't6c12
        '
        Me.t6c12.Location = New System.Drawing.Point(650, 326)
        Me.t6c12.Name = "t6c12"
        Me.t6c12.Size = New System.Drawing.Size(120, 23)
        Me.t6c12.TabIndex = 6
        Me.t6c12.Text = "Restore Defaults"
        Me.t6c12.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(7, 12)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(252, 18)
        Me.Label15.TabIndex = 5
        Me.Label15.Text = "Change sms sending parameters"
        '
        'TabPage7
        '
        Me.TabPage7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage7.Controls.Add(Me.t7c4)
        Me.TabPage7.Controls.Add(Me.t7c3)
        Me.TabPage7.Controls.Add(Me.Label18)
        Me.TabPage7.Controls.Add(Me.t7c2)
        Me.TabPage7.Controls.Add(Me.t7c1)
        Me.TabPage7.Controls.Add(Me.Label19)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(23, 8)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Security"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        't7c4
        '
        Me.t7c4.Location = New System.Drawing.Point(649, 324)
        Me.t7c4.Name = "t7c4"
        Me.t7c4.Size = New System.Drawing.Size(120, 23)
        Me.t7c4.TabIndex = 11
        Me.t7c4.Text = "Restore Defaults"
        Me.t7c4.UseVisualStyleBackColor = True
        '
        't7c3
        '
        Me.t7c3.Location = New System.Drawing.Point(20, 147)
        Me.t7c3.Name = "t7c3"
        Me.t7c3.Size = New System.Drawing.Size(184, 20)
        Me.t7c3.TabIndex = 10
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.Label18.Location = New System.Drawing.Point(7, 114)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(110, 18)
        Me.Label18.TabIndex = 9
        Me.Label18.Text = "Set Password"
        '
        't7c2
        '
        Me.t7c2.AutoSize = True
        Me.t7c2.Location = New System.Drawing.Point(20, 79)
        Me.t7c2.Name = "t7c2"
        Me.t7c2.Size = New System.Drawing.Size(95, 17)
        Me.t7c2.TabIndex = 8
        Me.t7c2.Text = "Close software"
        Me.t7c2.UseVisualStyleBackColor = True
        '
        't7c1
        '
        Me.t7c1.AutoSize = True
        Me.t7c1.Location = New System.Drawing.Point(20, 43)
        Me.t7c1.Name = "t7c1"
        Me.t7c1.Size = New System.Drawing.Size(106, 17)
        Me.t7c1.TabIndex = 7
        Me.t7c1.Text = "Restore software"
        Me.t7c1.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.Label19.Location = New System.Drawing.Point(7, 12)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(144, 18)
        Me.Label19.TabIndex = 6
        Me.Label19.Text = "Ask possword on:"
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.t8c15)
        Me.TabPage8.Controls.Add(Me.Label56)
        Me.TabPage8.Controls.Add(Me.GroupBox3)
        Me.TabPage8.Controls.Add(Me.GroupBox4)
        Me.TabPage8.Controls.Add(Me.Label57)
        Me.TabPage8.Controls.Add(Me.t8c14)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(23, 8)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "Sheduler"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        't8c15
        '
        Me.t8c15.AutoSize = True
        Me.t8c15.ForeColor = System.Drawing.Color.Black
        Me.t8c15.Location = New System.Drawing.Point(310, 12)
        Me.t8c15.Name = "t8c15"
        Me.t8c15.Size = New System.Drawing.Size(56, 17)
        Me.t8c15.TabIndex = 31
        Me.t8c15.Text = "Active"
        Me.t8c15.UseVisualStyleBackColor = True
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.Red
        Me.Label56.Location = New System.Drawing.Point(19, 321)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(230, 13)
        Me.Label56.TabIndex = 30
        Me.Label56.Text = "Double click on record to delete record"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.t8c13)
        Me.GroupBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.GroupBox3.Location = New System.Drawing.Point(16, 148)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(744, 170)
        Me.GroupBox3.TabIndex = 29
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Schedule List"
        '
        't8c13
        '
        Me.t8c13.AllowUserToAddRows = False
        Me.t8c13.AllowUserToDeleteRows = False
        Me.t8c13.AllowUserToOrderColumns = True
        Me.t8c13.AllowUserToResizeRows = False
        Me.t8c13.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.t8c13.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.t8c13.Location = New System.Drawing.Point(6, 21)
        Me.t8c13.Name = "t8c13"
        Me.t8c13.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.t8c13.Size = New System.Drawing.Size(732, 143)
        Me.t8c13.TabIndex = 0
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.t8c12)
        Me.GroupBox4.Controls.Add(Me.t8c11)
        Me.GroupBox4.Controls.Add(Me.t8c10)
        Me.GroupBox4.Controls.Add(Me.t8c9)
        Me.GroupBox4.Controls.Add(Me.t8c8)
        Me.GroupBox4.Controls.Add(Me.t8c7)
        Me.GroupBox4.Controls.Add(Me.t8c6)
        Me.GroupBox4.Controls.Add(Me.t8c5)
        Me.GroupBox4.Controls.Add(Me.t8c4)
        Me.GroupBox4.Controls.Add(Me.t8c3)
        Me.GroupBox4.Controls.Add(Me.Label40)
        Me.GroupBox4.Controls.Add(Me.t8c2)
        Me.GroupBox4.Controls.Add(Me.t8c1)
        Me.GroupBox4.Controls.Add(Me.Label39)
        Me.GroupBox4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.GroupBox4.Location = New System.Drawing.Point(16, 42)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(744, 100)
        Me.GroupBox4.TabIndex = 28
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Set schedule"
        '
        't8c12
        '
        Me.t8c12.Location = New System.Drawing.Point(644, 69)
        Me.t8c12.Name = "t8c12"
        Me.t8c12.Size = New System.Drawing.Size(94, 23)
        Me.t8c12.TabIndex = 24
        Me.t8c12.Text = "Add"
        Me.t8c12.UseVisualStyleBackColor = True
        '
        't8c11
        '
        Me.t8c11.AutoSize = True
        Me.t8c11.ForeColor = System.Drawing.Color.Black
        Me.t8c11.Location = New System.Drawing.Point(537, 75)
        Me.t8c11.Name = "t8c11"
        Me.t8c11.Size = New System.Drawing.Size(62, 17)
        Me.t8c11.TabIndex = 10
        Me.t8c11.Text = "Sunday"
        Me.t8c11.UseVisualStyleBackColor = True
        '
        't8c10
        '
        Me.t8c10.AutoSize = True
        Me.t8c10.ForeColor = System.Drawing.Color.Black
        Me.t8c10.Location = New System.Drawing.Point(456, 75)
        Me.t8c10.Name = "t8c10"
        Me.t8c10.Size = New System.Drawing.Size(68, 17)
        Me.t8c10.TabIndex = 9
        Me.t8c10.Text = "Saturday"
        Me.t8c10.UseVisualStyleBackColor = True
        '
        't8c9
        '
        Me.t8c9.AutoSize = True
        Me.t8c9.ForeColor = System.Drawing.Color.Black
        Me.t8c9.Location = New System.Drawing.Point(374, 74)
        Me.t8c9.Name = "t8c9"
        Me.t8c9.Size = New System.Drawing.Size(54, 17)
        Me.t8c9.TabIndex = 8
        Me.t8c9.Text = "Friday"
        Me.t8c9.UseVisualStyleBackColor = True
        '
        't8c8
        '
        Me.t8c8.AutoSize = True
        Me.t8c8.ForeColor = System.Drawing.Color.Black
        Me.t8c8.Location = New System.Drawing.Point(644, 51)
        Me.t8c8.Name = "t8c8"
        Me.t8c8.Size = New System.Drawing.Size(70, 17)
        Me.t8c8.TabIndex = 7
        Me.t8c8.Text = "Thursday"
        Me.t8c8.UseVisualStyleBackColor = True
        '
        't8c7
        '
        Me.t8c7.AutoSize = True
        Me.t8c7.ForeColor = System.Drawing.Color.Black
        Me.t8c7.Location = New System.Drawing.Point(537, 51)
        Me.t8c7.Name = "t8c7"
        Me.t8c7.Size = New System.Drawing.Size(83, 17)
        Me.t8c7.TabIndex = 6
        Me.t8c7.Text = "Wednesday"
        Me.t8c7.UseVisualStyleBackColor = True
        '
        't8c6
        '
        Me.t8c6.AutoSize = True
        Me.t8c6.ForeColor = System.Drawing.Color.Black
        Me.t8c6.Location = New System.Drawing.Point(456, 51)
        Me.t8c6.Name = "t8c6"
        Me.t8c6.Size = New System.Drawing.Size(67, 17)
        Me.t8c6.TabIndex = 5
        Me.t8c6.Text = "Tuesday"
        Me.t8c6.UseVisualStyleBackColor = True
        '
        't8c5
        '
        Me.t8c5.AutoSize = True
        Me.t8c5.ForeColor = System.Drawing.Color.Black
        Me.t8c5.Location = New System.Drawing.Point(375, 50)
        Me.t8c5.Name = "t8c5"
        Me.t8c5.Size = New System.Drawing.Size(64, 17)
        Me.t8c5.TabIndex = 4
        Me.t8c5.Text = "Monday"
        Me.t8c5.UseVisualStyleBackColor = True
        '
        't8c4
        '
        Me.t8c4.AutoSize = True
        Me.t8c4.ForeColor = System.Drawing.Color.Black
        Me.t8c4.Location = New System.Drawing.Point(456, 28)
        Me.t8c4.Name = "t8c4"
        Me.t8c4.Size = New System.Drawing.Size(61, 17)
        Me.t8c4.TabIndex = 3
        Me.t8c4.TabStop = True
        Me.t8c4.Text = "Weekly"
        Me.t8c4.UseVisualStyleBackColor = True
        '
        't8c3
        '
        Me.t8c3.AutoSize = True
        Me.t8c3.ForeColor = System.Drawing.Color.Black
        Me.t8c3.Location = New System.Drawing.Point(375, 28)
        Me.t8c3.Name = "t8c3"
        Me.t8c3.Size = New System.Drawing.Size(48, 17)
        Me.t8c3.TabIndex = 2
        Me.t8c3.TabStop = True
        Me.t8c3.Text = "Daily"
        Me.t8c3.UseVisualStyleBackColor = True
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Location = New System.Drawing.Point(249, 28)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(59, 14)
        Me.Label40.TabIndex = 23
        Me.Label40.Text = "Set time"
        '
        't8c2
        '
        Me.t8c2.CustomFormat = "hh:mm"
        Me.t8c2.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.t8c2.Location = New System.Drawing.Point(252, 45)
        Me.t8c2.Name = "t8c2"
        Me.t8c2.Size = New System.Drawing.Size(117, 20)
        Me.t8c2.TabIndex = 1
        '
        't8c1
        '
        Me.t8c1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.t8c1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t8c1.FormattingEnabled = True
        Me.t8c1.Items.AddRange(New Object() {"Start Recording", "Stop Recording", "Start Daymode Motion Detection", "Stop Daymode Motion Detection", "Start Nightmode Motion Detection", "Stop Nightmode Motion Detection", "Start Broadcast", "Stop Broadcast", "Hide Software", "Unhide Software", "Close Software"})
        Me.t8c1.Location = New System.Drawing.Point(5, 45)
        Me.t8c1.Name = "t8c1"
        Me.t8c1.Size = New System.Drawing.Size(241, 22)
        Me.t8c1.TabIndex = 0
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(2, 28)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(87, 14)
        Me.Label39.TabIndex = 20
        Me.Label39.Text = "Select action"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.Label57.Location = New System.Drawing.Point(6, 10)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(297, 18)
        Me.Label57.TabIndex = 27
        Me.Label57.Text = "Select actions to run at scheduled time"
        '
        't8c14
        '
        Me.t8c14.Location = New System.Drawing.Point(650, 324)
        Me.t8c14.Name = "t8c14"
        Me.t8c14.Size = New System.Drawing.Size(120, 23)
        Me.t8c14.TabIndex = 26
        Me.t8c14.Text = "Restore Defaults"
        Me.t8c14.UseVisualStyleBackColor = True
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.t10c3)
        Me.TabPage9.Controls.Add(Me.t10c2)
        Me.TabPage9.Controls.Add(Me.t10c1)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(23, 8)
        Me.TabPage9.TabIndex = 8
        Me.TabPage9.Text = "Mobile Server"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        't10c3
        '
        Me.t10c3.AutoSize = True
        Me.t10c3.Location = New System.Drawing.Point(306, 169)
        Me.t10c3.Name = "t10c3"
        Me.t10c3.Size = New System.Drawing.Size(170, 17)
        Me.t10c3.TabIndex = 52
        Me.t10c3.Text = "Notify mobile server operations"
        Me.t10c3.UseVisualStyleBackColor = True
        '
        't10c2
        '
        Me.t10c2.Location = New System.Drawing.Point(639, 263)
        Me.t10c2.Name = "t10c2"
        Me.t10c2.Size = New System.Drawing.Size(120, 23)
        Me.t10c2.TabIndex = 50
        Me.t10c2.Text = "Restore Defaults"
        Me.t10c2.UseVisualStyleBackColor = True
        '
        't10c1
        '
        Me.t10c1.AutoSize = True
        Me.t10c1.Location = New System.Drawing.Point(6, 6)
        Me.t10c1.Name = "t10c1"
        Me.t10c1.Size = New System.Drawing.Size(113, 17)
        Me.t10c1.TabIndex = 6
        Me.t10c1.Text = "Start mobile server"
        Me.t10c1.UseVisualStyleBackColor = True
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        Me.Timer2.Interval = 1000
        '
        'li6
        '
        Me.li6.ActiveLinkColor = System.Drawing.Color.White
        Me.li6.AutoSize = True
        Me.li6.BackColor = System.Drawing.Color.Black
        Me.li6.LinkColor = System.Drawing.Color.White
        Me.li6.Location = New System.Drawing.Point(279, 618)
        Me.li6.Name = "li6"
        Me.li6.Size = New System.Drawing.Size(59, 13)
        Me.li6.TabIndex = 12
        Me.li6.TabStop = True
        Me.li6.Text = "Cycle View"
        '
        'cyclecamera
        '
        Me.cyclecamera.Interval = 1
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "Watchman"
        '
        'tmrhour
        '
        Me.tmrhour.Interval = 60000
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Black
        Me.Button6.BackgroundImage = CType(resources.GetObject("Button6.BackgroundImage"), System.Drawing.Image)
        Me.Button6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button6.Location = New System.Drawing.Point(922, 612)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(19, 17)
        Me.Button6.TabIndex = 99
        Me.Button6.TabStop = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.Black
        Me.Button7.BackgroundImage = CType(resources.GetObject("Button7.BackgroundImage"), System.Drawing.Image)
        Me.Button7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button7.Location = New System.Drawing.Point(893, 613)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(19, 17)
        Me.Button7.TabIndex = 100
        Me.Button7.TabStop = False
        '
        'li7
        '
        Me.li7.ActiveLinkColor = System.Drawing.Color.White
        Me.li7.AutoSize = True
        Me.li7.BackColor = System.Drawing.Color.Black
        Me.li7.LinkColor = System.Drawing.Color.White
        Me.li7.Location = New System.Drawing.Point(201, 618)
        Me.li7.Name = "li7"
        Me.li7.Size = New System.Drawing.Size(68, 13)
        Me.li7.TabIndex = 11
        Me.li7.TabStop = True
        Me.li7.Text = "Detach View"
        '
        'Timer3
        '
        Me.Timer3.Enabled = True
        Me.Timer3.Interval = 1
        '
        'dealercopy
        '
        Me.dealercopy.AutoSize = True
        Me.dealercopy.Font = New System.Drawing.Font("Calibri", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dealercopy.Location = New System.Drawing.Point(493, 303)
        Me.dealercopy.Name = "dealercopy"
        Me.dealercopy.Size = New System.Drawing.Size(25, 29)
        Me.dealercopy.TabIndex = 127
        Me.dealercopy.Text = "0"
        Me.dealercopy.Visible = False
        '
        'Timer5
        '
        Me.Timer5.Interval = 15000
        '
        'Timer6
        '
        Me.Timer6.Interval = 15000
        '
        'Timer7
        '
        Me.Timer7.Interval = 1000
        '
        'brdtmr
        '
        Me.brdtmr.Interval = 500
        '
        'frmwebcam
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1010, 635)
        Me.Controls.Add(Me.dealercopy)
        Me.Controls.Add(Me.li7)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.li6)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ComboBox3)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.li5)
        Me.Controls.Add(Me.li4)
        Me.Controls.Add(Me.li3)
        Me.Controls.Add(Me.li2)
        Me.Controls.Add(Me.li1)
        Me.Controls.Add(Me.li)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ListBox2)
        Me.Controls.Add(Me.picResult)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.ListBox4)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.ListBox3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.picContainer)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.b6a)
        Me.Controls.Add(Me.b5a)
        Me.Controls.Add(Me.b4a)
        Me.Controls.Add(Me.b3a)
        Me.Controls.Add(Me.b2a)
        Me.Controls.Add(Me.b1a)
        Me.Controls.Add(Me.b6)
        Me.Controls.Add(Me.b5)
        Me.Controls.Add(Me.p1)
        Me.Controls.Add(Me.b4)
        Me.Controls.Add(Me.b1)
        Me.Controls.Add(Me.b3)
        Me.Controls.Add(Me.b2)
        Me.Controls.Add(Me.PictureBox2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmwebcam"
        Me.Text = "Telderel Watchman 1.8.1"
        Me.p1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picResult, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picContainer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.Panel4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Panel3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.t1c8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.t1c5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.t2c12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.t2c9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.t2c6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.t2c3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.t3c4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.t3c1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.t4c18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.t4c16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.t4c14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.t4c10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.t4c8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.t4c6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.t4c2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        CType(Me.t5c6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.t5c1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.t8c13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage9.PerformLayout()
        CType(Me.Button6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Button7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
