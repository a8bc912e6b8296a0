''' <summary>
''' Checks the window frame. The skin button steps Module1.pifuii through four values. Hover
''' handlers colour the close and site labels. The title bar, the tray menu and the close prompt are
''' tested as well. The protected mouse handlers of Control are called by reflection because the
''' test has no real pointer to move. The close prompt is answered with Cancel through Ui.Answers,
''' so the window stays open afterwards.
''' </summary>
Public Class FrameTests
    <Fact>
    Public Sub SkinsCycleAndHoverColours()
        Ui.Start()
        Dim before As Integer = Module1.pifuii
        Ui.Run(Sub() Ui.Click(Ui.Window.zuopifu))
        ' The skin counter wraps with Mod 4, so a click when it is 3 gives 0.
        Assert.Equal((before + 1) Mod 4, Module1.pifuii)
        Ui.Run(Sub()
                   For i As Integer = 1 To 3
                       Ui.Click(Ui.Window.zuopifu)
                   Next
               End Sub)
        ' Four clicks in all bring the skin back to where it started, whatever that value was.
        Assert.Equal((before + 4) Mod 4, Module1.pifuii)
        Dim move = GetType(Control).GetMethod("OnMouseMove", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim leave = GetType(Control).GetMethod("OnMouseLeave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Ui.Run(Sub()
                   move.Invoke(Ui.Window.zuoguanbi, {New MouseEventArgs(MouseButtons.None, 0, 1, 1, 0)})
                   move.Invoke(Ui.Window.zuogw, {New MouseEventArgs(MouseButtons.None, 0, 1, 1, 0)})
               End Sub)
        ' Hovering turns the close label red and the site label PowderBlue.
        Assert.Equal(Color.Red, Ui.Get(Function() Ui.Window.zuoguanbi.BackColor))
        Assert.Equal(Color.PowderBlue, Ui.Get(Function() Ui.Window.zuogw.BackColor))
        Ui.Run(Sub() leave.Invoke(Ui.Window.zuoguanbi, {EventArgs.Empty}))
        ' Leaving the close label sets it back to Transparent.
        Assert.Equal(Color.Transparent, Ui.Get(Function() Ui.Window.zuoguanbi.BackColor))
    End Sub

    <Fact>
    Public Sub MinimizeDragCloseAndTrayMenu()
        Ui.Fresh()
        Dim down = GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Assert.Null(Ui.Run(Sub() down.Invoke(Ui.Window.zuopifutu, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})))
        ' Xvfb has no window manager to minimize to; restoring from the tray still runs.
        Ui.Run(Sub() Ui.Click(Ui.Window.zuozuixiao))
        Ui.Run(Sub() Ui.Click(Ui.Window.dkcxu))
        Assert.Equal(FormWindowState.Normal, Ui.Get(Function() Ui.Window.WindowState))
        Ui.Run(Sub() Ui.Click(Ui.Window.dlvrj))
        Assert.Equal(2, Ui.Get(Function() Ui.Window.tb1.SelectedIndex))
        Ui.Run(Sub() Ui.Click(Ui.Window.yibeianym))
        ' yibeianym moves tb1 to tab 0 and cccccds to page 1, and wbanym then moves cccccds to
        ' page 2.
        Assert.Equal({0, 1}, Ui.Get(Function() {Ui.Window.tb1.SelectedIndex, Ui.Window.cccccds.SelectedIndex}))
        Ui.Run(Sub() Ui.Click(Ui.Window.wbanym))
        Assert.Equal(2, Ui.Get(Function() Ui.Window.cccccds.SelectedIndex))
        ' Closing asks first; Cancel keeps the window.
        Ui.Answers.Enqueue(DialogResult.Cancel)
        Ui.Run(Sub() Ui.Click(Ui.Window.zuoguanbi))
        ' The expected prompt keeps its trailing space, so the comparison is exact.
        Assert.Equal("确定关闭软件？ ", Ui.LastMessage())
        Assert.False(Ui.Get(Function() Ui.Window.IsDisposed))
        Assert.Same(Ui.Window.ContextMenuStrip2, Ui.Window.NotifyIcon1.ContextMenuStrip)
    End Sub
End Class
