Imports System.Management
Imports System.Net.Sockets
Imports System.Runtime.InteropServices
Imports AForge.Video
Imports AForge.Video.DirectShow
Imports AForge.Video.FFMPEG
Imports NAudio
Imports NAudio.Wave
Imports NAudio.CoreAudioApi
Imports VoiceRecorder.Audio
Imports System.ComponentModel.Design
Imports Microsoft.Win32
Imports System.Runtime.Serialization.Formatters.Binary
Partial Public Class frmwebcam
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Me.TabPage3.Controls.Add(Me.Label74)
        Me.TabPage3.Controls.Add(Me.t3c11)
        Me.TabPage3.Controls.Add(Me.Label67)
        Me.TabPage3.Controls.Add(Me.t3c10)
        Me.TabPage3.Controls.Add(Me.t3c9)
        Me.TabPage3.Controls.Add(Me.t3c8)
        Me.TabPage3.Controls.Add(Me.t3c7)
        Me.TabPage3.Controls.Add(Me.t3c6)
        Me.TabPage3.Controls.Add(Me.Label36)
        Me.TabPage3.Controls.Add(Me.t3c4)
        Me.TabPage3.Controls.Add(Me.Label31)
        Me.TabPage3.Controls.Add(Me.t3c3)
        Me.TabPage3.Controls.Add(Me.t3c2)
        Me.TabPage3.Controls.Add(Me.Label30)
        Me.TabPage3.Controls.Add(Me.Label28)
        Me.TabPage3.Controls.Add(Me.t3c1)
        Me.TabPage3.Controls.Add(Me.Label29)
        Me.TabPage3.Controls.Add(Me.t3c5)
        Me.TabPage3.Controls.Add(Me.Label5)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage3.Size = New System.Drawing.Size(23, 8)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Recording"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        't3c16
        '
        Me.t3c16.AutoSize = True
        Me.t3c16.ForeColor = System.Drawing.Color.Red
        Me.t3c16.Location = New System.Drawing.Point(650, 39)
        Me.t3c16.Name = "t3c16"
        Me.t3c16.Size = New System.Drawing.Size(119, 17)
        Me.t3c16.TabIndex = 107
        Me.t3c16.Text = "Compress recording"
        Me.t3c16.UseVisualStyleBackColor = True
        '
        't3c15
        '
        Me.t3c15.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.t3c15.FormattingEnabled = True
        Me.t3c15.Items.AddRange(New Object() {"640 X 480", "320 X 240"})
        Me.t3c15.Location = New System.Drawing.Point(268, 222)
        Me.t3c15.Name = "t3c15"
        Me.t3c15.Size = New System.Drawing.Size(110, 21)
        Me.t3c15.TabIndex = 106
        '
        't3c14
        '
        Me.t3c14.AutoSize = True
        Me.t3c14.ForeColor = System.Drawing.Color.Red
        Me.t3c14.Location = New System.Drawing.Point(650, 18)
        Me.t3c14.Name = "t3c14"
        Me.t3c14.Size = New System.Drawing.Size(110, 17)
        Me.t3c14.TabIndex = 37
        Me.t3c14.Text = "Record on motion"
        Me.t3c14.UseVisualStyleBackColor = True
        '
        't3c12
        '
        Me.t3c12.AutoSize = True
        Me.t3c12.Location = New System.Drawing.Point(36, 291)
        Me.t3c12.Name = "t3c12"
        Me.t3c12.Size = New System.Drawing.Size(135, 17)
        Me.t3c12.TabIndex = 36
        Me.t3c12.Text = "Enable audio recording"
        Me.t3c12.UseVisualStyleBackColor = True
        '
        't3c13
        '
        Me.t3c13.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.t3c13.FormattingEnabled = True
        Me.t3c13.Location = New System.Drawing.Point(174, 326)
        Me.t3c13.Name = "t3c13"
        Me.t3c13.Size = New System.Drawing.Size(287, 21)
        Me.t3c13.TabIndex = 35
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(33, 329)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(106, 13)
        Me.Label75.TabIndex = 34
        Me.Label75.Text = "Select audio devices"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.Label74.Location = New System.Drawing.Point(20, 256)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(214, 18)
        Me.Label74.TabIndex = 33
        Me.Label74.Text = "Audio recording parameters"
        '
        't3c11
        '
        Me.t3c11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.t3c11.FormattingEnabled = True
        Me.t3c11.Items.AddRange(New Object() {"Original", "High", "Above Normal", "Normal", "Below Normal", "Low"})
        Me.t3c11.Location = New System.Drawing.Point(141, 222)
        Me.t3c11.Name = "t3c11"
        Me.t3c11.Size = New System.Drawing.Size(121, 21)
        Me.t3c11.TabIndex = 32
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(20, 225)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(89, 13)
        Me.Label67.TabIndex = 31
        Me.Label67.Text = "Recording quality"
        '
        't3c10
        '
        Me.t3c10.AutoSize = True
        Me.t3c10.Location = New System.Drawing.Point(453, 180)
        Me.t3c10.Name = "t3c10"
        Me.t3c10.Size = New System.Drawing.Size(71, 17)
        Me.t3c10.TabIndex = 30
        Me.t3c10.Text = "Camera 4"
        Me.t3c10.UseVisualStyleBackColor = True
        '
        't3c9
        '
        Me.t3c9.AutoSize = True
        Me.t3c9.Location = New System.Drawing.Point(360, 181)
        Me.t3c9.Name = "t3c9"
        Me.t3c9.Size = New System.Drawing.Size(71, 17)
        Me.t3c9.TabIndex = 29
        Me.t3c9.Text = "Camera 3"
        Me.t3c9.UseVisualStyleBackColor = True
        '
        't3c8
        '
        Me.t3c8.AutoSize = True
        Me.t3c8.Location = New System.Drawing.Point(267, 181)
        Me.t3c8.Name = "t3c8"
        Me.t3c8.Size = New System.Drawing.Size(71, 17)
        Me.t3c8.TabIndex = 28
        Me.t3c8.Text = "Camera 2"
        Me.t3c8.UseVisualStyleBackColor = True
        '
        't3c7
        '
        Me.t3c7.AutoSize = True
        Me.t3c7.Location = New System.Drawing.Point(174, 181)
        Me.t3c7.Name = "t3c7"
        Me.t3c7.Size = New System.Drawing.Size(71, 17)
        Me.t3c7.TabIndex = 27
        Me.t3c7.Text = "Camera 1"
        Me.t3c7.UseVisualStyleBackColor = True
        '
        't3c6
        '
        Me.t3c6.AutoSize = True
        Me.t3c6.Location = New System.Drawing.Point(128, 181)
        Me.t3c6.Name = "t3c6"
        Me.t3c6.Size = New System.Drawing.Size(37, 17)
        Me.t3c6.TabIndex = 26
        Me.t3c6.Text = "All"
        Me.t3c6.UseVisualStyleBackColor = True
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(19, 181)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(81, 13)
        Me.Label36.TabIndex = 25
        Me.Label36.Text = "Record Camera"
        '
        't3c4
        '
        Me.t3c4.Location = New System.Drawing.Point(204, 139)
        Me.t3c4.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.t3c4.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.t3c4.Name = "t3c4"
        Me.t3c4.Size = New System.Drawing.Size(74, 20)
        Me.t3c4.TabIndex = 18
        Me.t3c4.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(20, 141)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(131, 13)
        Me.Label31.TabIndex = 17
        Me.Label31.Text = "Recording frame / second"
        '
        't3c3
        '
        Me.t3c3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t3c3.Location = New System.Drawing.Point(284, 95)
        Me.t3c3.Name = "t3c3"
        Me.t3c3.Size = New System.Drawing.Size(70, 23)
        Me.t3c3.TabIndex = 16
        Me.t3c3.Text = "Browse..."
        Me.t3c3.UseVisualStyleBackColor = True
        '
        't3c2
        '
        Me.t3c2.Location = New System.Drawing.Point(23, 96)
        Me.t3c2.Name = "t3c2"
        Me.t3c2.Size = New System.Drawing.Size(255, 20)
        Me.t3c2.TabIndex = 15
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(20, 79)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(183, 13)
        Me.Label30.TabIndex = 14
        Me.Label30.Text = "Save photos and video recordings in:"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(284, 43)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(31, 13)
        Me.Label28.TabIndex = 13
        Me.Label28.Text = "Days"
        '
        't3c1
        '
        Me.t3c1.Location = New System.Drawing.Point(204, 41)
        Me.t3c1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.t3c1.Name = "t3c1"
        Me.t3c1.Size = New System.Drawing.Size(74, 20)
        Me.t3c1.TabIndex = 12
        Me.t3c1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(20, 43)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(132, 13)
        Me.Label29.TabIndex = 11
        Me.Label29.Text = "Auto delete files older than"
        '
        't3c5
        '
        Me.t3c5.Location = New System.Drawing.Point(650, 326)
        Me.t3c5.Name = "t3c5"
        Me.t3c5.Size = New System.Drawing.Size(120, 23)
        Me.t3c5.TabIndex = 5
        Me.t3c5.Text = "Restore Defaults"
        Me.t3c5.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(7, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(229, 18)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Change recording parameters"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.t4c26)
        Me.TabPage4.Controls.Add(Me.t4c25)
        Me.TabPage4.Controls.Add(Me.Label76)
        Me.TabPage4.Controls.Add(Me.t4c24)
        Me.TabPage4.Controls.Add(Me.t4c23)
        Me.TabPage4.Controls.Add(Me.t4c22)
        Me.TabPage4.Controls.Add(Me.t4c21)
        Me.TabPage4.Controls.Add(Me.t4c20)
        Me.TabPage4.Controls.Add(Me.t4c19)
        Me.TabPage4.Controls.Add(Me.Label25)
        Me.TabPage4.Controls.Add(Me.t4c18)
        Me.TabPage4.Controls.Add(Me.Label35)
        Me.TabPage4.Controls.Add(Me.t4c9)
        Me.TabPage4.Controls.Add(Me.t4c1)
        Me.TabPage4.Controls.Add(Me.t4c12)
        Me.TabPage4.Controls.Add(Me.t4c11)
        Me.TabPage4.Controls.Add(Me.t4c16)
        Me.TabPage4.Controls.Add(Me.t4c15)
        Me.TabPage4.Controls.Add(Me.t4c14)
        Me.TabPage4.Controls.Add(Me.t4c13)
        Me.TabPage4.Controls.Add(Me.Label41)
        Me.TabPage4.Controls.Add(Me.t4c10)
        Me.TabPage4.Controls.Add(Me.Label42)
        Me.TabPage4.Controls.Add(Me.Label43)
        Me.TabPage4.Controls.Add(Me.t4c3)
        Me.TabPage4.Controls.Add(Me.t4c4)
        Me.TabPage4.Controls.Add(Me.Label37)
        Me.TabPage4.Controls.Add(Me.t4c8)
        Me.TabPage4.Controls.Add(Me.t4c7)
        Me.TabPage4.Controls.Add(Me.t4c6)
        Me.TabPage4.Controls.Add(Me.t4c5)
        Me.TabPage4.Controls.Add(Me.Label33)
        Me.TabPage4.Controls.Add(Me.t4c2)
        Me.TabPage4.Controls.Add(Me.Label34)
        Me.TabPage4.Controls.Add(Me.Label32)
        Me.TabPage4.Controls.Add(Me.t4c17)
        Me.TabPage4.Controls.Add(Me.Label6)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage4.Size = New System.Drawing.Size(23, 8)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Motion"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        't4c26
        '
        Me.t4c26.AutoSize = True
        Me.t4c26.Location = New System.Drawing.Point(449, 97)
        Me.t4c26.Name = "t4c26"
        Me.t4c26.Size = New System.Drawing.Size(77, 17)
        Me.t4c26.TabIndex = 57
        Me.t4c26.Text = "Phone Call"
        Me.t4c26.UseVisualStyleBackColor = True
        '
        't4c25
        '
        Me.t4c25.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.t4c25.FormattingEnabled = True
        Me.t4c25.Location = New System.Drawing.Point(699, 101)
        Me.t4c25.Name = "t4c25"
        Me.t4c25.Size = New System.Drawing.Size(56, 21)
        Me.t4c25.TabIndex = 56
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(579, 104)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(86, 13)
        Me.Label76.TabIndex = 55
        Me.Label76.Text = "Sound sensitivity"
        '
        't4c24
        '
        Me.t4c24.AutoSize = True
        Me.t4c24.Location = New System.Drawing.Point(582, 71)
        Me.t4c24.Name = "t4c24"
        Me.t4c24.Size = New System.Drawing.Size(138, 17)
        Me.t4c24.TabIndex = 54
        Me.t4c24.Text = "Enable sound detection"
        Me.t4c24.UseVisualStyleBackColor = True
        '
        't4c23
        '
        Me.t4c23.AutoSize = True
        Me.t4c23.Location = New System.Drawing.Point(686, 123)
        Me.t4c23.Name = "t4c23"
        Me.t4c23.Size = New System.Drawing.Size(56, 17)
        Me.t4c23.TabIndex = 53
        Me.t4c23.Text = "Cam 4"
        Me.t4c23.UseVisualStyleBackColor = True
        '
        't4c22
        '
        Me.t4c22.AutoSize = True
        Me.t4c22.Location = New System.Drawing.Point(623, 123)
        Me.t4c22.Name = "t4c22"
        Me.t4c22.Size = New System.Drawing.Size(56, 17)
        Me.t4c22.TabIndex = 52
        Me.t4c22.Text = "Cam 3"
        Me.t4c22.UseVisualStyleBackColor = True
        '
        't4c21
        '
        Me.t4c21.AutoSize = True
        Me.t4c21.Location = New System.Drawing.Point(559, 123)
        Me.t4c21.Name = "t4c21"
        Me.t4c21.Size = New System.Drawing.Size(56, 17)
        Me.t4c21.TabIndex = 51
        Me.t4c21.Text = "Cam 2"
        Me.t4c21.UseVisualStyleBackColor = True
        '
        't4c20
        '
        Me.t4c20.AutoSize = True
        Me.t4c20.Location = New System.Drawing.Point(497, 123)
        Me.t4c20.Name = "t4c20"
        Me.t4c20.Size = New System.Drawing.Size(56, 17)
        Me.t4c20.TabIndex = 50
        Me.t4c20.Text = "Cam 1"
        Me.t4c20.UseVisualStyleBackColor = True
        '
        't4c19
        '
        Me.t4c19.AutoSize = True
        Me.t4c19.Location = New System.Drawing.Point(458, 123)
        Me.t4c19.Name = "t4c19"
        Me.t4c19.Size = New System.Drawing.Size(37, 17)
        Me.t4c19.TabIndex = 49
        Me.t4c19.Text = "All"
        Me.t4c19.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(532, 155)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(30, 13)
        Me.Label25.TabIndex = 45
        Me.Label25.Text = "Hour"
        '
        't4c18
        '
        Me.t4c18.Location = New System.Drawing.Point(452, 153)
        Me.t4c18.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.t4c18.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.t4c18.Name = "t4c18"
        Me.t4c18.Size = New System.Drawing.Size(74, 20)
        Me.t4c18.TabIndex = 44
        Me.t4c18.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(370, 155)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(56, 13)
        Me.Label35.TabIndex = 43
        Me.Label35.Text = "Stop after "
        '
        't4c9
        '
        Me.t4c9.AutoSize = True
        Me.t4c9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t4c9.ForeColor = System.Drawing.Color.Red
        Me.t4c9.Location = New System.Drawing.Point(458, 42)
        Me.t4c9.Name = "t4c9"
        Me.t4c9.Size = New System.Drawing.Size(159, 17)
        Me.t4c9.TabIndex = 39
        Me.t4c9.TabStop = True
        Me.t4c9.Text = "Select for default mode"
        Me.t4c9.UseVisualStyleBackColor = True
        '
        't4c1
        '
        Me.t4c1.AutoSize = True
        Me.t4c1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t4c1.ForeColor = System.Drawing.Color.Red
        Me.t4c1.Location = New System.Drawing.Point(99, 43)
        Me.t4c1.Name = "t4c1"
        Me.t4c1.Size = New System.Drawing.Size(159, 17)
        Me.t4c1.TabIndex = 38
        Me.t4c1.TabStop = True
        Me.t4c1.Text = "Select for default mode"
        Me.t4c1.UseVisualStyleBackColor = True
        '
        't4c12
        '
        Me.t4c12.AutoSize = True
        Me.t4c12.Location = New System.Drawing.Point(373, 127)
        Me.t4c12.Name = "t4c12"
        Me.t4c12.Size = New System.Drawing.Size(77, 17)
        Me.t4c12.TabIndex = 37
        Me.t4c12.Text = "Send SMS"
        Me.t4c12.UseVisualStyleBackColor = True
        '
        't4c11
        '
        Me.t4c11.AutoSize = True
        Me.t4c11.Location = New System.Drawing.Point(373, 98)
        Me.t4c11.Name = "t4c11"
        Me.t4c11.Size = New System.Drawing.Size(71, 17)
        Me.t4c11.TabIndex = 34
        Me.t4c11.Text = "Play siren"
        Me.t4c11.UseVisualStyleBackColor = True
        '
        't4c16
        '
        Me.t4c16.Location = New System.Drawing.Point(373, 291)
        Me.t4c16.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.t4c16.Maximum = 50
        Me.t4c16.Name = "t4c16"
        Me.t4c16.Size = New System.Drawing.Size(270, 45)
        Me.t4c16.TabIndex = 31
        Me.t4c16.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        't4c15
        '
        Me.t4c15.AutoSize = True
        Me.t4c15.Location = New System.Drawing.Point(370, 266)
        Me.t4c15.Name = "t4c15"
        Me.t4c15.Size = New System.Drawing.Size(94, 13)
        Me.t4c15.TabIndex = 30
        Me.t4c15.Text = "Color sensitivity (0)"
        '
        't4c14
        '
        Me.t4c14.Location = New System.Drawing.Point(373, 210)
        Me.t4c14.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.t4c14.Maximum = 50
        Me.t4c14.Name = "t4c14"
        Me.t4c14.Size = New System.Drawing.Size(270, 45)
        Me.t4c14.TabIndex = 29
        Me.t4c14.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        't4c13
        '
        Me.t4c13.AutoSize = True
        Me.t4c13.Location = New System.Drawing.Point(370, 185)
        Me.t4c13.Name = "t4c13"
        Me.t4c13.Size = New System.Drawing.Size(92, 13)
        Me.t4c13.TabIndex = 28
        Me.t4c13.Text = "Area sensitivity (0)"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(532, 73)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(44, 13)
        Me.Label41.TabIndex = 27
        Me.Label41.Text = "Minutes"
        '
        't4c10
        '
        Me.t4c10.Location = New System.Drawing.Point(452, 71)
        Me.t4c10.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.t4c10.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.t4c10.Name = "t4c10"
        Me.t4c10.Size = New System.Drawing.Size(74, 20)
        Me.t4c10.TabIndex = 26
        Me.t4c10.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(370, 73)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(56, 13)
        Me.Label42.TabIndex = 25
        Me.Label42.Text = "Start after "
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.Label43.Location = New System.Drawing.Point(370, 43)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(82, 16)
        Me.Label43.TabIndex = 24
        Me.Label43.Text = "Night Mode"
        '
        't4c3
        '
        Me.t4c3.AutoSize = True
        Me.t4c3.Location = New System.Drawing.Point(23, 98)
        Me.t4c3.Name = "t4c3"
        Me.t4c3.Size = New System.Drawing.Size(66, 17)
        Me.t4c3.TabIndex = 23
        Me.t4c3.Text = "Play Bell"
        Me.t4c3.UseVisualStyleBackColor = True
        '
        't4c4
        '
        Me.t4c4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.t4c4.FormattingEnabled = True
        Me.t4c4.Items.AddRange(New Object() {"Camera 1", "Camera 2", "Camera 3", "Camera 4"})
        Me.t4c4.Location = New System.Drawing.Point(23, 152)
        Me.t4c4.Name = "t4c4"
        Me.t4c4.Size = New System.Drawing.Size(121, 21)
        Me.t4c4.TabIndex = 22
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(20, 127)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(171, 13)
        Me.Label37.TabIndex = 21
        Me.Label37.Text = "Select camera for motion detection"
        '
        't4c8
        '
        Me.t4c8.Location = New System.Drawing.Point(23, 291)
        Me.t4c8.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.t4c8.Maximum = 50
        Me.t4c8.Name = "t4c8"
        Me.t4c8.Size = New System.Drawing.Size(270, 45)
        Me.t4c8.TabIndex = 20
        Me.t4c8.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        't4c7
        '
        Me.t4c7.AutoSize = True
        Me.t4c7.Location = New System.Drawing.Point(20, 266)
        Me.t4c7.Name = "t4c7"
        Me.t4c7.Size = New System.Drawing.Size(94, 13)
        Me.t4c7.TabIndex = 19
        Me.t4c7.Text = "Color sensitivity (0)"
        '
        't4c6
        '
        Me.t4c6.Location = New System.Drawing.Point(23, 210)
        Me.t4c6.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.t4c6.Maximum = 50
        Me.t4c6.Name = "t4c6"
        Me.t4c6.Size = New System.Drawing.Size(270, 45)
        Me.t4c6.TabIndex = 18
        Me.t4c6.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        't4c5
        '
        Me.t4c5.AutoSize = True
        Me.t4c5.Location = New System.Drawing.Point(20, 185)
        Me.t4c5.Name = "t4c5"
        Me.t4c5.Size = New System.Drawing.Size(92, 13)
        Me.t4c5.TabIndex = 17
        Me.t4c5.Text = "Area sensitivity (0)"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(233, 73)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(49, 13)
        Me.Label33.TabIndex = 16
        Me.Label33.Text = "Seconds"
        '
        't4c2
        '
        Me.t4c2.Location = New System.Drawing.Point(153, 71)
        Me.t4c2.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.t4c2.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.t4c2.Name = "t4c2"
        Me.t4c2.Size = New System.Drawing.Size(74, 20)
        Me.t4c2.TabIndex = 15
        Me.t4c2.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(20, 73)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(96, 13)
        Me.Label34.TabIndex = 14
        Me.Label34.Text = "Motion detect after"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.Label32.Location = New System.Drawing.Point(20, 43)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(73, 16)
        Me.Label32.TabIndex = 7
        Me.Label32.Text = "Day Mode"
        '
        't4c17
        '
        Me.t4c17.Location = New System.Drawing.Point(650, 326)
        Me.t4c17.Name = "t4c17"
        Me.t4c17.Size = New System.Drawing.Size(120, 23)
        Me.t4c17.TabIndex = 6
        Me.t4c17.Text = "Restore Defaults"
        Me.t4c17.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(7, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(259, 18)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Change motion detection settings"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.t5c14)
        Me.TabPage5.Controls.Add(Me.Label86)
        Me.TabPage5.Controls.Add(Me.t5c13)
        Me.TabPage5.Controls.Add(Me.t5c12)
        Me.TabPage5.Controls.Add(Me.t5c11)
        Me.TabPage5.Controls.Add(Me.t5c10)
        Me.TabPage5.Controls.Add(Me.t5c9)
        Me.TabPage5.Controls.Add(Me.t5c8)
        Me.TabPage5.Controls.Add(Me.t5c7)
        Me.TabPage5.Controls.Add(Me.t5c6)
        Me.TabPage5.Controls.Add(Me.t5c5)
        Me.TabPage5.Controls.Add(Me.t5c4)
        Me.TabPage5.Controls.Add(Me.Label22)
        Me.TabPage5.Controls.Add(Me.t5c1)
        Me.TabPage5.Controls.Add(Me.t5c2)
        Me.TabPage5.Controls.Add(Me.Label55)
        Me.TabPage5.Controls.Add(Me.t5c3)
        Me.TabPage5.Controls.Add(Me.Label14)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage5.Size = New System.Drawing.Size(23, 8)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Broadcast"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        't5c14
        '
        Me.t5c14.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.t5c14.FormattingEnabled = True
        Me.t5c14.Items.AddRange(New Object() {"640 X 480", "320 X 240", "160 X 120"})
        Me.t5c14.Location = New System.Drawing.Point(163, 138)
        Me.t5c14.Name = "t5c14"
        Me.t5c14.Size = New System.Drawing.Size(110, 21)
        Me.t5c14.TabIndex = 109
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(21, 141)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(103, 13)
        Me.Label86.TabIndex = 108
        Me.Label86.Text = "Broadcast resolution"
        '
        't5c13
        '
        Me.t5c13.AutoSize = True
        Me.t5c13.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t5c13.ForeColor = System.Drawing.Color.Red
        Me.t5c13.Location = New System.Drawing.Point(388, 171)
        Me.t5c13.Name = "t5c13"
        Me.t5c13.Size = New System.Drawing.Size(0, 14)
        Me.t5c13.TabIndex = 57
        '
        't5c12
        '
        Me.t5c12.AutoSize = True
        Me.t5c12.Location = New System.Drawing.Point(662, 70)
        Me.t5c12.Name = "t5c12"
        Me.t5c12.Size = New System.Drawing.Size(71, 17)
        Me.t5c12.TabIndex = 56
        Me.t5c12.Text = "Camera 4"
        Me.t5c12.UseVisualStyleBackColor = True
        '
        't5c11
        '
        Me.t5c11.AutoSize = True
        Me.t5c11.Location = New System.Drawing.Point(569, 71)
        Me.t5c11.Name = "t5c11"
        Me.t5c11.Size = New System.Drawing.Size(71, 17)
        Me.t5c11.TabIndex = 55
        Me.t5c11.Text = "Camera 3"
        Me.t5c11.UseVisualStyleBackColor = True
        '
        't5c10
        '
        Me.t5c10.AutoSize = True
        Me.t5c10.Location = New System.Drawing.Point(476, 71)
        Me.t5c10.Name = "t5c10"
        Me.t5c10.Size = New System.Drawing.Size(71, 17)
        Me.t5c10.TabIndex = 54
        Me.t5c10.Text = "Camera 2"
        Me.t5c10.UseVisualStyleBackColor = True
        '
        't5c9
        '
        Me.t5c9.AutoSize = True
        Me.t5c9.Location = New System.Drawing.Point(383, 71)
        Me.t5c9.Name = "t5c9"
        Me.t5c9.Size = New System.Drawing.Size(71, 17)
        Me.t5c9.TabIndex = 53
        Me.t5c9.Text = "Camera 1"
        Me.t5c9.UseVisualStyleBackColor = True
        '
        't5c8
        '
        Me.t5c8.AutoSize = True
        Me.t5c8.Location = New System.Drawing.Point(337, 71)
        Me.t5c8.Name = "t5c8"
        Me.t5c8.Size = New System.Drawing.Size(37, 17)
        Me.t5c8.TabIndex = 52
        Me.t5c8.Text = "All"
        Me.t5c8.UseVisualStyleBackColor = True
        '
        't5c7
        '
        Me.t5c7.AutoSize = True
        Me.t5c7.Location = New System.Drawing.Point(243, 113)
        Me.t5c7.Name = "t5c7"
        Me.t5c7.Size = New System.Drawing.Size(44, 13)
        Me.t5c7.TabIndex = 51
        Me.t5c7.Text = "Second"
        Me.t5c7.Visible = False
        '
        't5c6
        '
        Me.t5c6.Location = New System.Drawing.Point(163, 111)
        Me.t5c6.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.t5c6.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.t5c6.Name = "t5c6"
        Me.t5c6.Size = New System.Drawing.Size(74, 20)
        Me.t5c6.TabIndex = 50
        Me.t5c6.Value = New Decimal(New Integer() {5, 0, 0, 0})
        Me.t5c6.Visible = False
        '
        't5c5
        '
        Me.t5c5.AutoSize = True
        Me.t5c5.Location = New System.Drawing.Point(21, 113)
        Me.t5c5.Name = "t5c5"
        Me.t5c5.Size = New System.Drawing.Size(105, 13)
        Me.t5c5.TabIndex = 49
        Me.t5c5.Text = "Cycle cameras every"
        Me.t5c5.Visible = False
        '
        't5c4
        '
        Me.t5c4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.t5c4.FormattingEnabled = True
        Me.t5c4.Items.AddRange(New Object() {"All", "Camera 1", "Camera 2", "Camera 3", "Camera 4"})
        Me.t5c4.Location = New System.Drawing.Point(210, 71)
        Me.t5c4.Name = "t5c4"
        Me.t5c4.Size = New System.Drawing.Size(121, 21)
        Me.t5c4.TabIndex = 48
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(21, 74)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(183, 14)
        Me.Label22.TabIndex = 47
        Me.Label22.Text = "Select camera for broadcast"
        '
        't5c1
        '
        Me.t5c1.Location = New System.Drawing.Point(170, 39)
        Me.t5c1.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.t5c1.Name = "t5c1"
        Me.t5c1.Size = New System.Drawing.Size(74, 20)
        Me.t5c1.TabIndex = 41
        '
        't5c2
        '
        Me.t5c2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t5c2.Location = New System.Drawing.Point(250, 39)
        Me.t5c2.Name = "t5c2"
        Me.t5c2.Size = New System.Drawing.Size(75, 23)
        Me.t5c2.TabIndex = 40
        Me.t5c2.Text = "Set"
        Me.t5c2.UseVisualStyleBackColor = True
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(20, 43)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(144, 14)
        Me.Label55.TabIndex = 25
        Me.Label55.Text = "Set broadcasting port"
        '
        't5c3
        '
        Me.t5c3.Location = New System.Drawing.Point(650, 326)
        Me.t5c3.Name = "t5c3"
        Me.t5c3.Size = New System.Drawing.Size(120, 23)
        Me.t5c3.TabIndex = 6
        Me.t5c3.Text = "Restore Defaults"
        Me.t5c3.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(7, 12)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(272, 18)
        Me.Label14.TabIndex = 5
        Me.Label14.Text = "Change video broadcasting settings"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.t6c17)
        Me.TabPage6.Controls.Add(Me.Label72)
        Me.TabPage6.Controls.Add(Me.GroupBox7)
        Me.TabPage6.Controls.Add(Me.GroupBox6)
        Me.TabPage6.Controls.Add(Me.GroupBox5)
        Me.TabPage6.Controls.Add(Me.GroupBox8)
        Me.TabPage6.Controls.Add(Me.Label52)
        Me.TabPage6.Controls.Add(Me.t6c12)
        Me.TabPage6.Controls.Add(Me.Label15)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage6.Size = New System.Drawing.Size(23, 8)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "SMS"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        't6c17
        '
        Me.t6c17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.t6c17.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t6c17.Location = New System.Drawing.Point(384, 188)
        Me.t6c17.MaxLength = 8
        Me.t6c17.Name = "t6c17"
        Me.t6c17.Size = New System.Drawing.Size(116, 22)
        Me.t6c17.TabIndex = 58
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.Location = New System.Drawing.Point(260, 190)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(117, 14)
        Me.Label72.TabIndex = 59
        Me.Label72.Text = "Premises location"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label54)
        Me.GroupBox7.Controls.Add(Me.t6c9)
        Me.GroupBox7.Controls.Add(Me.t6c10)
        Me.GroupBox7.Controls.Add(Me.Label53)
        Me.GroupBox7.Controls.Add(Me.t6c11)
        Me.GroupBox7.Location = New System.Drawing.Point(438, 208)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(316, 125)
        Me.GroupBox7.TabIndex = 48
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Send offline test sms"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(15, 23)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(59, 14)
        Me.Label54.TabIndex = 36
        Me.Label54.Text = "Mobile 1"
        '
        't6c9
        '
        Me.t6c9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.t6c9.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t6c9.Location = New System.Drawing.Point(84, 20)
        Me.t6c9.Name = "t6c9"
        Me.t6c9.Size = New System.Drawing.Size(212, 22)
        Me.t6c9.TabIndex = 37
        '
        't6c10
        '
        Me.t6c10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.t6c10.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t6c10.Location = New System.Drawing.Point(84, 49)
        Me.t6c10.MaxLength = 160
        Me.t6c10.Multiline = True
        Me.t6c10.Name = "t6c10"
        Me.t6c10.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.t6c10.Size = New System.Drawing.Size(212, 41)
        Me.t6c10.TabIndex = 38
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(15, 52)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(63, 14)
        Me.Label53.TabIndex = 40
        Me.Label53.Text = "Message"
        '
        't6c11
        '
        Me.t6c11.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t6c11.Location = New System.Drawing.Point(221, 96)
        Me.t6c11.Name = "t6c11"
        Me.t6c11.Size = New System.Drawing.Size(75, 23)
        Me.t6c11.TabIndex = 39
        Me.t6c11.Text = "Send"
        Me.t6c11.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.t6c3)
        Me.GroupBox6.Controls.Add(Me.Label49)
        Me.GroupBox6.Controls.Add(Me.t6c4)
        Me.GroupBox6.Controls.Add(Me.Label48)
        Me.GroupBox6.Controls.Add(Me.t6c5)
        Me.GroupBox6.Controls.Add(Me.Label47)
        Me.GroupBox6.Controls.Add(Me.t6c6)
        Me.GroupBox6.Controls.Add(Me.Label46)
        Me.GroupBox6.Controls.Add(Me.t6c7)
        Me.GroupBox6.Controls.Add(Me.Label45)
        Me.GroupBox6.Location = New System.Drawing.Point(438, 27)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(318, 172)
        Me.GroupBox6.TabIndex = 47
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Enter mobile no. to send sms"
        '
        't6c3
        '
        Me.t6c3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.t6c3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t6c3.Location = New System.Drawing.Point(123, 21)
        Me.t6c3.MaxLength = 10
        Me.t6c3.Name = "t6c3"
        Me.t6c3.Size = New System.Drawing.Size(170, 22)
        Me.t6c3.TabIndex = 21
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(8, 23)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(59, 14)
        Me.Label49.TabIndex = 26
        Me.Label49.Text = "Mobile 1"
        '
        't6c4
        '
        Me.t6c4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.t6c4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t6c4.Location = New System.Drawing.Point(123, 51)
        Me.t6c4.MaxLength = 10
        Me.t6c4.Name = "t6c4"
        Me.t6c4.Size = New System.Drawing.Size(170, 22)
        Me.t6c4.TabIndex = 22
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(8, 53)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(59, 14)
        Me.Label48.TabIndex = 28
        Me.Label48.Text = "Mobile 2"
        '
        't6c5
        '
        Me.t6c5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.t6c5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t6c5.Location = New System.Drawing.Point(123, 81)
        Me.t6c5.MaxLength = 10
        Me.t6c5.Name = "t6c5"
        Me.t6c5.Size = New System.Drawing.Size(170, 22)
        Me.t6c5.TabIndex = 24
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(8, 83)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(59, 14)
        Me.Label47.TabIndex = 30
        Me.Label47.Text = "Mobile 3"
        '
        't6c6
        '
        Me.t6c6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.t6c6.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t6c6.Location = New System.Drawing.Point(123, 111)
        Me.t6c6.MaxLength = 10
        Me.t6c6.Name = "t6c6"
        Me.t6c6.Size = New System.Drawing.Size(170, 22)
        Me.t6c6.TabIndex = 25
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(8, 113)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(59, 14)
        Me.Label46.TabIndex = 31
        Me.Label46.Text = "Mobile 4"
        '
        't6c7
        '
        Me.t6c7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.t6c7.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t6c7.Location = New System.Drawing.Point(123, 141)
        Me.t6c7.MaxLength = 10
        Me.t6c7.Name = "t6c7"
        Me.t6c7.Size = New System.Drawing.Size(170, 22)
        Me.t6c7.TabIndex = 27
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(8, 143)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(59, 14)
        Me.Label45.TabIndex = 32
        Me.Label45.Text = "Mobile 5"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.t6c16)
        Me.GroupBox5.Controls.Add(Me.t6c15)
        Me.GroupBox5.Controls.Add(Me.Button8)
        Me.GroupBox5.Controls.Add(Me.Button9)
        Me.GroupBox5.Controls.Add(Me.t6c14)
        Me.GroupBox5.Location = New System.Drawing.Point(21, 205)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(411, 125)
        Me.GroupBox5.TabIndex = 46
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Online SMS parameters"
        '
        't6c16
        '
        Me.t6c16.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t6c16.ForeColor = System.Drawing.Color.Red
        Me.t6c16.Location = New System.Drawing.Point(6, 100)
        Me.t6c16.Name = "t6c16"
        Me.t6c16.Size = New System.Drawing.Size(244, 14)
        Me.t6c16.TabIndex = 55
        '
        't6c15
        '
        Me.t6c15.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t6c15.ForeColor = System.Drawing.Color.Red
        Me.t6c15.Location = New System.Drawing.Point(6, 54)
        Me.t6c15.Name = "t6c15"
        Me.t6c15.Size = New System.Drawing.Size(244, 14)
        Me.t6c15.TabIndex = 54
        '
        'Button8
        '
        Me.Button8.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    End Sub

End Class
