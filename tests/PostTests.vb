Imports System.IO
Imports System.Web
Imports Xunit

Public Class PostTests
    Implements IDisposable

    Private ReadOnly Sjis As Text.Encoding = Text.Encoding.GetEncoding(932)
    Private ReadOnly OldFolder As String = Environment.CurrentDirectory
    ''' <summary>
    ''' Each test gets its own randomly named folder under the temp path.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    ''' <summary>
    ''' Creates an empty data\pon.txt and makes the folder the current directory, so the relative
    ''' path the form stores cookies under resolves here; Dispose puts back the old current
    ''' directory and deletes the folder with its contents.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(Path.Combine(Folder, "data"))
        File.WriteAllText(Path.Combine(Folder, "data", "pon.txt"), "")
        Environment.CurrentDirectory = Folder
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.CurrentDirectory = OldFolder
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>
    ''' The first item of StatusStrip1 is where the form reports how the reply was read.
    ''' </summary>
    Private Shared Function Status(ByVal f As Form) As String
        Return Ctl(Of StatusStrip)(f, "StatusStrip1").Items(0).Text
    End Function

    Private Function Fields(ByVal request As String) As Specialized.NameValueCollection
        ' The form fields start after the blank line that ends the headers; adding 4 skips the
        ' CRLF CRLF, and the body is URL-decoded as Shift_JIS.
        Return HttpUtility.ParseQueryString(request.Substring(request.IndexOf(vbCrLf & vbCrLf) + 4), Sjis)
    End Function

    <Fact>
    Sub WriteSendsTallyStoresCookiesAndSendsThemBack()
        WithForm(
            Sub(f)
                ' TextBox1 supplies the value sent as key, and txtName with txtMsg make the first
                ' message line 葬儀屋「今日もｗｗ」.
                Ctl(Of TextBox)(f, "TextBox1").Text = "1234567890"
                Ctl(Of TextBox)(f, "txtName").Text = "葬儀屋"
                Ctl(Of TextBox)(f, "txtMsg").Text = "今日も"
                SetRows(f, "落下", "2", "溶岩", "3")

                ' The first reply sets a PON holding a percent sign and a space, plus the cookie
                ' marker; the form must send no Cookie header yet, store both values verbatim as
                ' two lines of pon.txt and ask for another run.
                Dim first = Post(f, "HTTP/1.0 200 OK" & vbCrLf _
                    & "Set-Cookie: PON=p%20o n; expires=Tue, 22-Dec-2026 00:00:00 GMT; path=/" & vbCrLf _
                    & "Set-Cookie: HAP=hap1; expires=Tue, 22-Dec-2026 00:00:00 GMT; path=/" & vbCrLf _
                    & "Connection: close" & vbCrLf & vbCrLf & "<html><!-- 2ch_X:cookie --></html>")
                Assert.StartsWith("POST /test/bbs.cgi HTTP/1.0" & vbCrLf & "Host: live24.2ch.net" & vbCrLf, first)
                Dim sent = Fields(first)
                Assert.Equal("livevenus", sent("bbs"))
                Assert.Equal("1234567890", sent("key"))
                ' With CheckBox1 unchecked the message ends with a total line, 2 + 3 = 5.
                Assert.Equal("葬儀屋「今日もｗｗ」" & vbCrLf & "落下 2" & vbCrLf & "溶岩 3" & vbCrLf & "合計5ティウンｗｗ", sent("MESSAGE"))
                Assert.DoesNotContain("Cookie:", first)
                Assert.Equal({"p%20o n", "hap1"}, File.ReadAllLines(Path.Combine(Folder, "data", "pon.txt")))
                Assert.Equal("クッキー食べてたの。ごめんね、もう一回実行してください。。", Status(f))

                ' Checking CheckBox1 drops the total line from the next message.
                Ctl(Of CheckBox)(f, "CheckBox1").Checked = True
                Dim second = Post(f, "HTTP/1.0 200 OK" & vbCrLf & "Connection: close" & vbCrLf & vbCrLf & "<html>書きこみました。</html>")
                ' The stored PON goes back URL-encoded, % as %25 and the space as +, so p%20o n is
                ' sent as p%2520o+n.
                Assert.Contains("Cookie: PON=p%2520o+n; HAP=hap1" & vbCrLf, second)
                Assert.Equal("葬儀屋「今日もｗｗ」" & vbCrLf & "落下 2" & vbCrLf & "溶岩 3" & vbCrLf, Fields(second)("MESSAGE"))
                Assert.Equal("書き込み成功しちゃったよ。", Status(f))

                '片方のクッキーだけが来ても、pon.txt は PON と HAP の一組のまま
                Post(f, "HTTP/1.0 200 OK" & vbCrLf & "Set-Cookie: HAP=hap2; path=/" & vbCrLf & vbCrLf & "<html>書きこみました。</html>")
                ' A reply that sets only HAP keeps the stored PON and replaces HAP with hap2.
                Assert.Equal({"p%20o n", "hap2"}, File.ReadAllLines(Path.Combine(Folder, "data", "pon.txt")))
                Post(f, "HTTP/1.0 200 OK" & vbCrLf & "Set-Cookie: PON=pon2; expires=Tue, 22-Dec-2026 00:00:00 GMT; path=/" & vbCrLf & vbCrLf & "<html>書きこみました。</html>")
                ' A reply that sets only PON replaces it with pon2 and keeps hap2.
                Assert.Equal({"pon2", "hap2"}, File.ReadAllLines(Path.Combine(Folder, "data", "pon.txt")))
            End Sub)
    End Sub

    <Fact>
    Sub WriteReplySetsStatus()
        WithForm(
            Sub(f)
                Ctl(Of TextBox)(f, "TextBox1").Text = "1234567890"
                ' Both the ＥＲＲＯＲ： text and the 2ch_X:error marker map to the error status,
                ' お茶でも飲みましょう。 to the load status and 書きこみました。 to success; each reply goes to the
                ' same form in turn, so every status overwrites the last.
                For Each pair In {({"<html>ＥＲＲＯＲ：本文がありません</html>", "書き込みエラーになっちゃったの。。ごめんね。。"}),
                                  ({"<html><!-- 2ch_X:error --></html>", "書き込みエラーになっちゃったの。。ごめんね。。"}),
                                  ({"<html>お茶でも飲みましょう。</html>", "負荷が多く書き込めません。。"}),
                                  ({"<html>書きこみました。</html>", "書き込み成功しちゃったよ。"})}
                    Post(f, "HTTP/1.0 200 OK" & vbCrLf & "Connection: close" & vbCrLf & vbCrLf & pair(0))
                    Assert.Equal(pair(1), Status(f))
                Next
            End Sub)
    End Sub

End Class
