' Drives the collector panel, manual domain entry and domain filtering on the main form, using
' ListView1 as the working list of domains. Each ListView1 row holds a sequence number, the domain
' in column 1, a length in column 2 and placeholder ".." text in columns 3 to 10. Filtering is
' split in two steps. The qdsxuan click checks state and enables Timer2, and Timer2's first tick
' does the filtering once. ListView2 keeps the unfiltered rows between filters.
Imports System.Threading
Imports System.Management
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One handler serves all collector buttons and the site list, branching on the sender's
    ''' control name. Each branch first hides the error and progress labels and resets the progress
    ''' text.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles caijiand.Click, caijianc.Click, caijianb.Click, caijiana.Click, caijianf.Click, caijiane.Click, caijiang.Click, caijilist.Click, caijianh.Click
        caijijcuowu.Visible = False
        caijijind.Text = "采集进度：0/0"
        caijijind.Visible = False
        '采集器内容

        Select Case sender.name
            Case "caijiana"
                ' The button caption is the run-state flag: "开始采集" means idle. czkzz is cleared
                ' when a run starts and set again when the user stops it.
                If caijiana.Text = "开始采集" Then
                    If Me.ListView1.Items.Count > 0 Then
                        ' When qinkong returns 0, nothing is cleared or started.
                        If qinkong() = 0 Then Exit Sub
                    Else
                        Timer3.Enabled = True
                    End If
                    If Me.caijilist.SelectedIndex >= 0 Then
                        czkzz.Checked = False
                        caijiana.Text = "停止采集"
                        Me.ListView1.Items.Clear()
                        ' Val turns non-numeric text into 0 rather than failing.
                        caijishu = Val(Me.caiji3.Text)
                        Panel4.Visible = False
                        ' DoEvents lets the panel hide and the caption update show before
                        ' caijibaocun(3) runs.
                        Application.DoEvents()
                        caijibaocun(3)

                    Else
                        ' This turns off Timer3 and sdeng6 again, which may have been turned on
                        ' above when the list was empty.
                        Timer3.Enabled = False
                        sdeng6.Visible = False
                        MsgBox("请选择要采集的网站！")
                    End If
                Else
                    Application.DoEvents()
                    caijiana.Text = "开始采集"
                    czkzz.Checked = True
                End If
            Case "caijianb"
                Panel4.Visible = True
                caiji1.Text = ""
                caiji2.Text = ""
                caiji3.Text = ""
                caiji4.Text = ""
                caiji5.Text = ""
                caiji6.Text = ""
                caiji8.Text = ""
                ' A new site entry starts with every field blank and the GBK2312 encoding
                ' selected.
                caijixz1.Text = "GBK2312"
                caijixz2.Checked = False
            Case "caijianc"
                If Me.caijilist.SelectedIndex >= 0 Then
                    Panel4.Visible = True
                Else
                    MsgBox("请选择要修改的网站！")
                End If
            Case "caijiand"
                If Me.caijilist.SelectedIndex >= 0 Then
                    Panel4.Visible = False
                    Application.DoEvents()
                    caijibaocun(2)
                Else
                    MsgBox("请选择要删除的网站！")
                End If
            Case "caijiane"
                ' The result of caijibaocun(5) decides the outcome. Text longer than 3 characters
                ' is shown as a message. An empty result calls caijibaocun(1). A result of 1 to 3
                ' characters gives the generic error.
                If Len(caijibaocun(5)) > 3 Then
                    MsgBox(caijibaocun(5))
                ElseIf Len(caijibaocun(5)) = 0 Then
                    caijibaocun(1)
                Else
                    MsgBox("采集错误")
                End If
            Case "caijianf"
                Panel4.Visible = False
            Case "caijiang"
                Dim aa As String
                aa = caiji2.Text
                ' Each "*" in caiji2 is replaced by caiji3 (binary compare). For example,
                ' "list_*.htm" with caiji3 = "2" becomes "list_2.htm".
                If InStr(caiji2.Text, "*") Then aa = Replace(caiji2.Text, "*", caiji3.Text, , , 0)
                ' The encoding box picks the decoder. Any value other than these two shows
                ' nothing.
                If caijixz1.Text = "GBK2312" Then MsgBox(lobdotcnB(aa))
                If caijixz1.Text = "UTF-8" Then MsgBox(lobdotcnA(aa))
            Case "caijianh"
                ' Filtering needs collected rows, so an empty list only shows a prompt.
                If Me.ListView1.Items.Count > 0 Then
                    Panel4.Visible = False
                    Application.DoEvents()
                    Buttonsx.Enabled = True
                    TabControl1.SelectedIndex = 0
                Else
                    MsgBox("请先采集后，再筛选域名！")
                End If
            Case "caijilist"
                If Me.caijilist.SelectedIndex >= 0 Then
                    caijibaocun(4)
                End If
        End Select
    End Sub

    Private Sub TabControl1_Selected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles TabControl1.Selected
        Panel4.Visible = False
        ' Tab index 2 is the collector tab. data.txt must be loaded into zongbaocun before
        ' caijibaocun(0) runs.
        If TabControl1.SelectedIndex = 2 Then
            denglvbufen.zongbaocun = duqutxt("data.txt")
            caijibaocun(0)
        End If
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        '域名输入
        Dim yuming, qyuming() As String, lw As Integer
        ' A newline is added so the last line always ends with a line break. The empty piece this
        ' leaves after splitting has no dot and is skipped.
        yuming = Me.TxtFile1.Text & vbNewLine
        If InStr(TxtFile1.Text, "一行") Then Exit Sub
        ' Input must contain a dot and be longer than 5 characters. InStr's position And True (-1)
        ' stays nonzero when a dot is found.
        If InStr(TxtFile1.Text, ".") And Len(TxtFile1.Text) > 5 Then
            If ListView1.Items.Count > 0 Then
                If qinkong() = 0 Then Exit Sub
            End If

            lw = InStr(Me.TxtFile1.Text, vbNewLine)
            ' CRLF is turned into LF before splitting, so both Windows and bare-LF line endings
            ' give one element per line.
            qyuming = Split(Replace(yuming, vbCrLf, vbLf), vbLf)
            Dim qm, yi As Integer
            For qm = 0 To UBound(qyuming)
                If InStr(qyuming(qm), ".") > 0 Then
                    Dim lvi As New ListViewItem
                    Dim piany As String()
                    yi = 0
                    If InStr(qyuming(qm), ".") Then
                        piany = Split(qyuming(qm), ".")
                        ' The length column holds the trimmed length of the label before the first
                        ' dot. For example, " abc.com" gives 3.
                        yi = Len(Trim(piany(0)))
                    Else
                        yi = Len(Trim(qyuming(qm)))
                    End If
                    With lvi
                        .Text = ListView1.Items.Count + 1
                        .SubItems.Add(qyuming(qm))
                        .SubItems.Add(yi)
                        ' The 8 ".." cells fill columns 3 to 10. The filter reads those columns,
                        ' and Timer2_Tick copies columns 1 to 10.
                        .SubItems.Add("..")
                        .SubItems.Add("..")
                        .SubItems.Add("..")
                        .SubItems.Add("..")
                        .SubItems.Add("..")
                        .SubItems.Add("..")
                        .SubItems.Add("..")
                        .SubItems.Add("..")
                    End With
                    ' UseItemStyleForSubItems is turned off so each cell can be styled on its own.
                    Me.ListView1.Items.Add(lvi).UseItemStyleForSubItems = False
                    Me.ListView1.Columns(1).Text = "域名  【" & ListView1.Items.Count & "】"
                End If
            Next
            Me.sdeng6.Visible = False
            Timer3.Enabled = False

        Else
            MsgBox("请输入正确的域名！")
        End If
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' Timer2 acts as a one-shot delay. It disables itself at once and gives the filter button
        ' back.
        Timer2.Enabled = False
        qdsxuan.Enabled = True

        ' ListView2 is filled only when empty, so it keeps the list as it was at the first filter.
        ' Later filters start from that snapshot, not from the already-filtered ListView1.
        If ListView2.Items.Count < 1 Then
            If ListView1.Items.Count < 1 Then Exit Sub
            For y As Integer = 0 To ListView1.Items.Count - 1
                Dim lvi As New ListViewItem
                With lvi
                    .Text = y + 1
                    For t As Integer = 1 To 10
                        .SubItems.Add(ListView1.Items(y).SubItems(t).Text)
                    Next
                End With
                Me.ListView2.Items.Add(lvi)
            Next


        End If
        ' ListView1 is rebuilt from ListView2, keeping only the rows that pass the chosen test.
        ListView1.Items.Clear()

        Dim xu As String = ComboBox1.Text
        For y As Integer = 0 To ListView2.Items.Count - 1
            Select Case xu
                Case "长度等于"
                    If Val(ListView2.Items(y).SubItems(2).Text) <> Val(TextBox8.Text) Then Continue For
                Case "百度收录大于"
                    ' The numeric "greater than" tests drop only rows strictly below TextBox8, so
                    ' a value equal to the threshold is kept. Placeholder ".." cells parse as 0.
                    If Val(ListView2.Items(y).SubItems(3).Text) < Val(TextBox8.Text) Then Continue For
                Case "百度反链大于"
                    If Val(ListView2.Items(y).SubItems(4).Text) < Val(TextBox8.Text) Then Continue For
                Case "百度权重大于"
                    If Val(ListView2.Items(y).SubItems(5).Text) < Val(TextBox8.Text) Then Continue For
                Case "PR值大于"
                    If Val(ListView2.Items(y).SubItems(6).Text) < Val(TextBox8.Text) Then Continue For
                Case "有备案域名"
                    ' A row is kept when the filing column contains either marker.
                    If InStr(ListView2.Items(y).SubItems(7).Text, "icp") = 0 And InStr(ListView2.Items(y).SubItems(7).Text, "已经备案") = 0 Then Continue For
                Case "可注册域名"
                    If InStr(ListView2.Items(y).SubItems(8).Text, "可注册") = 0 Then Continue For
                Case "域名年龄大于"
                    Dim yuanl As Integer = 0
                    ' Age is converted to days. For example, "3年20天" gives 3*365 = 1095. The 年 is
                    ' then turned into 天, so the piece before the last 天 is "20", for 1115 in
                    ' total; "20天" alone gives 20.
                    If InStr(ListView2.Items(y).SubItems(9).Text, "年") Then
                        Dim li() As String = Split(ListView2.Items(y).SubItems(9).Text, "年")
                        yuanl = Val(li(0) * 365)
                    End If
                    If InStr(ListView2.Items(y).SubItems(9).Text, "天") Then
                        Dim l, l2() As String
                        l = Replace(ListView2.Items(y).SubItems(9).Text, "年", "天")
                        l2 = Split(l, "天")
                        yuanl += Val(l2(UBound(l2) - 1))
                    End If
                    If yuanl < Val(TextBox8.Text) Then Continue For

                Case "删除时间小于"
                    Dim xw() As String = Split(ListView2.Items(y).SubItems(10).Text, "天")
                    ' A row is dropped only when its day count exceeds the threshold and the cell
                    ' has no dot. With a threshold of 3, "5天" is dropped, "2天" is kept, and an
                    ' unqueried ".." row is always kept.
                    If Val(xw(0)) > Val(TextBox8.Text) And InStr(ListView2.Items(y).SubItems(10).Text, ".") = 0 Then Continue For
            End Select
            Dim lvi As New ListViewItem
            With lvi
                ' Rows are renumbered from 1 in the order they pass.
                .Text = ListView1.Items.Count + 1
                For t As Integer = 1 To 10
                    .SubItems.Add(ListView2.Items(y).SubItems(t).Text)
                Next
            End With
            Me.ListView1.Items.Add(lvi).UseItemStyleForSubItems = False
            Me.ListView1.Columns(1).Text = "域名  【" & ListView1.Items.Count & "】"

        Next y
        Me.Label41.Visible = False
        ' These calls end the busy state that the qdsxuan click started.
        Timer3.Enabled = False
        Me.sdeng6.Visible = False


    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles qdsxuan.Click
        ' Filtering is refused while a query is running, which the kaishian caption "停止查询" shows.
        If Me.kaishian.Text = "停止查询" Then
            MsgBox("请先停止查询!再筛选域名")
            Exit Sub
        End If
        If Me.ListView1.Items.Count < 1 And Me.ListView2.Items.Count < 1 Then
            MsgBox("没有可筛选的域名！")
            Exit Sub
        End If
        ' This pauses querying, sets the query button back to its start caption and shows the busy
        ' label. It then hands the work to Timer2 so the label can paint first.
        Me.zanting.Checked = True
        Me.qdsxuan.Enabled = False
        Me.fanhuisx.Visible = True
        Me.kaishian.Text = "开 始 查 询"
        Me.Label41.Visible = True
        Me.Label41.Text = "筛选中..请稍后！"
        Me.Timer3.Enabled = True
        Me.Timer2.Enabled = True
    End Sub

    ''' <summary>
    ''' Shared validation handler that branches on the sender's name.
    ''' </summary>
    Private Sub TextBox8_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles shengchengs.TextChanged, ComboBox1.SelectedIndexChanged, TextBox8.TextChanged
        Select Case sender.name
            Case "TextBox8"
                If Not IsNumeric(Me.TextBox8.Text) Then
                    ' Setting Text here raises TextChanged again, but "0" is numeric, so the
                    ' handler stops there.
                    Me.TextBox8.Text = "0"
                    MsgBox("只能数字")
                End If
            Case "shengchengs"
                If Not IsNumeric(Me.shengchengs.Text) Then
                    Me.shengchengs.Text = "200"
                    MsgBox("只能数字")
                End If
                ' The generate count is clamped to 9999.
                If Val(Me.shengchengs.Text) > 9999 Then
                    Me.shengchengs.Text = "9999"
                    MsgBox("最大支持生成9999个")
                End If
            Case "ComboBox1"
                ' Label15 is shown only for the two day-based filters, age and deletion time.
                If Me.ComboBox1.Text = "域名年龄大于" Or Me.ComboBox1.Text = "删除时间小于" Then
                    Me.Label15.Visible = True
                Else
                    Me.Label15.Visible = False
                End If
        End Select
    End Sub

End Class
