''' <summary>
''' The "注册批量查询工具" page that Form2's side menu hosts: Form2 adds Panel1 to its TabPage2.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Docked to Fill, so it fills whichever container holds it.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(784, 561)
        Me.Panel1.TabIndex = 0
        '
        'Form3
        '
        Me.ClientSize = New System.Drawing.Size(784, 561)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "Form3"
        Me.Text = "注册批量查询工具"
        Me.ResumeLayout(False)
    End Sub
End Class
