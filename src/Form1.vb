' Lets a user list up to ten causes of death with counts, total them, save and load the list as a
' CSV file, and post the result as a reply to a bulletin-board thread by a raw HTTP POST.
' Form1_Load pairs the designer text boxes into ShiAry and CntAry, and every later step reaches
' the screen through those arrays by row index. Count changes from the arrow buttons, digit keys
' or typing run GoK, which refreshes lblcnt once loadflg is set. Button1 joins the name, message
' and MsgMaker text into k_message and calls kakiko, which sends it with cookies kept in
' data\pon.txt between posts. ImotoRead fills SisMsg at load, and a menu item shows a random line
' from it.
Imports System.Data.OleDb
Imports System.IO
Public Class Form1

    'カラム定義用（追加する場合、新Column・値を追加し、味噌汁を作る関数（MsgMaker)に条件を追加）
    Enum clm_cnt
        ''' <summary>
        ''' Column positions readFile uses to pick fields from each CSV row: 0 holds the cause and 1
        ''' the count, matching the Shiin,Cnt header that FileMake writes.
        ''' </summary>
        Shiin = 0 '死因
        Cnt       '個数
    End Enum

    ''' <summary>
    ''' Index i holds the count box of screen row i + 1; ReDim gives eleven slots, and the loops
    ''' here fill and read only 0 to 9.
    ''' </summary>
    Private CntAry() As TextBox  '葬る死人の数のTextBox達
    ''' <summary>
    ''' Cause boxes, paired with CntAry by index, so ShiAry(i) and CntAry(i) describe the same
    ''' screen row.
    ''' </summary>
    Private ShiAry() As TextBox  '葬る死人（方法）のTextBox達

    ''' <summary>
    ''' Off-screen ListBox created in ImotoRead, used as a holder of lines whose SelectedIndex and
    ''' Text give back a chosen line.
    ''' </summary>
    Private SisMsg As ListBox
    ''' <summary>
    ''' Set at the end of Form1_Load; until then GoK does nothing, since TextChanged can fire before
    ''' ShiAry and CntAry are filled and its loop would read empty slots.
    ''' </summary>
    Private loadflg As Boolean = False
    '2ch書込み関連変数
    Dim k_key As String
    Dim k_from As String
    Dim k_mail As String
    ''' <summary>
    ''' Holds the post body; Button1_Click sets it just before kakiko URL-encodes it into the
    ''' MESSAGE field.
    ''' </summary>
    Dim k_message As String
    Dim k_title As String

    ''' <summary>
    ''' Order matters: the arrays are filled first, then ImotoRead runs, then loadflg is set, so GoK
    ''' only starts summing once every box is reachable through the arrays.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '入力フィールドの配列を配置
        ReDim CntAry(10)
        ReDim ShiAry(10)

        'フィールド確保（_ゲーム名_クラス)
        CntAry(0) = Cnt1
        CntAry(1) = Cnt2
        CntAry(2) = Cnt3
        CntAry(3) = Cnt4
        CntAry(4) = Cnt5
        CntAry(5) = Cnt6
        CntAry(6) = Cnt7
        CntAry(7) = Cnt8
        CntAry(8) = Cnt9
        CntAry(9) = Cnt10
        ShiAry(0) = shi1
        ShiAry(1) = shi2
        ShiAry(2) = shi3
        ShiAry(3) = shi4
        ShiAry(4) = shi5
        ShiAry(5) = shi6
        ShiAry(6) = shi7
        ShiAry(7) = shi8
        ShiAry(8) = shi9
        ShiAry(9) = shi10

        '妹設定
        ImotoRead()
        loadflg = True

    End Sub

    '書き込みボタン押下で書き込み準備 のち kakiko()
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim k_zappo As String = "" '雑魚

        ' Example: name 太郎 and message abc give 太郎「abcｗｗ」, a line break, then the list built by
        ' MsgMaker.
        k_message = txtName.Text & "「" & txtMsg.Text + "ｗｗ」" & vbNewLine & MsgMaker()

        kakiko()

    End Sub

    '味噌汁をつくる関数
    Private Function MsgMaker() As String
        ' Builds one line per row that has a cause, as cause, space, count, and adds a total line
        ' unless CheckBox1 is checked. Empty-cause rows are skipped rather than ending the loop,
        ' so a gap does not hide later rows; the count text of each listed row must parse for
        ' CInt. Example: rows A 3 and B 2 give A 3, B 2 and then 合計5ティウンｗｗ.
        Dim SUM As Integer = 0
        Dim TmpString As String = "" '雑魚
        Dim cnt As Integer = 0

        '入力された数だけ文字列を作る
        For i As Integer = 0 To 9
            If Not ShiAry(i).Text = "" Then
                TmpString = TmpString & ShiAry(i).Text & " " & CntAry(i).Text & vbNewLine
                SUM = SUM + CInt(CntAry(i).Text)
            End If
        Next


        If CheckBox1.Checked = False Then
            Return TmpString & "合計" & SUM & "ティウンｗｗ"
        Else
            Return TmpString
        End If

    End Function


    '妹選択時イベント
    Private Sub 妹ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 妹ToolStripMenuItem.Click

        ' Randomize seeds Rnd from the system timer, so repeated picks do not follow the same
        ' sequence on each run.
        Randomize()
        ' With 5 lines and Rnd() = 0.5, the index is Int(0.5 * 5) = 2; Rnd() is below 1, so the
        ' index runs from 0 to Count - 1, each line equally likely.
        SisMsg.SelectedIndex = Int(Rnd() * SisMsg.Items.Count)

        ' Text of the ListBox is the item at the SelectedIndex just set.
        MsgBox(SisMsg.Text)

    End Sub

    '妹設定用
    Private Sub ImotoRead()
        ' Reads Imoto.txt from the application folder into a fresh SisMsg, one item per line;
        ' FreeFile gives an unused file number so this handle does not clash with others open at
        ' the time.
        Dim FreeNum As Integer
        Dim i As Integer


        '妹の文章（選択されたゲームの文章）
        FreeNum = FreeFile()
        FileOpen(FreeNum, My.Application.Info.DirectoryPath & "\Imoto.txt", OpenMode.Input)

        i = 0
        SisMsg = New ListBox
        Do Until EOF(FreeNum)
            SisMsg.Items.Add(LineInput(FreeNum))
            i = i + 1
        Loop

        FileClose(FreeNum)
    End Sub

    '個数書き込み時に葬る死人の数を表示
    Private Sub Cnt1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cnt10.TextChanged, Cnt9.TextChanged, Cnt8.TextChanged, Cnt7.TextChanged, Cnt6.TextChanged, Cnt5.TextChanged, Cnt4.TextChanged, Cnt3.TextChanged, Cnt2.TextChanged, Cnt1.TextChanged
        ' Any count change, whether typed, from the arrow buttons, from digit keys or from
        ' readFile, recomputes the total shown in lblcnt.
        GoK()
    End Sub

    '最終的に書き込み処理_out：Msgの文字列
    Sub kakiko()
        ' Any runtime error below, including a failed connect or a missing pon.txt, jumps to L0,
        ' which closes the socket, restores the cursor and shows its description.
        On Error GoTo L0

        ' Sends k_message as a reply to the thread whose key is in TextBox1, then reads the
        ' response to store new cookie values and set the status bar text. The cookie pair comes
        ' from data\pon.txt, a path relative to the current directory, and is written back there
        ' when the server sets new values.
        Me.Cursor = System.Windows.Forms.Cursors.AppStarting

        Dim enc As System.Text.Encoding
        Dim Cookie_PON As String = ""
        Dim Cookie_HAP As String = ""

        Dim ServerEP As System.Net.IPEndPoint
        Dim IpAddress As System.Net.IPAddress
        Dim recv As Integer
        Dim pos As Integer
        Dim pos1 As Integer
        Dim ret As String
        Dim FreeNum As Integer = FreeFile()

        '前回取得したクッキー読み込み
        Dim FileReader As New System.IO.StreamReader("data\pon.txt", System.Text.Encoding.GetEncoding(932))
        ' Lines are read two at a time, PON then HAP; with more than one pair the last pair read
        ' wins, and an empty file leaves both empty, which selects the header set without cookies.
        While (FileReader.Peek() > -1)
            Cookie_PON = FileReader.ReadLine()
            Cookie_HAP = FileReader.ReadLine()
        End While
        FileReader.Close()

        'shift_Jisエンコーディング  
        enc = System.Text.Encoding.GetEncoding(932)

        '書き込み先サーバ名、ファイル  
        Const server As String = "live24.2ch.net"
        Const file As String = "/test/bbs.cgi"

        '書き込み文字列  
        Dim strMsg As String
        ' TextBox1 goes into the body and the Referer without encoding, unlike the other fields.
        strMsg = "bbs=livevenus" + "&key=" + TextBox1.Text
        strMsg = strMsg + "&time=1" _
                + "&submit=" + System.Web.HttpUtility.UrlEncode("書き込む", enc) _
                + "&FROM=" + System.Web.HttpUtility.UrlEncode("以下、名無しにかわりましてVIPが実況します", enc) _
                + "&mail=" + System.Web.HttpUtility.UrlEncode("sage", enc) _
                + "&MESSAGE=" + System.Web.HttpUtility.UrlEncode(k_message, enc) _
                + "&tepo=don"

        '送信する文字列と長さを求める
        ' Len counts characters; it matches the byte count sent only while strMsg is plain ASCII.
        ' This holds for the URL-encoded fields but depends on what is typed in TextBox1.
        Dim length As Integer = Len(strMsg)

        ' POSTメソッドのヘッダを作成  
        Dim dat As String
        ' With a stored PON the request carries both cookies plus Accept and Accept-Language
        ' headers; without one, the shorter header set is sent.
        If Cookie_PON <> "" Then
            dat = "POST " + file + " HTTP/1.0" + vbCrLf _
                + "Host: " + server + vbCrLf _
                + "Accept: " + "*/*" + vbCrLf _
                + "Referer: http://live24.2ch.net/test/read.cgi/livevenus/" + TextBox1.Text + "/" + vbCrLf _
                + "Accept-Language: ja" + vbCrLf _
                + "User-Agent: Monazilla/1.00" + vbCrLf _
                + "Content-length: " & length & vbCrLf _
                + "Cookie: " + "PON=" + System.Web.HttpUtility.UrlEncode(Cookie_PON, enc) + "; HAP=" + System.Web.HttpUtility.UrlEncode(Cookie_HAP, enc) + vbCrLf _
                + "Connection: Close" + vbCrLf + vbCrLf _
                + strMsg
        Else
            dat = "POST " + file + " HTTP/1.0" + vbCrLf _
                + "Host: " + server + vbCrLf _
                + "Content-length: " & length & vbCrLf _
                + "Referer: http://live24.2ch.net/test/read.cgi/livevenus/" + TextBox1.Text + vbCrLf _
                + "User-Agent: Monazilla/1.00" + vbCrLf _
                + "Connection: Close" + vbCrLf + vbCrLf _
                + strMsg

        End If
        ' The whole request, headers and body, is encoded as Shift_JIS; the body fields were
        ' already percent-encoded with the same code page.
        Dim Buffer As Byte() = enc.GetBytes(dat)

        'ソケットの作成  
        IpAddress = System.Net.Dns.Resolve(server).AddressList(0)
        ' The first address the name resolves to is used, over IPv4 TCP on port 80.
        ServerEP = New System.Net.IPEndPoint(IpAddress, 80)
        Dim Sock As New System.Net.Sockets.Socket(System.Net.Sockets.AddressFamily.InterNetwork,
            System.Net.Sockets.SocketType.Stream, System.Net.Sockets.ProtocolType.Tcp)

        '接続  
        Sock.Connect(ServerEP)
        ' A failed Connect raises an error that goes to L0; this check covers a socket that
        ' returns without being connected.
        If Sock.Connected = False Then
            MessageBox.Show("接続できませんでした。")
            Exit Sub
        End If

        '送信
        Sock.Send(Buffer, Buffer.Length, System.Net.Sockets.SocketFlags.None)

        '受信  
        ' The reply is read in 256-byte pieces until Receive returns 0. That happens when the
        ' server closes the connection, as "Connection: Close" asks.
        Dim Recv_Data(255) As Byte
        Dim Recv_All As New System.IO.MemoryStream
        Do
            recv = Sock.Receive(Recv_Data, Recv_Data.Length, System.Net.Sockets.SocketFlags.None)
            If recv = 0 Then
                Exit Do
            Else
                Recv_All.Write(Recv_Data, 0, recv)
            End If
        Loop
        ' The pieces are decoded together, so a two-byte character split between two reads stays
        ' whole.
        ret = enc.GetString(Recv_All.ToArray())

        '切断  
        Sock.Shutdown(System.Net.Sockets.SocketShutdown.Both)
        Sock.Close()
        ' カーソルを元にもどす
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Console.WriteLine(ret)

        'ポン吐き出される変数格納  
        pos = InStr(ret, "Set-Cookie: PON=")
        ' InStr is 1-based and returns 0 when absent. The prefix Set-Cookie: PON= is 16
        ' characters, so pos + 16 is the first character of the value. Example: with the header at
        ' position 1 and text Set-Cookie: PON=abc; expires=..., pos1 is 20, Mid takes 19
        ' characters from abc, and cutting at the first semicolon leaves abc.
        If pos Then
            pos1 = InStr(pos, ret, "; expires=")
            Cookie_PON = Mid(ret, (pos + 16), (pos1 - pos))
            pos1 = InStr(1, Cookie_PON, ";")
            Cookie_PON = Mid(Cookie_PON, 1, (pos1 - 1))
            FreeNum = FreeFile()
            ' Output mode rewrites pon.txt with the new PON value and the HAP value held so far,
            ' and the HAP step rewrites it the same way, so the file keeps one pair in the order
            ' that the reader expects.
            FileOpen(FreeNum, "data\pon.txt", OpenMode.Output)
            PrintLine(FreeNum, Cookie_PON)
            PrintLine(FreeNum, Cookie_HAP)
            FileClose(FreeNum)
        End If

        'ハップ吐き出される変数格納  
        pos = InStr(ret, "Set-Cookie: HAP=")
        ' Same cut as for PON, but the end search looks for any semicolon after pos. The PON
        ' written here is the one just parsed, or the one read from pon.txt if the response set
        ' none.
        If pos Then
            pos1 = InStr(pos, ret, ";")
            Cookie_HAP = Mid(ret, (pos + 16), (pos1 - pos))
            pos1 = InStr(1, Cookie_HAP, ";")
            Cookie_HAP = Mid(Cookie_HAP, 1, (pos1 - 1))
            FreeNum = FreeFile()
            FileOpen(FreeNum, "data\pon.txt", OpenMode.Output)
            PrintLine(FreeNum, Cookie_PON)
            PrintLine(FreeNum, Cookie_HAP)
            FileClose(FreeNum)
        End If

        'エラーハンドル  
        If InStr(ret, "ＥＲＲＯＲ") Or InStr(ret, "<!-- 2ch_X:error -->") Then
            ' InStr results are joined with bitwise Or, so any nonzero position counts as found.
            ' The checks run in order: error markers first, then the busy-server text, then the
            ' cookie-check marker, and only when none matches is the post reported as done.
            ToolStripStatusLabel1.Text = "書き込みエラーになっちゃったの。。ごめんね。。"
        Else
            If InStr(ret, "お茶でも") Then
                ToolStripStatusLabel1.Text = "負荷が多く書き込めません。。"
            Else
                If InStr(ret, "<!-- 2ch_X:cookie -->") Then
                    ToolStripStatusLabel1.Text = "クッキー食べてたの。ごめんね、もう一回実行してください。。"
                Else
                    ToolStripStatusLabel1.Text = "書き込み成功しちゃったよ。"
                End If
            End If
        End If

        ' Keeps the normal path from falling through into the handler below.
        Exit Sub

        'エラーハンドル  
L0:
        ' Sock is Nothing when the error came before the socket was created, as with a missing
        ' pon.txt.
        If Sock IsNot Nothing Then Sock.Close()
        Me.Cursor = System.Windows.Forms.Cursors.Default
        MessageBox.Show("ローカルでのエラーだお。。" + Err.Description)
    End Sub

    '開くメニュー押下で読込み処理呼び出し
    Private Sub 開くToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 開くToolStripMenuItem.Click

        ' Only the chosen file's folder and name are passed on, since readFile opens the folder as
        ' a text data source and the name as its table. The file is opened and closed once first,
        ' so the fields are cleared only after it could be opened.
        Dim strFileName As String
        Dim strFolderPath As String

        OpenFileDialog1.InitialDirectory = My.Application.Info.DirectoryPath
        OpenFileDialog1.Filter =
        "CSV files (*.csv)|*.csv|All files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 2
        OpenFileDialog1.RestoreDirectory = True

        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            'OKボタンがクリックされたとき
            Dim stream As System.IO.Stream
            stream = OpenFileDialog1.OpenFile()
            If Not stream Is Nothing Then
                stream.Close()
                '読込み実行
                Call clearField()

                strFileName = OpenFileDialog1.FileName
                strFolderPath = System.IO.Path.GetDirectoryName(strFileName)
                strFileName = System.IO.Path.GetFileName(strFileName)
                Call readFile(strFolderPath, strFileName)

            End If
        End If

    End Sub


    '個数の+1加算
    Private Sub Up1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Up1.Click
        ' Each Up and Dw handler parses the count, adds or subtracts one and writes the number
        ' back as text, which raises TextChanged and refreshes the total; the box must hold text
        ' that CInt can parse.
        Cnt1.Text = CInt(Cnt1.Text) + 1
    End Sub
    '個数の-1加算
    Private Sub Dw1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dw1.Click
        Cnt1.Text = CInt(Cnt1.Text) - 1
    End Sub

    '個数の+1加算
    Private Sub Up2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Up2.Click
        Cnt2.Text = CInt(Cnt2.Text) + 1
    End Sub
    '個数の-1加算
    Private Sub Dw2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dw2.Click
        Cnt2.Text = CInt(Cnt2.Text) - 1
    End Sub

    '個数の+1加算
    Private Sub Up3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Up3.Click
        Cnt3.Text = CInt(Cnt3.Text) + 1
    End Sub
    '個数の-1加算
    Private Sub Dw3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dw3.Click
        Cnt3.Text = CInt(Cnt3.Text) - 1
    End Sub

    '個数の+1加算
    Private Sub Up4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Up4.Click
        Cnt4.Text = CInt(Cnt4.Text) + 1
    End Sub
    '個数の-1加算
    Private Sub Dw4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dw4.Click
        Cnt4.Text = CInt(Cnt4.Text) - 1
    End Sub

    '個数の-1加算
    Private Sub Dw5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dw5.Click
        Cnt5.Text = CInt(Cnt5.Text) - 1
    End Sub
    '個数の+1加算
    Private Sub Up5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Up5.Click
        Cnt5.Text = CInt(Cnt5.Text) + 1
    End Sub

    '個数の-1加算
    Private Sub Dw6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dw6.Click
        Cnt6.Text = CInt(Cnt6.Text) - 1
    End Sub
    '個数の+1加算
    Private Sub Up6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Up6.Click
        Cnt6.Text = CInt(Cnt6.Text) + 1
    End Sub

    '個数の-1加算
    Private Sub Dw7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dw7.Click
        Cnt7.Text = CInt(Cnt7.Text) - 1
    End Sub
    '個数の+1加算
    Private Sub Up7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Up7.Click
        Cnt7.Text = CInt(Cnt7.Text) + 1
    End Sub

    '個数の+1加算
    Private Sub Up8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Up8.Click
        Cnt8.Text = CInt(Cnt8.Text) + 1
    End Sub
    '個数の-1加算
    Private Sub Dw8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dw8.Click
        Cnt8.Text = CInt(Cnt8.Text) - 1
    End Sub

    '個数の+1加算
    Private Sub Up9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Up9.Click
        Cnt9.Text = CInt(Cnt9.Text) + 1
    End Sub
    '個数の-1加算
    Private Sub Dw9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dw9.Click
        Cnt9.Text = CInt(Cnt9.Text) - 1
    End Sub

    '個数の+1加算
    Private Sub Up10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Up10.Click
        Cnt10.Text = CInt(Cnt10.Text) + 1
    End Sub
    '個数の-1加算
    Private Sub Dw10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dw10.Click
        Cnt10.Text = CInt(Cnt10.Text) - 1
    End Sub

    '保存メニューで書込み処理呼び出し
    Private Sub 保存ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 保存ToolStripMenuItem.Click

        ' The dialog asks before overwriting, and FileMake then replaces the chosen file.
        Dim SaveFileDialog1 As New System.Windows.Forms.SaveFileDialog()

        ' 初期表示されるファイル名
        SaveFileDialog1.FileName = "XXXの死亡記録.csv"

        ' 初期表示されるフォルダ
        SaveFileDialog1.InitialDirectory = My.Application.Info.DirectoryPath
        ' 保存時の拡張子
        SaveFileDialog1.Filter =
        "CSV files (*.csv)|*.csv|All files (*.*)|*.*"
        SaveFileDialog1.FilterIndex = 2

        '処理を表すタイトル
        SaveFileDialog1.Title = "保存先のファイルを選択してください"

        '前回のフォルダをカレントフォルダにするか
        SaveFileDialog1.RestoreDirectory = True

        '既存のファイル名を指定された場合に警告メッセージを表示する
        SaveFileDialog1.OverwritePrompt = True

        'パスが存在しない場合に警告メッセージを表示するか
        SaveFileDialog1.CheckPathExists = True

        'ダイアログを表示する
        ' OKボタンがクリックされたとき
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            '書込み実行
            Call FileMake(SaveFileDialog1.FileName)
        End If
    End Sub

    'おまけ
    Private Sub ばじょんじょほToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ばじょんじょほToolStripMenuItem.Click
        MsgBox("あるかよ、んなもの。")
    End Sub

    '書込み処理
    Private Sub FileMake(ByVal FilePath As String)


        '既存のファイルを削除
        Dim fileInfo As New System.IO.FileInfo(FilePath)
        ' Writes a Shiin,Cnt header, then one row per filled cause from the top, ending at the
        ' first empty cause box, so readFile can load it back by column position. The existing
        ' file is deleted first, so the append-mode writer starts from an empty file.
        fileInfo.Delete()

        Dim sw As System.IO.StreamWriter

        Dim fs As System.IO.FileStream = Nothing
        Dim enc As System.Text.Encoding =
            System.Text.Encoding.GetEncoding("Shift_JIS")
        sw = New System.IO.StreamWriter(FilePath, True, enc)

        Using fs
            Try

                'column    name
                sw.Write("Shiin" & "," & "Cnt")
                For i As Integer = 0 To 9
                    '改行
                    sw.Write(vbNewLine)

                    '縦に書き込み
                    ' 死因カラム追記
                    If ShiAry(i).Text = "" Then
                        ' The line break above comes before this check, so a list with fewer than
                        ' ten rows ends with a line break.
                        Exit For
                    End If

                    ' The cause goes in quotes, its own quotes doubled, so a comma stays in its column.
                    sw.Write("""" & ShiAry(i).Text.Replace("""", """""") & """" & ",")

                    '個数
                    sw.Write(CntAry(i).Text)

                Next
                sw.Close()
            Finally
                If Not fs Is Nothing Then
                    fs.Close()
                End If
            End Try
        End Using

    End Sub

    'CSVの中身をとってくる
    Public Sub readFile(
            ByVal FolderPath As String,
            ByVal FileName As String)


        'AccessのSQL使用の場合、記述変更要
        '　カウンタを追加
        '　fldのframeにセット

        Dim conAccess As New OleDbConnection()
        Dim cmdAccess As New OleDbCommand()
        Dim ConStr As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" _
                & FolderPath & "\;" _
                & "Extended Properties=""Text;HDR=YES;FMT=Delimited"""

        Try

            Dim DS As New System.Data.DataSet()

            Dim DA As New System.Data.OleDb.OleDbDataAdapter()

            Dim DT As New System.Data.DataTable()

            '接続オブジェクトの接続文字列を設定
            conAccess.ConnectionString = ConStr

            'Commandオブジェクトに接続オブジェクトを関連づけ
            cmdAccess.Connection = conAccess

            '実行するSQLコマンド文字列を設定
            cmdAccess.CommandText = "SELECT * FROM [" & FileName & "]"

            '問合せを解説するDataAdapterにコマンドを関連づけ
            DA.SelectCommand = cmdAccess

            'DataSetを初期化
            DS.Clear()

            'DatasetにSQL文のデータセットをコピーする
            DA.Fill(DT)

            Dim row As DataRow
            Dim ii As Integer = 0

            ' Each CSV row fills the next screen row from the top. A failed load shows its message
            ' and leaves the fields as clearField left them.
            For Each row In DT.Rows
                '項目を分ける
                ' カラム順に取り出す
                ' 適宜変えること
                ShiAry(ii).Text = CStr(row.Item(clm_cnt.Shiin))
                CntAry(ii).Text = CStr(row.Item(clm_cnt.Cnt))
                ii = ii + 1
            Next

            'オブジェクトの破棄
            cmdAccess.Dispose()

        Catch ex As Exception
            Debug.Write(ex.Message)
            MessageBox.Show(ex.Message)
        Finally
            If cmdAccess IsNot Nothing Then cmdAccess.Dispose()
            If conAccess IsNot Nothing Then conAccess.Dispose()
        End Try

    End Sub

    'フィールドクリア
    Private Sub clearField()

        For i As Integer = 0 To 9
            '項目を空にする
            'スコア入力箇所にもってく
            ShiAry(i).Text = ""
            ' The count is set to 0 rather than left empty, so later CInt calls on it succeed.
            CntAry(i).Text = 0

        Next
    End Sub

    '数字関係のキー押下でカウントを+1
    Private Sub Form1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles shi10.KeyPress, shi9.KeyPress, shi8.KeyPress, shi7.KeyPress, shi6.KeyPress, shi5.KeyPress, shi4.KeyPress, shi3.KeyPress, shi2.KeyPress, shi1.KeyPress, Up10.KeyPress, Up9.KeyPress, Up8.KeyPress, Up7.KeyPress, Up6.KeyPress, Up5.KeyPress, Up4.KeyPress, Up3.KeyPress, Up2.KeyPress, Up1.KeyPress, Button1.KeyPress, txtMsg.KeyPress, Dw1.KeyPress, Dw10.KeyPress, Dw9.KeyPress, Dw8.KeyPress, Dw7.KeyPress, Dw6.KeyPress, Dw5.KeyPress, Dw4.KeyPress, Dw3.KeyPress, Dw2.KeyPress, MyBase.KeyPress

        ' Digit keys 1 to 9 add one to rows 1 to 9 and 0 adds one to row 10, whichever listed
        ' control has focus. Example: key 3 becomes index 2, so CntAry(2), the third count, goes
        ' up. Handled = True keeps the digit out of the focused box, so txtMsg and the cause boxes
        ' take no typed digits.
        If e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c Then

            Dim a As String = e.KeyChar

            If Not a = "0" Then
                a = CStr(CInt(a) - 1)
            Else
                a = "9"
            End If

            CntAry(CInt(a)).Text = CStr(CInt(CntAry(CInt(a)).Text) + 1)

            e.Handled = True
        Else


            ' Any other key runs GoK again to refresh the total.
            GoK()

        End If

    End Sub

    ''' <summary>
    ''' Sums the counts from the top row down and stops at the first empty cause, so rows after a
    ''' gap are left out here while MsgMaker still lists them. Example: causes in rows 1, 2 and 4
    ''' with counts 3, 2 and 5 give 5. The running total lives in lblcnt.Text and is parsed again at
    ''' each step.
    ''' </summary>
    Private Sub GoK()
        If loadflg = False Then
        Else
            '葬る死人の数を表示
            lblcnt.Text = 0
            For i As Integer = 0 To 9
                If Not ShiAry(i).Text = "" Then
                    lblcnt.Text = CInt(lblcnt.Text) + CInt(CntAry(i).Text)
                Else
                    Exit For
                End If
            Next i
        End If
    End Sub

End Class
