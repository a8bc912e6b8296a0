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

    'PLACEHOLDER: the layout helper replaces this with the real InitializeComponent
    Private Sub InitializeComponent()
    End Sub

End Class
