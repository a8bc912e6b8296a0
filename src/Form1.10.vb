' Form event handlers that open web pages through the system URL handler, show a lookup result,
' fill a downline member list from a delimited string, toggle a group box on mouse movement, copy
' a link to the clipboard, and warn about checking two query options together. The member list is
' filled on demand: hovering Label47 parses xiaxianqk only while ListView3 is empty, so repeated
' hovers add no duplicate rows.
Imports System.Net.Sockets
Imports System.Data.OleDb

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub zuogw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zuogw.Click, Label63.Click
        If sender.name = "zuogw" Then
            Dim lianjie As Uri = Nothing
            ' Only a value of cgljie that parses as an absolute http or https URL reaches Shell;
            ' anything else opens nothing.
            If Uri.TryCreate(cgljie, UriKind.Absolute, lianjie) AndAlso (lianjie.Scheme = Uri.UriSchemeHttp OrElse lianjie.Scheme = Uri.UriSchemeHttps) Then
                ' rundll32 with url.dll FileProtocolHandler passes the URL to the shell's
                ' registered handler for its scheme.
                Shell("rundll32 url.dll FileProtocolHandler " & lianjie.AbsoluteUri)
            End If
        End If
        If sender.name = "Label63" Then Shell("rundll32 url.dll FileProtocolHandler http://www.tool-site.example/ymqz")
    End Sub

    Private Sub Label39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label39.Click
        MsgBox(zhuanIP("whois.neulevel.biz"))
    End Sub


    ''' <summary>
    ''' Records in xiaxianqk are separated by "**" and fields by "|||", so
    ''' "a|||b|||True**c|||d|||False" yields rows 1 and 2; a string without "**" adds no rows, and
    ''' records lacking "|||" are skipped.
    ''' </summary>
    Private Sub xiaxiankq()
        If InStr(xiaxianqk, "**") Then
            Dim parts() As String

            parts = Split(xiaxianqk, "**")
            Dim i As Integer

            For i = 0 To UBound(parts)
                If InStr(parts(i), "|||") Then
                    Dim fields() As String = Split(parts(i), "|||")
                    Dim item As New ListViewItem
                    Dim leixn As String = "临时会员"
                    ' Field 2 containing neither False nor True keeps the temporary-member label.
                    If InStr(fields(2), "False") Then
                        leixn = "临时会员"
                    ElseIf InStr(fields(2), "True") Then
                        leixn = "开通会员"
                    End If

                    With item
                        ' Row number is the count before adding plus one.
                        .Text = ListView3.Items.Count + 1
                        .SubItems.Add(fields(0))
                        .SubItems.Add(fields(1))
                        .SubItems.Add(leixn)
                    End With
                    ListView3.Items.Add(item)
                    ' Rewritten after every add so the header shows the running total.
                    ListView3.Columns(1).Text = "下线会员  【" & ListView3.Items.Count & "人】"
                End If
            Next

        End If
    End Sub
    Private Sub Label47_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label47.MouseMove, Panel6.MouseMove
        Dim nm As String = sender.name
        Select Case nm
            Case "Label47"
                If ListView3.Items.Count < 1 Then
                    Label59.Text = hyid
                    xiaxiankq()
                End If
                GroupBox4.Visible = True
            Case "Panel6"
                GroupBox4.Visible = False
        End Select
    End Sub


    Private Sub Label59_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label59.Click

        ' Strips the prompt prefix and copy suffix so only the link text is copied.
        Clipboard.SetText(Replace(Replace(Label59.Text, "您的推广链接:", ""), "  复制链接", ""))
        MsgBox("复制成功，您可以粘贴到任意处！")

    End Sub


    Private Sub ks3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ks3.Click, ks5.Click

        ' Warns only when the clicked box ends checked while the other is already checked;
        ' unchecking never warns.
        If sender.name = "ks3" Then
            If ks5.Checked = True Then
                If ks3.Checked = True Then
                    MsgBox("会影响备案查询速度！最好不要同时查询")
                End If
            End If
        ElseIf sender.name = "ks5" Then
            If ks3.Checked = True Then
                If ks5.Checked = True Then
                    MsgBox("会影响权重查询速度！最好不要同时查询")
                End If
            End If
        End If
    End Sub

End Class
