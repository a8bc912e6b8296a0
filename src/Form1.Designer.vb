Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents kaishian As System.Windows.Forms.Button
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents daochusx As System.Windows.Forms.Button
    Friend WithEvents ks1 As System.Windows.Forms.CheckBox
    Friend WithEvents ks9 As System.Windows.Forms.CheckBox
    Friend WithEvents ks7 As System.Windows.Forms.CheckBox
    Friend WithEvents ks4 As System.Windows.Forms.CheckBox
    Friend WithEvents ks5 As System.Windows.Forms.CheckBox
    Friend WithEvents ks3 As System.Windows.Forms.CheckBox
    Friend WithEvents ks2 As System.Windows.Forms.CheckBox
    Friend WithEvents ks8 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents caogenlogo As System.Windows.Forms.PictureBox
    Friend WithEvents zuopifu As System.Windows.Forms.Label
    Friend WithEvents zuoxiaobiao0 As System.Windows.Forms.PictureBox
    Friend WithEvents zuoxiaobiao1 As System.Windows.Forms.PictureBox
    Friend WithEvents zuoxiaobiao2 As System.Windows.Forms.PictureBox
    Friend WithEvents zuoxiaobiao3 As System.Windows.Forms.PictureBox
    Friend WithEvents zuodenglv As System.Windows.Forms.Label
    Friend WithEvents zuobiaoti As System.Windows.Forms.Label
    Friend WithEvents zuowenti As System.Windows.Forms.Label
    Friend WithEvents zuoyuying As System.Windows.Forms.Label
    Friend WithEvents zuozuixiao As System.Windows.Forms.Label
    Friend WithEvents zuoguanbi As System.Windows.Forms.Label
    Friend WithEvents zuopifutu As System.Windows.Forms.PictureBox
    Friend WithEvents tb1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TabControl3 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents pppnnn As System.Windows.Forms.TabPage
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents commxiazai As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents comrqs As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents inforqs As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents orgrqs As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cnrqs As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents netrqs As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cccorqs As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents xuangjz As System.Windows.Forms.TextBox
    Friend WithEvents Combohz As System.Windows.Forms.ComboBox
    Friend WithEvents xuanjiewei As System.Windows.Forms.RadioButton
    Friend WithEvents xuanbaohan As System.Windows.Forms.RadioButton
    Friend WithEvents xuankaitou As System.Windows.Forms.RadioButton

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.caogenlogo = New System.Windows.Forms.PictureBox()
        Me.zuobiaoti = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.labegengxin = New System.Windows.Forms.Label()
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.zuoxiaobiao0 = New System.Windows.Forms.PictureBox()
        Me.zuopifu = New System.Windows.Forms.Label()
        Me.zuoxiaobiao1 = New System.Windows.Forms.PictureBox()
        Me.zuodenglv = New System.Windows.Forms.Label()
        Me.zuoxiaobiao2 = New System.Windows.Forms.PictureBox()
        Me.zuoyuying = New System.Windows.Forms.Label()
        Me.zuoxiaobiao3 = New System.Windows.Forms.PictureBox()
        Me.zuowenti = New System.Windows.Forms.Label()
        Me.zuoxiaobiao4 = New System.Windows.Forms.PictureBox()
        Me.zuogw = New System.Windows.Forms.Label()
        Me.zuozuixiao = New System.Windows.Forms.Label()
        Me.zuoguanbi = New System.Windows.Forms.Label()
        Me.zuopifutu = New System.Windows.Forms.PictureBox()
        Me.tb1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.sdeng6 = New System.Windows.Forms.PictureBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.TxtFile1 = New System.Windows.Forms.TextBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.ks1 = New System.Windows.Forms.CheckBox()
        Me.ks2 = New System.Windows.Forms.CheckBox()
        Me.ks3 = New System.Windows.Forms.CheckBox()
        Me.ks4 = New System.Windows.Forms.CheckBox()
        Me.ks5 = New System.Windows.Forms.CheckBox()
        Me.ks7 = New System.Windows.Forms.CheckBox()
        Me.ks9 = New System.Windows.Forms.CheckBox()
        Me.ks8 = New System.Windows.Forms.CheckBox()
        Me.kaishian = New System.Windows.Forms.Button()
        Me.shouc = New System.Windows.Forms.Button()
        Me.daochusx = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.qdsxuan = New System.Windows.Forms.Button()
        Me.fanhuisx = New System.Windows.Forms.Button()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.cccccds = New System.Windows.Forms.TabControl()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.commxiazai = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.labexiazai = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.comrqs = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.netrqs = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.orgrqs = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cnrqs = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.inforqs = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cccorqs = New System.Windows.Forms.Label()
        Me.TabPage11 = New System.Windows.Forms.TabPage()
        Me.yi1 = New System.Windows.Forms.RadioButton()
        Me.yi2 = New System.Windows.Forms.RadioButton()
        Me.yi3 = New System.Windows.Forms.RadioButton()
        Me.yi4 = New System.Windows.Forms.RadioButton()
        Me.yi5 = New System.Windows.Forms.RadioButton()
        Me.yi6 = New System.Windows.Forms.RadioButton()
        Me.yi7 = New System.Windows.Forms.RadioButton()
        Me.yi8 = New System.Windows.Forms.RadioButton()
        Me.qk1 = New System.Windows.Forms.RadioButton()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.jtsc1 = New System.Windows.Forms.ComboBox()
        Me.baymcji = New System.Windows.Forms.Button()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.TabPage12 = New System.Windows.Forms.TabPage()
        Me.wei1 = New System.Windows.Forms.RadioButton()
        Me.wei2 = New System.Windows.Forms.RadioButton()
        Me.wei3 = New System.Windows.Forms.RadioButton()
        Me.wei4 = New System.Windows.Forms.RadioButton()
        Me.wei5 = New System.Windows.Forms.RadioButton()
        Me.wei6 = New System.Windows.Forms.RadioButton()
        Me.qk2 = New System.Windows.Forms.RadioButton()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.jtsc2 = New System.Windows.Forms.ComboBox()
        Me.weibaymcji = New System.Windows.Forms.Button()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Combohz = New System.Windows.Forms.ComboBox()
        Me.xuangjz = New System.Windows.Forms.TextBox()
        Me.xuankaitou = New System.Windows.Forms.RadioButton()
        Me.xuanjiewei = New System.Windows.Forms.RadioButton()
        Me.xuanbaohan = New System.Windows.Forms.RadioButton()
        Me.Buttonsx = New System.Windows.Forms.Button()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.shengchenggs = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.shengchengzf = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.shengchengs = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.shengchengaj = New System.Windows.Forms.Button()
        Me.shengchengjj = New System.Windows.Forms.Button()
        Me.ymshengchenglabel = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.caiji1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.caiji2 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.caiji3 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.caiji4 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.caiji5 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.caiji6 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.caiji7 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.caiji8 = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.caijixz1 = New System.Windows.Forms.ComboBox()
        Me.caijixz2 = New System.Windows.Forms.CheckBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.caijiane = New System.Windows.Forms.Button()
        Me.caijiang = New System.Windows.Forms.Button()
        Me.caijianf = New System.Windows.Forms.Button()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.caijilist = New System.Windows.Forms.ListBox()
        Me.caijiana = New System.Windows.Forms.Button()
        Me.caijianb = New System.Windows.Forms.Button()
        Me.caijianc = New System.Windows.Forms.Button()
        Me.caijiand = New System.Windows.Forms.Button()
        Me.caijianh = New System.Windows.Forms.Button()
        Me.caijijcuowu = New System.Windows.Forms.Label()
        Me.caijijind = New System.Windows.Forms.Label()
        Me.pppnnn = New System.Windows.Forms.TabPage()
        Me.fznrong1 = New System.Windows.Forms.CheckBox()
        Me.fznrong2 = New System.Windows.Forms.CheckBox()
        Me.fznrong3 = New System.Windows.Forms.CheckBox()
        Me.fznrong4 = New System.Windows.Forms.CheckBox()
        Me.fznrong5 = New System.Windows.Forms.CheckBox()
        Me.fznrong6 = New System.Windows.Forms.CheckBox()
        Me.fznrong7 = New System.Windows.Forms.CheckBox()
        Me.fznrong8 = New System.Windows.Forms.CheckBox()
        Me.fznrong9 = New System.Windows.Forms.CheckBox()
        Me.fznrong10 = New System.Windows.Forms.CheckBox()
        Me.fznrong11 = New System.Windows.Forms.CheckBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.ckdaochu = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TxtUser = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TxtPassword = New System.Windows.Forms.TextBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.TxtPassword1 = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtqqhao = New System.Windows.Forms.TextBox()
        Me.zhuce = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.zhucepd = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.ListView3 = New System.Windows.Forms.ListView()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.zhifudianji = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.shoudongkaitong = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.zuopifu0 = New System.Windows.Forms.PictureBox()
        Me.zuopifu1 = New System.Windows.Forms.PictureBox()
        Me.zuopifu2 = New System.Windows.Forms.PictureBox()
        Me.zuopifu3 = New System.Windows.Forms.PictureBox()
        Me.sdeng1 = New System.Windows.Forms.PictureBox()
        Me.sdeng2 = New System.Windows.Forms.PictureBox()
        Me.sdeng3 = New System.Windows.Forms.PictureBox()
        Me.sdeng4 = New System.Windows.Forms.PictureBox()
        Me.sdeng5 = New System.Windows.Forms.PictureBox()
        Me.sdeng7 = New System.Windows.Forms.PictureBox()
        Me.sdeng8 = New System.Windows.Forms.PictureBox()
        Me.sdeng9 = New System.Windows.Forms.PictureBox()
        Me.sdeng10 = New System.Windows.Forms.PictureBox()
        Me.sdeng11 = New System.Windows.Forms.PictureBox()
        Me.sdeng12 = New System.Windows.Forms.PictureBox()
        Me.sdeng13 = New System.Windows.Forms.PictureBox()
        Me.chushi = New System.Windows.Forms.TextBox()
        Me.zanting = New System.Windows.Forms.CheckBox()
        Me.czkzz = New System.Windows.Forms.CheckBox()
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.comrq = New System.Windows.Forms.ListBox()
        Me.netrq = New System.Windows.Forms.ListBox()
        Me.orgrq = New System.Windows.Forms.ListBox()
        Me.corq = New System.Windows.Forms.ListBox()
        Me.ccrq = New System.Windows.Forms.ListBox()
        Me.bizrq = New System.Windows.Forms.ListBox()
        Me.inforq = New System.Windows.Forms.ListBox()
        Me.cnrq = New System.Windows.Forms.ListBox()
        Me.comcnrq = New System.Windows.Forms.ListBox()
        Me.syrq = New System.Windows.Forms.ListBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabControl3 = New System.Windows.Forms.TabControl()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.xialafz = New System.Windows.Forms.ToolStripMenuItem()
        Me.xialasc = New System.Windows.Forms.ToolStripMenuItem()
        Me.xialazc = New System.Windows.Forms.ToolStripMenuItem()
        Me.ckshouc = New System.Windows.Forms.ToolStripMenuItem()
        Me.zsgsc = New System.Windows.Forms.ToolStripMenuItem()
        Me.sccitiao = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.xialbdsl = New System.Windows.Forms.ToolStripMenuItem()
        Me.xialbdfl = New System.Windows.Forms.ToolStripMenuItem()
        Me.zc1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.zc2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.zc3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.zc4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.zc5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tianjia = New System.Windows.Forms.ToolStripMenuItem()
        Me.schu = New System.Windows.Forms.ToolStripMenuItem()
        Me.zczhuyi = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.dkcxu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.dlvrj = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.spingjc = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.yibeianym = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.wbanym = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tuichucx = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer5 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer6 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer7 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel10.SuspendLayout()
        Me.tb1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.cccccds.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        Me.TabPage12.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.pppnnn.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'caogenlogo
        '
        Me.caogenlogo.Location = New System.Drawing.Point(8, 8)
        Me.caogenlogo.Name = "caogenlogo"
        Me.caogenlogo.Size = New System.Drawing.Size(48, 48)
        Me.caogenlogo.TabIndex = 0
        '
        'zuobiaoti
        '
        Me.zuobiaoti.AutoSize = True
        Me.zuobiaoti.BackColor = System.Drawing.Color.Transparent
        Me.zuobiaoti.Location = New System.Drawing.Point(62, 12)
        Me.zuobiaoti.Name = "zuobiaoti"
        Me.zuobiaoti.TabIndex = 1
        Me.zuobiaoti.Text = "过期域名查询工具"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.BackColor = System.Drawing.Color.Transparent
        Me.Label63.Location = New System.Drawing.Point(230, 12)
        Me.Label63.Name = "Label63"
        Me.Label63.TabIndex = 2
        Me.Label63.Text = "网站权重查询"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Location = New System.Drawing.Point(62, 42)
        Me.Label36.Name = "Label36"
        Me.Label36.TabIndex = 3
        Me.Label36.Text = "未登陆"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Location = New System.Drawing.Point(330, 42)
        Me.Label44.Name = "Label44"
        Me.Label44.TabIndex = 4
        Me.Label44.Text = ""
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.labegengxin)
        Me.Panel10.Controls.Add(Me.ProgressBar2)
        Me.Panel10.Controls.Add(Me.Label53)
        Me.Panel10.Location = New System.Drawing.Point(380, 4)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(5, 32)
        Me.Panel10.TabIndex = 5
        '
        'labegengxin
        '
        Me.labegengxin.AutoSize = True
        Me.labegengxin.Location = New System.Drawing.Point(6, 2)
        Me.labegengxin.Name = "labegengxin"
        Me.labegengxin.TabIndex = 0
        Me.labegengxin.Text = "有新版本..请点击更新"
        '
        'ProgressBar2
        '
        Me.ProgressBar2.Location = New System.Drawing.Point(134, 4)
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Size = New System.Drawing.Size(86, 12)
        Me.ProgressBar2.TabIndex = 1
        '
        'Label53
        '
        Me.Label53.Location = New System.Drawing.Point(6, 18)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(214, 14)
        Me.Label53.TabIndex = 2
        Me.Label53.Text = ""
        '
        'zuoxiaobiao0
        '
        Me.zuoxiaobiao0.Location = New System.Drawing.Point(596, 40)
        Me.zuoxiaobiao0.Name = "zuoxiaobiao0"
        Me.zuoxiaobiao0.Size = New System.Drawing.Size(16, 16)
        Me.zuoxiaobiao0.TabIndex = 6
        '
        'zuopifu
        '
        Me.zuopifu.AutoSize = True
        Me.zuopifu.BackColor = System.Drawing.Color.Transparent
        Me.zuopifu.Location = New System.Drawing.Point(614, 40)
        Me.zuopifu.Name = "zuopifu"
        Me.zuopifu.TabIndex = 7
        Me.zuopifu.Text = "换肤"
        '
        'zuoxiaobiao1
        '
        Me.zuoxiaobiao1.Location = New System.Drawing.Point(666, 40)
        Me.zuoxiaobiao1.Name = "zuoxiaobiao1"
        Me.zuoxiaobiao1.Size = New System.Drawing.Size(16, 16)
        Me.zuoxiaobiao1.TabIndex = 8
        '
        'zuodenglv
        '
        Me.zuodenglv.AutoSize = True
        Me.zuodenglv.BackColor = System.Drawing.Color.Transparent
        Me.zuodenglv.Location = New System.Drawing.Point(684, 40)
        Me.zuodenglv.Name = "zuodenglv"
        Me.zuodenglv.TabIndex = 9
        Me.zuodenglv.Text = "登陆"
        '
        'zuoxiaobiao2
        '
        Me.zuoxiaobiao2.Location = New System.Drawing.Point(736, 40)
        Me.zuoxiaobiao2.Name = "zuoxiaobiao2"
        Me.zuoxiaobiao2.Size = New System.Drawing.Size(16, 16)
        Me.zuoxiaobiao2.TabIndex = 10
        '
        'zuoyuying
        '
        Me.zuoyuying.AutoSize = True
        Me.zuoyuying.BackColor = System.Drawing.Color.Transparent
        Me.zuoyuying.Location = New System.Drawing.Point(754, 40)
        Me.zuoyuying.Name = "zuoyuying"
        Me.zuoyuying.TabIndex = 11
        Me.zuoyuying.Text = "视频教程"
        '
        'zuoxiaobiao3
        '
        Me.zuoxiaobiao3.Location = New System.Drawing.Point(830, 40)
        Me.zuoxiaobiao3.Name = "zuoxiaobiao3"
        Me.zuoxiaobiao3.Size = New System.Drawing.Size(16, 16)
        Me.zuoxiaobiao3.TabIndex = 12
        '
        'zuowenti
        '
        Me.zuowenti.AutoSize = True
        Me.zuowenti.BackColor = System.Drawing.Color.Transparent
        Me.zuowenti.Location = New System.Drawing.Point(848, 40)
        Me.zuowenti.Name = "zuowenti"
        Me.zuowenti.TabIndex = 13
        Me.zuowenti.Text = "帮助"
        '
        'zuoxiaobiao4
        '
        Me.zuoxiaobiao4.Location = New System.Drawing.Point(900, 40)
        Me.zuoxiaobiao4.Name = "zuoxiaobiao4"
        Me.zuoxiaobiao4.Size = New System.Drawing.Size(16, 16)
        Me.zuoxiaobiao4.TabIndex = 14
        '
        'zuogw
        '
        Me.zuogw.AutoSize = True
        Me.zuogw.BackColor = System.Drawing.Color.Transparent
        Me.zuogw.Location = New System.Drawing.Point(918, 40)
        Me.zuogw.Name = "zuogw"
        Me.zuogw.TabIndex = 15
        Me.zuogw.Text = "官网"
        '
        'zuozuixiao
        '
        Me.zuozuixiao.BackColor = System.Drawing.Color.Transparent
        Me.zuozuixiao.Location = New System.Drawing.Point(940, 0)
        Me.zuozuixiao.Name = "zuozuixiao"
        Me.zuozuixiao.Size = New System.Drawing.Size(30, 24)
        Me.zuozuixiao.TabIndex = 16
        Me.zuozuixiao.Text = "—"
        '
        'zuoguanbi
        '
        Me.zuoguanbi.BackColor = System.Drawing.Color.Transparent
        Me.zuoguanbi.Location = New System.Drawing.Point(970, 0)
        Me.zuoguanbi.Name = "zuoguanbi"
        Me.zuoguanbi.Size = New System.Drawing.Size(30, 24)
        Me.zuoguanbi.TabIndex = 17
        Me.zuoguanbi.Text = "×"
        '
        'zuopifutu
        '
        Me.zuopifutu.Location = New System.Drawing.Point(0, 0)
        Me.zuopifutu.Name = "zuopifutu"
        Me.zuopifutu.Size = New System.Drawing.Size(1000, 64)
        Me.zuopifutu.TabIndex = 18
        '
        'tb1
        '
        Me.tb1.Controls.Add(Me.TabPage1)
        Me.tb1.Controls.Add(Me.TabPage4)
        Me.tb1.Controls.Add(Me.TabPage2)
        Me.tb1.Controls.Add(Me.TabPage3)
        Me.tb1.Location = New System.Drawing.Point(0, 64)
        Me.tb1.Name = "tb1"
        Me.tb1.SelectedIndex = 0
        Me.tb1.Size = New System.Drawing.Size(1000, 636)
        Me.tb1.TabIndex = 19
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.sdeng6)
        Me.TabPage1.Controls.Add(Me.Panel3)
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Controls.Add(Me.Panel2)
        Me.TabPage1.Controls.Add(Me.ListView1)
        Me.TabPage1.Controls.Add(Me.cccccds)
        Me.TabPage1.Controls.Add(Me.TabControl1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(992, 610)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "域名查询"
        '
        'sdeng6
        '
        Me.sdeng6.Location = New System.Drawing.Point(640, 340)
        Me.sdeng6.Name = "sdeng6"
        Me.sdeng6.Size = New System.Drawing.Size(48, 48)
        Me.sdeng6.TabIndex = 0
        Me.sdeng6.Visible = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.TxtFile1)
        Me.Panel3.Controls.Add(Me.Button6)
        Me.Panel3.Location = New System.Drawing.Point(340, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(210, 130)
        Me.Panel3.TabIndex = 1
        '
        'TxtFile1
        '
        Me.TxtFile1.AllowDrop = True
        Me.TxtFile1.Location = New System.Drawing.Point(0, 0)
        Me.TxtFile1.Multiline = True
        Me.TxtFile1.Name = "TxtFile1"
        Me.TxtFile1.Size = New System.Drawing.Size(210, 100)
        Me.TxtFile1.TabIndex = 0
        Me.TxtFile1.Text = "请输入域名，一行一个" & vbCrLf & "或者把TXT文件拖到这里"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(0, 104)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(210, 26)
        Me.Button6.TabIndex = 1
        Me.Button6.Text = "添加到查询列表"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label40)
        Me.Panel1.Controls.Add(Me.ks1)
        Me.Panel1.Controls.Add(Me.ks2)
        Me.Panel1.Controls.Add(Me.ks3)
        Me.Panel1.Controls.Add(Me.ks4)
        Me.Panel1.Controls.Add(Me.ks5)
        Me.Panel1.Controls.Add(Me.ks7)
        Me.Panel1.Controls.Add(Me.ks9)
        Me.Panel1.Controls.Add(Me.ks8)
        Me.Panel1.Controls.Add(Me.kaishian)
        Me.Panel1.Controls.Add(Me.shouc)
        Me.Panel1.Controls.Add(Me.daochusx)
        Me.Panel1.Location = New System.Drawing.Point(556, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(432, 76)
        Me.Panel1.TabIndex = 2
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(3, 8)
        Me.Label40.Name = "Label40"
        Me.Label40.TabIndex = 0
        Me.Label40.Text = "查询项目："
        '
        'ks1
        '
        Me.ks1.Location = New System.Drawing.Point(70, 4)
        Me.ks1.Name = "ks1"
        Me.ks1.Size = New System.Drawing.Size(78, 20)
        Me.ks1.TabIndex = 1
        Me.ks1.Text = "百度收录"
        '
        'ks2
        '
        Me.ks2.Location = New System.Drawing.Point(150, 4)
        Me.ks2.Name = "ks2"
        Me.ks2.Size = New System.Drawing.Size(78, 20)
        Me.ks2.TabIndex = 2
        Me.ks2.Text = "百度反链"
        '
        'ks3
        '
        Me.ks3.Location = New System.Drawing.Point(230, 4)
        Me.ks3.Name = "ks3"
        Me.ks3.Size = New System.Drawing.Size(78, 20)
        Me.ks3.TabIndex = 3
        Me.ks3.Text = "百度权重"
        '
        'ks4
        '
        Me.ks4.Location = New System.Drawing.Point(70, 28)
        Me.ks4.Name = "ks4"
        Me.ks4.Size = New System.Drawing.Size(78, 20)
        Me.ks4.TabIndex = 4
        Me.ks4.Text = "PR值"
        '
        'ks5
        '
        Me.ks5.Location = New System.Drawing.Point(150, 28)
        Me.ks5.Name = "ks5"
        Me.ks5.Size = New System.Drawing.Size(78, 20)
        Me.ks5.TabIndex = 5
        Me.ks5.Text = "备案"
        '
        'ks7
        '
        Me.ks7.Location = New System.Drawing.Point(230, 28)
        Me.ks7.Name = "ks7"
        Me.ks7.Size = New System.Drawing.Size(78, 20)
        Me.ks7.TabIndex = 6
        Me.ks7.Text = "是否注册"
        '
        'ks9
        '
        Me.ks9.Location = New System.Drawing.Point(70, 52)
        Me.ks9.Name = "ks9"
        Me.ks9.Size = New System.Drawing.Size(78, 20)
        Me.ks9.TabIndex = 7
        Me.ks9.Text = "全选"
        '
        'ks8
        '
        Me.ks8.Location = New System.Drawing.Point(150, 52)
        Me.ks8.Name = "ks8"
        Me.ks8.Size = New System.Drawing.Size(78, 20)
        Me.ks8.TabIndex = 8
        Me.ks8.Text = "加www."
        '
        'kaishian
        '
        Me.kaishian.Enabled = False
        Me.kaishian.Location = New System.Drawing.Point(310, 2)
        Me.kaishian.Name = "kaishian"
        Me.kaishian.Size = New System.Drawing.Size(118, 40)
        Me.kaishian.TabIndex = 9
        Me.kaishian.Text = "开 始 查 询"
        '
        'shouc
        '
        Me.shouc.Location = New System.Drawing.Point(310, 46)
        Me.shouc.Name = "shouc"
        Me.shouc.Size = New System.Drawing.Size(56, 26)
        Me.shouc.TabIndex = 10
        Me.shouc.Text = "收藏"
        '
        'daochusx
        '
        Me.daochusx.Location = New System.Drawing.Point(370, 46)
        Me.daochusx.Name = "daochusx"
        Me.daochusx.Size = New System.Drawing.Size(58, 26)
        Me.daochusx.TabIndex = 11
        Me.daochusx.Text = "导出"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label37)
        Me.Panel2.Controls.Add(Me.ComboBox1)
        Me.Panel2.Controls.Add(Me.TextBox8)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.qdsxuan)
        Me.Panel2.Controls.Add(Me.fanhuisx)
        Me.Panel2.Controls.Add(Me.Label41)
        Me.Panel2.Controls.Add(Me.Label39)
        Me.Panel2.Location = New System.Drawing.Point(556, 82)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(432, 50)
        Me.Panel2.TabIndex = 3
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(3, 8)
        Me.Label37.Name = "Label37"
        Me.Label37.TabIndex = 0
        Me.Label37.Text = "结果筛选："
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"全部筛选域名", "长度等于", "百度收录大于", "百度反链大于", "百度权重大于", "PR值大于", "有备案域名", "可注册域名", "域名年龄大于", "删除时间小于"})
        Me.ComboBox1.Location = New System.Drawing.Point(70, 4)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(120, 20)
        Me.ComboBox1.TabIndex = 1
        Me.ComboBox1.Text = "全部筛选域名"
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(195, 4)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(50, 21)
        Me.TextBox8.TabIndex = 2
        Me.TextBox8.Text = "0"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(248, 8)
        Me.Label15.Name = "Label15"
        Me.Label15.TabIndex = 3
        Me.Label15.Text = "天"
        Me.Label15.Visible = False
        '
        'qdsxuan
        '
        Me.qdsxuan.Location = New System.Drawing.Point(270, 2)
        Me.qdsxuan.Name = "qdsxuan"
        Me.qdsxuan.Size = New System.Drawing.Size(60, 24)
        Me.qdsxuan.TabIndex = 4
        Me.qdsxuan.Text = "筛选"
        '
        'fanhuisx
        '
        Me.fanhuisx.Location = New System.Drawing.Point(335, 2)
        Me.fanhuisx.Name = "fanhuisx"
        Me.fanhuisx.Size = New System.Drawing.Size(80, 24)
        Me.fanhuisx.TabIndex = 5
        Me.fanhuisx.Text = "返回全部"
        Me.fanhuisx.Visible = False
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(70, 30)
        Me.Label41.Name = "Label41"
        Me.Label41.TabIndex = 6
        Me.Label41.Text = "筛选中..请稍后！"
        Me.Label41.Visible = False
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(300, 30)
        Me.Label39.Name = "Label39"
        Me.Label39.TabIndex = 7
        Me.Label39.Text = "检测whois服务器"
        '
        'ListView1
        '
        Me.ListView1.AllowDrop = True
        Me.ListView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListView1.Location = New System.Drawing.Point(340, 136)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(648, 470)
        Me.ListView1.TabIndex = 4
        '
        'cccccds
        '
        Me.cccccds.Controls.Add(Me.TabPage10)
        Me.cccccds.Controls.Add(Me.TabPage11)
        Me.cccccds.Controls.Add(Me.TabPage12)
        Me.cccccds.Location = New System.Drawing.Point(3, 3)
        Me.cccccds.Name = "cccccds"
        Me.cccccds.SelectedIndex = 0
        Me.cccccds.Size = New System.Drawing.Size(330, 260)
        Me.cccccds.TabIndex = 5
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.DateTimePicker1)
        Me.TabPage10.Controls.Add(Me.commxiazai)
        Me.TabPage10.Controls.Add(Me.ProgressBar1)
        Me.TabPage10.Controls.Add(Me.labexiazai)
        Me.TabPage10.Controls.Add(Me.GroupBox1)
        Me.TabPage10.Location = New System.Drawing.Point(4, 22)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Size = New System.Drawing.Size(322, 234)
        Me.TabPage10.TabIndex = 0
        Me.TabPage10.Text = "过期域名"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker1.Location = New System.Drawing.Point(6, 6)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(120, 21)
        Me.DateTimePicker1.TabIndex = 0
        '
        'commxiazai
        '
        Me.commxiazai.Location = New System.Drawing.Point(132, 5)
        Me.commxiazai.Name = "commxiazai"
        Me.commxiazai.Size = New System.Drawing.Size(80, 24)
        Me.commxiazai.TabIndex = 1
        Me.commxiazai.Text = "开始下载"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(218, 8)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(98, 18)
        Me.ProgressBar1.TabIndex = 2
        '
        'labexiazai
        '
        Me.labexiazai.Location = New System.Drawing.Point(6, 34)
        Me.labexiazai.Name = "labexiazai"
        Me.labexiazai.Size = New System.Drawing.Size(310, 16)
        Me.labexiazai.TabIndex = 3
        Me.labexiazai.Text = ""
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.comrqs)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.netrqs)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.orgrqs)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.cnrqs)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.inforqs)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cccorqs)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 54)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(310, 130)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "域名数量（点击数字查看）"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(10, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "后缀"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(80, 20)
        Me.Label14.Name = "Label14"
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "数量"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 2
        Me.Label1.Text = ".com"
        '
        'comrqs
        '
        Me.comrqs.AutoSize = True
        Me.comrqs.Location = New System.Drawing.Point(80, 44)
        Me.comrqs.Name = "comrqs"
        Me.comrqs.TabIndex = 3
        Me.comrqs.Text = "0"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 70)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 4
        Me.Label6.Text = ".net"
        '
        'netrqs
        '
        Me.netrqs.AutoSize = True
        Me.netrqs.Location = New System.Drawing.Point(80, 70)
        Me.netrqs.Name = "netrqs"
        Me.netrqs.TabIndex = 5
        Me.netrqs.Text = "0"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(10, 96)
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 6
        Me.Label10.Text = ".org"
        '
        'orgrqs
        '
        Me.orgrqs.AutoSize = True
        Me.orgrqs.Location = New System.Drawing.Point(80, 96)
        Me.orgrqs.Name = "orgrqs"
        Me.orgrqs.TabIndex = 7
        Me.orgrqs.Text = "0"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(160, 44)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 8
        Me.Label8.Text = ".cn"
        '
        'cnrqs
        '
        Me.cnrqs.AutoSize = True
        Me.cnrqs.Location = New System.Drawing.Point(230, 44)
        Me.cnrqs.Name = "cnrqs"
        Me.cnrqs.TabIndex = 9
        Me.cnrqs.Text = "0"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(160, 70)
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 10
        Me.Label12.Text = ".info"
        '
        'inforqs
        '
        Me.inforqs.AutoSize = True
        Me.inforqs.Location = New System.Drawing.Point(230, 70)
        Me.inforqs.Name = "inforqs"
        Me.inforqs.TabIndex = 11
        Me.inforqs.Text = "0"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(160, 96)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 12
        Me.Label4.Text = ".co .cc"
        '
        'cccorqs
        '
        Me.cccorqs.AutoSize = True
        Me.cccorqs.Location = New System.Drawing.Point(230, 96)
        Me.cccorqs.Name = "cccorqs"
        Me.cccorqs.TabIndex = 13
        Me.cccorqs.Text = "0"
        '
        'TabPage11
        '
        Me.TabPage11.Controls.Add(Me.yi1)
        Me.TabPage11.Controls.Add(Me.yi2)
        Me.TabPage11.Controls.Add(Me.yi3)
        Me.TabPage11.Controls.Add(Me.yi4)
        Me.TabPage11.Controls.Add(Me.yi5)
        Me.TabPage11.Controls.Add(Me.yi6)
        Me.TabPage11.Controls.Add(Me.yi7)
        Me.TabPage11.Controls.Add(Me.yi8)
        Me.TabPage11.Controls.Add(Me.qk1)
        Me.TabPage11.Controls.Add(Me.Label51)
        Me.TabPage11.Controls.Add(Me.jtsc1)
        Me.TabPage11.Controls.Add(Me.baymcji)
        Me.TabPage11.Controls.Add(Me.Label45)
        Me.TabPage11.Location = New System.Drawing.Point(4, 22)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Size = New System.Drawing.Size(322, 234)
        Me.TabPage11.TabIndex = 1
        Me.TabPage11.Text = "已备案域名"
        '
        'yi1
        '
        Me.yi1.Checked = True
        Me.yi1.Location = New System.Drawing.Point(6, 6)
        Me.yi1.Name = "yi1"
        Me.yi1.Size = New System.Drawing.Size(96, 20)
        Me.yi1.TabIndex = 0
        Me.yi1.TabStop = True
        Me.yi1.Text = "PR域名"
        '
        'yi2
        '
        Me.yi2.Location = New System.Drawing.Point(106, 6)
        Me.yi2.Name = "yi2"
        Me.yi2.Size = New System.Drawing.Size(96, 20)
        Me.yi2.TabIndex = 1
        Me.yi2.Text = "有权重备案"
        '
        'yi3
        '
        Me.yi3.Location = New System.Drawing.Point(206, 6)
        Me.yi3.Name = "yi3"
        Me.yi3.Size = New System.Drawing.Size(96, 20)
        Me.yi3.TabIndex = 2
        Me.yi3.Text = "反链域名"
        '
        'yi4
        '
        Me.yi4.Location = New System.Drawing.Point(6, 30)
        Me.yi4.Name = "yi4"
        Me.yi4.Size = New System.Drawing.Size(96, 20)
        Me.yi4.TabIndex = 3
        Me.yi4.Text = "收录域名"
        '
        'yi5
        '
        Me.yi5.Location = New System.Drawing.Point(106, 30)
        Me.yi5.Name = "yi5"
        Me.yi5.Size = New System.Drawing.Size(96, 20)
        Me.yi5.TabIndex = 4
        Me.yi5.Text = "拼音域名"
        '
        'yi6
        '
        Me.yi6.Location = New System.Drawing.Point(206, 30)
        Me.yi6.Name = "yi6"
        Me.yi6.Size = New System.Drawing.Size(96, 20)
        Me.yi6.TabIndex = 5
        Me.yi6.Text = "数字域名"
        '
        'yi7
        '
        Me.yi7.Location = New System.Drawing.Point(6, 54)
        Me.yi7.Name = "yi7"
        Me.yi7.Size = New System.Drawing.Size(96, 20)
        Me.yi7.TabIndex = 6
        Me.yi7.Text = "过期域名"
        '
        'yi8
        '
        Me.yi8.Location = New System.Drawing.Point(106, 54)
        Me.yi8.Name = "yi8"
        Me.yi8.Size = New System.Drawing.Size(96, 20)
        Me.yi8.TabIndex = 7
        Me.yi8.Text = "已备案域名"
        '
        'qk1
        '
        Me.qk1.Location = New System.Drawing.Point(206, 54)
        Me.qk1.Name = "qk1"
        Me.qk1.Size = New System.Drawing.Size(96, 20)
        Me.qk1.TabIndex = 8
        Me.qk1.Text = "清空"
        Me.qk1.Visible = False
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(6, 88)
        Me.Label51.Name = "Label51"
        Me.Label51.TabIndex = 9
        Me.Label51.Text = "日期："
        '
        'jtsc1
        '
        Me.jtsc1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.jtsc1.FormattingEnabled = True
        Me.jtsc1.Items.AddRange(New Object() {"今天", "明天", "后天", "大后天", "昨天", "前天", "大前天"})
        Me.jtsc1.Location = New System.Drawing.Point(50, 84)
        Me.jtsc1.Name = "jtsc1"
        Me.jtsc1.Size = New System.Drawing.Size(90, 20)
        Me.jtsc1.TabIndex = 10
        Me.jtsc1.Text = "今天"
        '
        'baymcji
        '
        Me.baymcji.Location = New System.Drawing.Point(150, 82)
        Me.baymcji.Name = "baymcji"
        Me.baymcji.Size = New System.Drawing.Size(90, 26)
        Me.baymcji.TabIndex = 11
        Me.baymcji.Text = "开始抓取"
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(6, 118)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(310, 40)
        Me.Label45.TabIndex = 12
        Me.Label45.Text = "说明：抓取指定日期删除的域名，正式会员显示完整域名"
        '
        'TabPage12
        '
        Me.TabPage12.Controls.Add(Me.wei1)
        Me.TabPage12.Controls.Add(Me.wei2)
        Me.TabPage12.Controls.Add(Me.wei3)
        Me.TabPage12.Controls.Add(Me.wei4)
        Me.TabPage12.Controls.Add(Me.wei5)
        Me.TabPage12.Controls.Add(Me.wei6)
        Me.TabPage12.Controls.Add(Me.qk2)
        Me.TabPage12.Controls.Add(Me.Label52)
        Me.TabPage12.Controls.Add(Me.jtsc2)
        Me.TabPage12.Controls.Add(Me.weibaymcji)
        Me.TabPage12.Controls.Add(Me.Label46)
        Me.TabPage12.Location = New System.Drawing.Point(4, 22)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Size = New System.Drawing.Size(322, 234)
        Me.TabPage12.TabIndex = 2
        Me.TabPage12.Text = "未备案域名"
        '
        'wei1
        '
        Me.wei1.Checked = True
        Me.wei1.Location = New System.Drawing.Point(6, 6)
        Me.wei1.Name = "wei1"
        Me.wei1.Size = New System.Drawing.Size(96, 20)
        Me.wei1.TabIndex = 0
        Me.wei1.TabStop = True
        Me.wei1.Text = "PR域名"
        '
        'wei2
        '
        Me.wei2.Location = New System.Drawing.Point(106, 6)
        Me.wei2.Name = "wei2"
        Me.wei2.Size = New System.Drawing.Size(96, 20)
        Me.wei2.TabIndex = 1
        Me.wei2.Text = "有权重备案"
        '
        'wei3
        '
        Me.wei3.Location = New System.Drawing.Point(206, 6)
        Me.wei3.Name = "wei3"
        Me.wei3.Size = New System.Drawing.Size(96, 20)
        Me.wei3.TabIndex = 2
        Me.wei3.Text = "反链域名"
        '
        'wei4
        '
        Me.wei4.Location = New System.Drawing.Point(6, 30)
        Me.wei4.Name = "wei4"
        Me.wei4.Size = New System.Drawing.Size(96, 20)
        Me.wei4.TabIndex = 3
        Me.wei4.Text = "收录域名"
        '
        'wei5
        '
        Me.wei5.Location = New System.Drawing.Point(106, 30)
        Me.wei5.Name = "wei5"
        Me.wei5.Size = New System.Drawing.Size(96, 20)
        Me.wei5.TabIndex = 4
        Me.wei5.Text = "拼音域名"
        '
        'wei6
        '
        Me.wei6.Location = New System.Drawing.Point(206, 30)
        Me.wei6.Name = "wei6"
        Me.wei6.Size = New System.Drawing.Size(96, 20)
        Me.wei6.TabIndex = 5
        Me.wei6.Text = "数字域名"
        '
        'qk2
        '
        Me.qk2.Location = New System.Drawing.Point(206, 54)
        Me.qk2.Name = "qk2"
        Me.qk2.Size = New System.Drawing.Size(96, 20)
        Me.qk2.TabIndex = 6
        Me.qk2.Text = "清空"
        Me.qk2.Visible = False
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(6, 88)
        Me.Label52.Name = "Label52"
        Me.Label52.TabIndex = 7
        Me.Label52.Text = "日期："
        '
        'jtsc2
        '
        Me.jtsc2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.jtsc2.FormattingEnabled = True
        Me.jtsc2.Items.AddRange(New Object() {"今天", "明天", "后天", "大后天", "昨天", "前天", "大前天"})
        Me.jtsc2.Location = New System.Drawing.Point(50, 84)
        Me.jtsc2.Name = "jtsc2"
        Me.jtsc2.Size = New System.Drawing.Size(90, 20)
        Me.jtsc2.TabIndex = 8
        Me.jtsc2.Text = "今天"
        '
        'weibaymcji
        '
        Me.weibaymcji.Location = New System.Drawing.Point(150, 82)
        Me.weibaymcji.Name = "weibaymcji"
        Me.weibaymcji.Size = New System.Drawing.Size(90, 26)
        Me.weibaymcji.TabIndex = 9
        Me.weibaymcji.Text = "开始抓取"
        '
        'Label46
        '
        Me.Label46.Location = New System.Drawing.Point(6, 118)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(310, 40)
        Me.Label46.TabIndex = 10
        Me.Label46.Text = "说明：抓取指定日期删除的域名，正式会员显示完整域名"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.pppnnn)
        Me.TabControl1.Location = New System.Drawing.Point(3, 266)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(330, 340)
        Me.TabControl1.TabIndex = 6
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.GroupBox2)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(322, 314)
        Me.TabPage5.TabIndex = 0
        Me.TabPage5.Text = "域名筛选"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ListBox1)
        Me.GroupBox2.Controls.Add(Me.Combohz)
        Me.GroupBox2.Controls.Add(Me.xuangjz)
        Me.GroupBox2.Controls.Add(Me.xuankaitou)
        Me.GroupBox2.Controls.Add(Me.xuanjiewei)
        Me.GroupBox2.Controls.Add(Me.xuanbaohan)
        Me.GroupBox2.Controls.Add(Me.Buttonsx)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(316, 306)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "筛选条件"
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Items.AddRange(New Object() {"所有域名", "数字 3位", "数字 4位", "数字 5位", "数字 6位", "数字 7位", "数字 8位", "数字 9位", "数字 10位", "数字 6+", "数字 8+", "数字 11+", "字母 3位", "字母 4位", "字母 5位", "字母 6位", "字母 7位", "字母 8位", "字母 9位", "字母 10位", "字母 6+", "字母 8+", "字母 11+", "杂米 3位", "杂米 4位", "杂米 5位", "杂米 6位", "杂米 6+", "横杠 3位", "横杠 4位", "横杠 5位", "横杠 6位", "横杠 6+", "拼音 6位内", "拼音 6+", "拼音 8+", "拼音 11+", "全部 3位", "全部 4位", "全部 5位", "全部 6位", "全部 7位", "全部 8位", "全部 9位", "全部 10位", "全部 6+", "全部 8+", "全部 11+"})
        Me.ListBox1.Location = New System.Drawing.Point(6, 18)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.ListBox1.Size = New System.Drawing.Size(150, 280)
        Me.ListBox1.TabIndex = 0
        '
        'Combohz
        '
        Me.Combohz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combohz.FormattingEnabled = True
        Me.Combohz.Items.AddRange(New Object() {".com", ".net", ".org", ".co", ".cc", ".biz", ".info", ".cn", ".com.cn", "全部后缀"})
        Me.Combohz.Location = New System.Drawing.Point(164, 18)
        Me.Combohz.Name = "Combohz"
        Me.Combohz.Size = New System.Drawing.Size(146, 20)
        Me.Combohz.TabIndex = 1
        Me.Combohz.Text = ".com"
        '
        'xuangjz
        '
        Me.xuangjz.Location = New System.Drawing.Point(164, 66)
        Me.xuangjz.Name = "xuangjz"
        Me.xuangjz.Size = New System.Drawing.Size(146, 21)
        Me.xuangjz.TabIndex = 2
        '
        'xuankaitou
        '
        Me.xuankaitou.Location = New System.Drawing.Point(164, 92)
        Me.xuankaitou.Name = "xuankaitou"
        Me.xuankaitou.Size = New System.Drawing.Size(80, 20)
        Me.xuankaitou.TabIndex = 3
        Me.xuankaitou.Text = "开头"
        '
        'xuanjiewei
        '
        Me.xuanjiewei.Location = New System.Drawing.Point(164, 114)
        Me.xuanjiewei.Name = "xuanjiewei"
        Me.xuanjiewei.Size = New System.Drawing.Size(80, 20)
        Me.xuanjiewei.TabIndex = 4
        Me.xuanjiewei.Text = "结尾"
        '
        'xuanbaohan
        '
        Me.xuanbaohan.Checked = True
        Me.xuanbaohan.Location = New System.Drawing.Point(164, 136)
        Me.xuanbaohan.Name = "xuanbaohan"
        Me.xuanbaohan.Size = New System.Drawing.Size(80, 20)
        Me.xuanbaohan.TabIndex = 5
        Me.xuanbaohan.TabStop = True
        Me.xuanbaohan.Text = "包含"
        '
        'Buttonsx
        '
        Me.Buttonsx.Enabled = False
        Me.Buttonsx.Location = New System.Drawing.Point(164, 170)
        Me.Buttonsx.Name = "Buttonsx"
        Me.Buttonsx.Size = New System.Drawing.Size(146, 32)
        Me.Buttonsx.TabIndex = 6
        Me.Buttonsx.Text = "开始筛选"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.Label16)
        Me.TabPage6.Controls.Add(Me.shengchenggs)
        Me.TabPage6.Controls.Add(Me.Label17)
        Me.TabPage6.Controls.Add(Me.Label18)
        Me.TabPage6.Controls.Add(Me.shengchengzf)
        Me.TabPage6.Controls.Add(Me.Label19)
        Me.TabPage6.Controls.Add(Me.Label20)
        Me.TabPage6.Controls.Add(Me.shengchengs)
        Me.TabPage6.Controls.Add(Me.Label21)
        Me.TabPage6.Controls.Add(Me.shengchengaj)
        Me.TabPage6.Controls.Add(Me.shengchengjj)
        Me.TabPage6.Controls.Add(Me.ymshengchenglabel)
        Me.TabPage6.Controls.Add(Me.Label22)
        Me.TabPage6.Controls.Add(Me.Label23)
        Me.TabPage6.Controls.Add(Me.Label24)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(322, 314)
        Me.TabPage6.TabIndex = 1
        Me.TabPage6.Text = "域名生成"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 12)
        Me.Label16.Name = "Label16"
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "域名格式："
        '
        'shengchenggs
        '
        Me.shengchenggs.Location = New System.Drawing.Point(80, 8)
        Me.shengchenggs.Name = "shengchenggs"
        Me.shengchenggs.Size = New System.Drawing.Size(230, 21)
        Me.shengchenggs.TabIndex = 1
        Me.shengchenggs.Text = "***.com"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 34)
        Me.Label17.Name = "Label17"
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "*号代表一个随机字符，如 ab**.com"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(6, 60)
        Me.Label18.Name = "Label18"
        Me.Label18.TabIndex = 3
        Me.Label18.Text = "随机字符："
        '
        'shengchengzf
        '
        Me.shengchengzf.Location = New System.Drawing.Point(80, 56)
        Me.shengchengzf.Name = "shengchengzf"
        Me.shengchengzf.Size = New System.Drawing.Size(230, 21)
        Me.shengchengzf.TabIndex = 4
        Me.shengchengzf.Text = "abcdefghijklmnopqrstuvwxyz"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(6, 82)
        Me.Label19.Name = "Label19"
        Me.Label19.TabIndex = 5
        Me.Label19.Text = "可填字母、数字或两者混合"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(6, 108)
        Me.Label20.Name = "Label20"
        Me.Label20.TabIndex = 6
        Me.Label20.Text = "生成数量："
        '
        'shengchengs
        '
        Me.shengchengs.Location = New System.Drawing.Point(80, 104)
        Me.shengchengs.Name = "shengchengs"
        Me.shengchengs.Size = New System.Drawing.Size(80, 21)
        Me.shengchengs.TabIndex = 7
        Me.shengchengs.Text = "200"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(166, 108)
        Me.Label21.Name = "Label21"
        Me.Label21.TabIndex = 8
        Me.Label21.Text = "个（最多9999个）"
        '
        'shengchengaj
        '
        Me.shengchengaj.Location = New System.Drawing.Point(6, 136)
        Me.shengchengaj.Name = "shengchengaj"
        Me.shengchengaj.Size = New System.Drawing.Size(150, 30)
        Me.shengchengaj.TabIndex = 9
        Me.shengchengaj.Text = "开始生成"
        '
        'shengchengjj
        '
        Me.shengchengjj.Location = New System.Drawing.Point(162, 136)
        Me.shengchengjj.Name = "shengchengjj"
        Me.shengchengjj.Size = New System.Drawing.Size(150, 30)
        Me.shengchengjj.TabIndex = 10
        Me.shengchengjj.Text = "筛选域名"
        '
        'ymshengchenglabel
        '
        Me.ymshengchenglabel.AutoSize = True
        Me.ymshengchenglabel.Location = New System.Drawing.Point(6, 174)
        Me.ymshengchenglabel.Name = "ymshengchenglabel"
        Me.ymshengchenglabel.TabIndex = 11
        Me.ymshengchenglabel.Text = "生成中！..."
        Me.ymshengchenglabel.Visible = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(6, 200)
        Me.Label22.Name = "Label22"
        Me.Label22.TabIndex = 12
        Me.Label22.Text = "生成的域名显示在右边的列表中，"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(6, 220)
        Me.Label23.Name = "Label23"
        Me.Label23.TabIndex = 13
        Me.Label23.Text = "可以直接查询，或者去筛选域名。"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(6, 240)
        Me.Label24.Name = "Label24"
        Me.Label24.TabIndex = 14
        Me.Label24.Text = "重复的域名会自动去掉。"
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.Panel4)
        Me.TabPage7.Controls.Add(Me.Label30)
        Me.TabPage7.Controls.Add(Me.caijilist)
        Me.TabPage7.Controls.Add(Me.caijiana)
        Me.TabPage7.Controls.Add(Me.caijianb)
        Me.TabPage7.Controls.Add(Me.caijianc)
        Me.TabPage7.Controls.Add(Me.caijiand)
        Me.TabPage7.Controls.Add(Me.caijianh)
        Me.TabPage7.Controls.Add(Me.caijijcuowu)
        Me.TabPage7.Controls.Add(Me.caijijind)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(322, 314)
        Me.TabPage7.TabIndex = 2
        Me.TabPage7.Text = "网页采集"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Controls.Add(Me.caiji1)
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Controls.Add(Me.caiji2)
        Me.Panel4.Controls.Add(Me.Label5)
        Me.Panel4.Controls.Add(Me.caiji3)
        Me.Panel4.Controls.Add(Me.Label7)
        Me.Panel4.Controls.Add(Me.caiji4)
        Me.Panel4.Controls.Add(Me.Label9)
        Me.Panel4.Controls.Add(Me.caiji5)
        Me.Panel4.Controls.Add(Me.Label11)
        Me.Panel4.Controls.Add(Me.caiji6)
        Me.Panel4.Controls.Add(Me.Label25)
        Me.Panel4.Controls.Add(Me.caiji7)
        Me.Panel4.Controls.Add(Me.Label26)
        Me.Panel4.Controls.Add(Me.caiji8)
        Me.Panel4.Controls.Add(Me.Label27)
        Me.Panel4.Controls.Add(Me.caijixz1)
        Me.Panel4.Controls.Add(Me.caijixz2)
        Me.Panel4.Controls.Add(Me.Label28)
        Me.Panel4.Controls.Add(Me.Label29)
        Me.Panel4.Controls.Add(Me.caijiane)
        Me.Panel4.Controls.Add(Me.caijiang)
        Me.Panel4.Controls.Add(Me.caijianf)
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(322, 314)
        Me.Panel4.TabIndex = 0
        Me.Panel4.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "采集名称："
        '
        'caiji1
        '
        Me.caiji1.Location = New System.Drawing.Point(80, 8)
        Me.caiji1.Name = "caiji1"
        Me.caiji1.Size = New System.Drawing.Size(230, 21)
        Me.caiji1.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "采集网址："
        '
        'caiji2
        '
        Me.caiji2.Location = New System.Drawing.Point(80, 36)
        Me.caiji2.Name = "caiji2"
        Me.caiji2.Size = New System.Drawing.Size(230, 21)
        Me.caiji2.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 68)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "从第几页："
        '
        'caiji3
        '
        Me.caiji3.Location = New System.Drawing.Point(80, 64)
        Me.caiji3.Name = "caiji3"
        Me.caiji3.Size = New System.Drawing.Size(60, 21)
        Me.caiji3.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(150, 68)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "到第几页："
        '
        'caiji4
        '
        Me.caiji4.Location = New System.Drawing.Point(224, 64)
        Me.caiji4.Name = "caiji4"
        Me.caiji4.Size = New System.Drawing.Size(60, 21)
        Me.caiji4.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 96)
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "开始代码："
        '
        'caiji5
        '
        Me.caiji5.Location = New System.Drawing.Point(80, 92)
        Me.caiji5.Name = "caiji5"
        Me.caiji5.Size = New System.Drawing.Size(230, 21)
        Me.caiji5.TabIndex = 9
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 124)
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "结束代码："
        '
        'caiji6
        '
        Me.caiji6.Location = New System.Drawing.Point(80, 120)
        Me.caiji6.Name = "caiji6"
        Me.caiji6.Size = New System.Drawing.Size(230, 21)
        Me.caiji6.TabIndex = 11
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(6, 152)
        Me.Label25.Name = "Label25"
        Me.Label25.TabIndex = 12
        Me.Label25.Text = "必须包含："
        '
        'caiji7
        '
        Me.caiji7.Location = New System.Drawing.Point(80, 148)
        Me.caiji7.Name = "caiji7"
        Me.caiji7.Size = New System.Drawing.Size(230, 21)
        Me.caiji7.TabIndex = 13
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(6, 180)
        Me.Label26.Name = "Label26"
        Me.Label26.TabIndex = 14
        Me.Label26.Text = "不能包含："
        '
        'caiji8
        '
        Me.caiji8.Location = New System.Drawing.Point(80, 176)
        Me.caiji8.Name = "caiji8"
        Me.caiji8.Size = New System.Drawing.Size(230, 21)
        Me.caiji8.TabIndex = 15
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(6, 208)
        Me.Label27.Name = "Label27"
        Me.Label27.TabIndex = 16
        Me.Label27.Text = "网页编码："
        '
        'caijixz1
        '
        Me.caijixz1.FormattingEnabled = True
        Me.caijixz1.Items.AddRange(New Object() {"GBK2312", "UTF-8"})
        Me.caijixz1.Location = New System.Drawing.Point(80, 204)
        Me.caijixz1.Name = "caijixz1"
        Me.caijixz1.Size = New System.Drawing.Size(90, 20)
        Me.caijixz1.TabIndex = 17
        Me.caijixz1.Text = "GBK2312"
        '
        'caijixz2
        '
        Me.caijixz2.Location = New System.Drawing.Point(180, 204)
        Me.caijixz2.Name = "caijixz2"
        Me.caijixz2.Size = New System.Drawing.Size(100, 20)
        Me.caijixz2.TabIndex = 18
        Me.caijixz2.Text = "多页采集"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(6, 232)
        Me.Label28.Name = "Label28"
        Me.Label28.TabIndex = 19
        Me.Label28.Text = "包含、不包含：多个关键词用|隔开"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(6, 252)
        Me.Label29.Name = "Label29"
        Me.Label29.TabIndex = 20
        Me.Label29.Text = "多页采集：网址中用*代表页码，如 list_*.html"
        '
        'caijiane
        '
        Me.caijiane.Location = New System.Drawing.Point(6, 278)
        Me.caijiane.Name = "caijiane"
        Me.caijiane.Size = New System.Drawing.Size(96, 28)
        Me.caijiane.TabIndex = 21
        Me.caijiane.Text = "保存"
        '
        'caijiang
        '
        Me.caijiang.Location = New System.Drawing.Point(110, 278)
        Me.caijiang.Name = "caijiang"
        Me.caijiang.Size = New System.Drawing.Size(96, 28)
        Me.caijiang.TabIndex = 22
        Me.caijiang.Text = "测试"
        '
        'caijianf
        '
        Me.caijianf.Location = New System.Drawing.Point(214, 278)
        Me.caijianf.Name = "caijianf"
        Me.caijianf.Size = New System.Drawing.Size(96, 28)
        Me.caijianf.TabIndex = 23
        Me.caijianf.Text = "关闭"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(6, 6)
        Me.Label30.Name = "Label30"
        Me.Label30.TabIndex = 1
        Me.Label30.Text = "采集列表："
        '
        'caijilist
        '
        Me.caijilist.FormattingEnabled = True
        Me.caijilist.Location = New System.Drawing.Point(6, 24)
        Me.caijilist.Name = "caijilist"
        Me.caijilist.Size = New System.Drawing.Size(200, 244)
        Me.caijilist.TabIndex = 2
        '
        'caijiana
        '
        Me.caijiana.Location = New System.Drawing.Point(212, 24)
        Me.caijiana.Name = "caijiana"
        Me.caijiana.Size = New System.Drawing.Size(104, 30)
        Me.caijiana.TabIndex = 3
        Me.caijiana.Text = "开始采集"
        '
        'caijianb
        '
        Me.caijianb.Location = New System.Drawing.Point(212, 60)
        Me.caijianb.Name = "caijianb"
        Me.caijianb.Size = New System.Drawing.Size(104, 26)
        Me.caijianb.TabIndex = 4
        Me.caijianb.Text = "新建规则"
        '
        'caijianc
        '
        Me.caijianc.Location = New System.Drawing.Point(212, 90)
        Me.caijianc.Name = "caijianc"
        Me.caijianc.Size = New System.Drawing.Size(104, 26)
        Me.caijianc.TabIndex = 5
        Me.caijianc.Text = "修改规则"
        '
        'caijiand
        '
        Me.caijiand.Location = New System.Drawing.Point(212, 120)
        Me.caijiand.Name = "caijiand"
        Me.caijiand.Size = New System.Drawing.Size(104, 26)
        Me.caijiand.TabIndex = 6
        Me.caijiand.Text = "删除规则"
        '
        'caijianh
        '
        Me.caijianh.Location = New System.Drawing.Point(212, 150)
        Me.caijianh.Name = "caijianh"
        Me.caijianh.Size = New System.Drawing.Size(104, 26)
        Me.caijianh.TabIndex = 7
        Me.caijianh.Text = "去筛选"
        '
        'caijijcuowu
        '
        Me.caijijcuowu.AutoSize = True
        Me.caijijcuowu.Location = New System.Drawing.Point(6, 274)
        Me.caijijcuowu.Name = "caijijcuowu"
        Me.caijijcuowu.TabIndex = 8
        Me.caijijcuowu.Text = "采集错误：网页中没有找到开始或结束代码"
        Me.caijijcuowu.Visible = False
        '
        'caijijind
        '
        Me.caijijind.AutoSize = True
        Me.caijijind.Location = New System.Drawing.Point(6, 294)
        Me.caijijind.Name = "caijijind"
        Me.caijijind.TabIndex = 9
        Me.caijijind.Text = "采集进度：0/0"
        Me.caijijind.Visible = False
        '
        'pppnnn
        '
        Me.pppnnn.Controls.Add(Me.fznrong1)
        Me.pppnnn.Controls.Add(Me.fznrong2)
        Me.pppnnn.Controls.Add(Me.fznrong3)
        Me.pppnnn.Controls.Add(Me.fznrong4)
        Me.pppnnn.Controls.Add(Me.fznrong5)
        Me.pppnnn.Controls.Add(Me.fznrong6)
        Me.pppnnn.Controls.Add(Me.fznrong7)
        Me.pppnnn.Controls.Add(Me.fznrong8)
        Me.pppnnn.Controls.Add(Me.fznrong9)
        Me.pppnnn.Controls.Add(Me.fznrong10)
        Me.pppnnn.Controls.Add(Me.fznrong11)
        Me.pppnnn.Controls.Add(Me.ComboBox2)
        Me.pppnnn.Controls.Add(Me.Button7)
        Me.pppnnn.Controls.Add(Me.ckdaochu)
        Me.pppnnn.Location = New System.Drawing.Point(4, 22)
        Me.pppnnn.Name = "pppnnn"
        Me.pppnnn.Size = New System.Drawing.Size(322, 314)
        Me.pppnnn.TabIndex = 3
        Me.pppnnn.Text = "导出"
        '
        'fznrong1
        '
        Me.fznrong1.Checked = True
        Me.fznrong1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.fznrong1.Location = New System.Drawing.Point(6, 8)
        Me.fznrong1.Name = "fznrong1"
        Me.fznrong1.Size = New System.Drawing.Size(140, 20)
        Me.fznrong1.TabIndex = 0
        Me.fznrong1.Text = "域名"
        '
        'fznrong2
        '
        Me.fznrong2.Location = New System.Drawing.Point(6, 32)
        Me.fznrong2.Name = "fznrong2"
        Me.fznrong2.Size = New System.Drawing.Size(140, 20)
        Me.fznrong2.TabIndex = 1
        Me.fznrong2.Text = "长度"
        '
        'fznrong3
        '
        Me.fznrong3.Location = New System.Drawing.Point(6, 56)
        Me.fznrong3.Name = "fznrong3"
        Me.fznrong3.Size = New System.Drawing.Size(140, 20)
        Me.fznrong3.TabIndex = 2
        Me.fznrong3.Text = "百度收录"
        '
        'fznrong4
        '
        Me.fznrong4.Location = New System.Drawing.Point(6, 80)
        Me.fznrong4.Name = "fznrong4"
        Me.fznrong4.Size = New System.Drawing.Size(140, 20)
        Me.fznrong4.TabIndex = 3
        Me.fznrong4.Text = "反链"
        '
        'fznrong5
        '
        Me.fznrong5.Location = New System.Drawing.Point(6, 104)
        Me.fznrong5.Name = "fznrong5"
        Me.fznrong5.Size = New System.Drawing.Size(140, 20)
        Me.fznrong5.TabIndex = 4
        Me.fznrong5.Text = "权重"
        '
        'fznrong6
        '
        Me.fznrong6.Location = New System.Drawing.Point(156, 8)
        Me.fznrong6.Name = "fznrong6"
        Me.fznrong6.Size = New System.Drawing.Size(140, 20)
        Me.fznrong6.TabIndex = 5
        Me.fznrong6.Text = "pr值"
        '
        'fznrong7
        '
        Me.fznrong7.Location = New System.Drawing.Point(156, 32)
        Me.fznrong7.Name = "fznrong7"
        Me.fznrong7.Size = New System.Drawing.Size(140, 20)
        Me.fznrong7.TabIndex = 6
        Me.fznrong7.Text = "备案"
        '
        'fznrong8
        '
        Me.fznrong8.Location = New System.Drawing.Point(156, 56)
        Me.fznrong8.Name = "fznrong8"
        Me.fznrong8.Size = New System.Drawing.Size(140, 20)
        Me.fznrong8.TabIndex = 7
        Me.fznrong8.Text = "是否注册"
        '
        'fznrong9
        '
        Me.fznrong9.Location = New System.Drawing.Point(156, 80)
        Me.fznrong9.Name = "fznrong9"
        Me.fznrong9.Size = New System.Drawing.Size(140, 20)
        Me.fznrong9.TabIndex = 8
        Me.fznrong9.Text = "域名年龄"
        '
        'fznrong10
        '
        Me.fznrong10.Location = New System.Drawing.Point(156, 104)
        Me.fznrong10.Name = "fznrong10"
        Me.fznrong10.Size = New System.Drawing.Size(140, 20)
        Me.fznrong10.TabIndex = 9
        Me.fznrong10.Text = "删除倒计时"
        '
        'fznrong11
        '
        Me.fznrong11.Location = New System.Drawing.Point(6, 130)
        Me.fznrong11.Name = "fznrong11"
        Me.fznrong11.Size = New System.Drawing.Size(140, 20)
        Me.fznrong11.TabIndex = 10
        Me.fznrong11.Text = "全选"
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"导出TXT", "导出报表", "转到拼音域名检测"})
        Me.ComboBox2.Location = New System.Drawing.Point(6, 162)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(150, 20)
        Me.ComboBox2.TabIndex = 11
        Me.ComboBox2.Text = "导出TXT"
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(162, 159)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(70, 26)
        Me.Button7.TabIndex = 12
        Me.Button7.Text = "导出"
        '
        'ckdaochu
        '
        Me.ckdaochu.AutoSize = True
        Me.ckdaochu.Location = New System.Drawing.Point(240, 165)
        Me.ckdaochu.Name = "ckdaochu"
        Me.ckdaochu.TabIndex = 13
        Me.ckdaochu.Text = "查看导出"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Panel11)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(992, 610)
        Me.TabPage4.TabIndex = 1
        Me.TabPage4.Text = "拼音域名"
        '
        'Panel11
        '
        Me.Panel11.AutoScroll = True
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel11.Location = New System.Drawing.Point(0, 0)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(992, 610)
        Me.Panel11.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label38)
        Me.TabPage2.Controls.Add(Me.Label42)
        Me.TabPage2.Controls.Add(Me.Label43)
        Me.TabPage2.Controls.Add(Me.Panel5)
        Me.TabPage2.Controls.Add(Me.Panel6)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(992, 610)
        Me.TabPage2.TabIndex = 2
        Me.TabPage2.Text = "会员中心"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(20, 20)
        Me.Label38.Name = "Label38"
        Me.Label38.TabIndex = 0
        Me.Label38.Text = "会员登陆"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(20, 50)
        Me.Label42.Name = "Label42"
        Me.Label42.TabIndex = 1
        Me.Label42.Text = "免费注册"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(20, 80)
        Me.Label43.Name = "Label43"
        Me.Label43.TabIndex = 2
        Me.Label43.Text = "升级会员"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Label35)
        Me.Panel5.Controls.Add(Me.Label31)
        Me.Panel5.Controls.Add(Me.TxtUser)
        Me.Panel5.Controls.Add(Me.Label32)
        Me.Panel5.Controls.Add(Me.TxtPassword)
        Me.Panel5.Controls.Add(Me.Panel7)
        Me.Panel5.Controls.Add(Me.zhuce)
        Me.Panel5.Controls.Add(Me.Button5)
        Me.Panel5.Controls.Add(Me.zhucepd)
        Me.Panel5.Location = New System.Drawing.Point(160, 10)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(420, 280)
        Me.Panel5.TabIndex = 3
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(150, 10)
        Me.Label35.Name = "Label35"
        Me.Label35.TabIndex = 0
        Me.Label35.Text = "会 员 登 陆"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(20, 50)
        Me.Label31.Name = "Label31"
        Me.Label31.TabIndex = 1
        Me.Label31.Text = "账号（邮箱）："
        '
        'TxtUser
        '
        Me.TxtUser.Location = New System.Drawing.Point(110, 46)
        Me.TxtUser.Name = "TxtUser"
        Me.TxtUser.Size = New System.Drawing.Size(220, 21)
        Me.TxtUser.TabIndex = 2
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(20, 80)
        Me.Label32.Name = "Label32"
        Me.Label32.TabIndex = 3
        Me.Label32.Text = "密码："
        '
        'TxtPassword
        '
        Me.TxtPassword.Location = New System.Drawing.Point(110, 76)
        Me.TxtPassword.Name = "TxtPassword"
        Me.TxtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtPassword.Size = New System.Drawing.Size(220, 21)
        Me.TxtPassword.TabIndex = 4
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.Label33)
        Me.Panel7.Controls.Add(Me.TxtPassword1)
        Me.Panel7.Controls.Add(Me.Label34)
        Me.Panel7.Controls.Add(Me.txtqqhao)
        Me.Panel7.Location = New System.Drawing.Point(10, 104)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(400, 56)
        Me.Panel7.TabIndex = 5
        Me.Panel7.Visible = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(10, 6)
        Me.Label33.Name = "Label33"
        Me.Label33.TabIndex = 0
        Me.Label33.Text = "确认密码："
        '
        'TxtPassword1
        '
        Me.TxtPassword1.Location = New System.Drawing.Point(100, 2)
        Me.TxtPassword1.Name = "TxtPassword1"
        Me.TxtPassword1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtPassword1.Size = New System.Drawing.Size(220, 21)
        Me.TxtPassword1.TabIndex = 1
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(10, 32)
        Me.Label34.Name = "Label34"
        Me.Label34.TabIndex = 2
        Me.Label34.Text = "QQ号："
        '
        'txtqqhao
        '
        Me.txtqqhao.Location = New System.Drawing.Point(100, 28)
        Me.txtqqhao.Name = "txtqqhao"
        Me.txtqqhao.Size = New System.Drawing.Size(220, 21)
        Me.txtqqhao.TabIndex = 3
        '
        'zhuce
        '
        Me.zhuce.Location = New System.Drawing.Point(110, 170)
        Me.zhuce.Name = "zhuce"
        Me.zhuce.Size = New System.Drawing.Size(100, 30)
        Me.zhuce.TabIndex = 6
        Me.zhuce.Text = "开始登陆"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(230, 170)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(100, 30)
        Me.Button5.TabIndex = 7
        Me.Button5.Text = "重新填写"
        '
        'zhucepd
        '
        Me.zhucepd.Location = New System.Drawing.Point(20, 214)
        Me.zhucepd.Name = "zhucepd"
        Me.zhucepd.Size = New System.Drawing.Size(380, 20)
        Me.zhucepd.TabIndex = 8
        Me.zhucepd.Text = "..."
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.GroupBox4)
        Me.Panel6.Controls.Add(Me.Label48)
        Me.Panel6.Controls.Add(Me.Label49)
        Me.Panel6.Controls.Add(Me.Label50)
        Me.Panel6.Controls.Add(Me.zhifudianji)
        Me.Panel6.Controls.Add(Me.PictureBox1)
        Me.Panel6.Controls.Add(Me.shoudongkaitong)
        Me.Panel6.Controls.Add(Me.PictureBox2)
        Me.Panel6.Controls.Add(Me.Label54)
        Me.Panel6.Controls.Add(Me.Label55)
        Me.Panel6.Controls.Add(Me.Label56)
        Me.Panel6.Controls.Add(Me.Label57)
        Me.Panel6.Controls.Add(Me.Label58)
        Me.Panel6.Controls.Add(Me.Label60)
        Me.Panel6.Controls.Add(Me.Label61)
        Me.Panel6.Controls.Add(Me.Label62)
        Me.Panel6.Controls.Add(Me.Label47)
        Me.Panel6.Location = New System.Drawing.Point(160, 10)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(800, 560)
        Me.Panel6.TabIndex = 4
        Me.Panel6.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.ListView3)
        Me.GroupBox4.Controls.Add(Me.Label59)
        Me.GroupBox4.Location = New System.Drawing.Point(400, 30)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(380, 300)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "我的下线会员"
        Me.GroupBox4.Visible = False
        '
        'ListView3
        '
        Me.ListView3.Location = New System.Drawing.Point(6, 18)
        Me.ListView3.Name = "ListView3"
        Me.ListView3.Size = New System.Drawing.Size(368, 240)
        Me.ListView3.TabIndex = 0
        '
        'Label59
        '
        Me.Label59.Location = New System.Drawing.Point(6, 266)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(368, 24)
        Me.Label59.TabIndex = 1
        Me.Label59.Text = "您的推广链接:"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(20, 10)
        Me.Label48.Name = "Label48"
        Me.Label48.TabIndex = 1
        Me.Label48.Text = "升级正式会员"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(20, 40)
        Me.Label49.Name = "Label49"
        Me.Label49.TabIndex = 2
        Me.Label49.Text = "正式会员：不限查询条数，显示完整域名"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(20, 64)
        Me.Label50.Name = "Label50"
        Me.Label50.TabIndex = 3
        Me.Label50.Text = "临时会员：每次查询只显示前10条结果"
        '
        'zhifudianji
        '
        Me.zhifudianji.AutoSize = True
        Me.zhifudianji.Location = New System.Drawing.Point(20, 100)
        Me.zhifudianji.Name = "zhifudianji"
        Me.zhifudianji.TabIndex = 4
        Me.zhifudianji.Text = "自助开通（在线支付）"
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(20, 124)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(120, 90)
        Me.PictureBox1.TabIndex = 5
        '
        'shoudongkaitong
        '
        Me.shoudongkaitong.AutoSize = True
        Me.shoudongkaitong.Location = New System.Drawing.Point(200, 100)
        Me.shoudongkaitong.Name = "shoudongkaitong"
        Me.shoudongkaitong.TabIndex = 6
        Me.shoudongkaitong.Text = "手动开通（联系客服）"
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(200, 124)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(120, 90)
        Me.PictureBox2.TabIndex = 7
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(20, 230)
        Me.Label54.Name = "Label54"
        Me.Label54.TabIndex = 8
        Me.Label54.Text = "会员说明："
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(20, 252)
        Me.Label55.Name = "Label55"
        Me.Label55.TabIndex = 9
        Me.Label55.Text = "1. 开通后重新登陆软件即可生效"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(20, 274)
        Me.Label56.Name = "Label56"
        Me.Label56.TabIndex = 10
        Me.Label56.Text = "2. 一个会员账号绑定一台电脑"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(20, 296)
        Me.Label57.Name = "Label57"
        Me.Label57.TabIndex = 11
        Me.Label57.Text = "3. 推广新会员注册可获得奖励"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(20, 318)
        Me.Label58.Name = "Label58"
        Me.Label58.TabIndex = 12
        Me.Label58.Text = "4. 有问题请联系客服"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(20, 340)
        Me.Label60.Name = "Label60"
        Me.Label60.TabIndex = 13
        Me.Label60.Text = "自助开通：先登陆会员，再点击自助开通"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(20, 362)
        Me.Label61.Name = "Label61"
        Me.Label61.TabIndex = 14
        Me.Label61.Text = "手动开通：把会员账号发给客服"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(20, 384)
        Me.Label62.Name = "Label62"
        Me.Label62.TabIndex = 15
        Me.Label62.Text = "开通后请重新打开软件"
        '
        'Label47
        '
        Me.Label47.Location = New System.Drawing.Point(400, 10)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(380, 20)
        Me.Label47.TabIndex = 16
        Me.Label47.Text = "我的推广（鼠标移到这里查看下线会员）"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Panel8)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(992, 610)
        Me.TabPage3.TabIndex = 3
        Me.TabPage3.Text = "视频教程"
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.WebBrowser1)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Location = New System.Drawing.Point(0, 0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(992, 610)
        Me.Panel8.TabIndex = 0
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(992, 610)
        Me.WebBrowser1.TabIndex = 0
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.zuopifu0)
        Me.Panel9.Controls.Add(Me.zuopifu1)
        Me.Panel9.Controls.Add(Me.zuopifu2)
        Me.Panel9.Controls.Add(Me.zuopifu3)
        Me.Panel9.Controls.Add(Me.sdeng1)
        Me.Panel9.Controls.Add(Me.sdeng2)
        Me.Panel9.Controls.Add(Me.sdeng3)
        Me.Panel9.Controls.Add(Me.sdeng4)
        Me.Panel9.Controls.Add(Me.sdeng5)
        Me.Panel9.Controls.Add(Me.sdeng7)
        Me.Panel9.Controls.Add(Me.sdeng8)
        Me.Panel9.Controls.Add(Me.sdeng9)
        Me.Panel9.Controls.Add(Me.sdeng10)
        Me.Panel9.Controls.Add(Me.sdeng11)
        Me.Panel9.Controls.Add(Me.sdeng12)
        Me.Panel9.Controls.Add(Me.sdeng13)
        Me.Panel9.Location = New System.Drawing.Point(10, 600)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(300, 80)
        Me.Panel9.TabIndex = 20
        Me.Panel9.Visible = False
        '
        'zuopifu0
        '
        Me.zuopifu0.Location = New System.Drawing.Point(4, 4)
        Me.zuopifu0.Name = "zuopifu0"
        Me.zuopifu0.Size = New System.Drawing.Size(16, 16)
        Me.zuopifu0.TabIndex = 0
        '
        'zuopifu1
        '
        Me.zuopifu1.Location = New System.Drawing.Point(24, 4)
        Me.zuopifu1.Name = "zuopifu1"
        Me.zuopifu1.Size = New System.Drawing.Size(16, 16)
        Me.zuopifu1.TabIndex = 1
        '
        'zuopifu2
        '
        Me.zuopifu2.Location = New System.Drawing.Point(44, 4)
        Me.zuopifu2.Name = "zuopifu2"
        Me.zuopifu2.Size = New System.Drawing.Size(16, 16)
        Me.zuopifu2.TabIndex = 2
        '
        'zuopifu3
        '
        Me.zuopifu3.Location = New System.Drawing.Point(64, 4)
        Me.zuopifu3.Name = "zuopifu3"
        Me.zuopifu3.Size = New System.Drawing.Size(16, 16)
        Me.zuopifu3.TabIndex = 3
        '
        'sdeng1
        '
        Me.sdeng1.Location = New System.Drawing.Point(4, 30)
        Me.sdeng1.Name = "sdeng1"
        Me.sdeng1.Size = New System.Drawing.Size(16, 16)
        Me.sdeng1.TabIndex = 4
        '
        'sdeng2
        '
        Me.sdeng2.Location = New System.Drawing.Point(24, 30)
        Me.sdeng2.Name = "sdeng2"
        Me.sdeng2.Size = New System.Drawing.Size(16, 16)
        Me.sdeng2.TabIndex = 5
        '
        'sdeng3
        '
        Me.sdeng3.Location = New System.Drawing.Point(44, 30)
        Me.sdeng3.Name = "sdeng3"
        Me.sdeng3.Size = New System.Drawing.Size(16, 16)
        Me.sdeng3.TabIndex = 6
        '
        'sdeng4
        '
        Me.sdeng4.Location = New System.Drawing.Point(64, 30)
        Me.sdeng4.Name = "sdeng4"
        Me.sdeng4.Size = New System.Drawing.Size(16, 16)
        Me.sdeng4.TabIndex = 7
        '
        'sdeng5
        '
        Me.sdeng5.Location = New System.Drawing.Point(84, 30)
        Me.sdeng5.Name = "sdeng5"
        Me.sdeng5.Size = New System.Drawing.Size(16, 16)
        Me.sdeng5.TabIndex = 8
        '
        'sdeng7
        '
        Me.sdeng7.Location = New System.Drawing.Point(124, 30)
        Me.sdeng7.Name = "sdeng7"
        Me.sdeng7.Size = New System.Drawing.Size(16, 16)
        Me.sdeng7.TabIndex = 9
        '
        'sdeng8
        '
        Me.sdeng8.Location = New System.Drawing.Point(144, 30)
        Me.sdeng8.Name = "sdeng8"
        Me.sdeng8.Size = New System.Drawing.Size(16, 16)
        Me.sdeng8.TabIndex = 10
        '
        'sdeng9
        '
        Me.sdeng9.Location = New System.Drawing.Point(164, 30)
        Me.sdeng9.Name = "sdeng9"
        Me.sdeng9.Size = New System.Drawing.Size(16, 16)
        Me.sdeng9.TabIndex = 11
        '
        'sdeng10
        '
        Me.sdeng10.Location = New System.Drawing.Point(184, 30)
        Me.sdeng10.Name = "sdeng10"
        Me.sdeng10.Size = New System.Drawing.Size(16, 16)
        Me.sdeng10.TabIndex = 12
        '
        'sdeng11
        '
        Me.sdeng11.Location = New System.Drawing.Point(204, 30)
        Me.sdeng11.Name = "sdeng11"
        Me.sdeng11.Size = New System.Drawing.Size(16, 16)
        Me.sdeng11.TabIndex = 13
        '
        'sdeng12
        '
        Me.sdeng12.Location = New System.Drawing.Point(224, 30)
        Me.sdeng12.Name = "sdeng12"
        Me.sdeng12.Size = New System.Drawing.Size(16, 16)
        Me.sdeng12.TabIndex = 14
        '
        'sdeng13
        '
        Me.sdeng13.Location = New System.Drawing.Point(244, 30)
        Me.sdeng13.Name = "sdeng13"
        Me.sdeng13.Size = New System.Drawing.Size(16, 16)
        Me.sdeng13.TabIndex = 15
        '
        'chushi
        '
        Me.chushi.Location = New System.Drawing.Point(320, 600)
        Me.chushi.Multiline = True
        Me.chushi.Name = "chushi"
        Me.chushi.Size = New System.Drawing.Size(300, 80)
        Me.chushi.TabIndex = 21
        Me.chushi.Text = "[会员][][][][会员]" & vbCrLf & "[注册][]http://www.registrar-one.example[]http://www.registrar-two.example[]http://www.registrar-three.example[][注册]" & vbCrLf & "[zhip]127.0.0.1[zhip]" & vbCrLf & "[采集规则]" & vbCrLf
        Me.chushi.Visible = False
        '
        'zanting
        '
        Me.zanting.Location = New System.Drawing.Point(630, 600)
        Me.zanting.Name = "zanting"
        Me.zanting.Size = New System.Drawing.Size(80, 20)
        Me.zanting.TabIndex = 22
        Me.zanting.Text = "暂停"
        Me.zanting.Visible = False
        '
        'czkzz
        '
        Me.czkzz.Location = New System.Drawing.Point(630, 624)
        Me.czkzz.Name = "czkzz"
        Me.czkzz.Size = New System.Drawing.Size(80, 20)
        Me.czkzz.TabIndex = 23
        Me.czkzz.Text = "停止采集"
        Me.czkzz.Visible = False
        '
        'ListView2
        '
        Me.ListView2.Location = New System.Drawing.Point(720, 600)
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(120, 80)
        Me.ListView2.TabIndex = 24
        Me.ListView2.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.comrq)
        Me.GroupBox3.Controls.Add(Me.netrq)
        Me.GroupBox3.Controls.Add(Me.orgrq)
        Me.GroupBox3.Controls.Add(Me.corq)
        Me.GroupBox3.Controls.Add(Me.ccrq)
        Me.GroupBox3.Controls.Add(Me.bizrq)
        Me.GroupBox3.Controls.Add(Me.inforq)
        Me.GroupBox3.Controls.Add(Me.cnrq)
        Me.GroupBox3.Controls.Add(Me.comcnrq)
        Me.GroupBox3.Controls.Add(Me.syrq)
        Me.GroupBox3.Controls.Add(Me.TextBox7)
        Me.GroupBox3.Location = New System.Drawing.Point(850, 600)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(140, 80)
        Me.GroupBox3.TabIndex = 25
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Visible = False
        '
        'comrq
        '
        Me.comrq.FormattingEnabled = True
        Me.comrq.Location = New System.Drawing.Point(4, 16)
        Me.comrq.Name = "comrq"
        Me.comrq.Size = New System.Drawing.Size(12, 40)
        Me.comrq.TabIndex = 0
        '
        'netrq
        '
        Me.netrq.FormattingEnabled = True
        Me.netrq.Location = New System.Drawing.Point(17, 16)
        Me.netrq.Name = "netrq"
        Me.netrq.Size = New System.Drawing.Size(12, 40)
        Me.netrq.TabIndex = 1
        '
        'orgrq
        '
        Me.orgrq.FormattingEnabled = True
        Me.orgrq.Location = New System.Drawing.Point(30, 16)
        Me.orgrq.Name = "orgrq"
        Me.orgrq.Size = New System.Drawing.Size(12, 40)
        Me.orgrq.TabIndex = 2
        '
        'corq
        '
        Me.corq.FormattingEnabled = True
        Me.corq.Location = New System.Drawing.Point(43, 16)
        Me.corq.Name = "corq"
        Me.corq.Size = New System.Drawing.Size(12, 40)
        Me.corq.TabIndex = 3
        '
        'ccrq
        '
        Me.ccrq.FormattingEnabled = True
        Me.ccrq.Location = New System.Drawing.Point(56, 16)
        Me.ccrq.Name = "ccrq"
        Me.ccrq.Size = New System.Drawing.Size(12, 40)
        Me.ccrq.TabIndex = 4
        '
        'bizrq
        '
        Me.bizrq.FormattingEnabled = True
        Me.bizrq.Location = New System.Drawing.Point(69, 16)
        Me.bizrq.Name = "bizrq"
        Me.bizrq.Size = New System.Drawing.Size(12, 40)
        Me.bizrq.TabIndex = 5
        '
        'inforq
        '
        Me.inforq.FormattingEnabled = True
        Me.inforq.Location = New System.Drawing.Point(82, 16)
        Me.inforq.Name = "inforq"
        Me.inforq.Size = New System.Drawing.Size(12, 40)
        Me.inforq.TabIndex = 6
        '
        'cnrq
        '
        Me.cnrq.FormattingEnabled = True
        Me.cnrq.Location = New System.Drawing.Point(95, 16)
        Me.cnrq.Name = "cnrq"
        Me.cnrq.Size = New System.Drawing.Size(12, 40)
        Me.cnrq.TabIndex = 7
        '
        'comcnrq
        '
        Me.comcnrq.FormattingEnabled = True
        Me.comcnrq.Location = New System.Drawing.Point(108, 16)
        Me.comcnrq.Name = "comcnrq"
        Me.comcnrq.Size = New System.Drawing.Size(12, 40)
        Me.comcnrq.TabIndex = 8
        '
        'syrq
        '
        Me.syrq.FormattingEnabled = True
        Me.syrq.Location = New System.Drawing.Point(121, 16)
        Me.syrq.Name = "syrq"
        Me.syrq.Size = New System.Drawing.Size(12, 40)
        Me.syrq.TabIndex = 9
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(4, 58)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(130, 21)
        Me.TextBox7.TabIndex = 10
        '
        'GroupBox5
        '
        Me.GroupBox5.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(100, 50)
        Me.GroupBox5.TabIndex = 26
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Visible = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(100, 50)
        Me.GroupBox6.TabIndex = 27
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Visible = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(100, 50)
        Me.GroupBox7.TabIndex = 28
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Visible = False
        '
        'GroupBox8
        '
        Me.GroupBox8.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(100, 50)
        Me.GroupBox8.TabIndex = 29
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Visible = False
        '
        'GroupBox9
        '
        Me.GroupBox9.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(100, 50)
        Me.GroupBox9.TabIndex = 30
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Visible = False
        '
        'TabControl2
        '
        Me.TabControl2.Location = New System.Drawing.Point(0, 0)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.Size = New System.Drawing.Size(100, 50)
        Me.TabControl2.TabIndex = 31
        Me.TabControl2.Visible = False
        '
        'TabControl3
        '
        Me.TabControl3.Location = New System.Drawing.Point(0, 0)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.Size = New System.Drawing.Size(100, 50)
        Me.TabControl3.TabIndex = 32
        Me.TabControl3.Visible = False
        '
        'RadioButton1
        '
        Me.RadioButton1.Location = New System.Drawing.Point(0, 0)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(90, 20)
        Me.RadioButton1.TabIndex = 33
        Me.RadioButton1.Text = "RadioButton1"
        Me.RadioButton1.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(0, 0)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 21)
        Me.TextBox1.TabIndex = 34
        Me.TextBox1.Visible = False
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(0, 0)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(100, 21)
        Me.TextBox2.TabIndex = 35
        Me.TextBox2.Visible = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.xialafz, Me.xialasc, Me.xialazc, Me.ckshouc, Me.zsgsc, Me.sccitiao, Me.ToolStripSeparator7, Me.xialbdsl, Me.xialbdfl})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(181, 200)
        '
        'xialafz
        '
        Me.xialafz.Name = "xialafz"
        Me.xialafz.Size = New System.Drawing.Size(180, 22)
        Me.xialafz.Text = "复制域名"
        Me.xialafz.Visible = False
        '
        'xialasc
        '
        Me.xialasc.Name = "xialasc"
        Me.xialasc.Size = New System.Drawing.Size(180, 22)
        Me.xialasc.Text = "收藏域名"
        Me.xialasc.Visible = False
        '
        'xialazc
        '
        Me.xialazc.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.zc1, Me.zc2, Me.zc3, Me.zc4, Me.zc5, Me.ToolStripSeparator1, Me.tianjia, Me.schu, Me.zczhuyi})
        Me.xialazc.Name = "xialazc"
        Me.xialazc.Size = New System.Drawing.Size(180, 22)
        Me.xialazc.Text = "注册域名"
        Me.xialazc.Visible = False
        '
        'zc1
        '
        Me.zc1.Name = "zc1"
        Me.zc1.Size = New System.Drawing.Size(180, 22)
        Me.zc1.Text = "注册商1"
        Me.zc1.Visible = False
        '
        'zc2
        '
        Me.zc2.Name = "zc2"
        Me.zc2.Size = New System.Drawing.Size(180, 22)
        Me.zc2.Text = "注册商2"
        Me.zc2.Visible = False
        '
        'zc3
        '
        Me.zc3.Name = "zc3"
        Me.zc3.Size = New System.Drawing.Size(180, 22)
        Me.zc3.Text = "注册商3"
        Me.zc3.Visible = False
        '
        'zc4
        '
        Me.zc4.Name = "zc4"
        Me.zc4.Size = New System.Drawing.Size(180, 22)
        Me.zc4.Text = "注册商4"
        Me.zc4.Visible = False
        '
        'zc5
        '
        Me.zc5.Name = "zc5"
        Me.zc5.Size = New System.Drawing.Size(180, 22)
        Me.zc5.Text = "注册商5"
        Me.zc5.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(177, 6)
        '
        'tianjia
        '
        Me.tianjia.Name = "tianjia"
        Me.tianjia.Size = New System.Drawing.Size(180, 22)
        Me.tianjia.Text = "添加注册商"
        '
        'schu
        '
        Me.schu.Name = "schu"
        Me.schu.Size = New System.Drawing.Size(180, 22)
        Me.schu.Text = "删除注册商"
        '
        'zczhuyi
        '
        Me.zczhuyi.Name = "zczhuyi"
        Me.zczhuyi.Size = New System.Drawing.Size(180, 22)
        Me.zczhuyi.Text = "注：最多显示5条"
        '
        'ckshouc
        '
        Me.ckshouc.Name = "ckshouc"
        Me.ckshouc.Size = New System.Drawing.Size(180, 22)
        Me.ckshouc.Text = "查看收藏"
        '
        'zsgsc
        '
        Me.zsgsc.Name = "zsgsc"
        Me.zsgsc.Size = New System.Drawing.Size(180, 22)
        Me.zsgsc.Text = "打开收藏文件"
        '
        'sccitiao
        '
        Me.sccitiao.Name = "sccitiao"
        Me.sccitiao.Size = New System.Drawing.Size(180, 22)
        Me.sccitiao.Text = "收藏此条"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(177, 6)
        '
        'xialbdsl
        '
        Me.xialbdsl.Name = "xialbdsl"
        Me.xialbdsl.Size = New System.Drawing.Size(180, 22)
        Me.xialbdsl.Text = "百度收录查看"
        '
        'xialbdfl
        '
        Me.xialbdfl.Name = "xialbdfl"
        Me.xialbdfl.Size = New System.Drawing.Size(180, 22)
        Me.xialbdfl.Text = "百度反链查看"
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.dkcxu, Me.ToolStripSeparator2, Me.dlvrj, Me.ToolStripSeparator3, Me.spingjc, Me.ToolStripSeparator4, Me.yibeianym, Me.ToolStripSeparator5, Me.wbanym, Me.ToolStripSeparator6, Me.tuichucx})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(181, 200)
        '
        'dkcxu
        '
        Me.dkcxu.Name = "dkcxu"
        Me.dkcxu.Size = New System.Drawing.Size(180, 22)
        Me.dkcxu.Text = "打开程序"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(177, 6)
        '
        'dlvrj
        '
        Me.dlvrj.Name = "dlvrj"
        Me.dlvrj.Size = New System.Drawing.Size(180, 22)
        Me.dlvrj.Text = "登陆软件"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(177, 6)
        '
        'spingjc
        '
        Me.spingjc.Name = "spingjc"
        Me.spingjc.Size = New System.Drawing.Size(180, 22)
        Me.spingjc.Text = "视频教程"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(177, 6)
        '
        'yibeianym
        '
        Me.yibeianym.Name = "yibeianym"
        Me.yibeianym.Size = New System.Drawing.Size(180, 22)
        Me.yibeianym.Text = "已备案域名"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(177, 6)
        '
        'wbanym
        '
        Me.wbanym.Name = "wbanym"
        Me.wbanym.Size = New System.Drawing.Size(180, 22)
        Me.wbanym.Text = "未备案域名"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(177, 6)
        '
        'tuichucx
        '
        Me.tuichucx.Name = "tuichucx"
        Me.tuichucx.Size = New System.Drawing.Size(180, 22)
        Me.tuichucx.Text = "退出程序"
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip2
        Me.NotifyIcon1.Icon = System.Drawing.SystemIcons.Application
        Me.NotifyIcon1.Text = "过期域名查询工具"
        Me.NotifyIcon1.Visible = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Timer2
        '
        Me.Timer2.Interval = 100
        '
        'Timer3
        '
        Me.Timer3.Interval = 100
        '
        'Timer4
        '
        Me.Timer4.Interval = 500
        '
        'Timer5
        '
        Me.Timer5.Interval = 1000
        '
        'Timer6
        '
        Me.Timer6.Enabled = True
        Me.Timer6.Interval = 500
        '
        'Timer7
        '
        Me.Timer7.Interval = 1000
        '
        'Form1
        '
        Me.ClientSize = New System.Drawing.Size(1000, 700)
        Me.Controls.Add(Me.caogenlogo)
        Me.Controls.Add(Me.zuobiaoti)
        Me.Controls.Add(Me.Label63)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.Label44)
        Me.Controls.Add(Me.Panel10)
        Me.Controls.Add(Me.zuoxiaobiao0)
        Me.Controls.Add(Me.zuopifu)
        Me.Controls.Add(Me.zuoxiaobiao1)
        Me.Controls.Add(Me.zuodenglv)
        Me.Controls.Add(Me.zuoxiaobiao2)
        Me.Controls.Add(Me.zuoyuying)
        Me.Controls.Add(Me.zuoxiaobiao3)
        Me.Controls.Add(Me.zuowenti)
        Me.Controls.Add(Me.zuoxiaobiao4)
        Me.Controls.Add(Me.zuogw)
        Me.Controls.Add(Me.zuozuixiao)
        Me.Controls.Add(Me.zuoguanbi)
        Me.Controls.Add(Me.zuopifutu)
        Me.Controls.Add(Me.tb1)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.chushi)
        Me.Controls.Add(Me.zanting)
        Me.Controls.Add(Me.czkzz)
        Me.Controls.Add(Me.ListView2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.GroupBox9)
        Me.Controls.Add(Me.TabControl2)
        Me.Controls.Add(Me.TabControl3)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.TextBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Form1"
        Me.Text = "过期域名查询工具"
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.tb1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.cccccds.ResumeLayout(False)
        Me.TabPage10.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage11.ResumeLayout(False)
        Me.TabPage11.PerformLayout()
        Me.TabPage12.ResumeLayout(False)
        Me.TabPage12.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.pppnnn.ResumeLayout(False)
        Me.pppnnn.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
