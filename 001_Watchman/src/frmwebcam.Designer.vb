Partial Class frmwebcam
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmwebcam))
        Me.b6a = New System.Windows.Forms.Button()
        Me.b5a = New System.Windows.Forms.Button()
        Me.b4a = New System.Windows.Forms.Button()
        Me.b3a = New System.Windows.Forms.Button()
        Me.b2a = New System.Windows.Forms.Button()
        Me.b1a = New System.Windows.Forms.Button()
        Me.b6 = New System.Windows.Forms.Button()
        Me.b5 = New System.Windows.Forms.Button()
        Me.p1 = New System.Windows.Forms.Panel()
        Me.bb9 = New System.Windows.Forms.Button()
        Me.bb8 = New System.Windows.Forms.Button()
        Me.newdb = New System.Windows.Forms.ListBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.pg = New System.Windows.Forms.ListBox()
        Me.dbl = New System.Windows.Forms.ListBox()
        Me.drf = New System.Windows.Forms.ComboBox()
        Me.procn = New System.Windows.Forms.ListBox()
        Me.yg = New System.Windows.Forms.ListBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.ListBox5 = New System.Windows.Forms.ListBox()
        Me.bb7 = New System.Windows.Forms.Button()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.bb6 = New System.Windows.Forms.Button()
        Me.bb5 = New System.Windows.Forms.Button()
        Me.bb4 = New System.Windows.Forms.Button()
        Me.bb3 = New System.Windows.Forms.Button()
        Me.bb2 = New System.Windows.Forms.Button()
        Me.bb1 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.b4 = New System.Windows.Forms.Button()
        Me.b1 = New System.Windows.Forms.Button()
        Me.b3 = New System.Windows.Forms.Button()
        Me.b2 = New System.Windows.Forms.Button()
        Me.l2 = New System.Windows.Forms.Label()
        Me.picResult = New System.Windows.Forms.PictureBox()
        Me.l3 = New System.Windows.Forms.Label()
        Me.l4 = New System.Windows.Forms.Label()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.picContainer = New System.Windows.Forms.PictureBox()
        Me.motiontmr = New System.Windows.Forms.Timer(Me.components)
        Me.mintmr = New System.Windows.Forms.Timer(Me.components)
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.ListBox3 = New System.Windows.Forms.ListBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ListBox4 = New System.Windows.Forms.ListBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.tmrmcnt = New System.Windows.Forms.Timer(Me.components)
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.lbcam4 = New System.Windows.Forms.Label()
        Me.lbcam3 = New System.Windows.Forms.Label()
        Me.lbcam2 = New System.Windows.Forms.Label()
        Me.lbcam1 = New System.Windows.Forms.Label()
        Me.chlist1 = New System.Windows.Forms.CheckedListBox()
        Me.chlist = New System.Windows.Forms.CheckedListBox()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.sourcelist = New System.Windows.Forms.ListBox()
        Me.b9 = New System.Windows.Forms.Button()
        Me.b9a = New System.Windows.Forms.Button()
        Me.b8 = New System.Windows.Forms.Button()
        Me.b8a = New System.Windows.Forms.Button()
        Me.AxSlider2 = New System.Windows.Forms.ComboBox()
        Me.AxSlider1 = New System.Windows.Forms.ComboBox()
        Me.lbdemo4 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.PictureBox()
        Me.lbdemo1 = New System.Windows.Forms.Label()
        Me.lbdemo3 = New System.Windows.Forms.Label()
        Me.lbdemo2 = New System.Windows.Forms.Label()
        Me.lbrec2 = New System.Windows.Forms.Label()
        Me.lbrec4 = New System.Windows.Forms.Label()
        Me.lbrec3 = New System.Windows.Forms.Label()
        Me.lbrec1 = New System.Windows.Forms.Label()
        Me.b7 = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.PictureBox()
        Me.Panel2 = New System.Windows.Forms.PictureBox()
        Me.l1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.PictureBox()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.b7a = New System.Windows.Forms.Button()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.lbcam4a = New System.Windows.Forms.Label()
        Me.lbcam3a = New System.Windows.Forms.Label()
        Me.lbcam2a = New System.Windows.Forms.Label()
        Me.lbcam1a = New System.Windows.Forms.Label()
        Me.lb1demo1 = New System.Windows.Forms.Label()
        Me.lb1demo3 = New System.Windows.Forms.Label()
        Me.lb1demo2 = New System.Windows.Forms.Label()
        Me.lb1rec1 = New System.Windows.Forms.Label()
        Me.lb1rec3 = New System.Windows.Forms.Label()
        Me.lb1rec2 = New System.Windows.Forms.Label()
        Me.v1 = New System.Windows.Forms.Button()
        Me.v2 = New System.Windows.Forms.Button()
        Me.v3 = New System.Windows.Forms.Button()
        Me.v4 = New System.Windows.Forms.Button()
        Me.v5 = New System.Windows.Forms.Button()
        Me.r1 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.motmr = New System.Windows.Forms.Timer(Me.components)
        Me.li = New System.Windows.Forms.LinkLabel()
        Me.li1 = New System.Windows.Forms.LinkLabel()
        Me.li2 = New System.Windows.Forms.LinkLabel()
        Me.li3 = New System.Windows.Forms.LinkLabel()
        Me.li4 = New System.Windows.Forms.LinkLabel()
        Me.li5 = New System.Windows.Forms.LinkLabel()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.t1c8 = New System.Windows.Forms.NumericUpDown()
        Me.t1c9 = New System.Windows.Forms.Button()
        Me.Label60 = New System.Windows.Forms.Label()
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
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.t2c30 = New System.Windows.Forms.CheckBox()
        Me.t2c14 = New System.Windows.Forms.ComboBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.t2c13 = New System.Windows.Forms.Button()
        Me.t2c11 = New System.Windows.Forms.Label()
        Me.t2c12 = New System.Windows.Forms.TrackBar()
        Me.t2c10 = New System.Windows.Forms.Button()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.t2c8 = New System.Windows.Forms.Label()
        Me.t2c9 = New System.Windows.Forms.TrackBar()
        Me.t2c7 = New System.Windows.Forms.Button()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.t2c5 = New System.Windows.Forms.Label()
        Me.t2c6 = New System.Windows.Forms.TrackBar()
        Me.t2c4 = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.t2c2 = New System.Windows.Forms.Label()
        Me.t2c3 = New System.Windows.Forms.TrackBar()
        Me.t2c1 = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.t3c16 = New System.Windows.Forms.CheckBox()
        Me.t3c15 = New System.Windows.Forms.ComboBox()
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
        Me.Label36 = New System.Windows.Forms.Label()
        Me.t3c4 = New System.Windows.Forms.NumericUpDown()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.t3c3 = New System.Windows.Forms.Button()
        Me.t3c2 = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.t3c1 = New System.Windows.Forms.NumericUpDown()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.t3c5 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.t4c26 = New System.Windows.Forms.CheckBox()
        Me.t4c25 = New System.Windows.Forms.ComboBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.t4c24 = New System.Windows.Forms.CheckBox()
        Me.t4c23 = New System.Windows.Forms.CheckBox()
        Me.t4c22 = New System.Windows.Forms.CheckBox()
        Me.t4c21 = New System.Windows.Forms.CheckBox()
        Me.t4c20 = New System.Windows.Forms.CheckBox()
        Me.t4c19 = New System.Windows.Forms.CheckBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.t4c18 = New System.Windows.Forms.NumericUpDown()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.t4c9 = New System.Windows.Forms.RadioButton()
        Me.t4c1 = New System.Windows.Forms.RadioButton()
        Me.t4c12 = New System.Windows.Forms.CheckBox()
        Me.t4c11 = New System.Windows.Forms.CheckBox()
        Me.t4c16 = New System.Windows.Forms.TrackBar()
        Me.t4c15 = New System.Windows.Forms.Label()
        Me.t4c14 = New System.Windows.Forms.TrackBar()
        Me.t4c13 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.t4c10 = New System.Windows.Forms.NumericUpDown()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.t4c3 = New System.Windows.Forms.CheckBox()
        Me.t4c4 = New System.Windows.Forms.ComboBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.t4c8 = New System.Windows.Forms.TrackBar()
        Me.t4c7 = New System.Windows.Forms.Label()
        Me.t4c6 = New System.Windows.Forms.TrackBar()
        Me.t4c5 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.t4c2 = New System.Windows.Forms.NumericUpDown()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.t4c17 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.t5c14 = New System.Windows.Forms.ComboBox()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.t5c13 = New System.Windows.Forms.Label()
        Me.t5c12 = New System.Windows.Forms.CheckBox()
        Me.t5c11 = New System.Windows.Forms.CheckBox()
        Me.t5c10 = New System.Windows.Forms.CheckBox()
        Me.t5c9 = New System.Windows.Forms.CheckBox()
        Me.t5c8 = New System.Windows.Forms.CheckBox()
        Me.t5c7 = New System.Windows.Forms.Label()
        Me.t5c6 = New System.Windows.Forms.NumericUpDown()
        Me.t5c5 = New System.Windows.Forms.Label()
        Me.t5c4 = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.t5c1 = New System.Windows.Forms.NumericUpDown()
        Me.t5c2 = New System.Windows.Forms.Button()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.t5c3 = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.t6c17 = New System.Windows.Forms.TextBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.t6c9 = New System.Windows.Forms.TextBox()
        Me.t6c10 = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.t6c11 = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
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
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.t6c16 = New System.Windows.Forms.Label()
        Me.t6c15 = New System.Windows.Forms.Label()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.t6c14 = New System.Windows.Forms.CheckBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.t6c13 = New System.Windows.Forms.CheckBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.t6c2 = New System.Windows.Forms.TextBox()
        Me.t6c1 = New System.Windows.Forms.ComboBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.t6c8 = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.t6c12 = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.t7c4 = New System.Windows.Forms.Button()
        Me.t7c3 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.t7c2 = New System.Windows.Forms.CheckBox()
        Me.t7c1 = New System.Windows.Forms.CheckBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.t8c15 = New System.Windows.Forms.CheckBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.t8c13 = New System.Windows.Forms.DataGridView()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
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
        Me.Label57 = New System.Windows.Forms.Label()
        Me.t8c14 = New System.Windows.Forms.Button()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.t10c3 = New System.Windows.Forms.CheckBox()
        Me.t10c2 = New System.Windows.Forms.Button()
        Me.t10c1 = New System.Windows.Forms.CheckBox()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.li6 = New System.Windows.Forms.LinkLabel()
        Me.cyclecamera = New System.Windows.Forms.Timer(Me.components)
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.tmrhour = New System.Windows.Forms.Timer(Me.components)
        Me.Button6 = New System.Windows.Forms.PictureBox()
        Me.Button7 = New System.Windows.Forms.PictureBox()
        Me.li7 = New System.Windows.Forms.LinkLabel()
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.dealercopy = New System.Windows.Forms.Label()
        Me.Timer5 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer6 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer7 = New System.Windows.Forms.Timer(Me.components)
        Me.brdtmr = New System.Windows.Forms.Timer(Me.components)
        Me.p1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picResult, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picContainer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.Panel4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Panel3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.t1c8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.t1c5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.t2c12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.t2c9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.t2c6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.t2c3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.t3c4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.t3c1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.t4c18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.t4c16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.t4c14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.t4c10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.t4c8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.t4c6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.t4c2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.t5c6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.t5c1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.t8c13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        CType(Me.Button6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Button7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'b6a
        '
        Me.b6a.Image = CType(resources.GetObject("b6a.Image"), System.Drawing.Image)
        Me.b6a.Location = New System.Drawing.Point(995, 112)
        Me.b6a.Name = "b6a"
        Me.b6a.Size = New System.Drawing.Size(19, 23)
        Me.b6a.TabIndex = 41
        Me.b6a.TabStop = False
        Me.b6a.UseVisualStyleBackColor = True
        Me.b6a.Visible = False
        '
        'b5a
        '
        Me.b5a.Image = CType(resources.GetObject("b5a.Image"), System.Drawing.Image)
        Me.b5a.Location = New System.Drawing.Point(1012, 115)
        Me.b5a.Name = "b5a"
        Me.b5a.Size = New System.Drawing.Size(30, 21)
        Me.b5a.TabIndex = 40
        Me.b5a.TabStop = False
        Me.b5a.UseVisualStyleBackColor = True
        Me.b5a.Visible = False
        '
        'b4a
        '
        Me.b4a.Image = CType(resources.GetObject("b4a.Image"), System.Drawing.Image)
        Me.b4a.Location = New System.Drawing.Point(984, 118)
        Me.b4a.Name = "b4a"
        Me.b4a.Size = New System.Drawing.Size(29, 17)
        Me.b4a.TabIndex = 39
        Me.b4a.TabStop = False
        Me.b4a.UseVisualStyleBackColor = True
        Me.b4a.Visible = False
        '
        'b3a
        '
        Me.b3a.Image = CType(resources.GetObject("b3a.Image"), System.Drawing.Image)
        Me.b3a.Location = New System.Drawing.Point(953, 121)
        Me.b3a.Name = "b3a"
        Me.b3a.Size = New System.Drawing.Size(25, 18)
        Me.b3a.TabIndex = 38
        Me.b3a.TabStop = False
        Me.b3a.UseVisualStyleBackColor = True
        Me.b3a.Visible = False
        '
        'b2a
        '
        Me.b2a.Image = CType(resources.GetObject("b2a.Image"), System.Drawing.Image)
        Me.b2a.Location = New System.Drawing.Point(922, 121)
        Me.b2a.Name = "b2a"
        Me.b2a.Size = New System.Drawing.Size(31, 18)
        Me.b2a.TabIndex = 37
        Me.b2a.TabStop = False
        Me.b2a.UseVisualStyleBackColor = True
        Me.b2a.Visible = False
        '
        'b1a
        '
        Me.b1a.Image = CType(resources.GetObject("b1a.Image"), System.Drawing.Image)
        Me.b1a.Location = New System.Drawing.Point(889, 118)
        Me.b1a.Name = "b1a"
        Me.b1a.Size = New System.Drawing.Size(27, 21)
        Me.b1a.TabIndex = 36
        Me.b1a.TabStop = False
        Me.b1a.UseVisualStyleBackColor = True
        Me.b1a.Visible = False
        '
        'b6
        '
        Me.b6.Image = CType(resources.GetObject("b6.Image"), System.Drawing.Image)
        Me.b6.Location = New System.Drawing.Point(993, 88)
        Me.b6.Name = "b6"
        Me.b6.Size = New System.Drawing.Size(21, 19)
        Me.b6.TabIndex = 35
        Me.b6.TabStop = False
        Me.b6.UseVisualStyleBackColor = True
        Me.b6.Visible = False
        '
        'b5
        '
        Me.b5.Image = CType(resources.GetObject("b5.Image"), System.Drawing.Image)
        Me.b5.Location = New System.Drawing.Point(1017, 86)
        Me.b5.Name = "b5"
        Me.b5.Size = New System.Drawing.Size(25, 23)
        Me.b5.TabIndex = 34
        Me.b5.TabStop = False
        Me.b5.UseVisualStyleBackColor = True
        Me.b5.Visible = False
        '
        'p1
        '
        Me.p1.BackColor = System.Drawing.Color.White
        Me.p1.Controls.Add(Me.bb9)
        Me.p1.Controls.Add(Me.bb8)
        Me.p1.Controls.Add(Me.newdb)
        Me.p1.Controls.Add(Me.GroupBox2)
        Me.p1.Controls.Add(Me.Button5)
        Me.p1.Controls.Add(Me.ListBox5)
        Me.p1.Controls.Add(Me.bb7)
        Me.p1.Controls.Add(Me.ListBox1)
        Me.p1.Controls.Add(Me.PictureBox1)
        Me.p1.Controls.Add(Me.bb6)
        Me.p1.Controls.Add(Me.bb5)
        Me.p1.Controls.Add(Me.bb4)
        Me.p1.Controls.Add(Me.bb3)
        Me.p1.Controls.Add(Me.bb2)
        Me.p1.Controls.Add(Me.bb1)
        Me.p1.Dock = System.Windows.Forms.DockStyle.Top
        Me.p1.Location = New System.Drawing.Point(0, 0)
        Me.p1.Name = "p1"
        Me.p1.Size = New System.Drawing.Size(1010, 79)
        Me.p1.TabIndex = 29
        '
        'bb9
        '
        Me.bb9.Image = CType(resources.GetObject("bb9.Image"), System.Drawing.Image)
        Me.bb9.Location = New System.Drawing.Point(272, 0)
        Me.bb9.Name = "bb9"
        Me.bb9.Size = New System.Drawing.Size(94, 80)
        Me.bb9.TabIndex = 3
        Me.bb9.UseVisualStyleBackColor = True
        '
        'bb8
        '
        Me.bb8.Image = CType(resources.GetObject("bb8.Image"), System.Drawing.Image)
        Me.bb8.Location = New System.Drawing.Point(737, 0)
        Me.bb8.Name = "bb8"
        Me.bb8.Size = New System.Drawing.Size(94, 80)
        Me.bb8.TabIndex = 8
        Me.bb8.UseVisualStyleBackColor = True
        '
        'newdb
        '
        Me.newdb.FormattingEnabled = True
        Me.newdb.Items.AddRange(New Object() {"\windrvmi\8300\C86251\N87139\C70128\ct.mis", "\wtc.dll", "\netmulsys.dll", "25", "Demo version expired.", "\windrvmi\8300\C86251\N87139\C70128\ctm.mis", "http://licensing.example/milicense", "\windrvmi\8300\C86251\N87139\C70128\config.mis"})
        Me.newdb.Location = New System.Drawing.Point(736, -14)
        Me.newdb.Name = "newdb"
        Me.newdb.Size = New System.Drawing.Size(38, 30)
        Me.newdb.TabIndex = 84
        Me.newdb.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.pg)
        Me.GroupBox2.Controls.Add(Me.dbl)
        Me.GroupBox2.Controls.Add(Me.drf)
        Me.GroupBox2.Controls.Add(Me.procn)
        Me.GroupBox2.Controls.Add(Me.yg)
        Me.GroupBox2.Location = New System.Drawing.Point(686, 4)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(36, 17)
        Me.GroupBox2.TabIndex = 86
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "GroupBox2"
        Me.GroupBox2.Visible = False
        '
        'pg
        '
        Me.pg.FormattingEnabled = True
        Me.pg.Location = New System.Drawing.Point(347, 123)
        Me.pg.Margin = New System.Windows.Forms.Padding(4)
        Me.pg.Name = "pg"
        Me.pg.Size = New System.Drawing.Size(259, 160)
        Me.pg.TabIndex = 84
        '
        'dbl
        '
        Me.dbl.FormattingEnabled = True
        Me.dbl.Items.AddRange(New Object() {"\windrvmi\8300\A86251\M87139\A70128", "\windrvmi\8300\A86251\M87139\B70128", "\windrvmi\8300\A86251\M87139\C70128", "\windrvmi\8300\A86251\N87139\A70128", "\windrvmi\8300\A86251\N87139\B70128", "\windrvmi\8300\A86251\N87139\C70128", "\windrvmi\8300\B86251\M87139\A70128", "\windrvmi\8300\B86251\M87139\B70128", "\windrvmi\8300\B86251\M87139\C70128", "\windrvmi\8300\B86251\N87139\A70128", "\windrvmi\8300\B86251\N87139\B70128", "\windrvmi\8300\B86251\N87139\C70128", "\windrvmi\8300\C86251\M87139\A70128", "\windrvmi\8300\C86251\M87139\B70128", "\windrvmi\8300\C86251\M87139\C70128", "\windrvmi\8300\C86251\N87139\A70128", "\windrvmi\8300\C86251\N87139\B70128", "\windrvmi\8300\C86251\N87139\C70128", "\winsys.mis", "\winreg.mis", "3258", "3825", "Select * From Win32_Processor", "ProcessorID", "select * from Win32_DiskDrive", "SerialNumber", "Registration Fail.", "http://portal.example/vtplink.php", "/provfy.aspx"})
        Me.dbl.Location = New System.Drawing.Point(11, 19)
        Me.dbl.Margin = New System.Windows.Forms.Padding(4)
        Me.dbl.Name = "dbl"
        Me.dbl.Size = New System.Drawing.Size(445, 82)
        Me.dbl.TabIndex = 5
        Me.dbl.TabStop = False
        '
        'drf
        '
        Me.drf.FormattingEnabled = True
        Me.drf.Location = New System.Drawing.Point(11, 123)
        Me.drf.Margin = New System.Windows.Forms.Padding(4)
        Me.drf.Name = "drf"
        Me.drf.Size = New System.Drawing.Size(160, 21)
        Me.drf.TabIndex = 83
        '
        'procn
        '
        Me.procn.FormattingEnabled = True
        Me.procn.Items.AddRange(New Object() {"HexWorks", "OWL_Window", "NMSCMW", "OllyDbg", "AQtime", "MASM32", "WinDbg", "dump", "ETViewer", "symget", "Global Flags", "Simple debugger", "Omnuscient debugger", "dump flash decompiler", "VBReFormer", "Softice"})
        Me.procn.Location = New System.Drawing.Point(465, 19)
        Me.procn.Margin = New System.Windows.Forms.Padding(4)
        Me.procn.Name = "procn"
        Me.procn.Size = New System.Drawing.Size(141, 82)
        Me.procn.TabIndex = 81
        Me.procn.TabStop = False
        Me.procn.Visible = False
        '
        'yg
        '
        Me.yg.FormattingEnabled = True
        Me.yg.Location = New System.Drawing.Point(180, 123)
        Me.yg.Margin = New System.Windows.Forms.Padding(4)
        Me.yg.Name = "yg"
        Me.yg.Size = New System.Drawing.Size(159, 160)
        Me.yg.TabIndex = 82
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(863, 3)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(75, 23)
        Me.Button5.TabIndex = 81
        Me.Button5.Text = "Button5"
        Me.Button5.UseVisualStyleBackColor = True
        Me.Button5.Visible = False
        '
        'ListBox5
        '
        Me.ListBox5.FormattingEnabled = True
        Me.ListBox5.Items.AddRange(New Object() {"HexWorks", "OWL_Window", "NMSCMW", "OllyDbg", "AQtime", "MASM32", "WinDbg", "dump", "ETViewer", "symget", "Global Flags", "Simple debugger", "Omnuscient debugger", "dump flash decompiler", "VBReFormer", "Softice"})
        Me.ListBox5.Location = New System.Drawing.Point(744, 12)
        Me.ListBox5.Name = "ListBox5"
        Me.ListBox5.Size = New System.Drawing.Size(107, 56)
        Me.ListBox5.TabIndex = 80
        Me.ListBox5.TabStop = False
        Me.ListBox5.Visible = False
        '
        'bb7
        '
        Me.bb7.Image = CType(resources.GetObject("bb7.Image"), System.Drawing.Image)
        Me.bb7.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.bb7.Location = New System.Drawing.Point(365, 0)
        Me.bb7.Name = "bb7"
        Me.bb7.Size = New System.Drawing.Size(94, 80)
        Me.bb7.TabIndex = 4
        Me.bb7.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(728, 12)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(200, 56)
        Me.ListBox1.TabIndex = 79
        Me.ListBox1.TabStop = False
        Me.ListBox1.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Right
        Me.PictureBox1.Location = New System.Drawing.Point(780, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(230, 79)
        Me.PictureBox1.TabIndex = 6
        Me.PictureBox1.TabStop = False
        '
        'bb6
        '
        Me.bb6.Image = CType(resources.GetObject("bb6.Image"), System.Drawing.Image)
        Me.bb6.Location = New System.Drawing.Point(644, 0)
        Me.bb6.Name = "bb6"
        Me.bb6.Size = New System.Drawing.Size(94, 80)
        Me.bb6.TabIndex = 7
        Me.bb6.UseVisualStyleBackColor = True
        '
        'bb5
        '
        Me.bb5.Image = CType(resources.GetObject("bb5.Image"), System.Drawing.Image)
        Me.bb5.Location = New System.Drawing.Point(551, 0)
        Me.bb5.Name = "bb5"
        Me.bb5.Size = New System.Drawing.Size(94, 80)
        Me.bb5.TabIndex = 6
        Me.bb5.UseVisualStyleBackColor = True
        '
        'bb4
        '
        Me.bb4.Image = CType(resources.GetObject("bb4.Image"), System.Drawing.Image)
        Me.bb4.Location = New System.Drawing.Point(458, 0)
        Me.bb4.Name = "bb4"
        Me.bb4.Size = New System.Drawing.Size(94, 80)
        Me.bb4.TabIndex = 5
        Me.bb4.UseVisualStyleBackColor = True
        '
        'bb3
        '
        Me.bb3.Image = CType(resources.GetObject("bb3.Image"), System.Drawing.Image)
        Me.bb3.Location = New System.Drawing.Point(179, 0)
        Me.bb3.Name = "bb3"
        Me.bb3.Size = New System.Drawing.Size(94, 80)
        Me.bb3.TabIndex = 2
        Me.bb3.UseVisualStyleBackColor = True
        '
        'bb2
        '
        Me.bb2.Image = CType(resources.GetObject("bb2.Image"), System.Drawing.Image)
        Me.bb2.Location = New System.Drawing.Point(86, 0)
        Me.bb2.Name = "bb2"
        Me.bb2.Size = New System.Drawing.Size(94, 80)
        Me.bb2.TabIndex = 1
        Me.bb2.Tag = "off"
        Me.bb2.UseVisualStyleBackColor = True
        '
        'bb1
        '
        Me.bb1.Image = CType(resources.GetObject("bb1.Image"), System.Drawing.Image)
        Me.bb1.Location = New System.Drawing.Point(0, 0)
        Me.bb1.Name = "bb1"
        Me.bb1.Size = New System.Drawing.Size(87, 80)
        Me.bb1.TabIndex = 0
        Me.bb1.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(686, 99)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 23)
        Me.Button4.TabIndex = 7
        Me.Button4.TabStop = False
        Me.Button4.Text = "&Refresh"
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Visible = False
        '
        'b4
        '
        Me.b4.Image = CType(resources.GetObject("b4.Image"), System.Drawing.Image)
        Me.b4.Location = New System.Drawing.Point(984, 85)
        Me.b4.Name = "b4"
        Me.b4.Size = New System.Drawing.Size(27, 22)
        Me.b4.TabIndex = 33
        Me.b4.TabStop = False
        Me.b4.UseVisualStyleBackColor = True
        Me.b4.Visible = False
        '
        'b1
        '
        Me.b1.Image = CType(resources.GetObject("b1.Image"), System.Drawing.Image)
        Me.b1.Location = New System.Drawing.Point(885, 81)
        Me.b1.Name = "b1"
        Me.b1.Size = New System.Drawing.Size(31, 31)
        Me.b1.TabIndex = 30
        Me.b1.TabStop = False
        Me.b1.UseVisualStyleBackColor = True
        Me.b1.Visible = False
        '
        'b3
        '
        Me.b3.Image = CType(resources.GetObject("b3.Image"), System.Drawing.Image)
        Me.b3.Location = New System.Drawing.Point(950, 85)
        Me.b3.Name = "b3"
        Me.b3.Size = New System.Drawing.Size(28, 22)
        Me.b3.TabIndex = 32
        Me.b3.TabStop = False
        Me.b3.UseVisualStyleBackColor = True
        Me.b3.Visible = False
        '
        'b2
        '
        Me.b2.Image = CType(resources.GetObject("b2.Image"), System.Drawing.Image)
        Me.b2.Location = New System.Drawing.Point(922, 83)
        Me.b2.Name = "b2"
        Me.b2.Size = New System.Drawing.Size(22, 26)
        Me.b2.TabIndex = 31
        Me.b2.TabStop = False
        Me.b2.UseVisualStyleBackColor = True
        Me.b2.Visible = False
        '
        'l2
        '
        Me.l2.AutoSize = True
        Me.l2.BackColor = System.Drawing.Color.Transparent
        Me.l2.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l2.ForeColor = System.Drawing.Color.Red
        Me.l2.Location = New System.Drawing.Point(451, 35)
        Me.l2.Name = "l2"
        Me.l2.Size = New System.Drawing.Size(146, 18)
        Me.l2.TabIndex = 1
        Me.l2.Text = "Camera Driver Conflict"
        Me.l2.Visible = False
        '
        'picResult
        '
        Me.picResult.Location = New System.Drawing.Point(910, 334)
        Me.picResult.Name = "picResult"
        Me.picResult.Size = New System.Drawing.Size(201, 152)
        Me.picResult.TabIndex = 62
        Me.picResult.TabStop = False
        Me.picResult.Visible = False
        '
        'l3
        '
        Me.l3.AutoSize = True
        Me.l3.BackColor = System.Drawing.Color.Transparent
        Me.l3.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l3.ForeColor = System.Drawing.Color.Red
        Me.l3.Location = New System.Drawing.Point(83, 291)
        Me.l3.Name = "l3"
        Me.l3.Size = New System.Drawing.Size(146, 18)
        Me.l3.TabIndex = 2
        Me.l3.Text = "Camera Driver Conflict"
        Me.l3.Visible = False
        '
        'l4
        '
        Me.l4.AutoSize = True
        Me.l4.BackColor = System.Drawing.Color.Transparent
        Me.l4.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l4.ForeColor = System.Drawing.Color.Red
        Me.l4.Location = New System.Drawing.Point(464, 291)
        Me.l4.Name = "l4"
        Me.l4.Size = New System.Drawing.Size(146, 18)
        Me.l4.TabIndex = 3
        Me.l4.Text = "Camera Driver Conflict"
        Me.l4.Visible = False
        '
        'ListBox2
        '
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.Location = New System.Drawing.Point(1056, 506)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(200, 121)
        Me.ListBox2.TabIndex = 47
        Me.ListBox2.TabStop = False
        Me.ListBox2.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(767, 421)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 48
        Me.Button1.TabStop = False
        Me.Button1.Text = "capture"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'picContainer
        '
        Me.picContainer.Location = New System.Drawing.Point(767, 89)
        Me.picContainer.Name = "picContainer"
        Me.picContainer.Size = New System.Drawing.Size(100, 50)
        Me.picContainer.TabIndex = 49
        Me.picContainer.TabStop = False
        Me.picContainer.Visible = False
        '
        'motiontmr
        '
        Me.motiontmr.Interval = 1
        '
        'mintmr
        '
        Me.mintmr.Interval = 60000
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(1031, 163)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(59, 13)
        Me.LinkLabel1.TabIndex = 50
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "LinkLabel1"
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(925, 479)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(125, 21)
        Me.ComboBox2.TabIndex = 56
        Me.ComboBox2.TabStop = False
        Me.ComboBox2.Visible = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(830, 477)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(63, 23)
        Me.Button3.TabIndex = 55
        Me.Button3.TabStop = False
        Me.Button3.Text = "Check Lic"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(780, 633)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(270, 77)
        Me.TextBox1.TabIndex = 54
        Me.TextBox1.TabStop = False
        Me.TextBox1.Visible = False
        '
        'ListBox3
        '
        Me.ListBox3.FormattingEnabled = True
        Me.ListBox3.Items.AddRange(New Object() {"\windrvmi", "\windrvmi\8300", "windrvmi\8300\A86251", "\windrvmi\8300\A86251\M87139", "\windrvmi\8300\A86251\M87139\A70128", "\windrvmi\8300\A86251\M87139\B70128", "\windrvmi\8300\A86251\M87139\C70128", "\windrvmi\8300\A86251\N87139", "\windrvmi\8300\A86251\N87139\A70128", "\windrvmi\8300\A86251\N87139\B70128", "\windrvmi\8300\A86251\N87139\C70128", "\windrvmi\8300\B86251", "\windrvmi\8300\B86251\M87139", "\windrvmi\8300\B86251\M87139\A70128", "\windrvmi\8300\B86251\M87139\B70128", "\windrvmi\8300\B86251\M87139\C70128", "\windrvmi\8300\B86251\N87139", "\windrvmi\8300\B86251\N87139\A70128", "\windrvmi\8300\B86251\N87139\B70128", "\windrvmi\8300\B86251\N87139\C70128", "\windrvmi\8300\C86251", "\windrvmi\8300\C86251\M87139", "\windrvmi\8300\C86251\M87139\A70128", "\windrvmi\8300\C86251\M87139\B70128", "\windrvmi\8300\C86251\M87139\C70128", "\windrvmi\8300\C86251\N87139", "\windrvmi\8300\C86251\N87139\A70128", "\windrvmi\8300\C86251\N87139\B70128", "\windrvmi\8300\C86251\N87139\C70128", "\winsys.mis", "\winreg.mis", "Please insert registered pen drive."})
        Me.ListBox3.Location = New System.Drawing.Point(780, 501)
        Me.ListBox3.Name = "ListBox3"
        Me.ListBox3.Size = New System.Drawing.Size(270, 108)
        Me.ListBox3.TabIndex = 53
        Me.ListBox3.TabStop = False
        Me.ListBox3.Visible = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(767, 477)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(62, 23)
        Me.Button2.TabIndex = 52
        Me.Button2.TabStop = False
        Me.Button2.Text = "Generate"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(767, 450)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(125, 21)
        Me.ComboBox1.TabIndex = 51
        Me.ComboBox1.TabStop = False
        Me.ComboBox1.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Black
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PictureBox2.Location = New System.Drawing.Point(0, 614)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(1010, 21)
        Me.PictureBox2.TabIndex = 57
        Me.PictureBox2.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Black
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label1.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(634, 618)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 13)
        Me.Label1.TabIndex = 58
        Me.Label1.Text = "www.licensing.example"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Black
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label2.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(715, 617)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(114, 13)
        Me.Label2.TabIndex = 59
        Me.Label2.Text = "Powered by : Telderel"
        '
        'ListBox4
        '
        Me.ListBox4.FormattingEnabled = True
        Me.ListBox4.Items.AddRange(New Object() {"/webcamvld.aspx?prono=", "http://portal.example/liclink.php", "/renewport.aspx?cdkey=", "/broadcast.aspx", "/demobroadcast.aspx", "/getupdate.aspx?crk=", "/setport.aspx?cdkey=", "/getupdatepen.aspx?crk=", "/getexpiry.aspx?cdkey=", "/smsinfo.aspx?cdkey=", "/sendsmsalert.aspx?cdkey=", "/rechargebroadcast.aspx?crk=", "/rechargesms.aspx?crk=", "/setmobileserverport.aspx?cdkey=", "/synchronizip.aspx?cdkey=", "/verifymobile.aspx?crk=", "/sendverificationcode.aspx?crk=", "/verifycode.aspx?crk=", "/updateipandport.aspx?crk=", "/demobroadcast.aspx?prono=", "/getaccountdetail.aspx?crk="})
        Me.ListBox4.Location = New System.Drawing.Point(722, 391)
        Me.ListBox4.Name = "ListBox4"
        Me.ListBox4.Size = New System.Drawing.Size(120, 95)
        Me.ListBox4.TabIndex = 60
        Me.ListBox4.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton4)
        Me.GroupBox1.Controls.Add(Me.RadioButton3)
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Location = New System.Drawing.Point(767, 219)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(199, 28)
        Me.GroupBox1.TabIndex = 65
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Scan Grid"
        Me.GroupBox1.Visible = False
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(156, 8)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(37, 17)
        Me.RadioButton4.TabIndex = 3
        Me.RadioButton4.Text = "12"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(126, 8)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(31, 17)
        Me.RadioButton3.TabIndex = 2
        Me.RadioButton3.Text = "8"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(95, 8)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(31, 17)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.Text = "4"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(65, 8)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(31, 17)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.Text = "2"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(767, 252)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(198, 12)
        Me.ProgressBar1.TabIndex = 62
        Me.ProgressBar1.Visible = False
        '
        'tmrmcnt
        '
        Me.tmrmcnt.Enabled = True
        Me.tmrmcnt.Interval = 60000
        Me.tmrmcnt.Tag = "1"
        '
        'Panel5
        '
        Me.Panel5.AutoScroll = True
        Me.Panel5.BackColor = System.Drawing.Color.Black
        Me.Panel5.Controls.Add(Me.lbcam4)
        Me.Panel5.Controls.Add(Me.lbcam3)
        Me.Panel5.Controls.Add(Me.lbcam2)
        Me.Panel5.Controls.Add(Me.lbcam1)
        Me.Panel5.Controls.Add(Me.chlist1)
        Me.Panel5.Controls.Add(Me.chlist)
        Me.Panel5.Controls.Add(Me.ComboBox4)
        Me.Panel5.Controls.Add(Me.sourcelist)
        Me.Panel5.Controls.Add(Me.b9)
        Me.Panel5.Controls.Add(Me.b9a)
        Me.Panel5.Controls.Add(Me.b8)
        Me.Panel5.Controls.Add(Me.b8a)
        Me.Panel5.Controls.Add(Me.AxSlider2)
        Me.Panel5.Controls.Add(Me.AxSlider1)
        Me.Panel5.Controls.Add(Me.lbdemo4)
        Me.Panel5.Controls.Add(Me.Panel4)
        Me.Panel5.Controls.Add(Me.lbdemo1)
        Me.Panel5.Controls.Add(Me.lbdemo3)
        Me.Panel5.Controls.Add(Me.lbdemo2)
        Me.Panel5.Controls.Add(Me.lbrec2)
        Me.Panel5.Controls.Add(Me.lbrec4)
        Me.Panel5.Controls.Add(Me.lbrec3)
        Me.Panel5.Controls.Add(Me.lbrec1)
        Me.Panel5.Controls.Add(Me.l4)
        Me.Panel5.Controls.Add(Me.b7)
        Me.Panel5.Controls.Add(Me.l3)
        Me.Panel5.Controls.Add(Me.Panel3)
        Me.Panel5.Controls.Add(Me.l2)
        Me.Panel5.Controls.Add(Me.Panel2)
        Me.Panel5.Controls.Add(Me.l1)
        Me.Panel5.Controls.Add(Me.Panel1)
        Me.Panel5.Controls.Add(Me.ListView1)
        Me.Panel5.Controls.Add(Me.b7a)
        Me.Panel5.Controls.Add(Me.Panel6)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(0, 79)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1010, 535)
        Me.Panel5.TabIndex = 66
        '
        'lbcam4
        '
        Me.lbcam4.AutoSize = True
        Me.lbcam4.BackColor = System.Drawing.Color.Black
        Me.lbcam4.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbcam4.ForeColor = System.Drawing.Color.Red
        Me.lbcam4.Location = New System.Drawing.Point(837, 430)
        Me.lbcam4.Name = "lbcam4"
        Me.lbcam4.Size = New System.Drawing.Size(53, 19)
        Me.lbcam4.TabIndex = 102
        Me.lbcam4.Text = "CAM 4"
        Me.lbcam4.Visible = False
        '
        'lbcam3
        '
        Me.lbcam3.AutoSize = True
        Me.lbcam3.BackColor = System.Drawing.Color.Black
        Me.lbcam3.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbcam3.ForeColor = System.Drawing.Color.Red
        Me.lbcam3.Location = New System.Drawing.Point(837, 404)
        Me.lbcam3.Name = "lbcam3"
        Me.lbcam3.Size = New System.Drawing.Size(53, 19)
        Me.lbcam3.TabIndex = 101
        Me.lbcam3.Text = "CAM 3"
        Me.lbcam3.Visible = False
        '
        'lbcam2
        '
        Me.lbcam2.AutoSize = True
        Me.lbcam2.BackColor = System.Drawing.Color.Black
        Me.lbcam2.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub
End Class
