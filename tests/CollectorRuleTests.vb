''' <summary>
''' Takes one collector rule through the editor's checks, then saving, editing and deleting it, and
''' reads data.txt after each step. A save is refused until the missing inputs are supplied, with
''' one message for each refusal. Saving under an existing name updates that record. A second rule
''' whose name begins the first rule's name is stored and deleted on its own. Both rules are deleted
''' at the end, so data.txt no longer holds them.
''' </summary>
Public Class CollectorRuleTests
    <Fact>
    Public Sub RuleIsCheckedSavedEditedAndDeleted()
        Ui.Fresh()
        Dim w = Ui.Window
        Ui.Run(Sub()
                   w.TabControl1.SelectedIndex = 2
                   Ui.Click(w.caijianb)
                   w.caiji1.Text = "Sample list"
                   ' The address has no scheme and uses the * wildcard, and the page numbers are
                   ' typed while the multi-page box is still unchecked.
                   w.caiji2.Text = "list.standin.test/list_*.html"
                   w.caiji3.Text = "1"
                   w.caiji4.Text = "3"
                   Ui.Click(w.caijiane)
               End Sub)
        ' The editor panel stays open after a refusal, so the same entries can be completed and
        ' saved again.
        Assert.True(Ui.Get(Function() w.Panel4.Visible))
        Assert.Equal("采集地址中带（通配符*号），请勾选多页采集，并输入第几页-到-第几页！", Ui.LastMessage())
        Ui.Run(Sub()
                   w.caijixz2.Checked = True
                   Ui.Click(w.caijiane)
               End Sub)
        Assert.Equal("请输入采集开始部分（源码）", Ui.LastMessage())
        Ui.Run(Sub()
                   w.caiji5.Text = "<ul class=""ym"">"
                   w.caiji6.Text = "</ul>"
                   Ui.Click(w.caijiane)
               End Sub)
        Assert.Contains("[[|*|Sample list|*|http://list.standin.test/list_*.html|*|1|*|3|*|<ul class=""ym"">|*|</ul>|*||*||*|GBK2312|*|True|*|]]", Ui.DataTxt())
        Assert.Contains("Sample list", Ui.Get(Function() w.caijilist.Items.Cast(Of String)().ToArray()))
        ' Editing: the chosen rule fills the editor; saving under the same name updates it.
        Ui.Run(Sub()
                   Ui.Click(w.caijianb)
                   w.caijilist.SelectedIndex = w.caijilist.Items.IndexOf("Sample list")
                   Ui.Click(w.caijilist)
                   Ui.Click(w.caijianc)
               End Sub)
        Assert.Equal({"http://list.standin.test/list_*.html", "3"}, Ui.Get(Function() {w.caiji2.Text, w.caiji4.Text}))
        Ui.Run(Sub()
                   w.caiji4.Text = "2"
                   Ui.Click(w.caijiane)
               End Sub)
        Assert.Equal("已经存在！是否更新本条数据？", Ui.LastMessage())
        Assert.Contains("|*|Sample list|*|http://list.standin.test/list_*.html|*|1|*|2|*|", Ui.DataTxt())
        ' The old range 1 to 3 is gone, so the update replaced the record instead of adding a
        ' second one.
        Assert.DoesNotContain("|*|1|*|3|*|", Ui.DataTxt())
        ' A rule whose name begins an older rule's is one of its own, to save, load and delete;
        ' an https address stays as typed.
        Ui.Run(Sub()
                   Ui.Click(w.caijianb)
                   w.caiji1.Text = "Sample"
                   w.caiji2.Text = "https://list.standin.test/list_1.html"
                   w.caiji5.Text = "<ul>"
                   w.caiji6.Text = "</ul>"
                   Ui.Click(w.caijiane)
               End Sub)
        Assert.Contains("[[|*|Sample|*|https://list.standin.test/list_1.html|*|", Ui.DataTxt())
        Assert.Contains("[[|*|Sample list|*|http://list.standin.test/list_*.html|*|1|*|2|*|", Ui.DataTxt())
        Dim pick = Sub(name As String) Ui.Run(Sub()
                                                   w.caijilist.SelectedIndex = w.caijilist.Items.IndexOf(name)
                                                   Ui.Click(w.caijilist)
                                               End Sub)
        pick("Sample")
        Assert.Equal("https://list.standin.test/list_1.html", Ui.Get(Function() w.caiji2.Text))
        ' Deleting Sample must leave Sample list, even though that name begins with the same text.
        Ui.Run(Sub() Ui.Click(w.caijiand))
        Assert.DoesNotContain("[[|*|Sample|*|", Ui.DataTxt())
        Assert.Contains("[[|*|Sample list|*|", Ui.DataTxt())
        pick("Sample list")
        Ui.Run(Sub() Ui.Click(w.caijiand))
        ' The second delete asks for confirmation before the record leaves both data.txt and the
        ' list.
        Assert.Equal("是否确定本条数据？", Ui.LastMessage())
        Assert.DoesNotContain("Sample list", Ui.DataTxt())
        Assert.DoesNotContain("Sample list", Ui.Get(Function() w.caijilist.Items.Cast(Of String)().ToArray()))
    End Sub
End Class
