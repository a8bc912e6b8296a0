Imports System.Threading
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private ad As Integer
    Private ae As Integer

    ''' <summary>
    ''' Starts one ymzonghe query on the given slot for the row at the shared counter
    ''' Module1.baidushu; slot must be 0 to 10 to fit the arrays below. When paused, or when the
    ''' counter has passed the last row, it goes to tingzhizhut instead. The worker receives the
    ''' form as its thread argument and a "domain|slot|row" string.
    ''' </summary>
    Sub baidub(ByVal slot As Integer)
        If zanting.Checked = True Then GoTo tz '进入内层循环前先判断一下
        If Module1.baidushu > (ListView1.Items.Count - 1) Then GoTo tz
        Dim y As Integer = Module1.baidushu
        Dim maxThreadCount As Integer = 10   ''X值为：显式多线程的数量加1，你会写几个多线程就设置几个数量'
        ' The arrays are new on each call, so only the slot index links one call to the next; a
        ' thread started by an earlier call keeps running in its own right.
        Dim workers(maxThreadCount) As ymzonghe   ''X值为：显式多线程的数量加1，你会写几个多线程就设置几个数量''
        Dim threads(maxThreadCount) As Thread   ''X值为：显式多线程的数量加1，你会写几个多线程就设置几个数量'''
        Try
            ' y is turned into text and its last three characters are tested, so a pause comes
            ' every 200 rows: y = 1400 gives "400" and pauses, y = 2000 gives "000" and pauses, y
            ' = 1450 gives "450" and does not, and y = 0 gives "0", which does not start with
            ' "000".
            If (InStr(Microsoft.VisualBasic.Right(y, 3), "200") = 1 Or InStr(Microsoft.VisualBasic.Right(y, 3), "400") = 1 Or InStr(Microsoft.VisualBasic.Right(y, 3), "600") = 1 Or InStr(Microsoft.VisualBasic.Right(y, 3), "800") = 1 Or InStr(Microsoft.VisualBasic.Right(y, 3), "000") = 1) Then
                ad = 1
            End If
            If ad = 1 Then
                ' The status cell is written through zhuxian, and this thread then sleeps 30000 ms
                ' before creating the worker, which holds this slot back for that time.
                zhuxian(Sub() ListView1.Items(y).SubItems(3).Text = "暂停15秒")
                Thread.Sleep(30000)
                ad = 0
            End If
            workers(slot) = New ymzonghe
            workers(slot).baiduzhi = ((Me.ListView1.Items(y).SubItems(1).Text) & "|" & slot & "|" & y)
            threads(slot) = New Thread(AddressOf workers(slot).baiducxb)
            threads(slot).Start(Me)
            ' The pause box is checked again after the start, so a pause set while this call ran
            ' stops the new thread at once.
            If zanting.Checked = True Then
                threads(slot).Abort()
            End If
        Catch
            ' The ?. covers a failure that happened before the thread was created.
            threads(slot)?.Abort()
        End Try
        Exit Sub
' Both the pause check and the end-of-list check land here, so tingzhizhut runs each time a slot
' finds no more work.
tz:
1000:   tingzhizhut()
    End Sub
    ''' <summary>
    ''' Seeds the ymbeian chain with one worker on each of the first rows, at most five, with slot
    ''' and row equal. With 3 rows wu is 2 and rows 0 to 2 start; with no rows wu is -1 and the loop
    ''' does not run.
    ''' </summary>
    Sub beiana()
        If zanting.Checked = True Then Exit Sub '进入内层循环前先判断一下
        Dim maxThreadCount As Integer = 5   ''X值为：显式多线程的数量加1，你会写几个多线程就设置几个数量'
        Dim workers(maxThreadCount) As ymbeian   ''X值为：显式多线程的数量加1，你会写几个多线程就设置几个数量
        Dim threads(maxThreadCount) As Thread   ''X值为：显式多线程的数量加1，你会写几个多线程就设置几个数量'''
        Dim wu As Integer
        If ListView1.Items.Count < 5 Then
            wu = ListView1.Items.Count - 1
        Else
            wu = 4
        End If

        For x As Integer = 0 To (wu)
            workers(x) = New ymbeian
            workers(x).domain = (Replace(Me.ListView1.Items(x).SubItems(1).Text, "www.", "", 1, -1)) & "|" & x & "|" & x
            threads(x) = New Thread(AddressOf workers(x).beianjg)
            threads(x).Start(Me)
            If zanting.Checked = True Then
                threads(x).Abort()
            End If
        Next
    End Sub
    ''' <summary>
    ''' Continues the ymbeian chain for the row at the shared counter beianshu on the given slot,
    ''' which must be 0 to 5 here. It does not advance beianshu itself, and it ends in tingzhizhut
    ''' when paused or past the last row.
    ''' </summary>
    Sub beianb(ByVal slot As Integer)
        If zanting.Checked = True Then GoTo tz
        Dim maxThreadCount As Integer = 5   ''X值为：显式多线程的数量加1，你会写几个多线程就设置几个数量'
        Dim workers(maxThreadCount) As ymbeian   ''X值为：显式多线程的数量加1，你会写几个多线程就设置几个数量
        Dim threads(maxThreadCount) As Thread   ''X值为：显式多线程的数量加1，你会写几个多线程就设置几个数量'''
        ' The bound check comes before any cell is read, so beianshu equal to the row count stops
        ' the chain rather than throwing.
        If (beianshu > (ListView1.Items.Count - 1)) Then GoTo tz
        Dim x As Integer = beianshu
        Try
            workers(slot) = New ymbeian
            workers(slot).domain = (Replace(Me.ListView1.Items(x).SubItems(1).Text, "www.", "", 1, -1)) & "|" & slot & "|" & x
            threads(slot) = New Thread(AddressOf workers(slot).beianjg)
            threads(slot).Start(Me)
            If zanting.Checked = True Then
                threads(slot).Abort()
            End If
        Catch
            threads(slot)?.Abort()
        End Try
        Exit Sub
tz:
1000:   tingzhizhut()

    End Sub

    ''' <summary>
    ''' Seeds the ympr chain with a single worker on row 0 and slot 0; the loop runs exactly once.
    ''' Row 0 is read without a count check, so the list must hold at least one row when this is
    ''' called.
    ''' </summary>
    Sub przhia()
        If zanting.Checked = True Then Exit Sub '进入内层循环前先判断一下
        Dim maxThreadCount As Integer = 5   ''X值为：显式多线程的数量加1，你会写几个多线程就设置几个数量
        Dim workers(maxThreadCount) As ympr   ''X值为：显式多线程的数量加1，你会写几个多线程就设置几个数量''
        Dim threads(maxThreadCount) As Thread   ''X值为：显式多线程的数量加1，你会写几个多线程就设置几个数量''
        For x As Integer = 0 To 0
            workers(x) = New ympr
            workers(x).domain = (Me.ListView1.Items(x).SubItems(1).Text) & "|" & x & "|" & x
            threads(x) = New Thread(AddressOf workers(x).prjg)    ''类中的方法名'
            threads(x).Start(Me)
            If zanting.Checked = True Then
                threads(x).Abort()
            End If
        Next
    End Sub
    Sub przhib(ByVal slot As Integer)
        If zanting.Checked = True Then GoTo tz
        If Module1.prshu > (ListView1.Items.Count - 1) Then GoTo tz
        Dim maxThreadCount As Integer = 5   ''X值为：显式多线程的数量加1，你会写几个多线程就设置几个数量'
        Dim workers(maxThreadCount) As ympr   ''X值为：显式多线程的数量加1，你会写几个多线程就设置几个数量''
        Dim threads(maxThreadCount) As Thread   ''X值为：显式多线程的数量加1，你会写几个多线程就设置几个数量''
        Try
            workers(slot) = New ympr
            workers(slot).domain = (Me.ListView1.Items(prshu).SubItems(1).Text) & "|" & slot & "|" & prshu
            ' The half-second sleep runs on the calling thread before the worker starts, so
            ' successive starts through this method are at least 500 ms apart.
            Thread.Sleep(500)
            threads(slot) = New Thread(AddressOf workers(slot).prjg)    ''类中的方法名'
            threads(slot).Start(Me)
            If zanting.Checked = True Then
                threads(slot).Abort()
            End If
        Catch
            threads(slot)?.Abort()
        End Try
        Exit Sub
