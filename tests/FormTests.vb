Imports System.IO
Imports System.Reflection
Imports Xunit

Public Class FormTests

    ''' <summary>
    ''' Reads a private instance field of the form by reflection, so tests can inspect arrays and
    ''' controls that Form1 does not expose; a wrong name makes GetField return Nothing and the call
    ''' fail.
    ''' </summary>
    Private Shared Function Field(ByVal f As Form1, ByVal name As String) As Object
        Return GetType(Form1).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
    End Function

    ''' <summary>
    ''' Calls a private instance method by reflection with the given arguments, so tests can reach
    ''' FileMake and clearField directly.
    ''' </summary>
    Private Shared Sub Invoke(ByVal f As Form1, ByVal name As String, ByVal ParamArray args() As Object)
        GetType(Form1).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, args)
    End Sub

    '起動時と同じく My.MyApplication.OnCreateMainForm が決める主フォーム
    Private Shared Function StartupForm() As Form1
        ' Builds the form the way application startup does: My.MyApplication is created through
        ' its non-public constructor, OnCreateMainForm sets MainForm, and that form is returned,
        ' so the test sees the real startup form rather than a New Form1.
        Dim appType = GetType(Form1).Assembly.GetType("WindowsApplication1.My.MyApplication")
        Dim app = Activator.CreateInstance(appType, True)
        appType.GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, Nothing)
        Return DirectCast(appType.GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(app), Form1)
    End Function

    <Fact>
    Sub StartOpensWindowWithLoadDone()
        WithForm(
            Sub(f)
                Assert.True(f.Visible)
                ' The row arrays must hold the boxes in row order: index 9 of ShiAry is shi10 and
                ' index 0 of CntAry is Cnt1.
                Dim shiAry = DirectCast(Field(f, "ShiAry"), TextBox())
                Assert.Same(Ctl(Of TextBox)(f, "shi10"), shiAry(9))
                Assert.Same(Ctl(Of TextBox)(f, "Cnt1"), DirectCast(Field(f, "CntAry"), TextBox())(0))
                ' The list box is expected to hold every line of Imoto.txt next to the executable,
                ' in file order.
                Dim lines = File.ReadAllLines(Path.Combine(My.Application.Info.DirectoryPath, "Imoto.txt"))
                Assert.Equal(lines, DirectCast(Field(f, "SisMsg"), ListBox).Items.Cast(Of String)())
            End Sub, AddressOf StartupForm)
    End Sub

    <Fact>
    Sub UpDwButtonsCountTheirRowAndTotalStopsAtFirstEmptyCause()
        WithForm(
            Sub(f)
                ' Row 3 has an empty cause, so rows 1, 2 and 4 are counted but only rows 1 and 2
                ' feed the total: Cnt1 goes to 1, 2, then back to 1 after Dw1, Cnt2 and Cnt4 are
                ' 1, and lblcnt is 1 + 1 = 2 rather than 3.
                SetRows(f, "落下", "0", "溶岩", "0", "", "0", "毒", "0")
                Ctl(Of Button)(f, "Up1").PerformClick()
                Ctl(Of Button)(f, "Up1").PerformClick()
                Ctl(Of Button)(f, "Up2").PerformClick()
                Ctl(Of Button)(f, "Dw1").PerformClick()
                Ctl(Of Button)(f, "Up4").PerformClick()
                Assert.Equal("1", Ctl(Of TextBox)(f, "Cnt1").Text)
                Assert.Equal("1", Ctl(Of TextBox)(f, "Cnt2").Text)
                Assert.Equal("1", Ctl(Of TextBox)(f, "Cnt4").Text)
                Assert.Equal("2", Ctl(Of Label)(f, "lblcnt").Text)
            End Sub)
    End Sub

    <Fact>
    Sub DigitKeyInCauseBoxCountsItsRowWithoutTyping()
        WithForm(
            Sub(f)
                Dim box = Ctl(Of TextBox)(f, "shi1")
                ' Each digit counts a row instead of being typed, 3 for row 3 and 0 for row 10,
                ' while a letter goes into the box as normal text, leaving "a".
                For Each c In "30a"
                    TypeKey(box, c)
                Next
                Assert.Equal("1", Ctl(Of TextBox)(f, "Cnt3").Text)
                Assert.Equal("1", Ctl(Of TextBox)(f, "Cnt10").Text)
                Assert.Equal("0", Ctl(Of TextBox)(f, "Cnt1").Text)
                Assert.Equal("a", box.Text)
            End Sub)
    End Sub

    <Fact>
    Sub SaveWritesShiftJisRowsUpToFirstEmptyCause()
        WithForm(
            Sub(f)
                ' Saving stops at the empty cause of row 3, so row 4 is left out; the expected
                ' file is the header Shiin,Cnt and then each quoted cause with its count,
                ' CRLF-ended, in Shift_JIS (code page 932).
                SetRows(f, "落下", "2", "溶岩", "3", "", "0", "毒", "4")
                Dim csv = Path.GetTempFileName()
                Invoke(f, "FileMake", csv)
                Assert.Equal("Shiin,Cnt" & vbCrLf & """落下"",2" & vbCrLf & """溶岩"",3" & vbCrLf,
                             File.ReadAllText(csv, Text.Encoding.GetEncoding(932)))
                File.Delete(csv)
            End Sub)
    End Sub

    <Fact>
    Sub OpenReadsBackWhatSaveWrote()
        WithForm(
            Sub(f)
                SetRows(f, "落下", "5", "溶岩", "12", "毒", "0")
                Dim saved = GetRows(f)
                ' readFile takes the folder and the file name separately, and the fields are
                ' cleared between saving and opening, so the rows can only come back from the
                ' file.
                Dim csv = Path.Combine(Path.GetTempPath(), "tally.csv")
                Invoke(f, "FileMake", csv)
                Invoke(f, "clearField")
                f.readFile(Path.GetDirectoryName(csv), Path.GetFileName(csv))
                File.Delete(csv)
                Assert.Equal(saved, GetRows(f))
                ' The total after opening is 5 + 12 + 0 = 17.
                Assert.Equal("17", Ctl(Of Label)(f, "lblcnt").Text)
            End Sub)
    End Sub

    <Fact>
    Sub OpenMissingFileSaysSoAndLeavesFieldsCleared()
        WithForm(
            Sub(f)
                SetRows(f, "落下", "4")
                Invoke(f, "clearField")
                ' Opening a missing file is expected to show exactly one message box and leave all
                ' ten rows as clearField left them.
                Assert.Single(Boxes(Sub() f.readFile(Path.GetTempPath(), "no-such-tally.csv")))
                ' Repeat with SelectMany flattens ten pairs of an empty cause and 0 into the same
                ' twenty-string order that GetRows returns.
                Assert.Equal(Enumerable.Repeat({"", "0"}, 10).SelectMany(Function(r) r), GetRows(f))
            End Sub)
    End Sub

    <Fact>
    Sub VersionMenuShowsItsText()
        WithForm(
            Sub(f)
                ' The version menu item shows a single message box with exactly this text.
                Assert.Equal({"あるかよ、んなもの。"}, Boxes(Sub() Menu(f, "ばじょんじょほ").PerformClick()))
            End Sub)
    End Sub

    <Fact>
    Sub SisterMenuAlwaysShowsALineOfImoto()
        WithForm(
            Sub(f)
                Dim lines = File.ReadAllLines(Path.Combine(My.Application.Info.DirectoryPath, "Imoto.txt"))
                Dim shown = Boxes(
                    Sub()
                        ' Each of the hundred clicks must open exactly one box, and every text
                        ' shown must be a line of Imoto.txt.
                        For i As Integer = 1 To 100
                            Menu(f, "妹").PerformClick()
                        Next
                    End Sub)
                Assert.Equal(100, shown.Count)
                Assert.All(shown, Sub(m) Assert.Contains(m, lines))
            End Sub)
    End Sub

End Class
