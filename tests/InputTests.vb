''' <summary>
''' Puts domains into the main list in three ways: typing them, dropping a file, and using the
''' select-all and www boxes. The list's name and length columns are then checked. Each test starts
''' with Ui.Fresh, so the list holds only what that test added. File drops are made by calling the
''' protected OnDragDrop handler through reflection, with a FileDrop data object naming the file.
''' </summary>
Public Class InputTests
    <Fact>
    Public Sub TypedDomainsAreListedAndWrongInputRefused()
        Ui.Fresh()
        ' Enter in a multi-line box on Mono ends a line with LF alone.
        Ui.Run(Sub()
                   ' Both CRLF and LF split the lines. nodot has no dot and is dropped, while
                   ' hello.net keeps its leading space in the name column.
                   Ui.Window.TxtFile1.Text = "abc.com" & vbCrLf & " hello.net" & vbLf & "nodot"
                   Ui.Click(Ui.Window.Button6)
               End Sub)
        Assert.Equal({"abc.com", " hello.net"}, Ui.Column(1))
        ' The length counts the part before the suffix without the space: abc gives 3 and hello
        ' gives 5.
        Assert.Equal({"3", "5"}, Ui.Column(2))
        Ui.AddDomains("abc")
        Assert.Equal("请输入正确的域名！", Ui.LastMessage())
        ' The hint text is left alone.
        Ui.Run(Sub()
                   Ui.Window.TxtFile1.Text = "请输入域名，一行一个"
                   Ui.Click(Ui.Window.Button6)
               End Sub)
        ' There are still two rows, because the hint text adds nothing.
        Assert.Equal(2, Ui.Get(Function() Ui.Window.ListView1.Items.Count))
    End Sub

    <Fact>
    Public Sub DroppedTextFileIsReadIntoTheList()
        Ui.Fresh()
        Dim file As String = IO.Path.Combine(Ui.WorkDir, "drop.txt")
        IO.File.WriteAllText(file, "www.First-one.com" & vbCrLf & "second.cn, junk" & vbCrLf & "third.org")
        Dim drop = GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Ui.Run(Sub() drop.Invoke(Ui.Window.TxtFile1, {New DragEventArgs(New DataObject(DataFormats.FileDrop, {file}), 0, 0, 0, DragDropEffects.Move, DragDropEffects.Move)}))
        Assert.Equal({"first-one.com", "second.cn", "third.org"}, Ui.Column(1))
        ' The names are also sorted into the per-suffix lists.
        Assert.Equal("1", Ui.Get(Function() Ui.Window.cnrqs.Text))
        Dim other As String = IO.Path.Combine(Ui.WorkDir, "drop.csv")
        IO.File.WriteAllText(other, "a.com")
        ' This file is dropped on the list instead of the text box, and its name does not end in
        ' .txt, so it is refused with a message.
        Ui.Run(Sub() drop.Invoke(Ui.Window.ListView1, {New DragEventArgs(New DataObject(DataFormats.FileDrop, {other}), 0, 0, 0, DragDropEffects.Move, DragDropEffects.Move)}))
        Assert.Equal("只支持【.TXT】文件", Ui.LastMessage())
    End Sub

    <Fact>
    Public Sub SelectAllAndWwwBoxes()
        Ui.Fresh()
        Ui.AddDomains("abc.com", "www.def.net")
        Ui.Run(Sub() Ui.Click(Ui.Window.ks9))
        Assert.True(Ui.Get(Function() {Ui.Window.ks1, Ui.Window.ks2, Ui.Window.ks3, Ui.Window.ks4, Ui.Window.ks5, Ui.Window.ks7}.All(Function(c) c.Checked)))
        Ui.Run(Sub() Ui.Click(Ui.Window.ks9))
        Assert.True(Ui.Get(Function() {Ui.Window.ks1, Ui.Window.ks2, Ui.Window.ks3, Ui.Window.ks4, Ui.Window.ks5, Ui.Window.ks7}.All(Function(c) Not c.Checked)))
        Ui.Run(Sub() Ui.Click(Ui.Window.ks8))
        Assert.Equal({"www.abc.com", "www.def.net"}, Ui.Column(1))
        Ui.Run(Sub() Ui.Click(Ui.Window.ks8))
        Assert.Equal({"abc.com", "def.net"}, Ui.Column(1))
    End Sub
End Class
