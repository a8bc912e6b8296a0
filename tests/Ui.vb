Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test host: starts the program the way My application does, on one UI thread, so the default
''' Form1 there is the window Module1 uses; runs test steps on that thread; answers the program's
''' message boxes and input boxes, keeping their texts.
''' </summary>
Public Module Ui
    Public Window As Form1
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>Answers for the next dialogs: a DialogResult, or a String for an input box.</summary>
    Public ReadOnly Answers As New Queue(Of Object)
    Public WorkDir As String

    Private Const Flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    Public Sub Start()
        If Window IsNot Nothing Then Return
        WorkDir = IO.Path.Combine(IO.Path.GetTempPath(), "ym-tests-" & Process.GetCurrentProcess().Id)
        IO.Directory.CreateDirectory(WorkDir)
        Environment.CurrentDirectory = WorkDir
        Dim uiThread As New Thread(Sub()
                                       Dim watcher As New Windows.Forms.Timer With {.Interval = 50}
                                       AddHandler watcher.Tick, AddressOf Answer
                                       watcher.Start()
                                       My.Application.Run(New String() {})
                                   End Sub)
        uiThread.SetApartmentState(ApartmentState.STA)
        uiThread.IsBackground = True
        uiThread.Start()
        Dim limit As Date = Now.AddSeconds(60)
        Do While Window Is Nothing And Now < limit
            Thread.Sleep(100)
            Window = Application.OpenForms.OfType(Of Form1).FirstOrDefault(Function(f) f.Visible)
        Loop
        ' The pointer rests off the window, so no real mouse moves reach its hover handlers.
        Run(Sub() Cursor.Position = New Point(0, 0))
        ' The start-up sign-in runs on its own thread and ends by enabling the query button.
        WaitFor(Function() Window.kaishian.Enabled)
    End Sub

    ''' <summary>Runs the start-up again (Timer6) and waits for it to enable the query button.</summary>
    Public Sub StartAgain()
        Run(Sub()
                Window.kaishian.Enabled = False
                Window.Timer6.Enabled = True
            End Sub)
        WaitFor(Function() Window.kaishian.Enabled)
    End Sub

    ''' <summary>Empties the result lists and what earlier steps left, as a new query would.</summary>
    Public Sub Fresh()
        Start()
        Run(Sub()
                Window.ListView1.Items.Clear()
                Window.ListView2.Items.Clear()
                Window.kaishian.Text = "开 始 查 询"
                Window.tb1.SelectedIndex = 0
                ' The collector's page reads data.txt again when it is next chosen; the new-rule
                ' button leaves the must-contain filter as it was.
                Window.TabControl1.SelectedIndex = 0
                Window.caiji7.Text = ""
            End Sub)
        Answers.Clear()
        SyncLock Messages
            Messages.Clear()
        End SyncLock
    End Sub

    ''' <summary>Types names into the input box and adds them with the add button.</summary>
    Public Sub AddDomains(ByVal ParamArray names() As String)
        Run(Sub()
                Window.TxtFile1.Text = String.Join(vbCrLf, names)
                Click(Window.Button6)
            End Sub)
    End Sub

    Public Function Column(ByVal index As Integer) As String()
        Return [Get](Function() Window.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(index).Text).ToArray())
    End Function

    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            If f.GetType().Name = "MessageBoxForm" And f.Visible Then
                SyncLock Messages
                    Messages.Add(CStr(f.GetType().GetField("msgbox_text", Flags).GetValue(f)))
                End SyncLock
                Dim buttons = CType(f.GetType().GetField("msgbox_buttons", Flags).GetValue(f), MessageBoxButtons)
                Dim wanted As Object = If(Answers.Count > 0, Answers.Dequeue(), Nothing)
                If TypeOf wanted Is DialogResult Then
                    f.DialogResult = wanted
                Else
                    f.DialogResult = If(buttons = MessageBoxButtons.YesNo Or buttons = MessageBoxButtons.YesNoCancel, DialogResult.Yes, DialogResult.OK)
                End If
            ElseIf f.Modal And f.Visible And f.Controls.OfType(Of TextBox)().Any() And Not TypeOf f Is Form1 Then
                Dim wanted As Object = If(Answers.Count > 0, Answers.Dequeue(), "")
                f.Controls.OfType(Of TextBox)().First().Text = CStr(wanted)
                f.DialogResult = DialogResult.OK
            End If
        Next
    End Sub

    ''' <summary>Runs a step on the UI thread; an exception it throws is returned, not thrown.</summary>
    Public Function Run(ByVal stap As Action) As Exception
        Start()
        Dim fout As Exception = Nothing
        Window.Invoke(Sub()
                          Try
                              stap()
                          Catch ex As Exception
                              fout = ex
                          End Try
                      End Sub)
        Return fout
    End Function

    Public Function [Get](Of T)(ByVal lees As Func(Of T)) As T
        Dim zhi As T
        Run(Sub() zhi = lees())
        Return zhi
    End Function

    ''' <summary>Clicks a control or menu item the way a user's click reaches its handlers.</summary>
    Public Sub Click(ByVal target As Object)
        If TypeOf target Is ToolStripItem Then
            CType(target, ToolStripItem).PerformClick()
        Else
            GetType(Control).GetMethod("OnClick", Flags).Invoke(target, {EventArgs.Empty})
        End If
    End Sub

    Public Sub WaitFor(ByVal klaar As Func(Of Boolean), Optional ByVal seconds As Integer = 60)
        Dim limit As Date = Now.AddSeconds(seconds)
        Do Until [Get](klaar)
            If Now > limit Then Throw New TimeoutException("waited " & seconds & " s")
            Thread.Sleep(200)
        Loop
    End Sub

    Public Function DataTxt() As String
        Return IO.File.ReadAllText(IO.Path.Combine(WorkDir, "data.txt"))
    End Function

    Public Function LastMessage() As String
        SyncLock Messages
            Return If(Messages.Count > 0, Messages(Messages.Count - 1), "")
        End SyncLock
    End Function
End Module
