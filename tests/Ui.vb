Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Threading

'Form1 を画面に出したまま試すための手助け
Module Ui

    'body を STA スレッドで、表示した Form1 (create があればそれが作るもの) に対して実行する
    Sub WithForm(ByVal body As Action(Of Form1), Optional ByVal create As Func(Of Form1) = Nothing)
        ' Exceptions from body are caught on the worker thread and rethrown here wrapped, since an
        ' exception left on another thread would not fail the calling test.
        Dim err As Exception = Nothing
        Dim t As New Thread(
            Sub()
                Try
                    ' The form is disposed after body whatever happens; create lets a test supply
                    ' the form instead of New Form1.
                    Using f As Form1 = If(create Is Nothing, New Form1(), create())
                        f.Show()
                        ' DoEvents lets the messages queued by Show run before body touches the
                        ' form.
                        Application.DoEvents()
                        body(f)
                    End Using
                Catch ex As Exception
                    err = ex
                End Try
            End Sub)
        ' Windows Forms controls and message boxes need a single-threaded apartment, which the
        ' test runner's threads may not have.
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        t.Join()
        If err IsNot Nothing Then Throw New TargetInvocationException(err)
    End Sub

    Function Ctl(Of T As Control)(ByVal f As Form, ByVal name As String) As T
        ' Searches all nested child controls by name and casts the first match to T; a missing
        ' name throws on the (0) index.
        Return DirectCast(f.Controls.Find(name, True)(0), T)
    End Function

    '一行目から順に、死因と個数の組を入れる
    Sub SetRows(ByVal f As Form, ByVal ParamArray causeCount() As String)
        ' Integer division pairs the arguments, so eight strings fill rows 1 to 4, an odd last
        ' string is ignored and later rows are left untouched.
        For i As Integer = 0 To causeCount.Length \ 2 - 1
            Ctl(Of TextBox)(f, "shi" & i + 1).Text = causeCount(2 * i)
            Ctl(Of TextBox)(f, "Cnt" & i + 1).Text = causeCount(2 * i + 1)
        Next
    End Sub

    '十行の死因と個数を順に返す
    Function GetRows(ByVal f As Form) As String()
        ' Returns twenty strings in the order shi1, Cnt1, shi2, Cnt2 and so on up to row 10.
        Return Enumerable.Range(1, 10).SelectMany(Function(i) {Ctl(Of TextBox)(f, "shi" & i).Text, Ctl(Of TextBox)(f, "Cnt" & i).Text}).ToArray()
    End Function

    Function Menu(ByVal f As Form, ByVal text As String) As ToolStripMenuItem
        ' Looks at top-level items and their direct drop-down items only; deeper submenus are not
        ' searched, and Nothing comes back when no text matches.
        For Each top As ToolStripMenuItem In f.MainMenuStrip.Items
            If top.Text = text Then Return top
            For Each sub1 As ToolStripMenuItem In top.DropDownItems
                If sub1.Text = text Then Return sub1
            Next
        Next
        Return Nothing
    End Function

    'キーボードから一文字打ったときと同じ WM_CHAR をコントロールに渡す
    Sub TypeKey(ByVal target As Control, ByVal c As Char)
        ' Reading target.Handle creates the handle if needed; WndProc is protected, so it is
        ' reached by reflection to let the control handle the message, its KeyPress handlers
        ' included, as it would handle typed input.
        Dim m = Message.Create(target.Handle, &H102, New IntPtr(AscW(c)), IntPtr.Zero)
        GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {m})
    End Sub

    'action が開いたメッセージボックスを閉じ、その本文を順に返す
    Function Boxes(ByVal action As Action) As List(Of String)
        Dim texts As New List(Of String)
        ' A Windows Forms timer ticks on this thread and keeps ticking inside the modal loop a
        ' message box runs, so a tick can find and close the box that is blocking action.
        Dim tm As New System.Windows.Forms.Timer With {.Interval = 10}
        AddHandler tm.Tick,
            Sub()
                For Each box As Form In Application.OpenForms.Cast(Of Form).ToList()
                    ' A message box is told apart from other open forms by a private msgbox_text
                    ' field on its type; visible ones have their text recorded and are closed,
                    ' which returns control to the code that opened them.
                    Dim textField = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                    If textField IsNot Nothing AndAlso box.Visible Then
                        texts.Add(CStr(textField.GetValue(box)))
                        box.Close()
                    End If
                Next
            End Sub
        tm.Start()
        action()
        ' Disposing stops the timer so it closes no boxes after action has returned.
        tm.Dispose()
        Return texts
    End Function

    '書き込みボタンを押し、kakiko の接続先 (127.0.0.1:80) で受けた要求を返して reply を答える。
    'メッセージボックスが出たら閉じて失敗とする
    Function Post(ByVal f As Form, ByVal reply As String) As String
        Dim request As String = ""
        ' The listener starts before the click so the form's connection to loopback port 80 is
        ' accepted; the port must be free.
        Dim listener As New TcpListener(IPAddress.Loopback, 80)
        listener.Start()
        Dim server As New Thread(
            Sub()
                Try
                    Using client = listener.AcceptTcpClient()
                        ' Latin-1 (code page 28591) maps each byte to one char, so the
                        ' Content-length byte count equals the chars ReadBlock reads, and the
                        ' URL-encoded body stays byte for byte.
                        Dim reader As New StreamReader(client.GetStream(), Text.Encoding.GetEncoding(28591))
                        Dim line = reader.ReadLine()
                        Do While line <> ""
                            request &= line & vbCrLf
                            line = reader.ReadLine()
                        Loop
                        ' The header must appear exactly as Content-length: with this case; the
                        ' body goes after a blank line, the layout Fields splits on.
                        Dim body(CInt(Text.RegularExpressions.Regex.Match(request, "Content-length: (\d+)").Groups(1).Value) - 1) As Char
                        reader.ReadBlock(body, 0, body.Length)
                        request &= vbCrLf & New String(body)
                        ' The reply is sent as Shift_JIS.
                        Dim bytes = Text.Encoding.GetEncoding(932).GetBytes(reply)
                        client.GetStream().Write(bytes, 0, bytes.Length)
                    End Using
                Catch ex As SocketException 'ボタンが接続しないまま listener.Stop() された
                End Try
            End Sub)
        server.Start()
        Dim shown = Boxes(Sub() Ctl(Of Button)(f, "Button1").PerformClick())
        ' Stopping the listener after the click ends a still-waiting accept with a
        ' SocketException, so the server thread finishes even when no request came.
        listener.Stop()
        ' Any message box during the click counts as a failure.
        Xunit.Assert.Empty(shown)
        ' Joining before returning makes sure request holds the whole request the server thread
        ' built.
        server.Join()
        Return request
    End Function

End Module
