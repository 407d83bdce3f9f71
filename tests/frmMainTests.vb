' The jobs of the main window, through frmMain as the program builds it. They need a DISPLAY.
Public Class frmMainTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets a fresh window, disposed
    ''' afterwards.
    ''' </summary>
    Private ReadOnly form As New frmMain

    Public Sub New()
        form.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
        Application.DoEvents()
    End Sub

    ' Runs the message loop until the condition holds, for at most the given seconds.
    Friend Shared Function Pump(condition As Func(Of Boolean), seconds As Integer) As Boolean
        ' The condition is checked before the clock, so one that already holds returns True even
        ' with zero seconds. The form's timers and the browser's completion run only while
        ' DoEvents pumps here.
        Dim watch = Stopwatch.StartNew()
        Do Until condition()
            If watch.Elapsed.TotalSeconds > seconds Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return True
    End Function

    Private Sub AssertInGame()
        ' After a start, the consonant lists and both start buttons are locked, while input, clock
        ' and score are live and reset to 15 and 0 with no words entered.
        Assert.False(form.lstWordBox1.Enabled Or form.lstWordBox2.Enabled Or form.lstWordBox3.Enabled Or form.btnStart.Enabled Or form.btnRandomStart.Enabled)
        Assert.True(form.txtInputBox.Enabled And form.btnInput.Enabled And form.timTimer.Enabled And form.lblTimer.Enabled And form.lblScore.Enabled)
        Assert.Equal("남은 시간: 15", form.lblTimer.Text)
        Assert.Equal("스코어: 0", form.lblScore.Text)
        Assert.Empty(form.lstInputWord.Items)
    End Sub

    <Fact>
    Public Sub Start_ShowsListsPicturesAndState()
        Assert.Equal(0, form.lstWordBox1.SelectedIndex)
        Assert.Equal(0, form.lstWordBox2.SelectedIndex)
        Assert.Equal(0, form.lstWordBox3.SelectedIndex)
        Assert.NotNull(form.picTimer.Image)
        Assert.NotNull(form.picScore.Image)
        Assert.Equal("상태: 단어 선택 중...", form.lblState.Text)
        Assert.False(form.txtInputBox.Enabled)
    End Sub

    <Fact>
    Public Sub StartButton_StartsGameAndClearsWords()
        ' A leftover word shows that starting empties the list.
        form.lstInputWord.Items.Add("가게")
        form.btnStart.PerformClick()
        AssertInGame()
        Assert.Equal("상태: 단어를 입력해주세요.", form.lblState.Text)
    End Sub

    <Fact>
    Public Sub RandomStart_PicksConsonantsAndStartsGame()
        ' Twenty random starts must give more than one consonant triple. Ending the game between
        ' clicks makes the button usable again.
        Dim picked As New HashSet(Of String)
        For i = 1 To 20
            form.btnRandomStart.PerformClick()
            picked.Add(form.lstWordBox1.SelectedIndex & "," & form.lstWordBox2.SelectedIndex & "," & form.lstWordBox3.SelectedIndex)
            form.SetGameState(frmMain.STATE.GAME_END)
        Next
        Assert.True(picked.Count > 1)
        form.btnRandomStart.PerformClick()
        AssertInGame()
    End Sub

    <Fact>
    Public Sub Clock_CountsDownThenEndsGameWithBox()
        Dim box As Form = Nothing
        ' The end-of-game box runs its own message loop. This timer ticks inside it every 100 ms,
        ' keeps the first open form other than the main one and closes it.
        Dim closer As New Timer With {.Interval = 100}
        AddHandler closer.Tick, Sub()
                                    box = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f IsNot form)
                                    If box Is Nothing Then Return
                                    closer.Stop()
                                    box.Close()
                                End Sub
        closer.Start()
        form.btnStart.PerformClick()
        ' The first tick within 3 seconds must show 14.
        Assert.True(Pump(Function() form.lblTimer.Text = "남은 시간: 14", 3))
        ' Skips ahead; the next tick is expected to show 0.
        form.lblTimer.Text = "남은 시간: 1"
        Assert.True(Pump(Function() form.lblTimer.Text = "남은 시간: 0", 3))
        ' Reaching 0 does not yet stop the clock; a later tick ends the game with the box.
        Assert.True(form.timTimer.Enabled)
        Assert.True(Pump(Function() box IsNot Nothing AndAlso Not form.timTimer.Enabled, 3))
        closer.Dispose()
        box.Dispose()
        Assert.True(form.lstWordBox1.Enabled And form.btnStart.Enabled)
        Assert.False(form.txtInputBox.Enabled)
        Assert.Equal("상태: 단어 선택 중...", form.lblState.Text)
    End Sub

    <Fact>
    Public Sub EnterWord_LooksWordUpInDictionary()
        ' Word list in the server's format: a count line, then the entry in form D.
        Dim wordList = IO.Path.GetTempFileName()
        IO.File.WriteAllLines(wordList, {"1", "가게/1".Normalize(Text.NormalizationForm.FormD)})
        ' Points the form at the local server, which answers with how many entries match the word
        ' appended to SearchText.
        Dim site = DictionarySite.Server.Start("http://127.0.0.1:8417/", wordList)
        Global.HunMinJeongEum.My.MySettings.Default("DictionaryUrl") = "http://127.0.0.1:8417/search/List_dic.jsp?SearchText="
        Try
            form.btnStart.PerformClick()
            Enter("가게")
            Assert.Equal({"가게"}, form.lstInputWord.Items.Cast(Of String)())
            Assert.Equal("스코어: 1", form.lblScore.Text)
            Assert.Equal("남은 시간: 15", form.lblTimer.Text)
            Assert.Equal("상태: 단어를 입력해주세요.", form.lblState.Text)
            ' The consonants fit, but the list has no entry, so the word is refused.
            Enter("가가")
            Assert.Equal("잘못된 단어입니다.", form.lblState.Text)
            Enter("가게")
            Assert.Equal("상태: 중복된 단어입니다.", form.lblState.Text)
            ' ㄴ does not fit the consonant at index 0, so the word fails before any lookup.
            Enter("나비")
            Assert.Equal("상태: 문자 구성을 확인하세요.", form.lblState.Text)
            Assert.Equal("스코어: 1", form.lblScore.Text)
            ' A page without the result cell gives the controls and the clock back, the word kept.
            Global.HunMinJeongEum.My.MySettings.Default("DictionaryUrl") = "http://127.0.0.1:8417/missing?SearchText="
            ' The server answers this path with 404, so the page fetch fails and the browser
            ' completes an empty document with no result cell.
            form.txtInputBox.Text = "가구"
            form.InputWord()
            Assert.True(Pump(Function() form.txtInputBox.Enabled And form.timTimer.Enabled, 10))
            Assert.Equal("상태: 단어를 확인하지 못했습니다.", form.lblState.Text)
            Assert.Equal("가구", form.txtInputBox.Text)
            Assert.Equal("스코어: 1", form.lblScore.Text)
        Finally
            ' Stopping the listener frees port 8417 and ends the server's answer loop.
            site.Stop()
            IO.File.Delete(wordList)
        End Try
    End Sub

    ''' <summary>
    ''' The lookup completes asynchronously, so this pumps until the input box is enabled again,
    ''' then expects it cleared.
    ''' </summary>
    Private Sub Enter(word As String)
        form.txtInputBox.Text = word
        form.InputWord()
        Assert.True(Pump(Function() form.txtInputBox.Enabled, 10))
        Assert.Equal("", form.txtInputBox.Text)
    End Sub

    <Theory>
    <InlineData("가"c, 0, True)>
    <InlineData("하"c, 13, True)>
    <InlineData("까"c, 1, False)>
    Public Sub WordCheck_MatchesListConsonantToInitial(syllable As Char, index As Integer, expected As Boolean)
        ' 가 and 하 match the consonants at 0 and 13, while 까, whose initial is ㄲ, does not match
        ' index 1.
        Assert.Equal(expected, form.WordCheck(syllable, index))
    End Sub

    <Fact>
    Public Sub String_Digits_ReadsDigitsAndThrowsWithoutThem()
        ' Digits after the label text are read as a number; with none, FormatException is thrown.
        Assert.Equal(15, form.String_Digits("남은 시간: 15"))
        Assert.Throws(Of FormatException)(Function() form.String_Digits("스코어: "))
    End Sub
End Class