tz:
1000:   tingzhizhut()

    End Sub
    ''' <summary>
    ''' Seeds both ymzhuce chains and exits early when paused or when the list is empty, since the
    ''' seeding reads rows without further checks.
    ''' </summary>
    Sub ymzc()
        If zanting.Checked = True Then Exit Sub '异步执行时，进入内层循环前先判断一下
        If ListView1.Items.Count < 1 Then Exit Sub
        Dim y As Integer
        Dim maxThreadCount As Integer = 15   ''X值为：显式多线程的数量加1，你会写几个多线程就设置几个数量'
        Dim workers(maxThreadCount) As ymzhuce    ''X值为：显式多线程的数量加1，你会写几个多线程就设置几个数量
        Dim threads(maxThreadCount) As Thread   ''X值为：显式多线程的数量加1，你会写几个多线程就设置几个数量'''
        ' Slot 11 starts the one .cn/.org/.info chain (cnkaishi, then cnkz) at row xzzz; slots 0
        ' to 10 of the loop below start the kz chain.
        For z = 11 To 11
            workers(z) = New ymzhuce

            workers(z).domain = (Replace(Me.ListView1.Items(xzzz).SubItems(1).Text, "www.", "", 1, -1)) & "|" & z & "|" & xzzz

            threads(z) = New Thread(AddressOf workers(z).cnkaishi)
            threads(z).Start(Me)
            If zanting.Checked = True Then
                threads(z).Abort()
            End If
        Next

        If ListView1.Items.Count - 1 > 8 Then
            y = 9
        End If
        If ListView1.Items.Count - 1 < 9 Then
            y = ListView1.Items.Count - 1
        End If
        Dim wu As Integer
        ' wu is the last row to seed: 5 rows give wu = 4 and slots 0 to 4, while 20 rows give wu =
        ' 10 and slots 0 to 10. Rows seeded here are not filtered by suffix, so a .cn row among
        ' them still goes to comkaishi.
        If ListView1.Items.Count < 11 Then
            wu = ListView1.Items.Count - 1
        Else
            wu = 10
        End If
        For x As Integer = 0 To (wu)

            workers(x) = New ymzhuce

            workers(x).domain = (Replace(Me.ListView1.Items(x).SubItems(1).Text, "www.", "", 1, -1)) & "|" & x & "|" & x

            threads(x) = New Thread(AddressOf workers(x).comkaishi)
            threads(x).Start(Me)
            If zanting.Checked = True Then
                threads(x).Abort()
            End If
        Next
    End Sub
    ''' <summary>
    ''' Starts the next comkaishi query on the given slot (0 to 10) for the row at the shared
    ''' counter count, skipping rows left to cnkz. The loop ends by starting one worker or by
    ''' running out of rows; count moves forward here only for skipped rows.
    ''' </summary>
    Sub kz(ByVal slot As Integer)
        If zanting.Checked = True Then GoTo tz
        Do
