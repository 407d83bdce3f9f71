''' <summary>
''' Runs a Korean word game in which the player enters two- or three-syllable words whose initial
''' consonants match the letters chosen in three list boxes, and each word is checked against an
''' online dictionary page. SetGameState switches between choosing letters and playing by enabling
''' one control group and disabling the other. InputWord checks for duplicates and the consonant
''' pattern, then navigates the hidden WebBrowser and disables play. Result reads the loaded page
''' and adds the word, or rejects it. The timer counts down through its label text until the game
''' ends.
''' </summary>
Public Class frmMain
    Enum STATE
        GAME_START
        GAME_END
    End Enum

    ''' <summary>
    ''' The sizes here do not matter, because Load replaces both arrays. Elements are typed Object,
    ''' so setting Enabled on them is late-bound.
    ''' </summary>
    Dim outgame(4), ingame(5) As Object
    Dim browser As New WebBrowser

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lstWordBox1.SelectedIndex = 0
        lstWordBox2.SelectedIndex = 0
        lstWordBox3.SelectedIndex = 0

        outgame = {lstWordBox1, lstWordBox2, lstWordBox3, btnStart, btnRandomStart}
        ' timTimer is in this group, so every toggle of the in-game controls also starts or stops
        ' the countdown, which pauses it during a dictionary lookup.
        ingame = {lblTimer, lblScore, lstInputWord, txtInputBox, btnInput, timTimer}

        ' Result is wired here once, so only one handler runs for each page the browser finishes
        ' loading.
        AddHandler browser.DocumentCompleted, AddressOf Result
    End Sub

    Private Sub btnStart_Click(sender As Object, e As EventArgs) Handles btnStart.Click
        SetGameState(STATE.GAME_START)
    End Sub

    Private Sub btnRandomStart_Click(sender As Object, e As EventArgs) Handles btnRandomStart.Click
        Randomize()

        lstWordBox1.SelectedIndex = Fix(Rnd() * 14)
        lstWordBox2.SelectedIndex = Fix(Rnd() * 14)
        ' The third box is given one more possible index than the other two, which matches the
        ' minus-one shift InputWord applies to it.
        lstWordBox3.SelectedIndex = Fix(Rnd() * 15)

        SetGameState(STATE.GAME_START)
    End Sub

    Public Sub SetGameState(ByVal gameState As STATE)
        If gameState = STATE.GAME_START Then
            For Each obj As Object In outgame
                obj.Enabled = False
            Next

            For Each obj As Object In ingame
                obj.Enabled = True
            Next

            txtInputBox.Focus()

            lblState.Text = "상태: 단어를 입력해주세요."
            lblTimer.Text = "남은 시간: 15"
            lblScore.Text = "스코어: 0"
            lstInputWord.Items.Clear()
        Else
            For Each obj As Object In outgame
                obj.Enabled = True
            Next

            For Each obj As Object In ingame
                obj.Enabled = False
            Next

            lblState.Text = "상태: 단어 선택 중..."
        End If
    End Sub

    Private Sub txtInputBox_KeyUp(sender As Object, e As KeyEventArgs) Handles txtInputBox.KeyUp
        If e.KeyValue = Keys.Enter Then
            Call InputWord()
        End If
    End Sub

    Private Sub btnInput_MouseUp(sender As Object, e As MouseEventArgs) Handles btnInput.MouseUp
        Call InputWord()
    End Sub

    Sub InputWord() '입력된 단어 체크 작업
        ' A word already accepted in this round is refused before any consonant check or lookup.
        For Each item In lstInputWord.Items
            If item = txtInputBox.Text Then
                lblState.Text = "상태: 중복된 단어입니다."
                txtInputBox.Text = ""
                Exit Sub
            End If
        Next

        If txtInputBox.Text.Length > 1 Then
            ' Plain And evaluates both syllable checks before Length decides the rest.
            ' Two-syllable words skip the third box, longer words are rejected, and the third
            ' box's index is shifted down by one before mapping. Example: "가나" passes with the
            ' first box at 0 and the second at 1.
            If (WordCheck(txtInputBox.Text(0), lstWordBox1.SelectedIndex) And
            WordCheck(txtInputBox.Text(1), lstWordBox2.SelectedIndex)) And
            ((txtInputBox.Text.Length = 2) OrElse
            (txtInputBox.Text.Length = 3 AndAlso WordCheck(txtInputBox.Text(2), (lstWordBox3.SelectedIndex - 1)))) Then
                ' The controls stay disabled until Result runs, so txtInputBox still holds the
                ' word being looked up when the page arrives.
                browser.Navigate(New Uri(My.Settings.DictionaryUrl & Uri.EscapeDataString(txtInputBox.Text)))
                lblState.Text = "상태: 단어 확인 중..."

                For Each obj As Object In ingame
                    obj.Enabled = False
                Next
                Exit Sub
            End If
        End If

        lblState.Text = "상태: 문자 구성을 확인하세요."
        txtInputBox.Text = ""
    End Sub

    ''' <summary>
    ''' Tells whether the syllable begins with the consonant at the list index. The index over the
    ''' 14 basic consonants is mapped to the Unicode initial-consonant index (0–18) by skipping the
    ''' five doubled initials. For example, list index 2 (ㄷ) becomes 3, and 13 (ㅎ) becomes 18.
    ''' </summary>
    Function WordCheck(ByVal syllable As Char, ByVal index As Integer) As Boolean
        If index >= 1 Then index += 1
        If index >= 4 Then index += 1
        If index >= 8 Then index += 1
        If index >= 10 Then index += 1
        If index >= 13 Then index += 1

        ' A Hangul syllable's code point above 0xAC00 is ordered by initial, then medial (21),
        ' then final (28). Example: '나' is 0xB098, which gives 1176 \ 28 = 42, then 42 \ 21 = 2.
        If ((AscW(syllable) - &HAC00) \ 28) \ 21 = index Then
            Return True
        End If

        Return False
    End Function

    Private Sub Result(sender As Object, e As WebBrowserDocumentCompletedEventArgs)
        For Each elem As HtmlElement In browser.Document.GetElementsByTagName("td")
            If elem.GetAttribute("className") = "sword" Then
                ' A word is accepted when the result cell's text differs from the zero-result
                ' message built from the same word.
                If Not elem.InnerText = "‘" & txtInputBox.Text & "’에 대한 검색 결과입니다.(0건) " Then
                    lstInputWord.Items.Add(txtInputBox.Text)
                    lstInputWord.SelectedIndex = (lstInputWord.Items.Count - 1)
                    lblState.Text = "상태: 단어를 입력해주세요."
                    lblTimer.Text = "남은 시간: 15"
                    ' The new score is parsed back out of the label's digits, so the label is the
                    ' only store of the score.
                    lblScore.Text = "스코어: " & (String_Digits(lblScore.Text) + 1)
                Else
                    lblState.Text = "잘못된 단어입니다."
                End If

                For Each obj As Object In ingame
                    obj.Enabled = True
                Next

                txtInputBox.Text = ""
                txtInputBox.Focus()

                Exit Sub
            End If
        Next

        ' No result cell: the lookup failed, so the controls come back with the word kept to send again.
        lblState.Text = "상태: 단어를 확인하지 못했습니다."
        For Each obj As Object In ingame
            obj.Enabled = True
        Next
        txtInputBox.Focus()
    End Sub

    Private Sub timTimer_Tick(sender As Object, e As EventArgs) Handles timTimer.Tick
        ' The game ends only when the label reads exactly zero. An accepted word resets it to 15.
        If lblTimer.Text = "남은 시간: 0" Then
            Call SetGameState(STATE.GAME_END)
            MsgBox(Space(10) & "게임이 끝났습니다." & Space(5) & vbNewLine & Space(13) & "최종 " & lblScore.Text)
        Else
            lblTimer.Text = "남은 시간: " & (String_Digits(lblTimer.Text) - 1)
        End If
    End Sub

    Public Function String_Digits(ByVal str As String) As Integer
        Dim buf As String = ""

        For Each chr As Char In str
            If Char.IsDigit(chr) Then
                buf += chr
            End If
        Next

        ' All the digits in the string are joined in order before parsing, so a string with no
        ' digits makes Integer.Parse throw.
        Return Integer.Parse(buf)
    End Function

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        End
    End Sub
End Class
