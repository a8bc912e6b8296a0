Imports System
Imports System.Net
Imports System.Threading
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private WithEvents myWebclient As WebClient   '新建一个client
    ''' <summary>
    ''' Setting the minimum working set asks the OS to trim the process's resident pages before a
    ''' run; any exception is swallowed so the query still starts.
    ''' </summary>
    Private Sub neicun()
        '清理内存
        Dim currentProcess As System.Diagnostics.Process _
            = System.Diagnostics.Process.GetCurrentProcess()

        ' Mono refuses this size (Win32Exception "Bad format"); trimming memory is not worth
        ' stopping the query for.
        Try
            currentProcess.MinWorkingSet = New IntPtr(5)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Runs a step on the window's own thread: the query workers write the result list and the
    ''' captions through it, as a control may only be changed on the thread that made it.
    ''' </summary>
    Public Sub zhuxian(ByVal bu As MethodInvoker)
        ' Invoke blocks the worker until the step has run on the window's thread, so a worker
        ' never continues ahead of its own list update; on the window's thread the step just runs
        ' directly.
        If InvokeRequired Then Invoke(bu) Else bu()
    End Sub

    ''' <summary>
    ''' The button's caption doubles as the run state: the start caption begins a new run, and any
    ''' other caption stops the current one. An empty domain list does nothing.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles kaishian.Click '开始查询键
        If ListView1.Items.Count < 1 Then Exit Sub
        neicun() '清理内存
        ' This literal must match the captions written when stopping and in tingzhizhut, or the
        ' button can never start a run again.
        If kaishian.Text = "开 始 查 询" Then

            If ListView2.Items.Count > 0 Then
                If MessageBox.Show("重新查询会清空上次查询的【" & ListView2.Items.Count & "条】域名结果，确定查询？", "", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then Exit Sub
            End If
            ListView2.Items.Clear()
            kaishian.Text = "停止查询"

            ' The pause flag is cleared first because every launcher exits early while it is set.
            ' The counters are reset so that the follow-up launchers such as quanzb begin again
            ' from row 0.
            zanting.Checked = False
            chaxunlun += 1
            count = 0
            cxshu = 0
            xzzz = 0
            prshu = 0
            beianshu = 0
            baidushu = 0
            bdzsflshu = 0
            bdzszhi = 0
            quanzshu = 0


            ' Each ticked kind starts its first batch of workers. For an unticked kind, only row 0
            ' gets the "未勾选" mark, in that kind's column (3 to 7).
            If ks1.Checked = True Then baidua() Else If ListView1.Items.Count > 0 Then ListView1.Items(0).SubItems(3).Text = ("未勾选")
            If ks2.Checked = True Then baiduzsfla() Else If ListView1.Items.Count > 0 Then ListView1.Items(0).SubItems(4).Text = ("未勾选")
            If ks3.Checked = True Then quanza() Else If ListView1.Items.Count > 0 Then ListView1.Items(0).SubItems(5).Text = ("未勾选")
            If ks4.Checked = True Then przhia() Else If ListView1.Items.Count > 0 Then ListView1.Items(0).SubItems(6).Text = ("未勾选")
            If ks5.Checked = True Then beiana() Else If ListView1.Items.Count > 0 Then ListView1.Items(0).SubItems(7).Text = ("未勾选")

            Timer5.Enabled = True
            If ks7.Checked = True Then ymzc()
        Else
            ' Stopping only restores the caption and sets the pause flag. Running workers are not
            ' waited on, but the launchers check the flag before each new query.
            kaishian.Text = "开 始 查 询"
            zanting.Checked = True '暂停查询
        End If
    End Sub
    ''' <summary>
    ''' An unticked kind has its counter set to the last row index so it counts as finished. The
    ''' caption is reset once all five counters reach that index and either cxshu or count has too.
    ''' For example, with 3 rows the last index is 2, so a disabled PR check sets prshu = 2.
    ''' </summary>
    Public Sub tingzhizhut()
        If ks1.Checked = False Then baidushu = ListView1.Items.Count - 1
        If ks2.Checked = False Then bdzsflshu = ListView1.Items.Count - 1
        If ks3.Checked = False Then quanzshu = ListView1.Items.Count - 1
        If ks4.Checked = False Then prshu = ListView1.Items.Count - 1
        If ks5.Checked = False Then beianshu = ListView1.Items.Count - 1
        ' In a single-line If, both statements after Then are conditional, so cxshu and count are
        ' set only when ks7 is unticked.
        If ks7.Checked = False Then cxshu = ListView1.Items.Count - 1 : count = ListView1.Items.Count - 1
        If bdzsflshu >= ListView1.Items.Count - 1 And baidushu >= ListView1.Items.Count - 1 And beianshu >= ListView1.Items.Count - 1 And prshu >= ListView1.Items.Count - 1 And quanzshu >= ListView1.Items.Count - 1 Then
            If cxshu >= ListView1.Items.Count - 1 Or count >= ListView1.Items.Count - 1 Then zhuxian(Sub() kaishian.Text = "开 始 查 询")
        End If

    End Sub

    Public Sub quanza() '权重
        If zanting.Checked = True Then Exit Sub
        Dim maxThreadCount As Integer = 10
        Dim workers(maxThreadCount) As ymquanz
        Dim threads(maxThreadCount) As Thread
        Dim lastRow As Integer
        Dim ye As Integer
        ' Caps the batch at six rows: 3 rows gives rows 0 to 2, and 20 rows gives rows 0 to 5.
        If ListView1.Items.Count < 6 Then lastRow = ListView1.Items.Count - 1 Else lastRow = 5
        For ye = 0 To lastRow
            workers(ye) = New ymquanz
            With workers(ye)
                .domain = Replace(ListView1.Items(ye).SubItems(1).Text, "www.", "") & "|" & ye & "|" & ye
                Dim starter As WeightStarter = New WeightStarter
                threads(ye) = New Thread(AddressOf starter.Run)
                starter.query = workers(ye)
                threads(ye).Start(Me)
                ' If a pause arrived while the batch was being built, the thread just started is
                ' aborted at once.
                If zanting.Checked = True Then threads(ye).Abort()
            End With
        Next
    End Sub
    ''' <summary>
    ''' Launches one weight query for row quanzshu, reusing the freed slot number. Once the counter
    ''' passes the last row, it waits a second and calls tingzhizhut to see whether the whole run
    ''' has finished.
    ''' </summary>
    Public Sub quanzb(ByVal slot As Integer)
        Try
            If zanting.Checked = True Then Exit Sub
            If quanzshu > ListView1.Items.Count - 1 Then Sleep(1000) : tingzhizhut() : Exit Sub
            Dim i As Integer
            i = quanzshu
            Dim maxThreadCount As Integer = 10
            Dim workers(maxThreadCount) As ymquanz
            Dim threads(maxThreadCount) As Thread

            workers(slot) = New ymquanz
            With workers(slot)
                ' Here slot and row differ: slot 3 querying row 7 gives "example.com|3|7".
                .domain = Replace(ListView1.Items(i).SubItems(1).Text, "www.", "") & "|" & slot & "|" & i
                Dim starter As WeightStarter = New WeightStarter
                threads(slot) = New Thread(AddressOf starter.Run)
                starter.query = workers(slot)
                threads(slot).Start(Me)
                If zanting.Checked = True Then threads(slot).Abort()
            End With
        Catch ex As Exception
            Dim threads(10) As Thread
            threads(slot)?.Abort()
        End Try
    End Sub

    Public Sub baiduzsfla() '百度收录已更新时间函数
        If zanting.Checked = True Then Exit Sub
        Dim maxThreadCount As Integer = 5
        Dim workers(maxThreadCount) As ymzonghe
        Dim threads(maxThreadCount) As Thread
        Dim lastRow As Integer
        Dim ye As Integer
        If ListView1.Items.Count < 5 Then lastRow = ListView1.Items.Count - 1 Else lastRow = 4
        For ye = 0 To lastRow
            workers(ye) = New ymzonghe
            With workers(ye)
                .bdzsflzhi = ListView1.Items(ye).SubItems(1).Text & "|" & ye & "|" & ye
                Dim starter As BacklinksStarter = New BacklinksStarter
                threads(ye) = New Thread(AddressOf starter.Run)
                starter.query = workers(ye)
                threads(ye).Start(Me)
                If zanting.Checked = True Then threads(ye).Abort()
            End With
        Next
    End Sub
    Public Sub baiduzsflb(ByVal slot As Integer, ByVal wz As String)
        Try
            If zanting.Checked = True Then Exit Sub
            If bdzsflshu > ListView1.Items.Count - 1 Then Sleep(1000) : tingzhizhut() : Exit Sub
            Dim i As Integer
            i = bdzsflshu
            Dim maxThreadCount As Integer = 5
            Dim workers(maxThreadCount) As ymzonghe
            Dim threads(maxThreadCount) As Thread
            ' Each follow-up query waits half a second before it starts.
            Thread.Sleep(500)

            ' Right converts the row index to text and keeps its last three characters, and the
            ' bitwise Or of the InStr positions is non-zero on any match. So rows 200, 400, 1000
            ' and 1600 trigger a pause, while row 0 ("0") does not. ae is not local, so every
            ' caller shares it.
            If InStr(Strings.Right(i, 3), "200") Or InStr(Strings.Right(i, 3), "400") Or InStr(Strings.Right(i, 3), "600") Or InStr(Strings.Right(i, 3), "800") Or InStr(Strings.Right(i, 3), "000") Then ae = 1 Else ae = 0
            If ae = 1 Then
                ' The status text goes through zhuxian because this can run on a worker thread.
                ' The worker then sleeps 30000 ms before querying the row.
                zhuxian(Sub() ListView1.Items(i).SubItems(4).Text = "暂停15秒")
                Thread.Sleep(30000)
                ae = 0
            End If

            workers(slot) = New ymzonghe
            With workers(slot)
                .bdzsflzhi = ListView1.Items(i).SubItems(1).Text & "|" & slot & "|" & i
                Dim starter As BacklinksStarter = New BacklinksStarter
                threads(slot) = New Thread(AddressOf starter.Run)
                starter.query = workers(slot)
                threads(slot).Start(Me)
                If zanting.Checked = True Then threads(slot).Abort()
            End With
        Catch ex As Exception
            Dim threads(10) As Thread
            threads(slot)?.Abort()
        End Try
    End Sub


    ''' <summary>
    ''' First batch for the indexed-pages query: up to ten rows (0 to 9), each on its own thread,
    ''' sending "domain|row|row" through baiduzhi.
    ''' </summary>
    Public Sub baidua() '百度收录函数
        If zanting.Checked = True Then Exit Sub
        Dim maxThreadCount As Integer = 10
        Dim workers(maxThreadCount) As ymzonghe
        Dim threads(maxThreadCount) As Thread
        Dim lastRow As Integer
        Dim ye As Integer
        If ListView1.Items.Count < 10 Then lastRow = ListView1.Items.Count - 1 Else lastRow = 9
        For ye = 0 To lastRow
            workers(ye) = New ymzonghe
            With workers(ye)
                .baiduzhi = ListView1.Items(ye).SubItems(1).Text & "|" & ye & "|" & ye
                Dim starter As IndexedPagesStarter = New IndexedPagesStarter
                threads(ye) = New Thread(AddressOf starter.Run)
                starter.query = workers(ye)  '百度收录
                threads(ye).Start(Me)
                If zanting.Checked = True Then threads(ye).Abort()
            End With
        Next
    End Sub
End Class