2000:       If (count > (ListView1.Items.Count - 1)) Then GoTo tz
            Dim y As Integer = count
            Dim maxThreadCount As Integer = 10   ''X值为：显式多线程的数量加1，你会写几个多线程就设置几个数量'
            Dim workers(maxThreadCount) As ymzhuce   ''X值为：显式多线程的数量加1，你会写几个多线程就设置几个数量
            Dim threads(maxThreadCount) As Thread   ''X值为：显式多线程的数量加1，你会写几个多线程就设置几个数量'''

            Try
                If zanting.Checked = True Then GoTo tz
                ' InStr finds the text anywhere in the name, so "shop.cnet.com" is also skipped
                ' here and taken by cnkz, whose test is the inverse.
                If (InStr(ListView1.Items(y).SubItems(1).Text, ".cn") <> 0 Or InStr(ListView1.Items(y).SubItems(1).Text, ".org") <> 0 Or InStr(ListView1.Items(y).SubItems(1).Text, ".info") <> 0) Then
                    count = count + 1
                    Continue Do
                End If
                ' The status cell is set before the one-second sleep, so the row shows as queued
                ' while the slot waits.
                zhuxian(Sub() ListView1.Items(y).SubItems(8).Text = "准备查询")
                workers(slot) = New ymzhuce
                workers(slot).domain = (Replace(ListView1.Items(y).SubItems(1).Text, "www.", "", 1, -1)) & "|" & slot & "|" & y
                Thread.Sleep(1000)
                threads(slot) = New Thread(AddressOf workers(slot).comkaishi)
                threads(slot).Start(Me)
                If zanting.Checked = True Then
                    threads(slot).Abort()
                End If
            Catch
                ' If the start fails, the same row is retried once with a new worker.
                workers(slot) = New ymzhuce
                workers(slot).domain = (Replace(ListView1.Items(y).SubItems(1).Text, "www.", "", 1, -1)) & "|" & slot & "|" & y
                Thread.Sleep(1000)
                threads(slot) = New Thread(AddressOf workers(slot).comkaishi)
                threads(slot).Start(Me)
                If zanting.Checked = True Then
                    threads(slot).Abort()
                End If
            End Try
            ' Reached only after a start or its retry; skips use Continue Do and stops jump to tz,
            ' so at most one worker starts per call.
            Exit Do
        Loop
        Exit Sub
tz:
1000:   tingzhizhut()
    End Sub
    ''' <summary>
    ''' Counterpart of kz for .cn/.org/.info rows: advances the shared counter cxshu past rows
    ''' lacking all three substrings, then starts cnkaishi for the first matching row on the given
    ''' slot (0 to 15).
    ''' </summary>
    Sub cnkz(ByVal slot As Integer)
        If zanting.Checked = True Then GoTo tz
        Do
