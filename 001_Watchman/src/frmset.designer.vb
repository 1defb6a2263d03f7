Partial Class frmset
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmset))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.t1c7 = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.t1c6 = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.t1c5 = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.t1c4 = New System.Windows.Forms.CheckBox()
        Me.t1c3 = New System.Windows.Forms.ComboBox()
        Me.t1c2 = New System.Windows.Forms.CheckBox()
        Me.t1c1 = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage11 = New System.Windows.Forms.TabPage()
        Me.t2c30 = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.t2c14 = New System.Windows.Forms.ComboBox()
        Me.t2c10 = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.t2c7 = New System.Windows.Forms.Button()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.t2c1 = New System.Windows.Forms.Button()
        Me.t2c3 = New System.Windows.Forms.TrackBar()
        Me.t2c11 = New System.Windows.Forms.Label()
        Me.t2c2 = New System.Windows.Forms.Label()
        Me.t2c12 = New System.Windows.Forms.TrackBar()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.t2c4 = New System.Windows.Forms.Button()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.t2c6 = New System.Windows.Forms.TrackBar()
        Me.t2c8 = New System.Windows.Forms.Label()
        Me.t2c5 = New System.Windows.Forms.Label()
        Me.t2c9 = New System.Windows.Forms.TrackBar()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TabPage12 = New System.Windows.Forms.TabPage()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.t2c19 = New System.Windows.Forms.DataGridView()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.t2c17 = New System.Windows.Forms.TextBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.t2c16 = New System.Windows.Forms.TextBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.t2c15 = New System.Windows.Forms.TextBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.t2c18 = New System.Windows.Forms.Button()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.t2c13 = New System.Windows.Forms.Button()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.t3c16 = New System.Windows.Forms.CheckBox()
        Me.t3c15 = New System.Windows.Forms.ComboBox()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.chlist = New System.Windows.Forms.CheckedListBox()
        Me.t3c14 = New System.Windows.Forms.CheckBox()
        Me.t3c12 = New System.Windows.Forms.CheckBox()
        Me.t3c13 = New System.Windows.Forms.ComboBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.t3c11 = New System.Windows.Forms.ComboBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.t3c10 = New System.Windows.Forms.CheckBox()
        Me.t3c9 = New System.Windows.Forms.CheckBox()
        Me.t3c8 = New System.Windows.Forms.CheckBox()
        Me.t3c7 = New System.Windows.Forms.CheckBox()
        Me.t3c6 = New System.Windows.Forms.CheckBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.t3c4 = New System.Windows.Forms.NumericUpDown()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.t3c3 = New System.Windows.Forms.Button()
        Me.t3c2 = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.t3c1 = New System.Windows.Forms.NumericUpDown()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.t3c5 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TabControl3 = New System.Windows.Forms.TabControl()
        Me.TabPage13 = New System.Windows.Forms.TabPage()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.t4c2 = New System.Windows.Forms.NumericUpDown()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.t4c5 = New System.Windows.Forms.Label()
        Me.t4c6 = New System.Windows.Forms.TrackBar()
        Me.t4c7 = New System.Windows.Forms.Label()
        Me.t4c8 = New System.Windows.Forms.TrackBar()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.t4c4 = New System.Windows.Forms.ComboBox()
        Me.t4c3 = New System.Windows.Forms.CheckBox()
        Me.TabPage14 = New System.Windows.Forms.TabPage()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.chlist1 = New System.Windows.Forms.CheckedListBox()
        Me.t4c24 = New System.Windows.Forms.CheckBox()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.t4c11 = New System.Windows.Forms.CheckBox()
        Me.t4c12 = New System.Windows.Forms.CheckBox()
        Me.t4c26 = New System.Windows.Forms.CheckBox()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.t4c25 = New System.Windows.Forms.ComboBox()
        Me.t4c13 = New System.Windows.Forms.Label()
        Me.t4c14 = New System.Windows.Forms.TrackBar()
        Me.t4c15 = New System.Windows.Forms.Label()
        Me.t4c16 = New System.Windows.Forms.TrackBar()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.t4c23 = New System.Windows.Forms.CheckBox()
        Me.t4c19 = New System.Windows.Forms.CheckBox()
        Me.t4c20 = New System.Windows.Forms.CheckBox()
        Me.t4c21 = New System.Windows.Forms.CheckBox()
        Me.t4c22 = New System.Windows.Forms.CheckBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.t4c10 = New System.Windows.Forms.NumericUpDown()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.t4c18 = New System.Windows.Forms.NumericUpDown()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.t4c17 = New System.Windows.Forms.Button()
        Me.t4c9 = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.t4c1 = New System.Windows.Forms.RadioButton()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.t5c14 = New System.Windows.Forms.ComboBox()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.t5c13 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.t5c12 = New System.Windows.Forms.CheckBox()
        Me.t5c11 = New System.Windows.Forms.CheckBox()
        Me.t5c10 = New System.Windows.Forms.CheckBox()
        Me.t5c9 = New System.Windows.Forms.CheckBox()
        Me.t5c8 = New System.Windows.Forms.CheckBox()
        Me.t5c7 = New System.Windows.Forms.Label()
        Me.t5c6 = New System.Windows.Forms.NumericUpDown()
        Me.t5c5 = New System.Windows.Forms.Label()
        Me.t5c4 = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.t5c1 = New System.Windows.Forms.NumericUpDown()
        Me.t5c2 = New System.Windows.Forms.Button()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.t5c3 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.f1 = New System.Windows.Forms.GroupBox()
        Me.vnote2 = New System.Windows.Forms.Label()
        Me.vnote1 = New System.Windows.Forms.Label()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.t6c9 = New System.Windows.Forms.TextBox()
        Me.t6c10 = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.t6c3 = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.t6c4 = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.t6c5 = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.t6c6 = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.t6c7 = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.t6c17 = New System.Windows.Forms.TextBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.t6c16 = New System.Windows.Forms.Label()
        Me.t6c15 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.t6c14 = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.t6c13 = New System.Windows.Forms.CheckBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.t6c2 = New System.Windows.Forms.TextBox()
        Me.t6c11 = New System.Windows.Forms.Button()
        Me.t6c1 = New System.Windows.Forms.ComboBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.t6c8 = New System.Windows.Forms.TextBox()
        Me.t6c12 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.t7c4 = New System.Windows.Forms.Button()
        Me.t7c3 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.t7c2 = New System.Windows.Forms.CheckBox()
        Me.t7c1 = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.t8c15 = New System.Windows.Forms.CheckBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.t8c13 = New System.Windows.Forms.DataGridView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.t8c12 = New System.Windows.Forms.Button()
        Me.t8c11 = New System.Windows.Forms.CheckBox()
        Me.t8c10 = New System.Windows.Forms.CheckBox()
        Me.t8c9 = New System.Windows.Forms.CheckBox()
        Me.t8c8 = New System.Windows.Forms.CheckBox()
        Me.t8c7 = New System.Windows.Forms.CheckBox()
        Me.t8c6 = New System.Windows.Forms.CheckBox()
        Me.t8c5 = New System.Windows.Forms.CheckBox()
        Me.t8c4 = New System.Windows.Forms.RadioButton()
        Me.t8c3 = New System.Windows.Forms.RadioButton()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.t8c2 = New System.Windows.Forms.DateTimePicker()
        Me.t8c1 = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.t8c14 = New System.Windows.Forms.Button()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.t10c3 = New System.Windows.Forms.CheckBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.t10c2 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.t1c8 = New System.Windows.Forms.NumericUpDown()
        Me.t1c9 = New System.Windows.Forms.Button()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.t10c1 = New System.Windows.Forms.CheckBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.TabPage15 = New System.Windows.Forms.TabPage()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.MSComm1 = New AxMSCommLib.AxMSComm()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.pg = New System.Windows.Forms.ListBox()
        Me.dbl = New System.Windows.Forms.ListBox()
        Me.drf = New System.Windows.Forms.ComboBox()
        Me.procn = New System.Windows.Forms.ListBox()
        Me.yg = New System.Windows.Forms.ListBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.t1c5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        CType(Me.t2c3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.t2c12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.t2c6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.t2c9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage12.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        CType(Me.t2c19, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox11.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.t3c4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.t3c1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.TabPage13.SuspendLayout()
        CType(Me.t4c2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.t4c6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.t4c8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage14.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        CType(Me.t4c14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.t4c16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox12.SuspendLayout()
        CType(Me.t4c10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.t4c18, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.t5c6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.t5c1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        Me.f1.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.t8c13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.t1c8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage15.SuspendLayout()
        CType(Me.MSComm1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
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
        Me.TabControl1.Controls.Add(Me.TabPage10)
        Me.TabControl1.Controls.Add(Me.TabPage15)
        Me.TabControl1.Location = New System.Drawing.Point(16, 13)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(785, 382)
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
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
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage1.Size = New System.Drawing.Size(777, 355)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "General"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        't1c7
        '
        Me.t1c7.Location = New System.Drawing.Point(650, 326)
        Me.t1c7.Name = "t1c7"
        Me.t1c7.Size = New System.Drawing.Size(120, 23)
        Me.t1c7.TabIndex = 7
        Me.t1c7.Text = "Restore Defaults"
        Me.t1c7.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Red
        Me.Label13.Location = New System.Drawing.Point(156, 311)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(88, 14)
        Me.Label13.TabIndex = 16
        Me.Label13.Text = "Ctrl + Alt + U"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Red
        Me.Label12.Location = New System.Drawing.Point(156, 282)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(88, 14)
        Me.Label12.TabIndex = 15
        Me.Label12.Text = "Ctrl + Alt + D"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(17, 311)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(117, 14)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "Restore Software"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(17, 282)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(96, 14)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "Hide Software"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(7, 250)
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
        Me.t1c6.Size = New System.Drawing.Size(234, 18)
        Me.t1c6.TabIndex = 6
        Me.t1c6.Text = "Software minimize in system tray"
        Me.t1c6.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(239, 151)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 14)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Second"
        '
        't1c5
        '
        Me.t1c5.Location = New System.Drawing.Point(159, 149)
        Me.t1c5.Maximum = New Decimal(New Integer() {4000, 0, 0, 0})
        Me.t1c5.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.t1c5.Name = "t1c5"
        Me.t1c5.Size = New System.Drawing.Size(74, 22)
        Me.t1c5.TabIndex = 5
        Me.t1c5.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(17, 151)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(136, 14)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Cycle cameras every"
        '
        't1c4
        '
        Me.t1c4.AutoSize = True
        Me.t1c4.Location = New System.Drawing.Point(20, 115)
        Me.t1c4.Name = "t1c4"
        Me.t1c4.Size = New System.Drawing.Size(439, 18)
        Me.t1c4.TabIndex = 4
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
        Me.t1c3.Size = New System.Drawing.Size(121, 22)
        Me.t1c3.TabIndex = 3
        '
        't1c2
        '
        Me.t1c2.AutoSize = True
        Me.t1c2.Location = New System.Drawing.Point(20, 79)
        Me.t1c2.Name = "t1c2"
        Me.t1c2.Size = New System.Drawing.Size(162, 18)
        Me.t1c2.TabIndex = 2
        Me.t1c2.Text = "Launch Watchman in:"
        Me.t1c2.UseVisualStyleBackColor = True
        '
        't1c1
        '
        Me.t1c1.AutoSize = True
        Me.t1c1.Location = New System.Drawing.Point(20, 43)
        Me.t1c1.Name = "t1c1"
        Me.t1c1.Size = New System.Drawing.Size(256, 18)
        Me.t1c1.TabIndex = 1
        Me.t1c1.Text = "Launch Watchman on windows start"
        Me.t1c1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(7, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(211, 18)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "General application settings"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TabControl2)
        Me.TabPage2.Controls.Add(Me.t2c13)
        Me.TabPage2.Location = New System.Drawing.Point(4, 23)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage2.Size = New System.Drawing.Size(777, 355)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Camera"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage11)
        Me.TabControl2.Controls.Add(Me.TabPage12)
        Me.TabControl2.Location = New System.Drawing.Point(7, 6)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(760, 314)
        Me.TabControl2.TabIndex = 35
        '
        'TabPage11
        '
        Me.TabPage11.Controls.Add(Me.t2c30)
        Me.TabPage11.Controls.Add(Me.Label16)
        Me.TabPage11.Controls.Add(Me.t2c14)
        Me.TabPage11.Controls.Add(Me.t2c10)
        Me.TabPage11.Controls.Add(Me.Label17)
        Me.TabPage11.Controls.Add(Me.t2c7)
        Me.TabPage11.Controls.Add(Me.Label65)
        Me.TabPage11.Controls.Add(Me.t2c1)
        Me.TabPage11.Controls.Add(Me.t2c3)
        Me.TabPage11.Controls.Add(Me.t2c11)
        Me.TabPage11.Controls.Add(Me.t2c2)
        Me.TabPage11.Controls.Add(Me.t2c12)
        Me.TabPage11.Controls.Add(Me.Label21)
        Me.TabPage11.Controls.Add(Me.Label20)
        Me.TabPage11.Controls.Add(Me.Label23)
        Me.TabPage11.Controls.Add(Me.t2c4)
        Me.TabPage11.Controls.Add(Me.Label24)
        Me.TabPage11.Controls.Add(Me.t2c6)
        Me.TabPage11.Controls.Add(Me.t2c8)
        Me.TabPage11.Controls.Add(Me.t2c5)
        Me.TabPage11.Controls.Add(Me.t2c9)
        Me.TabPage11.Controls.Add(Me.Label27)
        Me.TabPage11.Controls.Add(Me.Label26)
        Me.TabPage11.Location = New System.Drawing.Point(4, 23)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage11.Size = New System.Drawing.Size(752, 287)
        Me.TabPage11.TabIndex = 0
        Me.TabPage11.Text = "Camera Settings"
        Me.TabPage11.UseVisualStyleBackColor = True
        '
        't2c30
        '
        Me.t2c30.AutoSize = True
        Me.t2c30.Location = New System.Drawing.Point(521, 72)
        Me.t2c30.Name = "t2c30"
        Me.t2c30.Size = New System.Drawing.Size(147, 17)
        Me.t2c30.TabIndex = 35
        Me.t2c30.Text = "All cam live on zoom view"
        Me.t2c30.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(6, 10)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(70, 16)
        Me.Label16.TabIndex = 5
        Me.Label16.Text = "Camera 1"
        '
        't2c14
        '
        Me.t2c14.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.t2c14.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t2c14.FormattingEnabled = True
        Me.t2c14.Items.AddRange(New Object() {"Low (Minimum CPU Load)", "Medium (Normal CPU Load)", "Live (High CPU Load)"})
        Me.t2c14.Location = New System.Drawing.Point(521, 44)
        Me.t2c14.Name = "t2c14"
        Me.t2c14.Size = New System.Drawing.Size(196, 22)
        Me.t2c14.TabIndex = 8
        '
        't2c10
        '
        Me.t2c10.Location = New System.Drawing.Point(411, 180)
        Me.t2c10.Name = "t2c10"
        Me.t2c10.Size = New System.Drawing.Size(102, 23)
        Me.t2c10.TabIndex = 6
        Me.t2c10.Text = "Configure"
        Me.t2c10.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 41)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(114, 14)
        Me.Label17.TabIndex = 9
        Me.Label17.Text = "Camera Property"
        '
        't2c7
        '
        Me.t2c7.Location = New System.Drawing.Point(411, 37)
        Me.t2c7.Name = "t2c7"
        Me.t2c7.Size = New System.Drawing.Size(102, 23)
        Me.t2c7.TabIndex = 4
        Me.t2c7.Text = "Configure"
        Me.t2c7.UseVisualStyleBackColor = True
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.Label65.Location = New System.Drawing.Point(518, 17)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(183, 16)
        Me.Label65.TabIndex = 34
        Me.Label65.Text = "Camera mode (frame rate)"
        '
        't2c1
        '
        Me.t2c1.Location = New System.Drawing.Point(121, 37)
        Me.t2c1.Name = "t2c1"
        Me.t2c1.Size = New System.Drawing.Size(102, 23)
        Me.t2c1.TabIndex = 1
        Me.t2c1.Text = "Configure"
        Me.t2c1.UseVisualStyleBackColor = True
        '
        't2c3
        '
        Me.t2c3.Location = New System.Drawing.Point(9, 95)
        Me.t2c3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.t2c3.Maximum = 50
        Me.t2c3.Name = "t2c3"
        Me.t2c3.Size = New System.Drawing.Size(214, 45)
        Me.t2c3.TabIndex = 2
        Me.t2c3.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        't2c11
        '
        Me.t2c11.AutoSize = True
        Me.t2c11.Location = New System.Drawing.Point(291, 209)
        Me.t2c11.Name = "t2c11"
        Me.t2c11.Size = New System.Drawing.Size(181, 14)
        Me.t2c11.TabIndex = 26
        Me.t2c11.Text = "Decrease camera speed (0)"
        '
        't2c2
        '
        Me.t2c2.AutoSize = True
        Me.t2c2.Location = New System.Drawing.Point(6, 70)
        Me.t2c2.Name = "t2c2"
        Me.t2c2.Size = New System.Drawing.Size(181, 14)
        Me.t2c2.TabIndex = 11
        Me.t2c2.Text = "Decrease camera speed (0)"
        '
        't2c12
        '
        Me.t2c12.Location = New System.Drawing.Point(294, 234)
        Me.t2c12.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.t2c12.Maximum = 50
        Me.t2c12.Name = "t2c12"
        Me.t2c12.Size = New System.Drawing.Size(214, 45)
        Me.t2c12.TabIndex = 7
        Me.t2c12.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.Label21.Location = New System.Drawing.Point(6, 149)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(70, 16)
        Me.Label21.TabIndex = 13
        Me.Label21.Text = "Camera 2"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(6, 180)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(114, 14)
        Me.Label20.TabIndex = 14
        Me.Label20.Text = "Camera Property"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(291, 180)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(114, 14)
        Me.Label23.TabIndex = 24
        Me.Label23.Text = "Camera Property"
        '
        't2c4
        '
        Me.t2c4.Location = New System.Drawing.Point(121, 176)
        Me.t2c4.Name = "t2c4"
        Me.t2c4.Size = New System.Drawing.Size(102, 23)
        Me.t2c4.TabIndex = 3
        Me.t2c4.Text = "Configure"
        Me.t2c4.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.Label24.Location = New System.Drawing.Point(291, 149)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(70, 16)
        Me.Label24.TabIndex = 23
        Me.Label24.Text = "Camera 4"
        '
        't2c6
        '
        Me.t2c6.Location = New System.Drawing.Point(9, 234)
        Me.t2c6.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.t2c6.Maximum = 50
        Me.t2c6.Name = "t2c6"
        Me.t2c6.Size = New System.Drawing.Size(214, 45)
        Me.t2c6.TabIndex = 12
        Me.t2c6.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        't2c8
        '
        Me.t2c8.AutoSize = True
        Me.t2c8.Location = New System.Drawing.Point(291, 70)
        Me.t2c8.Name = "t2c8"
        Me.t2c8.Size = New System.Drawing.Size(181, 14)
        Me.t2c8.TabIndex = 21
        Me.t2c8.Text = "Decrease camera speed (0)"
        '
        't2c5
        '
        Me.t2c5.AutoSize = True
        Me.t2c5.Location = New System.Drawing.Point(6, 209)
        Me.t2c5.Name = "t2c5"
        Me.t2c5.Size = New System.Drawing.Size(181, 14)
        Me.t2c5.TabIndex = 16
        Me.t2c5.Text = "Decrease camera speed (0)"
        '
        't2c9
        '
        Me.t2c9.Location = New System.Drawing.Point(294, 95)
        Me.t2c9.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.t2c9.Maximum = 50
        Me.t2c9.Name = "t2c9"
        Me.t2c9.Size = New System.Drawing.Size(214, 45)
        Me.t2c9.TabIndex = 5
        Me.t2c9.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.Label27.Location = New System.Drawing.Point(291, 10)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(70, 16)
        Me.Label27.TabIndex = 18
        Me.Label27.Text = "Camera 3"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(291, 41)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(114, 14)
        Me.Label26.TabIndex = 19
        Me.Label26.Text = "Camera Property"
        '
        'TabPage12
        '
        Me.TabPage12.Controls.Add(Me.Button14)
        Me.TabPage12.Controls.Add(Me.Label73)
        Me.TabPage12.Controls.Add(Me.Label2)
        Me.TabPage12.Controls.Add(Me.GroupBox10)
        Me.TabPage12.Controls.Add(Me.GroupBox11)
        Me.TabPage12.Controls.Add(Me.Label70)
        Me.TabPage12.Location = New System.Drawing.Point(4, 23)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage12.Size = New System.Drawing.Size(752, 287)
        Me.TabPage12.TabIndex = 1
        Me.TabPage12.Text = "IP Camera"
        Me.TabPage12.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(632, 6)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(114, 23)
        Me.Button14.TabIndex = 30
        Me.Button14.Text = "Search Camera"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.ForeColor = System.Drawing.Color.Red
        Me.Label73.Location = New System.Drawing.Point(414, 266)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(325, 13)
        Me.Label73.TabIndex = 29
        Me.Label73.Text = "You must restart your software to apply these changes."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(12, 267)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(130, 13)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "Double click to delete"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.t2c19)
        Me.GroupBox10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.GroupBox10.Location = New System.Drawing.Point(9, 131)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(733, 132)
        Me.GroupBox10.TabIndex = 27
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Camera List"
        '
        't2c19
        '
        Me.t2c19.AllowUserToAddRows = False
        Me.t2c19.AllowUserToDeleteRows = False
        Me.t2c19.AllowUserToOrderColumns = True
        Me.t2c19.AllowUserToResizeRows = False
        Me.t2c19.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.t2c19.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.t2c19.Location = New System.Drawing.Point(6, 21)
        Me.t2c19.Name = "t2c19"
        Me.t2c19.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.t2c19.Size = New System.Drawing.Size(721, 103)
        Me.t2c19.TabIndex = 0
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.ComboBox3)
        Me.GroupBox11.Controls.Add(Me.Label84)
        Me.GroupBox11.Controls.Add(Me.Label83)
        Me.GroupBox11.Controls.Add(Me.Label82)
        Me.GroupBox11.Controls.Add(Me.Label81)
        Me.GroupBox11.Controls.Add(Me.ComboBox2)
        Me.GroupBox11.Controls.Add(Me.Label77)
        Me.GroupBox11.Controls.Add(Me.ComboBox1)
        Me.GroupBox11.Controls.Add(Me.t2c17)
        Me.GroupBox11.Controls.Add(Me.Label71)
        Me.GroupBox11.Controls.Add(Me.t2c16)
        Me.GroupBox11.Controls.Add(Me.Label69)
        Me.GroupBox11.Controls.Add(Me.t2c15)
        Me.GroupBox11.Controls.Add(Me.Label68)
        Me.GroupBox11.Controls.Add(Me.t2c18)
        Me.GroupBox11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.GroupBox11.Location = New System.Drawing.Point(9, 33)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(733, 91)
        Me.GroupBox11.TabIndex = 26
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Add IP Camera"
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(295, 10)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(21, 22)
        Me.ComboBox3.TabIndex = 92
        Me.ComboBox3.Visible = False
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.ForeColor = System.Drawing.Color.Gray
        Me.Label84.Location = New System.Drawing.Point(6, 68)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(41, 13)
        Me.Label84.TabIndex = 91
        Me.Label84.Text = "Brand"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.ForeColor = System.Drawing.Color.Gray
        Me.Label83.Location = New System.Drawing.Point(229, 23)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(41, 13)
        Me.Label83.TabIndex = 35
        Me.Label83.Text = "Brand"
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.ForeColor = System.Drawing.Color.Gray
        Me.Label82.Location = New System.Drawing.Point(53, 24)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(41, 13)
        Me.Label82.TabIndex = 34
        Me.Label82.Text = "Brand"
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.ForeColor = System.Drawing.Color.Black
        Me.Label81.Location = New System.Drawing.Point(179, 22)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(44, 14)
        Me.Label81.TabIndex = 33
        Me.Label81.Text = "Model"
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(182, 38)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(137, 22)
        Me.ComboBox2.TabIndex = 32
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.ForeColor = System.Drawing.Color.Black
        Me.Label77.Location = New System.Drawing.Point(3, 22)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(44, 14)
        Me.Label77.TabIndex = 31
        Me.Label77.Text = "Brand"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(6, 38)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(170, 22)
        Me.ComboBox1.TabIndex = 30
        '
        't2c17
        '
        Me.t2c17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.t2c17.Location = New System.Drawing.Point(601, 39)
        Me.t2c17.Name = "t2c17"
        Me.t2c17.Size = New System.Drawing.Size(124, 22)
        Me.t2c17.TabIndex = 3
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.ForeColor = System.Drawing.Color.Black
        Me.Label71.Location = New System.Drawing.Point(598, 22)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(69, 14)
        Me.Label71.TabIndex = 25
        Me.Label71.Text = "Password"
        '
        't2c16
        '
        Me.t2c16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.t2c16.Location = New System.Drawing.Point(471, 40)
        Me.t2c16.Name = "t2c16"
        Me.t2c16.Size = New System.Drawing.Size(124, 22)
        Me.t2c16.TabIndex = 2
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.ForeColor = System.Drawing.Color.Black
        Me.Label69.Location = New System.Drawing.Point(468, 23)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(54, 14)
        Me.Label69.TabIndex = 23
        Me.Label69.Text = "User ID"
        '
        't2c15
        '
        Me.t2c15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.t2c15.Location = New System.Drawing.Point(325, 39)
        Me.t2c15.Name = "t2c15"
        Me.t2c15.Size = New System.Drawing.Size(140, 22)
        Me.t2c15.TabIndex = 1
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.ForeColor = System.Drawing.Color.Black
        Me.Label68.Location = New System.Drawing.Point(322, 22)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(143, 14)
        Me.Label68.TabIndex = 21
        Me.Label68.Text = "IP Address or Domain"
        '
        't2c18
        '
        Me.t2c18.Location = New System.Drawing.Point(633, 63)
        Me.t2c18.Name = "t2c18"
        Me.t2c18.Size = New System.Drawing.Size(94, 23)
        Me.t2c18.TabIndex = 4
        Me.t2c18.Text = "Add"
        Me.t2c18.UseVisualStyleBackColor = True
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.Label70.Location = New System.Drawing.Point(9, 8)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(149, 18)
        Me.Label70.TabIndex = 25
        Me.Label70.Text = "Manage IP Camera"
        '
        't2c13
        '
        Me.t2c13.Location = New System.Drawing.Point(650, 326)
        Me.t2c13.Name = "t2c13"
        Me.t2c13.Size = New System.Drawing.Size(120, 23)
        Me.t2c13.TabIndex = 9
        Me.t2c13.Text = "Restore Defaults"
        Me.t2c13.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Button24)
        Me.TabPage3.Controls.Add(Me.t3c16)
        Me.TabPage3.Controls.Add(Me.t3c15)
        Me.TabPage3.Controls.Add(Me.Label80)
        Me.TabPage3.Controls.Add(Me.chlist)
        Me.TabPage3.Controls.Add(Me.t3c14)
        Me.TabPage3.Controls.Add(Me.t3c12)
        Me.TabPage3.Controls.Add(Me.t3c13)
        Me.TabPage3.Controls.Add(Me.Label75)
        Me.TabPage3.Controls.Add(Me.Label74)
        Me.TabPage3.Controls.Add(Me.t3c11)
        Me.TabPage3.Controls.Add(Me.Label67)
        Me.TabPage3.Controls.Add(Me.t3c10)
        Me.TabPage3.Controls.Add(Me.t3c9)
        Me.TabPage3.Controls.Add(Me.t3c8)
        Me.TabPage3.Controls.Add(Me.t3c7)
        Me.TabPage3.Controls.Add(Me.t3c6)
        Me.TabPage3.Controls.Add(Me.Label25)
        Me.TabPage3.Controls.Add(Me.t3c4)
        Me.TabPage3.Controls.Add(Me.Label31)
        Me.TabPage3.Controls.Add(Me.t3c3)
        Me.TabPage3.Controls.Add(Me.t3c2)
        Me.TabPage3.Controls.Add(Me.Label30)
        Me.TabPage3.Controls.Add(Me.Label28)
        Me.TabPage3.Controls.Add(Me.t3c1)
        Me.TabPage3.Controls.Add(Me.Label29)
        Me.TabPage3.Controls.Add(Me.t3c5)
        Me.TabPage3.Controls.Add(Me.Label3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 23)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage3.Size = New System.Drawing.Size(777, 355)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Recording"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Button24
        '
        Me.Button24.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button24.Location = New System.Drawing.Point(360, 95)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(84, 23)
        Me.Button24.TabIndex = 107
        Me.Button24.Text = "Open Folder"
        Me.Button24.UseVisualStyleBackColor = True
        '
        't3c16
        '
        Me.t3c16.AutoSize = True
        Me.t3c16.ForeColor = System.Drawing.Color.Red
        Me.t3c16.Location = New System.Drawing.Point(583, 63)
        Me.t3c16.Name = "t3c16"
        Me.t3c16.Size = New System.Drawing.Size(119, 17)
        Me.t3c16.TabIndex = 106
        Me.t3c16.Text = "Compress recording"
        Me.t3c16.UseVisualStyleBackColor = True
        '
        't3c15
        '
        Me.t3c15.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.t3c15.FormattingEnabled = True
        Me.t3c15.Items.AddRange(New Object() {"640 X 480", "320 X 240"})
        Me.t3c15.Location = New System.Drawing.Point(389, 138)
        Me.t3c15.Name = "t3c15"
        Me.t3c15.Size = New System.Drawing.Size(110, 22)
        Me.t3c15.TabIndex = 105
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(247, 141)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(136, 14)
        Me.Label80.TabIndex = 104
        Me.Label80.Text = "Recording resolution"
        '
        'chlist
        '
        Me.chlist.FormattingEnabled = True
        Me.chlist.Location = New System.Drawing.Point(161, 286)
        Me.chlist.Name = "chlist"
        Me.chlist.Size = New System.Drawing.Size(275, 55)
        Me.chlist.TabIndex = 103
        '
        't3c14
        '
        Me.t3c14.AutoSize = True
        Me.t3c14.ForeColor = System.Drawing.Color.Red
        Me.t3c14.Location = New System.Drawing.Point(583, 39)
        Me.t3c14.Name = "t3c14"
        Me.t3c14.Size = New System.Drawing.Size(110, 17)
        Me.t3c14.TabIndex = 26
        Me.t3c14.Text = "Record on motion"
        Me.t3c14.UseVisualStyleBackColor = True
        '
        't3c12
        '
        Me.t3c12.AutoSize = True
        Me.t3c12.Location = New System.Drawing.Point(23, 248)
        Me.t3c12.Name = "t3c12"
        Me.t3c12.Size = New System.Drawing.Size(135, 17)
        Me.t3c12.TabIndex = 25
        Me.t3c12.Text = "Enable audio recording"
        Me.t3c12.UseVisualStyleBackColor = True
        '
        't3c13
        '
        Me.t3c13.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.t3c13.FormattingEnabled = True
        Me.t3c13.Location = New System.Drawing.Point(454, 283)
        Me.t3c13.Name = "t3c13"
        Me.t3c13.Size = New System.Drawing.Size(287, 22)
        Me.t3c13.TabIndex = 24
        Me.t3c13.Visible = False
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(20, 286)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(135, 14)
        Me.Label75.TabIndex = 23
        Me.Label75.Text = "Select audio devices"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.Label74.Location = New System.Drawing.Point(7, 213)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(214, 18)
        Me.Label74.TabIndex = 22
        Me.Label74.Text = "Audio recording parameters"
        '
        't3c11
        '
        Me.t3c11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.t3c11.FormattingEnabled = True
        Me.t3c11.Items.AddRange(New Object() {"Original", "High", "Above Normal", "Normal", "Below Normal", "Low"})
        Me.t3c11.Location = New System.Drawing.Point(141, 138)
        Me.t3c11.Name = "t3c11"
        Me.t3c11.Size = New System.Drawing.Size(100, 22)
        Me.t3c11.TabIndex = 21
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(20, 141)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(115, 14)
        Me.Label67.TabIndex = 20
        Me.Label67.Text = "Recording quality"
        '
        't3c10
        '
        Me.t3c10.AutoSize = True
        Me.t3c10.Location = New System.Drawing.Point(454, 180)
        Me.t3c10.Name = "t3c10"
        Me.t3c10.Size = New System.Drawing.Size(71, 17)
        Me.t3c10.TabIndex = 9
        Me.t3c10.Text = "Camera 4"
        Me.t3c10.UseVisualStyleBackColor = True
        '
        't3c9
        '
        Me.t3c9.AutoSize = True
        Me.t3c9.Location = New System.Drawing.Point(361, 181)
        Me.t3c9.Name = "t3c9"
        Me.t3c9.Size = New System.Drawing.Size(71, 17)
        Me.t3c9.TabIndex = 8
        Me.t3c9.Text = "Camera 3"
        Me.t3c9.UseVisualStyleBackColor = True
        '
        't3c8
        '
        Me.t3c8.AutoSize = True
        Me.t3c8.Location = New System.Drawing.Point(268, 181)
        Me.t3c8.Name = "t3c8"
        Me.t3c8.Size = New System.Drawing.Size(71, 17)
        Me.t3c8.TabIndex = 7
        Me.t3c8.Text = "Camera 2"
        Me.t3c8.UseVisualStyleBackColor = True
        '
        't3c7
        '
        Me.t3c7.AutoSize = True
        Me.t3c7.Location = New System.Drawing.Point(175, 181)
        Me.t3c7.Name = "t3c7"
        Me.t3c7.Size = New System.Drawing.Size(71, 17)
        Me.t3c7.TabIndex = 6
        Me.t3c7.Text = "Camera 1"
        Me.t3c7.UseVisualStyleBackColor = True
        '
        't3c6
        '
        Me.t3c6.AutoSize = True
        Me.t3c6.Location = New System.Drawing.Point(129, 181)
        Me.t3c6.Name = "t3c6"
        Me.t3c6.Size = New System.Drawing.Size(37, 17)
        Me.t3c6.TabIndex = 5
        Me.t3c6.Text = "All"
        Me.t3c6.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(20, 181)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(103, 14)
        Me.Label25.TabIndex = 19
        Me.Label25.Text = "Record Camera"
        '
        't3c4
        '
        Me.t3c4.Location = New System.Drawing.Point(690, 289)
        Me.t3c4.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.t3c4.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.t3c4.Name = "t3c4"
        Me.t3c4.Size = New System.Drawing.Size(74, 22)
        Me.t3c4.TabIndex = 4
        Me.t3c4.Value = New Decimal(New Integer() {5, 0, 0, 0})
        Me.t3c4.Visible = False
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(506, 291)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(167, 14)
        Me.Label31.TabIndex = 17
        Me.Label31.Text = "Recording frame / second"
        Me.Label31.Visible = False
        '
        't3c3
        '
        Me.t3c3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t3c3.Location = New System.Drawing.Point(284, 95)
        Me.t3c3.Name = "t3c3"
        Me.t3c3.Size = New System.Drawing.Size(70, 23)
        Me.t3c3.TabIndex = 3
        Me.t3c3.Text = "Browse..."
        Me.t3c3.UseVisualStyleBackColor = True
        '
        't3c2
        '
        Me.t3c2.Location = New System.Drawing.Point(23, 96)
        Me.t3c2.Name = "t3c2"
        Me.t3c2.Size = New System.Drawing.Size(255, 22)
        Me.t3c2.TabIndex = 2
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(20, 79)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(253, 14)
        Me.Label30.TabIndex = 14
        Me.Label30.Text = "Save photos,audio,video recordings in:"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(284, 43)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(38, 14)
        Me.Label28.TabIndex = 13
        Me.Label28.Text = "Days"
        '
        't3c1
        '
        Me.t3c1.Location = New System.Drawing.Point(204, 41)
        Me.t3c1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.t3c1.Name = "t3c1"
        Me.t3c1.Size = New System.Drawing.Size(74, 22)
        Me.t3c1.TabIndex = 1
        Me.t3c1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(20, 43)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(178, 14)
        Me.Label29.TabIndex = 11
        Me.Label29.Text = "Auto delete files older than"
        '
        't3c5
        '
        Me.t3c5.Location = New System.Drawing.Point(650, 326)
        Me.t3c5.Name = "t3c5"
        Me.t3c5.Size = New System.Drawing.Size(120, 23)
        Me.t3c5.TabIndex = 10
        Me.t3c5.Text = "Restore Defaults"
        Me.t3c5.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(7, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(214, 18)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Video recording parameters"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.TabControl3)
        Me.TabPage4.Controls.Add(Me.Label43)
        Me.TabPage4.Controls.Add(Me.Label32)
        Me.TabPage4.Controls.Add(Me.t4c17)
        Me.TabPage4.Controls.Add(Me.t4c9)
        Me.TabPage4.Controls.Add(Me.Label4)
        Me.TabPage4.Controls.Add(Me.t4c1)
        Me.TabPage4.Location = New System.Drawing.Point(4, 23)
        Me.TabPage4.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage4.Size = New System.Drawing.Size(777, 355)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Motion"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TabControl3
        '
        Me.TabControl3.Controls.Add(Me.TabPage13)
        Me.TabControl3.Controls.Add(Me.TabPage14)
        Me.TabControl3.Location = New System.Drawing.Point(10, 33)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(758, 314)
        Me.TabControl3.TabIndex = 48
        '
        'TabPage13
        '
        Me.TabPage13.Controls.Add(Me.Label34)
        Me.TabPage13.Controls.Add(Me.t4c2)
        Me.TabPage13.Controls.Add(Me.Label33)
        Me.TabPage13.Controls.Add(Me.t4c5)
        Me.TabPage13.Controls.Add(Me.t4c6)
        Me.TabPage13.Controls.Add(Me.t4c7)
        Me.TabPage13.Controls.Add(Me.t4c8)
        Me.TabPage13.Controls.Add(Me.Label37)
        Me.TabPage13.Controls.Add(Me.t4c4)
        Me.TabPage13.Controls.Add(Me.t4c3)
        Me.TabPage13.Location = New System.Drawing.Point(4, 23)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage13.Size = New System.Drawing.Size(750, 287)
        Me.TabPage13.TabIndex = 0
        Me.TabPage13.Text = "Day Mode"
        Me.TabPage13.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(6, 12)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(127, 14)
        Me.Label34.TabIndex = 14
        Me.Label34.Text = "Motion detect after"
        '
        't4c2
        '
        Me.t4c2.Location = New System.Drawing.Point(139, 10)
        Me.t4c2.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.t4c2.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.t4c2.Name = "t4c2"
        Me.t4c2.Size = New System.Drawing.Size(74, 22)
        Me.t4c2.TabIndex = 2
        Me.t4c2.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(219, 12)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(60, 14)
        Me.Label33.TabIndex = 16
        Me.Label33.Text = "Seconds"
        '
        't4c5
        '
        Me.t4c5.AutoSize = True
        Me.t4c5.Location = New System.Drawing.Point(6, 124)
        Me.t4c5.Name = "t4c5"
        Me.t4c5.Size = New System.Drawing.Size(125, 14)
        Me.t4c5.TabIndex = 17
        Me.t4c5.Text = "Area sensitivity (0)"
        '
        't4c6
        '
        Me.t4c6.Location = New System.Drawing.Point(9, 149)
        Me.t4c6.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.t4c6.Maximum = 50
        Me.t4c6.Name = "t4c6"
        Me.t4c6.Size = New System.Drawing.Size(270, 45)
        Me.t4c6.TabIndex = 5
        Me.t4c6.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        't4c7
        '
        Me.t4c7.AutoSize = True
        Me.t4c7.Location = New System.Drawing.Point(6, 205)
        Me.t4c7.Name = "t4c7"
        Me.t4c7.Size = New System.Drawing.Size(129, 14)
        Me.t4c7.TabIndex = 19
        Me.t4c7.Text = "Color sensitivity (0)"
        '
        't4c8
        '
        Me.t4c8.Location = New System.Drawing.Point(9, 230)
        Me.t4c8.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.t4c8.Maximum = 50
        Me.t4c8.Name = "t4c8"
        Me.t4c8.Size = New System.Drawing.Size(270, 45)
        Me.t4c8.TabIndex = 6
        Me.t4c8.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(6, 66)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(226, 14)
        Me.Label37.TabIndex = 21
        Me.Label37.Text = "Select camera for motion detection"
        '
        't4c4
        '
        Me.t4c4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.t4c4.FormattingEnabled = True
        Me.t4c4.Items.AddRange(New Object() {"Camera 1", "Camera 2", "Camera 3", "Camera 4"})
        Me.t4c4.Location = New System.Drawing.Point(9, 91)
        Me.t4c4.Name = "t4c4"
        Me.t4c4.Size = New System.Drawing.Size(121, 22)
        Me.t4c4.TabIndex = 4
        '
        't4c3
        '
        Me.t4c3.AutoSize = True
        Me.t4c3.Location = New System.Drawing.Point(9, 37)
        Me.t4c3.Name = "t4c3"
        Me.t4c3.Size = New System.Drawing.Size(66, 17)
        Me.t4c3.TabIndex = 3
        Me.t4c3.Text = "Play Bell"
        Me.t4c3.UseVisualStyleBackColor = True
        '
        'TabPage14
        '
        Me.TabPage14.Controls.Add(Me.GroupBox15)
        Me.TabPage14.Controls.Add(Me.GroupBox14)
        Me.TabPage14.Controls.Add(Me.GroupBox13)
        Me.TabPage14.Controls.Add(Me.GroupBox12)
        Me.TabPage14.Controls.Add(Me.Label42)
        Me.TabPage14.Controls.Add(Me.t4c10)
        Me.TabPage14.Controls.Add(Me.Label41)
        Me.TabPage14.Controls.Add(Me.Label22)
        Me.TabPage14.Controls.Add(Me.Label35)
        Me.TabPage14.Controls.Add(Me.t4c18)
        Me.TabPage14.Controls.Add(Me.Label19)
        Me.TabPage14.Location = New System.Drawing.Point(4, 23)
        Me.TabPage14.Name = "TabPage14"
        Me.TabPage14.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage14.Size = New System.Drawing.Size(750, 287)
        Me.TabPage14.TabIndex = 1
        Me.TabPage14.Text = "Night Mode"
        Me.TabPage14.UseVisualStyleBackColor = True
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.Label79)
        Me.GroupBox15.Controls.Add(Me.chlist1)
        Me.GroupBox15.Controls.Add(Me.t4c24)
        Me.GroupBox15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.GroupBox15.Location = New System.Drawing.Point(470, 14)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(274, 235)
        Me.GroupBox15.TabIndex = 49
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Sound detection"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.ForeColor = System.Drawing.Color.Black
        Me.Label79.Location = New System.Drawing.Point(3, 45)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(135, 14)
        Me.Label79.TabIndex = 105
        Me.Label79.Text = "Select audio devices"
        '
        'chlist1
        '
        Me.chlist1.FormattingEnabled = True
        Me.chlist1.Location = New System.Drawing.Point(6, 62)
        Me.chlist1.Name = "chlist1"
        Me.chlist1.Size = New System.Drawing.Size(262, 157)
        Me.chlist1.TabIndex = 104
        '
        't4c24
        '
        Me.t4c24.AutoSize = True
        Me.t4c24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.t4c24.Location = New System.Drawing.Point(6, 20)
        Me.t4c24.Name = "t4c24"
        Me.t4c24.Size = New System.Drawing.Size(138, 17)
        Me.t4c24.TabIndex = 44
        Me.t4c24.Text = "Enable sound detection"
        Me.t4c24.UseVisualStyleBackColor = True
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.t4c11)
        Me.GroupBox14.Controls.Add(Me.t4c12)
        Me.GroupBox14.Controls.Add(Me.t4c26)
        Me.GroupBox14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.GroupBox14.Location = New System.Drawing.Point(287, 156)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(175, 93)
        Me.GroupBox14.TabIndex = 49
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Select actions on motion"
        '
        't4c11
        '
        Me.t4c11.AutoSize = True
        Me.t4c11.ForeColor = System.Drawing.Color.Black
        Me.t4c11.Location = New System.Drawing.Point(6, 20)
        Me.t4c11.Name = "t4c11"
        Me.t4c11.Size = New System.Drawing.Size(71, 17)
        Me.t4c11.TabIndex = 10
        Me.t4c11.Text = "Play siren"
        Me.t4c11.UseVisualStyleBackColor = True
        '
        't4c12
        '
        Me.t4c12.AutoSize = True
        Me.t4c12.ForeColor = System.Drawing.Color.Black
        Me.t4c12.Location = New System.Drawing.Point(5, 44)
        Me.t4c12.Name = "t4c12"
        Me.t4c12.Size = New System.Drawing.Size(77, 17)
        Me.t4c12.TabIndex = 11
        Me.t4c12.Text = "Send SMS"
        Me.t4c12.UseVisualStyleBackColor = True
        '
        't4c26
        '
        Me.t4c26.AutoSize = True
        Me.t4c26.ForeColor = System.Drawing.Color.Black
        Me.t4c26.Location = New System.Drawing.Point(6, 68)
        Me.t4c26.Name = "t4c26"
        Me.t4c26.Size = New System.Drawing.Size(77, 17)
        Me.t4c26.TabIndex = 47
        Me.t4c26.Text = "Phone Call"
        Me.t4c26.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Label78)
        Me.GroupBox13.Controls.Add(Me.Label76)
        Me.GroupBox13.Controls.Add(Me.t4c25)
        Me.GroupBox13.Controls.Add(Me.t4c13)
        Me.GroupBox13.Controls.Add(Me.t4c14)
        Me.GroupBox13.Controls.Add(Me.t4c15)
        Me.GroupBox13.Controls.Add(Me.t4c16)
        Me.GroupBox13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.GroupBox13.Location = New System.Drawing.Point(12, 68)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(269, 206)
        Me.GroupBox13.TabIndex = 49
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Sensitivity"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label78.Location = New System.Drawing.Point(68, 44)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(94, 14)
        Me.Label78.TabIndex = 47
        Me.Label78.Text = "sound decibel"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.ForeColor = System.Drawing.Color.Black
        Me.Label76.Location = New System.Drawing.Point(6, 18)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(114, 14)
        Me.Label76.TabIndex = 45
        Me.Label76.Text = "Sound sensitivity"
        '
        't4c25
        '
        Me.t4c25.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.t4c25.FormattingEnabled = True
        Me.t4c25.Location = New System.Drawing.Point(9, 41)
        Me.t4c25.Name = "t4c25"
        Me.t4c25.Size = New System.Drawing.Size(56, 22)
        Me.t4c25.TabIndex = 46
        '
        't4c13
        '
        Me.t4c13.AutoSize = True
        Me.t4c13.ForeColor = System.Drawing.Color.Black
        Me.t4c13.Location = New System.Drawing.Point(6, 68)
        Me.t4c13.Name = "t4c13"
        Me.t4c13.Size = New System.Drawing.Size(125, 14)
        Me.t4c13.TabIndex = 28
        Me.t4c13.Text = "Area sensitivity (0)"
        '
        't4c14
        '
        Me.t4c14.Location = New System.Drawing.Point(9, 85)
        Me.t4c14.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.t4c14.Maximum = 50
        Me.t4c14.Name = "t4c14"
        Me.t4c14.Size = New System.Drawing.Size(251, 45)
        Me.t4c14.TabIndex = 17
        Me.t4c14.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        't4c15
        '
        Me.t4c15.AutoSize = True
        Me.t4c15.ForeColor = System.Drawing.Color.Black
        Me.t4c15.Location = New System.Drawing.Point(6, 135)
        Me.t4c15.Name = "t4c15"
        Me.t4c15.Size = New System.Drawing.Size(129, 14)
        Me.t4c15.TabIndex = 30
        Me.t4c15.Text = "Color sensitivity (0)"
        '
        't4c16
        '
        Me.t4c16.Location = New System.Drawing.Point(9, 152)
        Me.t4c16.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.t4c16.Maximum = 50
        Me.t4c16.Name = "t4c16"
        Me.t4c16.Size = New System.Drawing.Size(251, 45)
        Me.t4c16.TabIndex = 18
        Me.t4c16.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.t4c23)
        Me.GroupBox12.Controls.Add(Me.t4c19)
        Me.GroupBox12.Controls.Add(Me.t4c20)
        Me.GroupBox12.Controls.Add(Me.t4c21)
        Me.GroupBox12.Controls.Add(Me.t4c22)
        Me.GroupBox12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.GroupBox12.Location = New System.Drawing.Point(287, 11)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(177, 139)
        Me.GroupBox12.TabIndex = 48
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Select camera for motion"
        '
        't4c23
        '
        Me.t4c23.AutoSize = True
        Me.t4c23.ForeColor = System.Drawing.Color.Black
        Me.t4c23.Location = New System.Drawing.Point(6, 117)
        Me.t4c23.Name = "t4c23"
        Me.t4c23.Size = New System.Drawing.Size(71, 17)
        Me.t4c23.TabIndex = 16
        Me.t4c23.Text = "Camera 4"
        Me.t4c23.UseVisualStyleBackColor = True
        '
        't4c19
        '
        Me.t4c19.AutoSize = True
        Me.t4c19.ForeColor = System.Drawing.Color.Black
        Me.t4c19.Location = New System.Drawing.Point(6, 21)
        Me.t4c19.Name = "t4c19"
        Me.t4c19.Size = New System.Drawing.Size(76, 17)
        Me.t4c19.TabIndex = 12
        Me.t4c19.Text = "All Camera"
        Me.t4c19.UseVisualStyleBackColor = True
        '
        't4c20
        '
        Me.t4c20.AutoSize = True
        Me.t4c20.ForeColor = System.Drawing.Color.Black
        Me.t4c20.Location = New System.Drawing.Point(6, 45)
        Me.t4c20.Name = "t4c20"
        Me.t4c20.Size = New System.Drawing.Size(71, 17)
        Me.t4c20.TabIndex = 13
        Me.t4c20.Text = "Camera 1"
        Me.t4c20.UseVisualStyleBackColor = True
        '
        't4c21
        '
        Me.t4c21.AutoSize = True
        Me.t4c21.ForeColor = System.Drawing.Color.Black
        Me.t4c21.Location = New System.Drawing.Point(6, 69)
        Me.t4c21.Name = "t4c21"
        Me.t4c21.Size = New System.Drawing.Size(71, 17)
        Me.t4c21.TabIndex = 14
        Me.t4c21.Text = "Camera 2"
        Me.t4c21.UseVisualStyleBackColor = True
        '
        't4c22
        '
        Me.t4c22.AutoSize = True
        Me.t4c22.ForeColor = System.Drawing.Color.Black
        Me.t4c22.Location = New System.Drawing.Point(6, 93)
        Me.t4c22.Name = "t4c22"
        Me.t4c22.Size = New System.Drawing.Size(71, 17)
        Me.t4c22.TabIndex = 15
        Me.t4c22.Text = "Camera 3"
        Me.t4c22.UseVisualStyleBackColor = True
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(9, 14)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(76, 14)
        Me.Label42.TabIndex = 25
        Me.Label42.Text = "Start after "
        '
        't4c10
        '
        Me.t4c10.Location = New System.Drawing.Point(91, 12)
        Me.t4c10.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.t4c10.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.t4c10.Name = "t4c10"
        Me.t4c10.Size = New System.Drawing.Size(74, 22)
        Me.t4c10.TabIndex = 8
        Me.t4c10.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(171, 14)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(56, 14)
        Me.Label41.TabIndex = 27
        Me.Label41.Text = "Minutes"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(9, 42)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(74, 14)
        Me.Label22.TabIndex = 40
        Me.Label22.Text = "Stop after "
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(710, 38)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(98, 14)
        Me.Label35.TabIndex = 43
        Me.Label35.Text = "Select Camera"
        Me.Label35.Visible = False
        '
        't4c18
        '
        Me.t4c18.Location = New System.Drawing.Point(91, 40)
        Me.t4c18.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.t4c18.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.t4c18.Name = "t4c18"
        Me.t4c18.Size = New System.Drawing.Size(74, 22)
        Me.t4c18.TabIndex = 9
        Me.t4c18.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(171, 42)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(37, 14)
        Me.Label19.TabIndex = 42
        Me.Label19.Text = "Hour"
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
        Me.t4c17.Location = New System.Drawing.Point(650, 6)
        Me.t4c17.Name = "t4c17"
        Me.t4c17.Size = New System.Drawing.Size(120, 23)
        Me.t4c17.TabIndex = 19
        Me.t4c17.Text = "Restore Defaults"
        Me.t4c17.UseVisualStyleBackColor = True
        '
        't4c9
        '
        Me.t4c9.AutoSize = True
        Me.t4c9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t4c9.ForeColor = System.Drawing.Color.Red
        Me.t4c9.Location = New System.Drawing.Point(530, 9)
        Me.t4c9.Name = "t4c9"
        Me.t4c9.Size = New System.Drawing.Size(114, 17)
        Me.t4c9.TabIndex = 7
        Me.t4c9.Text = "Use night mode"
        Me.t4c9.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(7, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(196, 18)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Motion detection settings"
        '
        't4c1
        '
        Me.t4c1.AutoSize = True
        Me.t4c1.Checked = True
        Me.t4c1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t4c1.ForeColor = System.Drawing.Color.Red
        Me.t4c1.Location = New System.Drawing.Point(417, 9)
        Me.t4c1.Name = "t4c1"
        Me.t4c1.Size = New System.Drawing.Size(107, 17)
        Me.t4c1.TabIndex = 1
        Me.t4c1.TabStop = True
        Me.t4c1.Text = "Use day mode"
        Me.t4c1.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.t5c14)
        Me.TabPage5.Controls.Add(Me.Label86)
        Me.TabPage5.Controls.Add(Me.t5c13)
        Me.TabPage5.Controls.Add(Me.Button3)
        Me.TabPage5.Controls.Add(Me.t5c12)
        Me.TabPage5.Controls.Add(Me.t5c11)
        Me.TabPage5.Controls.Add(Me.t5c10)
        Me.TabPage5.Controls.Add(Me.t5c9)
        Me.TabPage5.Controls.Add(Me.t5c8)
        Me.TabPage5.Controls.Add(Me.t5c7)
        Me.TabPage5.Controls.Add(Me.t5c6)
        Me.TabPage5.Controls.Add(Me.t5c5)
        Me.TabPage5.Controls.Add(Me.t5c4)
        Me.TabPage5.Controls.Add(Me.Label18)
        Me.TabPage5.Controls.Add(Me.t5c1)
        Me.TabPage5.Controls.Add(Me.t5c2)
        Me.TabPage5.Controls.Add(Me.Label55)
        Me.TabPage5.Controls.Add(Me.t5c3)
        Me.TabPage5.Controls.Add(Me.Label5)
        Me.TabPage5.Location = New System.Drawing.Point(4, 23)
        Me.TabPage5.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage5.Size = New System.Drawing.Size(777, 355)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Broadcast"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        't5c14
        '
        Me.t5c14.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.t5c14.FormattingEnabled = True
        Me.t5c14.Items.AddRange(New Object() {"640 X 480", "320 X 240", "160 X 120"})
        Me.t5c14.Location = New System.Drawing.Point(162, 264)
        Me.t5c14.Name = "t5c14"
        Me.t5c14.Size = New System.Drawing.Size(110, 22)
        Me.t5c14.TabIndex = 107
        Me.t5c14.Visible = False
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(20, 267)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(137, 14)
        Me.Label86.TabIndex = 106
        Me.Label86.Text = "Broadcast resolution"
        Me.Label86.Visible = False
        '
        't5c13
        '
        Me.t5c13.AutoSize = True
        Me.t5c13.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t5c13.ForeColor = System.Drawing.Color.Red
        Me.t5c13.Location = New System.Drawing.Point(268, 81)
        Me.t5c13.Name = "t5c13"
        Me.t5c13.Size = New System.Drawing.Size(0, 14)
        Me.t5c13.TabIndex = 53
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(23, 75)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(239, 23)
        Me.Button3.TabIndex = 9
        Me.Button3.Text = "Click here for broadcast expiry date"
        Me.Button3.UseVisualStyleBackColor = True
        '
        't5c12
        '
        Me.t5c12.AutoSize = True
        Me.t5c12.Location = New System.Drawing.Point(534, 226)
        Me.t5c12.Name = "t5c12"
        Me.t5c12.Size = New System.Drawing.Size(71, 17)
        Me.t5c12.TabIndex = 7
        Me.t5c12.Text = "Camera 4"
        Me.t5c12.UseVisualStyleBackColor = True
        Me.t5c12.Visible = False
        '
        't5c11
        '
        Me.t5c11.AutoSize = True
        Me.t5c11.Location = New System.Drawing.Point(441, 226)
        Me.t5c11.Name = "t5c11"
        Me.t5c11.Size = New System.Drawing.Size(71, 17)
        Me.t5c11.TabIndex = 6
        Me.t5c11.Text = "Camera 3"
        Me.t5c11.UseVisualStyleBackColor = True
        Me.t5c11.Visible = False
        '
        't5c10
        '
        Me.t5c10.AutoSize = True
        Me.t5c10.Location = New System.Drawing.Point(348, 226)
        Me.t5c10.Name = "t5c10"
        Me.t5c10.Size = New System.Drawing.Size(71, 17)
        Me.t5c10.TabIndex = 5
        Me.t5c10.Text = "Camera 2"
        Me.t5c10.UseVisualStyleBackColor = True
        Me.t5c10.Visible = False
        '
        't5c9
        '
        Me.t5c9.AutoSize = True
        Me.t5c9.Location = New System.Drawing.Point(255, 226)
        Me.t5c9.Name = "t5c9"
        Me.t5c9.Size = New System.Drawing.Size(71, 17)
        Me.t5c9.TabIndex = 4
        Me.t5c9.Text = "Camera 1"
        Me.t5c9.UseVisualStyleBackColor = True
        Me.t5c9.Visible = False
        '
        't5c8
        '
        Me.t5c8.AutoSize = True
        Me.t5c8.Location = New System.Drawing.Point(209, 226)
        Me.t5c8.Name = "t5c8"
        Me.t5c8.Size = New System.Drawing.Size(37, 17)
        Me.t5c8.TabIndex = 3
        Me.t5c8.Text = "All"
        Me.t5c8.UseVisualStyleBackColor = True
        Me.t5c8.Visible = False
        '
        't5c7
        '
        Me.t5c7.AutoSize = True
        Me.t5c7.Location = New System.Drawing.Point(242, 309)
        Me.t5c7.Name = "t5c7"
        Me.t5c7.Size = New System.Drawing.Size(53, 14)
        Me.t5c7.TabIndex = 46
        Me.t5c7.Text = "Second"
        Me.t5c7.Visible = False
        '
        't5c6
        '
        Me.t5c6.Location = New System.Drawing.Point(162, 305)
        Me.t5c6.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.t5c6.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.t5c6.Name = "t5c6"
        Me.t5c6.Size = New System.Drawing.Size(74, 22)
        Me.t5c6.TabIndex = 8
        Me.t5c6.Value = New Decimal(New Integer() {5, 0, 0, 0})
        Me.t5c6.Visible = False
        '
        't5c5
        '
        Me.t5c5.AutoSize = True
        Me.t5c5.Location = New System.Drawing.Point(20, 307)
        Me.t5c5.Name = "t5c5"
        Me.t5c5.Size = New System.Drawing.Size(136, 14)
        Me.t5c5.TabIndex = 44
        Me.t5c5.Text = "Cycle cameras every"
        Me.t5c5.Visible = False
        '
        't5c4
        '
        Me.t5c4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.t5c4.FormattingEnabled = True
        Me.t5c4.Items.AddRange(New Object() {"All", "Camera 1", "Camera 2", "Camera 3", "Camera 4"})
        Me.t5c4.Location = New System.Drawing.Point(451, 277)
        Me.t5c4.Name = "t5c4"
        Me.t5c4.Size = New System.Drawing.Size(121, 22)
        Me.t5c4.TabIndex = 43
        Me.t5c4.Visible = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(20, 226)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(183, 14)
        Me.Label18.TabIndex = 42
        Me.Label18.Text = "Select camera for broadcast"
        Me.Label18.Visible = False
        '
        't5c1
        '
        Me.t5c1.Location = New System.Drawing.Point(170, 39)
        Me.t5c1.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.t5c1.Name = "t5c1"
        Me.t5c1.Size = New System.Drawing.Size(74, 22)
        Me.t5c1.TabIndex = 1
        Me.t5c1.Visible = False
        '
        't5c2
        '
        Me.t5c2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t5c2.Location = New System.Drawing.Point(250, 39)
        Me.t5c2.Name = "t5c2"
        Me.t5c2.Size = New System.Drawing.Size(75, 23)
        Me.t5c2.TabIndex = 2
        Me.t5c2.Text = "Set"
        Me.t5c2.UseVisualStyleBackColor = True
        Me.t5c2.Visible = False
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
        Me.Label55.Visible = False
        '
        't5c3
        '
        Me.t5c3.Location = New System.Drawing.Point(650, 326)
        Me.t5c3.Name = "t5c3"
        Me.t5c3.Size = New System.Drawing.Size(120, 23)
        Me.t5c3.TabIndex = 10
        Me.t5c3.Text = "Restore Defaults"
        Me.t5c3.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(7, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(146, 18)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Broadcast settings"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.f1)
        Me.TabPage6.Controls.Add(Me.GroupBox7)
        Me.TabPage6.Controls.Add(Me.GroupBox6)
        Me.TabPage6.Controls.Add(Me.GroupBox4)
        Me.TabPage6.Controls.Add(Me.GroupBox3)
        Me.TabPage6.Controls.Add(Me.t6c12)
        Me.TabPage6.Controls.Add(Me.Label6)
        Me.TabPage6.Location = New System.Drawing.Point(4, 23)
        Me.TabPage6.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage6.Size = New System.Drawing.Size(777, 355)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "SMS/CALL"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'f1
        '
        Me.f1.Controls.Add(Me.vnote2)
        Me.f1.Controls.Add(Me.vnote1)
        Me.f1.Controls.Add(Me.Button18)
        Me.f1.Controls.Add(Me.Button17)
        Me.f1.Controls.Add(Me.GroupBox16)
        Me.f1.Controls.Add(Me.ComboBox4)
        Me.f1.Controls.Add(Me.Button15)
        Me.f1.Controls.Add(Me.Label85)
        Me.f1.Location = New System.Drawing.Point(50, 33)
        Me.f1.Name = "f1"
        Me.f1.Size = New System.Drawing.Size(307, 234)
        Me.f1.TabIndex = 45
        Me.f1.TabStop = False
        Me.f1.Text = "Mobile number verification"
        Me.f1.Visible = False
        '
        'vnote2
        '
        Me.vnote2.AutoSize = True
        Me.vnote2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vnote2.Location = New System.Drawing.Point(213, 101)
        Me.vnote2.Name = "vnote2"
        Me.vnote2.Size = New System.Drawing.Size(0, 14)
        Me.vnote2.TabIndex = 62
        '
        'vnote1
        '
        Me.vnote1.AutoSize = True
        Me.vnote1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vnote1.Location = New System.Drawing.Point(213, 42)
        Me.vnote1.Name = "vnote1"
        Me.vnote1.Size = New System.Drawing.Size(0, 14)
        Me.vnote1.TabIndex = 61
        '
        'Button18
        '
        Me.Button18.Location = New System.Drawing.Point(9, 97)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(198, 23)
        Me.Button18.TabIndex = 52
        Me.Button18.Text = "Send verification code"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(627, 283)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(102, 23)
        Me.Button17.TabIndex = 51
        Me.Button17.Text = "Back"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.Button16)
        Me.GroupBox16.Controls.Add(Me.Label90)
        Me.GroupBox16.Controls.Add(Me.TextBox8)
        Me.GroupBox16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.GroupBox16.Location = New System.Drawing.Point(10, 126)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(163, 98)
        Me.GroupBox16.TabIndex = 50
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Verify mobile number"
        '
        'Button16
        '
        Me.Button16.ForeColor = System.Drawing.Color.Black
        Me.Button16.Location = New System.Drawing.Point(9, 63)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(142, 23)
        Me.Button16.TabIndex = 36
        Me.Button16.Text = "Verify"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.ForeColor = System.Drawing.Color.Black
        Me.Label90.Location = New System.Drawing.Point(6, 18)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(147, 14)
        Me.Label90.TabIndex = 35
        Me.Label90.Text = "Enter verification code"
        '
        'TextBox8
        '
        Me.TextBox8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox8.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox8.ForeColor = System.Drawing.Color.Black
        Me.TextBox8.Location = New System.Drawing.Point(9, 35)
        Me.TextBox8.MaxLength = 4
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(142, 22)
        Me.TextBox8.TabIndex = 34
        '
        'ComboBox4
        '
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Items.AddRange(New Object() {"All", "Camera 1", "Camera 2", "Camera 3", "Camera 4"})
        Me.ComboBox4.Location = New System.Drawing.Point(10, 40)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(197, 22)
        Me.ComboBox4.TabIndex = 44
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(9, 68)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(198, 23)
        Me.Button15.TabIndex = 33
        Me.Button15.Text = "Click to check verified or not"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.Location = New System.Drawing.Point(8, 23)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(114, 14)
        Me.Label85.TabIndex = 26
        Me.Label85.Text = "Select Mobile No."
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label54)
        Me.GroupBox7.Controls.Add(Me.t6c9)
        Me.GroupBox7.Controls.Add(Me.t6c10)
        Me.GroupBox7.Controls.Add(Me.Label53)
        Me.GroupBox7.Location = New System.Drawing.Point(760, 201)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(10, 10)
        Me.GroupBox7.TabIndex = 44
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Send offline test sms"
        Me.GroupBox7.Visible = False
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
        Me.t6c9.TabIndex = 13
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
        Me.t6c10.TabIndex = 14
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
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Button23)
        Me.GroupBox6.Controls.Add(Me.Button22)
        Me.GroupBox6.Controls.Add(Me.Button21)
        Me.GroupBox6.Controls.Add(Me.Button20)
        Me.GroupBox6.Controls.Add(Me.Button19)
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
        Me.GroupBox6.Location = New System.Drawing.Point(437, 46)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(318, 172)
        Me.GroupBox6.TabIndex = 43
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Enter mobile no. to send sms/call"
        '
        'Button23
        '
        Me.Button23.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button23.Location = New System.Drawing.Point(249, 141)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(57, 23)
        Me.Button23.TabIndex = 37
        Me.Button23.Text = "Verify"
        Me.Button23.UseVisualStyleBackColor = True
        '
        'Button22
        '
        Me.Button22.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button22.Location = New System.Drawing.Point(249, 110)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(57, 23)
        Me.Button22.TabIndex = 36
        Me.Button22.Text = "Verify"
        Me.Button22.UseVisualStyleBackColor = True
        '
        'Button21
        '
        Me.Button21.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button21.Location = New System.Drawing.Point(249, 81)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(57, 23)
        Me.Button21.TabIndex = 35
        Me.Button21.Text = "Verify"
        Me.Button21.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button20.Location = New System.Drawing.Point(249, 52)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(57, 23)
        Me.Button20.TabIndex = 34
        Me.Button20.Text = "Verify"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button19.Location = New System.Drawing.Point(249, 21)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(57, 23)
        Me.Button19.TabIndex = 33
        Me.Button19.Text = "Verify"
        Me.Button19.UseVisualStyleBackColor = True
        '
        't6c3
        '
        Me.t6c3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.t6c3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t6c3.Location = New System.Drawing.Point(73, 21)
        Me.t6c3.MaxLength = 10
        Me.t6c3.Name = "t6c3"
        Me.t6c3.Size = New System.Drawing.Size(170, 22)
        Me.t6c3.TabIndex = 8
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
        Me.t6c4.Location = New System.Drawing.Point(73, 51)
        Me.t6c4.MaxLength = 10
        Me.t6c4.Name = "t6c4"
        Me.t6c4.Size = New System.Drawing.Size(170, 22)
        Me.t6c4.TabIndex = 9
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
        Me.t6c5.Location = New System.Drawing.Point(73, 81)
        Me.t6c5.MaxLength = 10
        Me.t6c5.Name = "t6c5"
        Me.t6c5.Size = New System.Drawing.Size(170, 22)
        Me.t6c5.TabIndex = 10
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
        Me.t6c6.Location = New System.Drawing.Point(73, 111)
        Me.t6c6.MaxLength = 10
        Me.t6c6.Name = "t6c6"
        Me.t6c6.Size = New System.Drawing.Size(170, 22)
        Me.t6c6.TabIndex = 11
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
        Me.t6c7.Location = New System.Drawing.Point(73, 141)
        Me.t6c7.MaxLength = 10
        Me.t6c7.Name = "t6c7"
        Me.t6c7.Size = New System.Drawing.Size(170, 22)
        Me.t6c7.TabIndex = 12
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
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.t6c17)
        Me.GroupBox4.Controls.Add(Me.Label72)
        Me.GroupBox4.Controls.Add(Me.t6c16)
        Me.GroupBox4.Controls.Add(Me.t6c15)
        Me.GroupBox4.Controls.Add(Me.Button5)
        Me.GroupBox4.Controls.Add(Me.Button4)
        Me.GroupBox4.Controls.Add(Me.t6c14)
        Me.GroupBox4.Location = New System.Drawing.Point(20, 224)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(735, 125)
        Me.GroupBox4.TabIndex = 42
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Online SMS/CALL parameters"
        '
        't6c17
        '
        Me.t6c17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.t6c17.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t6c17.Location = New System.Drawing.Point(134, 40)
        Me.t6c17.MaxLength = 15
        Me.t6c17.Name = "t6c17"
        Me.t6c17.Size = New System.Drawing.Size(116, 22)
        Me.t6c17.TabIndex = 56
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.Location = New System.Drawing.Point(10, 42)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(117, 14)
        Me.Label72.TabIndex = 57
        Me.Label72.Text = "Premises location"
        '
        't6c16
        '
        Me.t6c16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.t6c16.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t6c16.ForeColor = System.Drawing.Color.Red
        Me.t6c16.Location = New System.Drawing.Point(256, 101)
        Me.t6c16.Name = "t6c16"
        Me.t6c16.Size = New System.Drawing.Size(473, 19)
        Me.t6c16.TabIndex = 55
        '
        't6c15
        '
        Me.t6c15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.t6c15.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t6c15.ForeColor = System.Drawing.Color.Red
        Me.t6c15.Location = New System.Drawing.Point(256, 68)
        Me.t6c15.Name = "t6c15"
        Me.t6c15.Size = New System.Drawing.Size(473, 19)
        Me.t6c15.TabIndex = 54
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(9, 98)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(241, 23)
        Me.Button5.TabIndex = 7
        Me.Button5.Text = "Click here for sms/call balance"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(10, 68)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(240, 23)
        Me.Button4.TabIndex = 5
        Me.Button4.Text = "Click here for sms/call pack expiry date"
        Me.Button4.UseVisualStyleBackColor = True
        '
        't6c14
        '
        Me.t6c14.AutoSize = True
        Me.t6c14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.t6c14.Location = New System.Drawing.Point(10, 20)
        Me.t6c14.Name = "t6c14"
        Me.t6c14.Size = New System.Drawing.Size(124, 17)
        Me.t6c14.TabIndex = 6
        Me.t6c14.Text = "Send online sms/call"
        Me.t6c14.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.t6c13)
        Me.GroupBox3.Controls.Add(Me.Label38)
        Me.GroupBox3.Controls.Add(Me.Label51)
        Me.GroupBox3.Controls.Add(Me.t6c2)
        Me.GroupBox3.Controls.Add(Me.t6c11)
        Me.GroupBox3.Controls.Add(Me.t6c1)
        Me.GroupBox3.Controls.Add(Me.Label50)
        Me.GroupBox3.Controls.Add(Me.Label44)
        Me.GroupBox3.Controls.Add(Me.t6c8)
        Me.GroupBox3.Location = New System.Drawing.Point(20, 43)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(411, 175)
        Me.GroupBox3.TabIndex = 41
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Offline SMS parameters"
        '
        't6c13
        '
        Me.t6c13.AutoSize = True
        Me.t6c13.BackColor = System.Drawing.Color.White
        Me.t6c13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.t6c13.Location = New System.Drawing.Point(277, 21)
        Me.t6c13.Name = "t6c13"
        Me.t6c13.Size = New System.Drawing.Size(103, 17)
        Me.t6c13.TabIndex = 1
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
        Me.t6c2.TabIndex = 3
        '
        't6c11
        '
        Me.t6c11.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t6c11.Location = New System.Drawing.Point(286, 44)
        Me.t6c11.Name = "t6c11"
        Me.t6c11.Size = New System.Drawing.Size(119, 23)
        Me.t6c11.TabIndex = 15
        Me.t6c11.Text = "Send test sms"
        Me.t6c11.UseVisualStyleBackColor = True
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
        Me.t6c1.TabIndex = 2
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
        Me.t6c8.TabIndex = 4
        '
        't6c12
        '
        Me.t6c12.Location = New System.Drawing.Point(650, 6)
        Me.t6c12.Name = "t6c12"
        Me.t6c12.Size = New System.Drawing.Size(120, 23)
        Me.t6c12.TabIndex = 16
        Me.t6c12.Text = "Restore Defaults"
        Me.t6c12.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(7, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(132, 18)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "SMS parameters"
        '
        'TabPage7
        '
        Me.TabPage7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage7.Controls.Add(Me.t7c4)
        Me.TabPage7.Controls.Add(Me.t7c3)
        Me.TabPage7.Controls.Add(Me.Label15)
        Me.TabPage7.Controls.Add(Me.t7c2)
        Me.TabPage7.Controls.Add(Me.t7c1)
        Me.TabPage7.Controls.Add(Me.Label14)
        Me.TabPage7.Location = New System.Drawing.Point(4, 23)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(777, 355)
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
        Me.t7c3.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.t7c3.Size = New System.Drawing.Size(184, 22)
        Me.t7c3.TabIndex = 3
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(7, 114)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(110, 18)
        Me.Label15.TabIndex = 9
        Me.Label15.Text = "Set password"
        '
        't7c2
        '
        Me.t7c2.AutoSize = True
        Me.t7c2.Location = New System.Drawing.Point(20, 79)
        Me.t7c2.Name = "t7c2"
        Me.t7c2.Size = New System.Drawing.Size(95, 17)
        Me.t7c2.TabIndex = 2
        Me.t7c2.Text = "Close software"
        Me.t7c2.UseVisualStyleBackColor = True
        '
        't7c1
        '
        Me.t7c1.AutoSize = True
        Me.t7c1.Location = New System.Drawing.Point(20, 43)
        Me.t7c1.Name = "t7c1"
        Me.t7c1.Size = New System.Drawing.Size(103, 17)
        Me.t7c1.TabIndex = 1
        Me.t7c1.Text = "Unhide software"
        Me.t7c1.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(7, 12)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(106, 18)
        Me.Label14.TabIndex = 6
        Me.Label14.Text = "Password for"
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.t8c15)
        Me.TabPage8.Controls.Add(Me.Label56)
        Me.TabPage8.Controls.Add(Me.GroupBox2)
        Me.TabPage8.Controls.Add(Me.GroupBox1)
        Me.TabPage8.Controls.Add(Me.Label36)
        Me.TabPage8.Controls.Add(Me.t8c14)
        Me.TabPage8.Location = New System.Drawing.Point(4, 23)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(777, 355)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "Scheduler"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        't8c15
        '
        Me.t8c15.AutoSize = True
        Me.t8c15.ForeColor = System.Drawing.Color.Red
        Me.t8c15.Location = New System.Drawing.Point(311, 14)
        Me.t8c15.Name = "t8c15"
        Me.t8c15.Size = New System.Drawing.Size(56, 17)
        Me.t8c15.TabIndex = 1
        Me.t8c15.Text = "Active"
        Me.t8c15.UseVisualStyleBackColor = True
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.Red
        Me.Label56.Location = New System.Drawing.Point(20, 323)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(230, 13)
        Me.Label56.TabIndex = 24
        Me.Label56.Text = "Double click on record to delete record"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.t8c13)
        Me.GroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.GroupBox2.Location = New System.Drawing.Point(17, 150)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(744, 170)
        Me.GroupBox2.TabIndex = 15
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Schedule List"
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
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.t8c12)
        Me.GroupBox1.Controls.Add(Me.t8c11)
        Me.GroupBox1.Controls.Add(Me.t8c10)
        Me.GroupBox1.Controls.Add(Me.t8c9)
        Me.GroupBox1.Controls.Add(Me.t8c8)
        Me.GroupBox1.Controls.Add(Me.t8c7)
        Me.GroupBox1.Controls.Add(Me.t8c6)
        Me.GroupBox1.Controls.Add(Me.t8c5)
        Me.GroupBox1.Controls.Add(Me.t8c4)
        Me.GroupBox1.Controls.Add(Me.t8c3)
        Me.GroupBox1.Controls.Add(Me.Label40)
        Me.GroupBox1.Controls.Add(Me.t8c2)
        Me.GroupBox1.Controls.Add(Me.t8c1)
        Me.GroupBox1.Controls.Add(Me.Label39)
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(17, 44)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(744, 100)
        Me.GroupBox1.TabIndex = 14
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Set schedule"
        '
        't8c12
        '
        Me.t8c12.Location = New System.Drawing.Point(644, 69)
        Me.t8c12.Name = "t8c12"
        Me.t8c12.Size = New System.Drawing.Size(94, 23)
        Me.t8c12.TabIndex = 13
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
        Me.t8c11.TabIndex = 12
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
        Me.t8c10.TabIndex = 11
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
        Me.t8c9.TabIndex = 10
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
        Me.t8c8.TabIndex = 9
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
        Me.t8c7.TabIndex = 8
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
        Me.t8c6.TabIndex = 7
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
        Me.t8c5.TabIndex = 6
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
        Me.t8c4.TabIndex = 5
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
        Me.t8c3.TabIndex = 4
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
        Me.t8c2.Size = New System.Drawing.Size(117, 22)
        Me.t8c2.TabIndex = 3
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
        Me.t8c1.TabIndex = 2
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
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.Label36.Location = New System.Drawing.Point(7, 12)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(297, 18)
        Me.Label36.TabIndex = 13
        Me.Label36.Text = "Select actions to run at scheduled time"
        '
        't8c14
        '
        Me.t8c14.Location = New System.Drawing.Point(651, 326)
        Me.t8c14.Name = "t8c14"
        Me.t8c14.Size = New System.Drawing.Size(120, 23)
        Me.t8c14.TabIndex = 14
        Me.t8c14.Text = "Restore Defaults"
        Me.t8c14.UseVisualStyleBackColor = True
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.GroupBox9)
        Me.TabPage9.Controls.Add(Me.GroupBox8)
        Me.TabPage9.Controls.Add(Me.Label52)
        Me.TabPage9.Location = New System.Drawing.Point(4, 23)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(777, 355)
        Me.TabPage9.TabIndex = 8
        Me.TabPage9.Text = "Recharge"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Button10)
        Me.GroupBox9.Controls.Add(Me.TextBox2)
        Me.GroupBox9.Controls.Add(Me.Label63)
        Me.GroupBox9.Controls.Add(Me.Label64)
        Me.GroupBox9.Controls.Add(Me.Label59)
        Me.GroupBox9.Controls.Add(Me.Label58)
        Me.GroupBox9.Controls.Add(Me.Button8)
        Me.GroupBox9.Controls.Add(Me.Button9)
        Me.GroupBox9.Location = New System.Drawing.Point(399, 42)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(370, 291)
        Me.GroupBox9.TabIndex = 56
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Online SMS/CALL Service"
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(147, 255)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(102, 23)
        Me.Button10.TabIndex = 7
        Me.Button10.Text = "Recharge"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(12, 227)
        Me.TextBox2.MaxLength = 19
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(237, 22)
        Me.TextBox2.TabIndex = 6
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.Location = New System.Drawing.Point(9, 206)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(180, 14)
        Me.Label63.TabIndex = 64
        Me.Label63.Text = "Enter 19 digit voucher code"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.Label64.Location = New System.Drawing.Point(7, 179)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(77, 18)
        Me.Label64.TabIndex = 62
        Me.Label64.Text = "Recharge"
        '
        'Label59
        '
        Me.Label59.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label59.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.Red
        Me.Label59.Location = New System.Drawing.Point(10, 100)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(354, 19)
        Me.Label59.TabIndex = 60
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label58
        '
        Me.Label58.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label58.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.Red
        Me.Label58.Location = New System.Drawing.Point(10, 49)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(354, 19)
        Me.Label58.TabIndex = 59
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button8
        '
        Me.Button8.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.Location = New System.Drawing.Point(9, 74)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(355, 23)
        Me.Button8.TabIndex = 5
        Me.Button8.Text = "Click here for sms/call balance"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.Location = New System.Drawing.Point(9, 23)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(355, 23)
        Me.Button9.TabIndex = 4
        Me.Button9.Text = "Click here for sms/call pack expiry date"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Button7)
        Me.GroupBox8.Controls.Add(Me.TextBox1)
        Me.GroupBox8.Controls.Add(Me.Label62)
        Me.GroupBox8.Controls.Add(Me.Label57)
        Me.GroupBox8.Controls.Add(Me.Button6)
        Me.GroupBox8.Controls.Add(Me.Label61)
        Me.GroupBox8.Location = New System.Drawing.Point(10, 42)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(370, 291)
        Me.GroupBox8.TabIndex = 43
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Broadcast Service"
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(146, 255)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(102, 23)
        Me.Button7.TabIndex = 3
        Me.Button7.Text = "Recharge"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(11, 227)
        Me.TextBox1.MaxLength = 20
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(237, 22)
        Me.TextBox1.TabIndex = 2
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.Location = New System.Drawing.Point(8, 206)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(180, 14)
        Me.Label62.TabIndex = 60
        Me.Label62.Text = "Enter 20 digit voucher code"
        '
        'Label57
        '
        Me.Label57.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label57.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.Red
        Me.Label57.Location = New System.Drawing.Point(9, 49)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(355, 19)
        Me.Label57.TabIndex = 58
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(9, 23)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(355, 23)
        Me.Button6.TabIndex = 1
        Me.Button6.Text = "Click here for broadcast expiry date"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.Label61.Location = New System.Drawing.Point(6, 179)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(77, 18)
        Me.Label61.TabIndex = 56
        Me.Label61.Text = "Recharge"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.Label52.Location = New System.Drawing.Point(7, 12)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(173, 18)
        Me.Label52.TabIndex = 14
        Me.Label52.Text = "Recharge your service"
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.t10c3)
        Me.TabPage10.Controls.Add(Me.PictureBox1)
        Me.TabPage10.Controls.Add(Me.t10c2)
        Me.TabPage10.Controls.Add(Me.Button11)
        Me.TabPage10.Controls.Add(Me.t1c8)
        Me.TabPage10.Controls.Add(Me.t1c9)
        Me.TabPage10.Controls.Add(Me.Label60)
        Me.TabPage10.Controls.Add(Me.t10c1)
        Me.TabPage10.Controls.Add(Me.Label66)
        Me.TabPage10.Location = New System.Drawing.Point(4, 23)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage10.Size = New System.Drawing.Size(777, 355)
        Me.TabPage10.TabIndex = 9
        Me.TabPage10.Text = "Mobile Server"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        't10c3
        '
        Me.t10c3.AutoSize = True
        Me.t10c3.Location = New System.Drawing.Point(22, 83)
        Me.t10c3.Name = "t10c3"
        Me.t10c3.Size = New System.Drawing.Size(170, 17)
        Me.t10c3.TabIndex = 51
        Me.t10c3.Text = "Notify mobile server operations"
        Me.t10c3.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(589, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(182, 314)
        Me.PictureBox1.TabIndex = 50
        Me.PictureBox1.TabStop = False
        '
        't10c2
        '
        Me.t10c2.Location = New System.Drawing.Point(651, 326)
        Me.t10c2.Name = "t10c2"
        Me.t10c2.Size = New System.Drawing.Size(120, 23)
        Me.t10c2.TabIndex = 49
        Me.t10c2.Text = "Restore Defaults"
        Me.t10c2.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button11.Location = New System.Drawing.Point(22, 115)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(107, 23)
        Me.Button11.TabIndex = 4
        Me.Button11.Text = "Synchroniz IP"
        Me.Button11.UseVisualStyleBackColor = True
        '
        't1c8
        '
        Me.t1c8.Location = New System.Drawing.Point(169, 46)
        Me.t1c8.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.t1c8.Name = "t1c8"
        Me.t1c8.Size = New System.Drawing.Size(74, 22)
        Me.t1c8.TabIndex = 2
        '
        't1c9
        '
        Me.t1c9.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t1c9.Location = New System.Drawing.Point(249, 46)
        Me.t1c9.Name = "t1c9"
        Me.t1c9.Size = New System.Drawing.Size(75, 23)
        Me.t1c9.TabIndex = 3
        Me.t1c9.Text = "Set"
        Me.t1c9.UseVisualStyleBackColor = True
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(19, 50)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(147, 14)
        Me.Label60.TabIndex = 45
        Me.Label60.Text = "Set mobile server port"
        '
        't10c1
        '
        Me.t10c1.AutoSize = True
        Me.t10c1.Location = New System.Drawing.Point(22, 180)
        Me.t10c1.Name = "t10c1"
        Me.t10c1.Size = New System.Drawing.Size(113, 17)
        Me.t10c1.TabIndex = 1
        Me.t10c1.Text = "Start mobile server"
        Me.t10c1.UseVisualStyleBackColor = True
        Me.t10c1.Visible = False
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.Label66.Location = New System.Drawing.Point(7, 12)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(298, 18)
        Me.Label66.TabIndex = 4
        Me.Label66.Text = "Manage software features from mobile"
        '
        'TabPage15
        '
        Me.TabPage15.Controls.Add(Me.Label97)
        Me.TabPage15.Controls.Add(Me.Label96)
        Me.TabPage15.Controls.Add(Me.Label95)
        Me.TabPage15.Controls.Add(Me.Label94)
        Me.TabPage15.Controls.Add(Me.Label93)
        Me.TabPage15.Controls.Add(Me.Label92)
        Me.TabPage15.Controls.Add(Me.Label91)
        Me.TabPage15.Controls.Add(Me.Label89)
        Me.TabPage15.Controls.Add(Me.Label88)
        Me.TabPage15.Controls.Add(Me.Label87)
        Me.TabPage15.Location = New System.Drawing.Point(4, 23)
        Me.TabPage15.Name = "TabPage15"
        Me.TabPage15.Size = New System.Drawing.Size(777, 355)
        Me.TabPage15.TabIndex = 10
        Me.TabPage15.Text = "Tips"
        Me.TabPage15.UseVisualStyleBackColor = True
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.Location = New System.Drawing.Point(33, 312)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(660, 14)
        Me.Label97.TabIndex = 54
        Me.Label97.Text = "9. Keep updated ports in your router if software is able to update port for broad" & _
            "cast and mobile server."
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.Location = New System.Drawing.Point(33, 277)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(584, 14)
        Me.Label96.TabIndex = 53
        Me.Label96.Text = "8. If your pc configuration is low then use camera speed decrease option (from ca" & _
            "mera tab)"
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label95.Location = New System.Drawing.Point(33, 243)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(618, 14)
        Me.Label95.TabIndex = 52
        Me.Label95.Text = "7. Utilize the Scheduler Option optimally to reduce the manual efforts for operat" & _
            "ing the Software."
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label94.Location = New System.Drawing.Point(33, 208)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(539, 14)
        Me.Label94.TabIndex = 51
        Me.Label94.Text = "6. Select the Camera Mode (Frame Rate) as per your system RAM. (from camera tab)"
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label93.Location = New System.Drawing.Point(33, 173)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(589, 14)
        Me.Label93.TabIndex = 50
        Me.Label93.Text = "5. Use the Compress Recording option, in order to reduce the storage size on the " & _
            "Hard disk."
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label92.Location = New System.Drawing.Point(33, 140)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(508, 14)
        Me.Label92.TabIndex = 49
        Me.Label92.Text = "4. Read the User Guide in order to utilize the features of the Software optimally"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label91.Location = New System.Drawing.Point(33, 107)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(375, 14)
        Me.Label91.TabIndex = 48
        Me.Label91.Text = "3. Constant usb camera connectivity for smooth recording."
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.Location = New System.Drawing.Point(33, 76)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(329, 14)
        Me.Label89.TabIndex = 47
        Me.Label89.Text = "2. Constant internet connectivity for SMS/Call alert."
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.Location = New System.Drawing.Point(33, 48)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(588, 14)
        Me.Label88.TabIndex = 46
        Me.Label88.Text = "1. Minimize the software, when you are not viewing it in order to speed up other " & _
            "processes."
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.Label87.Location = New System.Drawing.Point(13, 12)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(284, 18)
        Me.Label87.TabIndex = 5
        Me.Label87.Text = "Tips for software better performance"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(699, 397)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(102, 23)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Cancel"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(591, 397)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(102, 23)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Save"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'MSComm1
        '
        Me.MSComm1.Enabled = True
        Me.MSComm1.Location = New System.Drawing.Point(804, 60)
        Me.MSComm1.Name = "MSComm1"
        Me.MSComm1.OcxState = CType(resources.GetObject("MSComm1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.MSComm1.Size = New System.Drawing.Size(38, 38)
        Me.MSComm1.TabIndex = 20
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.pg)
        Me.GroupBox5.Controls.Add(Me.dbl)
        Me.GroupBox5.Controls.Add(Me.drf)
        Me.GroupBox5.Controls.Add(Me.procn)
        Me.GroupBox5.Controls.Add(Me.yg)
        Me.GroupBox5.Location = New System.Drawing.Point(483, 403)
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
        Me.pg.ItemHeight = 14
        Me.pg.Location = New System.Drawing.Point(347, 123)
        Me.pg.Margin = New System.Windows.Forms.Padding(4)
        Me.pg.Name = "pg"
        Me.pg.Size = New System.Drawing.Size(259, 144)
        Me.pg.TabIndex = 84
        '
        'dbl
        '
        Me.dbl.FormattingEnabled = True
        Me.dbl.ItemHeight = 14
        Me.dbl.Items.AddRange(New Object() {"\windrvmi\8300\A86251\M87139\A70128", "\windrvmi\8300\A86251\M87139\B70128", "\windrvmi\8300\A86251\M87139\C70128", "\windrvmi\8300\A86251\N87139\A70128", "\windrvmi\8300\A86251\N87139\B70128", "\windrvmi\8300\A86251\N87139\C70128", "\windrvmi\8300\B86251\M87139\A70128", "\windrvmi\8300\B86251\M87139\B70128", "\windrvmi\8300\B86251\M87139\C70128", "\windrvmi\8300\B86251\N87139\A70128", "\windrvmi\8300\B86251\N87139\B70128", "\windrvmi\8300\B86251\N87139\C70128", "\windrvmi\8300\C86251\M87139\A70128", "\windrvmi\8300\C86251\M87139\B70128", "\windrvmi\8300\C86251\M87139\C70128", "\windrvmi\8300\C86251\N87139\A70128", "\windrvmi\8300\C86251\N87139\B70128", "\windrvmi\8300\C86251\N87139" & _
                        "\C70128", "\winsys.mis", "\winreg.mis", "3258", "3825", "Select * From Win32_Processor", "ProcessorID", "select * from Win32_DiskDrive", "SerialNumber", "Registration Fail.", "http://license-links.example/vtplink.php", "/provfy.aspx"})
        Me.dbl.Location = New System.Drawing.Point(11, 19)
        Me.dbl.Margin = New System.Windows.Forms.Padding(4)
        Me.dbl.Name = "dbl"
        Me.dbl.Size = New System.Drawing.Size(445, 74)
        Me.dbl.TabIndex = 5
        Me.dbl.TabStop = False
        '
        'drf
        '
        Me.drf.FormattingEnabled = True
        Me.drf.Location = New System.Drawing.Point(11, 123)
        Me.drf.Margin = New System.Windows.Forms.Padding(4)
        Me.drf.Name = "drf"
        Me.drf.Size = New System.Drawing.Size(160, 22)
        Me.drf.TabIndex = 83
        '
        'procn
        '
        Me.procn.FormattingEnabled = True
        Me.procn.ItemHeight = 14
        Me.procn.Items.AddRange(New Object() {"HexWorks", "OWL_Window", "NMSCMW", "OllyDbg", "AQtime", "MASM32", "WinDbg", "dump", "ETViewer", "symget", "Global Flags", "Simple debugger", "Omnuscient debugger", "dump flash decompiler", "VBReFormer", "Softice"})
        Me.procn.Location = New System.Drawing.Point(465, 19)
        Me.procn.Margin = New System.Windows.Forms.Padding(4)
        Me.procn.Name = "procn"
        Me.procn.Size = New System.Drawing.Size(141, 74)
        Me.procn.TabIndex = 81
        Me.procn.TabStop = False
        Me.procn.Visible = False
        '
        'yg
        '
        Me.yg.FormattingEnabled = True
        Me.yg.ItemHeight = 14
        Me.yg.Location = New System.Drawing.Point(180, 123)
        Me.yg.Margin = New System.Windows.Forms.Padding(4)
        Me.yg.Name = "yg"
        Me.yg.Size = New System.Drawing.Size(159, 144)
        Me.yg.TabIndex = 82
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 50
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 50
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 10
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = "Watchman"
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(16, 397)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(123, 23)
        Me.Button12.TabIndex = 89
        Me.Button12.Text = "Export Settings"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(145, 397)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(123, 23)
        Me.Button13.TabIndex = 90
        Me.Button13.Text = "Import Settings"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'frmset
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(817, 426)
        Me.Controls.Add(Me.Button13)
        Me.Controls.Add(Me.Button12)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.MSComm1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.Name = "frmset"
        Me.Text = "Settings"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.t1c5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage11.ResumeLayout(False)
        Me.TabPage11.PerformLayout()
        CType(Me.t2c3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.t2c12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.t2c6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.t2c9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage12.ResumeLayout(False)
        Me.TabPage12.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        CType(Me.t2c19, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.t3c4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.t3c1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabControl3.ResumeLayout(False)
        Me.TabPage13.ResumeLayout(False)
        Me.TabPage13.PerformLayout()
        CType(Me.t4c2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.t4c6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.t4c8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage14.ResumeLayout(False)
        Me.TabPage14.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        CType(Me.t4c14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.t4c16, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        CType(Me.t4c10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.t4c18, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        CType(Me.t5c6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.t5c1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.f1.ResumeLayout(False)
        Me.f1.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.t8c13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage9.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.TabPage10.ResumeLayout(False)
        Me.TabPage10.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.t1c8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage15.ResumeLayout(False)
        Me.TabPage15.PerformLayout()
        CType(Me.MSComm1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