2000:       If ListView1.Items.Count < 0 Or cxshu > (ListView1.Items.Count - 1) Then GoTo tz
            Dim y As Integer = cxshu
            Dim maxThreadCount As Integer = 15   ''X值为：显式多线程的数量加1，你会写几个多线程就设置几个数量'
            Dim workers(maxThreadCount) As ymzhuce   ''X值为：显式多线程的数量加1，你会写几个多线程就设置几个数量
            Dim threads(maxThreadCount) As Thread   ''X值为：显式多线程的数量加1，你会写几个多线程就设置几个数量'''

            Try
                If zanting.Checked = True Then GoTo tz
                ' A row is skipped only when none of the three substrings appears, so together
                ' with kz's test each row passes exactly one of the two filters.
                If InStr(ListView1.Items(y).SubItems(1).Text, ".cn") = 0 And InStr(ListView1.Items(y).SubItems(1).Text, ".org") = 0 And InStr(ListView1.Items(y).SubItems(1).Text, ".info") = 0 Then
                    cxshu = cxshu + 1
                    Continue Do
                End If
                zhuxian(Sub() ListView1.Items(y).SubItems(8).Text = "准备查询")
                workers(slot) = New ymzhuce
                workers(slot).domain = (Replace(ListView1.Items(y).SubItems(1).Text, "www.", "", 1, -1)) & "|" & slot & "|" & y
                ' This chain waits four seconds before each start, against one second in kz.
                Thread.Sleep(4000)
                threads(slot) = New Thread(AddressOf workers(slot).cnkaishi)
                threads(slot).Start(Me)
                If zanting.Checked = True Then
                    threads(slot).Abort()
                End If
            Catch
                ' Unlike kz, a failed start is not retried; the slot's thread, if created, is
                ' aborted and the call ends.
                threads(slot)?.Abort()

            End Try
            Exit Do
        Loop
        Exit Sub
tz:
1000:   tingzhizhut()
    End Sub
    ''' <summary>
    ''' Fills ListView1 from TextBox2, one row per CRLF-separated line that contains a dot; lines
    ''' broken by a lone LF stay joined.
    ''' </summary>
    Private Sub daoru()

        Dim w() As String = Split(TextBox2.Text, ControlChars.CrLf)
        For i As Integer = 0 To UBound(w)
            If InStr(w(i), ".") = 0 Then
                Continue For
            End If
            Dim lia As New ListViewItem
            With lia
                ' i is the line's index in the text, skipped lines included, so numbers can have
                ' gaps; ListView1 hides this column with zero width.
                .Text = i    '在第一行第一列插入文字"
                .SubItems.Add(w(i))      '在同一行第二列插入文字"
                ' Ten ".." placeholders give eleven columns in all, matching ListView1's headers,
                ' so the workers' writes to SubItems(3) and SubItems(8) have cells to land in.
                .SubItems.Add("..")
                .SubItems.Add("..")
                .SubItems.Add("..")
                .SubItems.Add("..")
                .SubItems.Add("..")
                .SubItems.Add("..")
                .SubItems.Add("..")
                .SubItems.Add("..")
                .SubItems.Add("..")
            End With
            ' UseItemStyleForSubItems is turned off so each cell can keep its own colour or font.
            ListView1.Items.Add(lia).UseItemStyleForSubItems = False
        Next
    End Sub
    ''' <summary>
    ''' Sets up the three list views, makes the skin labels children of the picture, clips the
    ''' window to a rounded region and centres it on screen.
    ''' </summary>
    Private Sub Whois_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Timer3.Enabled = True
        ' Worker threads are started with the form as their argument; they write the list
        ' through zhuxian, and with this check off they may still read its cells directly.
        Form1.CheckForIllegalCrossThreadCalls = False
        With ListView1
            .Clear()
            .View = View.Details
            .FullRowSelect = True
            ' Column 1 is the domain, 3 receives baidub's pause note and 8 the "准备查询" status from
            ' kz and cnkz.
            .Columns.Add("编号", 0)
            .Columns.Add("域名", 100)
            .Columns.Add("长度", 40)
            .Columns.Add("百度收录", 70)
            .Columns.Add("反链", 50)
            .Columns.Add("权重", 50)
            .Columns.Add("pr值", 50)
            .Columns.Add("备案 (双击排序)", 100)
            .Columns.Add("是否注册", 75)
            .Columns.Add("域名年龄", 70)
            .Columns.Add("删除倒计时", 100)
        End With
        ' Same eleven columns as ListView1, but the number is shown and the length is hidden.
        With ListView2 '在页面启动时就设置listview的外观
            .Clear()
            .View = View.Details
            .FullRowSelect = True
            .Columns.Add("编号", 40)
            .Columns.Add("域名", 100)
            .Columns.Add("长度", 0)
            .Columns.Add("百度收录", 70)
            .Columns.Add("反链", 50)
            .Columns.Add("权重", 50)
            .Columns.Add("pr值", 50)
            .Columns.Add("备案", 100)
            .Columns.Add("是否注册", 80)
            .Columns.Add("域名年龄", 80)
            .Columns.Add("删除倒计时", 80)
        End With
        With ListView3 '在页面启动时就设置listview的外观
            .Clear()
            .View = View.Details
            .FullRowSelect = True
            .Columns.Add("编号", 40)
            .Columns.Add("下线会员名(0人)", 150)
            .Columns.Add("注册时间", 150)
            .Columns.Add("会员级别", 100)
        End With

        ' As children of zuopifutu, the labels' transparent backgrounds show the skin picture
        ' instead of the form behind it.
        zuoguanbi.Parent = zuopifutu
        zuodenglv.Parent = zuopifutu
        zuozuixiao.Parent = zuopifutu
        zuoyuying.Parent = zuopifutu
        zuowenti.Parent = zuopifutu
        zuobiaoti.Parent = zuopifutu
        zuogw.Parent = zuopifutu
        caogenlogo.Parent = zuopifutu
        zuoxiaobiao4.Parent = zuopifutu
        zuoxiaobiao3.Parent = zuopifutu
        zuoxiaobiao2.Parent = zuopifutu
        zuoxiaobiao1.Parent = zuopifutu
        zuoxiaobiao0.Parent = zuopifutu
        zuopifu.Parent = zuopifutu
        Label36.Parent = zuopifutu
        Label44.Parent = zuopifutu
        Panel10.Parent = zuopifutu
        Label63.Parent = zuopifutu
        ' This local ad hides the field of the same name. The region starts at (2, 2) with 5-pixel
        ' corner ellipses, so besides rounding the corners it cuts two pixels off the top and left
        ' edges.
        Dim ad As Integer = Module1.CreateRoundRectRgn(2, 2, Me.Width, Me.Height, 5, 5)
        Module1.SetWindowRgn(Me.Handle, ad, True)
        ' The division is rounded to a whole pixel; a 600-pixel-high form on a 1080-pixel screen
        ' gets Top = 240.
        Me.Top = (My.Computer.Screen.Bounds.Height - Me.Height) / 2
        Me.Left = (My.Computer.Screen.Bounds.Width - Me.Width) / 2

    End Sub

    ''' <summary>
    ''' Releasing mouse capture and sending WM_NCLBUTTONDOWN with HTCAPTION makes Windows treat a
    ''' press on the skin picture as a press on the title bar, so dragging it moves the window.
    ''' </summary>
    Private Sub zuopifutu_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles zuopifutu.MouseDown
        Module1.ReleaseCapture()
        Module1.SendMessage(CInt(Me.Handle.ToInt64), WM_NCLBUTTONDOWN, HTCAPTION, 0)
    End Sub
    Private Sub dainji_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles zuopifu.MouseMove, zuodenglv.MouseMove, zuowenti.MouseMove, zuoyuying.MouseMove, zuozuixiao.MouseMove, zuoguanbi.MouseMove, zuogw.MouseMove
        ' The sender is cast to Label, so every control in the Handles list must be a Label or
        ' this throws.
        Dim hovered As Label = CType(sender, Label)

        ' The close label turns red on hover and the others PowderBlue; MouseLeave returns each to
        ' Transparent.
        If hovered.Name = "zuoguanbi" Then
            zuoguanbi.BackColor = Color.Red
        End If
        If hovered.Name = "zuozuixiao" Then
            zuozuixiao.BackColor = Color.PowderBlue
        End If
        If hovered.Name = "zuodenglv" Then
            zuodenglv.BackColor = Color.PowderBlue
        End If
        If hovered.Name = "zuoyuying" Then
            zuoyuying.BackColor = Color.PowderBlue
        End If
        If hovered.Name = "zuowenti" Then
            zuowenti.BackColor = Color.PowderBlue
        End If
        If hovered.Name = "zuopifu" Then
            zuopifu.BackColor = Color.PowderBlue
        End If
        If hovered.Name = "zuogw" Then
            zuogw.BackColor = Color.PowderBlue
        End If

    End Sub
    Private Sub dainji_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles zuopifu.MouseLeave, zuodenglv.MouseLeave, zuowenti.MouseLeave, zuoyuying.MouseLeave, zuozuixiao.MouseLeave, zuoguanbi.MouseLeave, zuogw.MouseLeave
        Dim hovered As Label = CType(sender, Label)
        If hovered.Name = "zuoguanbi" Then
            zuoguanbi.BackColor = Color.Transparent
        End If
        If hovered.Name = "zuozuixiao" Then
            zuozuixiao.BackColor = Color.Transparent
        End If
        If hovered.Name = "zuodenglv" Then
            zuodenglv.BackColor = Color.Transparent
        End If
        If hovered.Name = "zuoyuying" Then
            zuoyuying.BackColor = Color.Transparent
        End If
        If hovered.Name = "zuowenti" Then
            zuowenti.BackColor = Color.Transparent
        End If
        If hovered.Name = "zuopifu" Then
            zuopifu.BackColor = Color.Transparent
        End If
        If hovered.Name = "zuogw" Then
            zuogw.BackColor = Color.Transparent
        End If
    End Sub

    ''' <summary>
    ''' Cycles the skin picture through the images of zuopifu0 to zuopifu3, with Module1.pifuii as
    ''' the current index: 3 + 1 = 4 wraps to 0.
    ''' </summary>
    Private Sub zuopifu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zuopifu.Click
        ' Seven slots are declared but only 0 to 3 are filled; the wrap at 4 keeps the index
        ' within the filled ones.
        Dim LoImgs(6) As Image
        LoImgs(0) = zuopifu0.Image
        LoImgs(1) = zuopifu1.Image
        LoImgs(2) = zuopifu2.Image
        LoImgs(3) = zuopifu3.Image
        Module1.pifuii = Module1.pifuii + 1
        If Module1.pifuii = 4 Then
            Module1.pifuii = 0
        End If
        zuopifutu.Image = LoImgs(Module1.pifuii)
    End Sub

End Class
