' Runs the tie-breaker and word-list announcements. It reads aloud or ESPs which checked avatars
' may answer or still owe a number, fills in random numbers for those who have not answered, reads
' each avatar's word list in chunks, loads a names file and writes a backup file. Spoken output
' goes through DapiSpeak or DapiESP. After each message the code busy-waits until interval
' milliseconds have passed since just before the call, and this blocks the UI thread. RoundNames
' and RoundPick are parallel arrays, so a name and its number share an index; AvieNames and
' AvieWords are paired the same way. Button_NeedsToAnswer_Click, MenuItem1_Click and
' MI_AutoFill_Click first call Button_GetNumbers.PerformClick, disable GB_TieBreaker while they
' work, then re-enable it along with Button_PickNumber.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Announces who may answer. With avatars checked, it speaks each checked name in list order;
    ''' otherwise it says everyone may answer. EndList = 0 adds the closing marker, and any other
    ''' value leaves the marker out. GB_TieBreaker stays disabled until the announcement finishes.
    ''' </summary>
    Private Function WhoCan(ByVal EndList As Integer)

        GB_TieBreaker.Enabled = False

        If (CheckedListBox1.CheckedItems.Count > 0) Then

            Dim Text2Say As String
            Dim Pt1 As Date
            Dim Pt2 As Date
            Dim TimeSpent As TimeSpan
            Dim VBC As Integer

            ' Pt1 is taken before the speak call, so the loop below waits until interval
            ' milliseconds after that moment. If DapiSpeak itself takes longer, no extra wait
            ' follows. The spin keeps the UI thread busy, so the form does not repaint meanwhile.
            Pt1 = Now
            Text2Say = "Only The Following People May Answer"
            DapiSpeak(Text2Say, 5000)
            Pt2 = Now
            TimeSpent = Pt2.Subtract(Pt1)
            Do While TimeSpent.TotalMilliseconds < interval
                Pt2 = Now
                TimeSpent = Pt2.Subtract(Pt1)
            Loop

            ' Visits every item by index and speaks only those whose state is exactly Checked, so
            ' Indeterminate items are skipped.
            Do While VBC < CheckedListBox1.Items.Count
                If CheckedListBox1.GetItemCheckState(VBC) = CheckState.Checked Then
                    Pt1 = Now
                    Text2Say = ReturnAvieName(CheckedListBox1.Items(VBC))
                    DapiSpeak(Text2Say, 5000)
                    Pt2 = Now
                    TimeSpent = Pt2.Subtract(Pt1)
                    Do While TimeSpent.TotalMilliseconds < interval
                        Pt2 = Now
                        TimeSpent = Pt2.Subtract(Pt1)
                    Loop
                End If
                VBC += 1
            Loop

            ' Pt1 is reset even when no marker is spoken, so a nonzero EndList still leaves one
            ' full interval of silence.
            Pt1 = Now
            If EndList = 0 Then
                Text2Say = " ++ End Of List ++ "
                DapiSpeak(Text2Say, 5000)
            End If
            Pt2 = Now
            TimeSpent = Pt2.Subtract(Pt1)
            Do While TimeSpent.TotalMilliseconds < interval
                Pt2 = Now
                TimeSpent = Pt2.Subtract(Pt1)
            Loop

        Else

            Dim Text2Say As String
            Dim Pt1 As Date
            Dim Pt2 As Date
            Dim TimeSpent As TimeSpan

            Pt1 = Now
            Text2Say = "Everyone May Answer"
            DapiSpeak(Text2Say, 5000)
            Pt2 = Now
            TimeSpent = Pt2.Subtract(Pt1)
            Do While TimeSpent.TotalMilliseconds < interval
                Pt2 = Now
                TimeSpent = Pt2.Subtract(Pt1)
            Loop

        End If

        GB_TieBreaker.Enabled = True

    End Function

    ''' <summary>
    ''' Speaks the checked avatars whose stripped name is not in RoundNames. Button_GetNumbers is
    ''' clicked synchronously first, so whatever it changes finishes before this check runs.
    ''' </summary>
    Private Sub Button_NeedsToAnswer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_NeedsToAnswer.Click

        Button_GetNumbers.PerformClick()

        GB_TieBreaker.Enabled = False

        If (CheckedListBox1.CheckedItems.Count > 0) Then

            Dim VBC As Integer
            Dim FoundOne As Integer

            Dim Text2Say As String
            Dim Pt1 As Date
            Dim Pt2 As Date
            Dim TimeSpent As TimeSpan

            Pt1 = Now
            Text2Say = "Checking Who Still needs to Send in a Number"
            DapiSpeak(Text2Say, 5000)
            Pt2 = Now
            TimeSpent = Pt2.Subtract(Pt1)
            Do While TimeSpent.TotalMilliseconds < interval
                Pt2 = Now
                TimeSpent = Pt2.Subtract(Pt1)
            Loop

            Do While VBC < CheckedListBox1.Items.Count
                If CheckedListBox1.GetItemCheckState(VBC) = CheckState.Checked Then
                    ' Array.IndexOf gives -1 when the name is absent. The match is exact and
                    ' case-sensitive, so 'bob' and 'Bob' count as different names.
                    If Array.IndexOf(RoundNames, ReturnAvieName(CheckedListBox1.Items(VBC))) = -1 Then
                        ' FoundOne only records that at least one avatar was missing; it picks
                        ' which of the two closing phrases is spoken.
                        FoundOne = 1
                        Pt1 = Now
                        Text2Say = ReturnAvieName(CheckedListBox1.Items(VBC))
                        DapiSpeak(Text2Say, 5000)
                        Pt2 = Now
                        TimeSpent = Pt2.Subtract(Pt1)
                        Do While TimeSpent.TotalMilliseconds < interval
                            Pt2 = Now
                            TimeSpent = Pt2.Subtract(Pt1)
                        Loop
                    End If
                End If
                VBC += 1
            Loop

            Pt1 = Now
            If FoundOne > 0 Then
                Text2Say = " ++ End Of List ++ "
                DapiSpeak(Text2Say, 5000)
            Else
                Text2Say = "Everyone has Sent in a Number"
                DapiSpeak(Text2Say, 5000)
            End If
            Pt2 = Now
            TimeSpent = Pt2.Subtract(Pt1)
            Do While TimeSpent.TotalMilliseconds < interval
                Pt2 = Now
                TimeSpent = Pt2.Subtract(Pt1)
            Loop

        Else

            ' With nothing checked, only a message box appears, but Button_PickNumber is still
            ' enabled below.
            MsgBox("No Selected Avatars - Everyone can answer")

        End If

        GB_TieBreaker.Enabled = True
        Button_PickNumber.Enabled = True

    End Sub

    ''' <summary>
    ''' Returns the tie-breaker to its starting state: the avatar list becomes editable again, and
    ''' Button_StartTie is the only one of these buttons left enabled.
    ''' </summary>
    Private Sub Button_ReSetTie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ReSetTie.Click
        Button_PickNumber.Enabled = False
        Button_ListWhoCanAnswer.Enabled = False
        Button_GetNumbers.Enabled = False
        Button_NeedsToAnswer.Enabled = False
        CheckedListBox1.Enabled = True
        Button_StartTie.Enabled = True
    End Sub

    Private Sub Button_ListWhoCanAnswer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ListWhoCanAnswer.Click
        WhoCan(0)
    End Sub

    ''' <summary>
    ''' Runs the same missing-number check as Button_NeedsToAnswer_Click. Instead of speaking names,
    ''' it sends each missing avatar a private ESP asking for a number from 1 to 100, with no spoken
    ''' intro or closing.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click

        Button_GetNumbers.PerformClick()

        GB_TieBreaker.Enabled = False

        If (CheckedListBox1.CheckedItems.Count > 0) Then

            Dim VBC As Integer
            Dim FoundOne As Integer

            Do While VBC < CheckedListBox1.Items.Count
                If CheckedListBox1.GetItemCheckState(VBC) = CheckState.Checked Then
                    If Array.IndexOf(RoundNames, ReturnAvieName(CheckedListBox1.Items(VBC))) = -1 Then
                        FoundOne = 1
                        Dim Text2Say As String
                        Dim Pt1 As Date
                        Dim Pt2 As Date
                        Dim TimeSpent As TimeSpan

                        Pt1 = Now
                        Text2Say = "TieBreaker - Please ESP me a Number between 1 & 100"
                        DapiESP(ReturnAvieName(CheckedListBox1.Items(VBC)), Text2Say, 5000)
                        Pt2 = Now
                        TimeSpent = Pt2.Subtract(Pt1)
                        Do While TimeSpent.TotalMilliseconds < interval
                            Pt2 = Now
                            TimeSpent = Pt2.Subtract(Pt1)
                        Loop
                    End If
                End If
                VBC += 1
            Loop

            ' FoundOne stays 0 when every checked avatar is already in RoundNames.
            If FoundOne <> 1 Then
                MsgBox("Everyone has Answered")
            End If

        Else

            MsgBox("No Selected Avatars - Everyone can answer")

        End If

        GB_TieBreaker.Enabled = True
        Button_PickNumber.Enabled = True

    End Sub
    ''' <summary>
    ''' Returns the text after the first ' - '. For '12 - Bob', InStr gives 3 and Mid starts at 6,
    ''' which yields 'Bob'. With no separator, InStr gives 0 and Mid starts at 3, so the first two
    ''' characters are dropped.
    ''' </summary>
    Private Function ReturnAvieName(ByVal aviename As String)

        Dim Start As Object = InStr(aviename, " - ")

        ReturnAvieName = Mid(aviename, Start + 3)

    End Function

    ''' <summary>
    ''' Gives every checked avatar missing from RoundNames a random number and announces each one.
    ''' It then sorts all pairs and redisplays them in RTB_TieBreaker. The sort and display run even
    ''' when nothing is checked.
    ''' </summary>
    Private Sub MI_AutoFill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_AutoFill.Click

        Button_GetNumbers.PerformClick()

        GB_TieBreaker.Enabled = False

        Dim VBC As Integer
        Dim FoundOne As Integer
        Dim CheckName As String

        If (CheckedListBox1.CheckedItems.Count > 0) Then

            Dim Text2Say As String
            Dim Pt1 As Date
            Dim Pt2 As Date
            Dim TimeSpent As TimeSpan

            Pt1 = Now
            Text2Say = "Checking Who Hasn't Sent in a Number & AutoGenerating"
            DapiSpeak(Text2Say, 5000)
            Pt2 = Now
            TimeSpent = Pt2.Subtract(Pt1)
            Do While TimeSpent.TotalMilliseconds < interval
                Pt2 = Now
                TimeSpent = Pt2.Subtract(Pt1)
            Loop

            Do While VBC < CheckedListBox1.Items.Count
                If CheckedListBox1.GetItemCheckState(VBC) = CheckState.Checked Then
                    CheckName = ReturnAvieName(CheckedListBox1.Items(VBC))
                    If Array.IndexOf(RoundNames, CheckName) = -1 Then
                        FoundOne = 1
                        Pt1 = Now
                        ' AutoGenPic writes the name into RoundNames, so later checks no longer
                        ' treat this avatar as missing.
                        AutoGenPic(CheckName)
                        Text2Say = (CheckName & " Has not answered and a Number has been randomly picked for them")
                        DapiSpeak(Text2Say, 5000)
                        Pt2 = Now
                        TimeSpent = Pt2.Subtract(Pt1)
                        Do While TimeSpent.TotalMilliseconds < interval
                            Pt2 = Now
                            TimeSpent = Pt2.Subtract(Pt1)
                        Loop
                    End If
                End If
                VBC += 1
            Loop

            Pt1 = Now
            If FoundOne > 0 Then
                Text2Say = " ++ End Of List ++ "
                DapiSpeak(Text2Say, 5000)
            Else
                Text2Say = "Everyone has Already Sent in a Number"
                DapiSpeak(Text2Say, 5000)
            End If
            Pt2 = Now
            TimeSpent = Pt2.Subtract(Pt1)
            Do While TimeSpent.TotalMilliseconds < interval
                Pt2 = Now
                TimeSpent = Pt2.Subtract(Pt1)
            Loop

        Else

            MsgBox("No Selected Avatars - Everyone can answer")

        End If

        ' Array.Sort with two arrays sorts RoundNames as the keys and moves RoundPick entries the
        ' same way, keeping each name beside its number. Under the default comparer, Nothing slots
        ' sort ahead of the names.
        Array.Sort(RoundNames, RoundPick)

        RTB_TieBreaker.Clear()

        VBC = 0
        ' Writes one 'name - number' line per filled slot, for example 'Bob - 42'. Slots whose
        ' name is Nothing are skipped.
        Do While VBC < RoundNames.Length
            If RoundNames.GetValue(VBC) <> Nothing Then
                Dim Text2Write As String
                Text2Write = RoundNames.GetValue(VBC)
                RTB_TieBreaker.AppendText("" & Text2Write & " - ")
                RTB_TieBreaker.AppendText(RoundPick.GetValue(VBC))
                RTB_TieBreaker.AppendText(vbCrLf)
            End If
            VBC += 1
        Loop

        GB_TieBreaker.Enabled = True
        Button_PickNumber.Enabled = True

    End Sub

    ''' <summary>
    ''' Draws a number from 1 to 100 (the upper bound of Next is exclusive) and stores the name and
    ''' number at the first slot where RoundNames is Nothing, keeping both arrays aligned. A free
    ''' slot is required: without one, IndexOf returns -1 and SetValue throws.
    ''' </summary>
    Private Function AutoGenPic(ByVal Avie As String)

        Dim RndGen As New Random
        Dim NewNumber As Integer

        NewNumber = RndGen.Next(1, 101)

        ' Redraws until the number differs from every value already in RoundPick.
        While Array.IndexOf(RoundPick, NewNumber) > -1
            NewNumber = RndGen.Next(1, 101)
        End While

        Dim NextSlot As Integer

        NextSlot = Array.IndexOf(RoundNames, Nothing)

        RoundNames.SetValue(Avie, NextSlot)
        RoundPick.SetValue(NewNumber, NextSlot)

    End Function

    Private Sub Button_ViewAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ViewAll.Click

        ListBox1.BringToFront()

    End Sub

    ''' <summary>
    ''' Shows the chosen avatar's words. The name's position in AvieNames selects the matching
    ''' AvieWords entry. With SelectedIndex -1, the box is brought forward but its text stays
    ''' unchanged.
    ''' </summary>
    Private Sub CB_AvieNames_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_AvieNames.SelectedIndexChanged

        Dim VBC As Integer

        RTB_AvieWords.BringToFront()

        If CB_AvieNames.SelectedIndex > -1 Then
            VBC = Array.IndexOf(AvieNames, CB_AvieNames.Text)
            RTB_AvieWords.Text = AvieWords.GetValue(VBC)
        End If

    End Sub

    ''' <summary>
    ''' Maps a word length to points: 3 or 4 letters give 2, 5 or 6 give 3, 7 or more give 4, and
    ''' any other length gives 1. For example, 'house' has 5 letters and scores 3.
    ''' </summary>
    Private Function LetterScore(ByVal wordlength As Integer)

        If wordlength = 3 Or wordlength = 4 Then
            LetterScore = 2
        ElseIf wordlength = 5 Or wordlength = 6 Then
            LetterScore = 3
        ElseIf wordlength > 6 Then
            LetterScore = 4
        Else
            LetterScore = 1
        End If

    End Function

    ''' <summary>
    ''' Sends the selected avatar's words, one per LF-separated line of RTB_AvieWords. ESPYN = 0
    ''' speaks them publicly; any other value ESPs them to that avatar. Words are joined with ' , '
    ''' into chunks under 250 characters. Nothing is sent when the box is empty or DapiIsVZThere
    ''' returns false.
    ''' </summary>
    Private Function ListAvieWords(ByVal ESPYN As Integer)

        If RTB_AvieWords.TextLength > 0 Then

            If Not (DapiIsVZThere()) Then
                MsgBox("VZones is not running")
                Exit Function
            End If

            Dim VBC As Integer = 1
            Dim SecondVBC As Integer = 2
            Dim TheWord As String
            Dim WordString As String = ""

            Dim Pt1 As Date
            Dim Pt2 As Date
            Dim TimeSpent As TimeSpan

            Pt1 = Now
            If ESPYN = 0 Then
                DapiSpeak("The list of words sent in by " & CB_AvieNames.Text & " are :-", 5000)
            Else
                DapiESP(CB_AvieNames.Text, "The list of valid words you sent in are", 5000)
            End If
            Pt2 = Now
            TimeSpent = Pt2.Subtract(Pt1)
            Do While TimeSpent.TotalMilliseconds < interval
                Pt2 = Now
                TimeSpent = Pt2.Subtract(Pt1)
            Loop

            ' VBC is the 1-based start of the current word and SecondVBC the position of its LF.
            ' For 'cat' LF 'dog' (length 7), the LF is at 4, so 'cat' is taken and VBC becomes 5.
            ' No LF follows, so 'dog' runs to the end, SecondVBC becomes 8 and VBC becomes 9,
            ' which ends the loop.
            Do While VBC < RTB_AvieWords.TextLength + 1 And SecondVBC > 0
                SecondVBC = InStr(VBC, RTB_AvieWords.Text, vbLf)
                If SecondVBC > 0 And SecondVBC > VBC Then
                    TheWord = Mid(RTB_AvieWords.Text, VBC, SecondVBC - VBC)
                Else
                    TheWord = Mid(RTB_AvieWords.Text, VBC)
                    SecondVBC = RTB_AvieWords.TextLength + 1
                End If

                ' If adding the word would make the chunk too long, the chunk is sent and cleared
                ' without advancing VBC. The same word is then read again and starts the next
                ' chunk.
                If WordString.Length < 250 - TheWord.Length Then
                    VBC = SecondVBC + 1
                    WordString = WordString & TheWord & " , "
                Else

                    Pt1 = Now
                    If ESPYN = 0 Then
                        ' Taking Length - 3 characters removes the final ' , ' before sending.
                        DapiSpeak(Mid(WordString, 1, WordString.Length - 3), 5000)
                    Else
                        DapiESP(CB_AvieNames.Text, Mid(WordString, 1, WordString.Length - 3), 5000)
                    End If
                    Pt2 = Now
                    TimeSpent = Pt2.Subtract(Pt1)
                    Do While TimeSpent.TotalMilliseconds < interval
                        Pt2 = Now
                        TimeSpent = Pt2.Subtract(Pt1)
                    Loop
                    WordString = ""
                End If
            Loop

            ' Sends the last partial chunk; an empty WordString means everything was already sent.
            If WordString.Length > 2 Then
                Pt1 = Now
                If ESPYN = 0 Then
                    DapiSpeak(Mid(WordString, 1, WordString.Length - 3), 5000)
                Else
                    DapiESP(CB_AvieNames.Text, Mid(WordString, 1, WordString.Length - 3), 5000)
                End If
                Pt2 = Now
                TimeSpent = Pt2.Subtract(Pt1)
                Do While TimeSpent.TotalMilliseconds < interval
                    Pt2 = Now
                    TimeSpent = Pt2.Subtract(Pt1)
                Loop
            End If

            Pt1 = Now
            If ESPYN = 0 Then
                DapiSpeak("++ End of List ++", 5000)
            Else
                DapiESP(CB_AvieNames.Text, "++ End of List ++", 5000)
            End If
            Pt2 = Now
            TimeSpent = Pt2.Subtract(Pt1)
            Do While TimeSpent.TotalMilliseconds < interval
                Pt2 = Now
                TimeSpent = Pt2.Subtract(Pt1)
            Loop

        Else
            MsgBox("No words to say")
        End If

    End Function

    Private Sub Button_saywords_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_saywords.Click
        ListAvieWords(0)
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ListAvieWords(1)
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click

        Dim VBC As Integer
        Dim SecondVBC As Integer

        ' Loads a text file of names into CB_NameLetters, one item per line. CRLF is replaced with
        ' LF first, so only one separator has to be handled.
        Dim OpenFileDialog1 As New OpenFileDialog
        OpenFileDialog1.DefaultExt = "*.txt"
        OpenFileDialog1.Filter = "Quentin's Solvevio Names|*.txt"

        If OpenFileDialog1.ShowDialog() = DialogResult.OK And OpenFileDialog1.FileName.Length > 0 Then

            CB_NameLetters.Items.Clear()

            RichTextBox1.Text = IO.File.ReadAllText(OpenFileDialog1.FileName).Replace(vbCrLf, vbLf)

            VBC = InStr(1, RichTextBox1.Text, vbLf)
            SecondVBC = 1
            ' SecondVBC marks where the current line starts and VBC where its LF is; each pass
            ' adds the text between them and moves past the LF.
            Do While VBC > 0
                CB_NameLetters.Items.Add(Mid(RichTextBox1.Text, SecondVBC, VBC - SecondVBC))
                SecondVBC = VBC + 1
                VBC = InStr(SecondVBC, RichTextBox1.Text, vbLf)
            Loop

            ' A final line without a trailing LF is kept only if it has at least 4 characters. For
            ' 'ab' LF 'cdef' (length 7), SecondVBC is 4 and 7 - 4 = 3, which is greater than 2. A
            ' file ending in LF leaves SecondVBC one past the end, so nothing more is added.
            If (RichTextBox1.TextLength - SecondVBC) > 2 Then
                CB_NameLetters.Items.Add(Mid(RichTextBox1.Text, SecondVBC))
            End If

            If CB_NameLetters.Items.Count > 0 Then
                CB_NameLetters.SelectedIndex = 0
            End If

        End If

    End Sub

    ''' <summary>
    ''' Speaks every avatar's words in CB_AvieNames order, each chunk starting with 'Name :- '. Each
    ''' name finds its AvieWords entry through its position in AvieNames.
    ''' </summary>
    Private Sub Button_ListWords_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ListWords.Click

        Dim VBC As Integer = 0
        Dim Words As String
        Dim Say As String
        Dim IndexnoInAvieList As Integer = 0
        Dim NewLinePos As Integer = 0
        Dim StartLine As Integer = 0

        Dim Pt1 As Date
        Dim Pt2 As Date
        Dim TimeSpent As TimeSpan

        Pt1 = Now
        DapiSpeak("List Of Valid Words sent in", 5000)
        Pt2 = Now
        TimeSpent = Pt2.Subtract(Pt1)
        Do While TimeSpent.TotalMilliseconds < interval
            Pt2 = Now
            TimeSpent = Pt2.Subtract(Pt1)
        Loop

        Do While VBC < CB_AvieNames.Items.Count

            IndexnoInAvieList = Array.IndexOf(AvieNames, CB_AvieNames.Items(VBC))
            Words = AvieWords.GetValue(IndexnoInAvieList)

            Say = (CB_AvieNames.Items(VBC) & " :- ")
            NewLinePos = 1
            StartLine = 1
            ' Only words ending in an LF are read. When InStr finds no further LF, the pending
            ' chunk is spoken and the loop ends, so text after the last LF is never spoken. A word
            ' that does not fit under 250 characters causes the chunk to be sent, and the word is
            ' retried with StartLine unchanged. An empty word string skips the loop, so nothing is
            ' said for that avatar.
            Do While NewLinePos <= Words.Length And NewLinePos > 0
                NewLinePos = InStr(StartLine, Words, vbLf)
                If NewLinePos > 0 And Say.Length < 250 - (NewLinePos - StartLine) Then
                    Say = Say & Mid(Words, StartLine, NewLinePos - StartLine) & " , "
                    StartLine = NewLinePos + 1
                Else
                    Pt1 = Now
                    DapiSpeak(Mid(Say, 1, Say.Length - 3), 5000)
                    Pt2 = Now
                    TimeSpent = Pt2.Subtract(Pt1)
                    Do While TimeSpent.TotalMilliseconds < interval
                        Pt2 = Now
                        TimeSpent = Pt2.Subtract(Pt1)
                    Loop
                    Say = (CB_AvieNames.Items(VBC) & " :- ")
                End If
            Loop

            VBC += 1

        Loop

        ' Unlike the other announcements, this final message has no wait after it.
        DapiSpeak("End Of List", 5000)

    End Sub

    ''' <summary>
    ''' Writes timeleft, RoundNumber, the round name, every ListBox1 word and every name-letters
    ''' item into marked sections. The result replaces SolvevioMain.hbu in recoverpath.
    ''' </summary>
    Private Function RunBackUp()

        ' The text starts with a single LF, so the saved file begins with an empty line before the
        ' TimeLeft entry.
        RichTextBox1.Clear()
        RichTextBox1.Text = vbLf

        RichTextBox1.AppendText(" * TimeLeft * = " & timeleft.ToString & vbLf)
        RichTextBox1.AppendText(" * RoundNumber * = " & RoundNumber.ToString & vbLf)
        RichTextBox1.AppendText(" * RoundName * = " & CB_NameLetters.Text & vbLf)

        RichTextBox1.AppendText(" ** START OF WORDS ** " & vbLf)
        Dim VBC As Integer = 0
        ' Each item becomes one LF-terminated line between the START and END markers; an empty
        ' list still writes both markers.
        Do While VBC <= ListBox1.Items.Count - 1
            RichTextBox1.AppendText(ListBox1.Items(VBC) & vbLf)
            VBC += 1
        Loop
        RichTextBox1.AppendText(" ** END OF WORDS ** " & vbLf)

        RichTextBox1.AppendText(" ** START OF NAMES ** " & vbLf)
        VBC = 0
        Do While VBC <= CB_NameLetters.Items.Count - 1
            RichTextBox1.AppendText(CB_NameLetters.Items(VBC) & vbLf)
            VBC += 1
        Loop
        RichTextBox1.AppendText(" ** END OF NAMES ** " & vbLf)

        ' PlainText saves the box's text without RTF formatting, and recoverpath is joined to the
        ' file name with a backslash.
        RichTextBox1.SaveFile(recoverpath & "\SolvevioMain.hbu", RichTextBoxStreamType.PlainText)

    End Function

End Class
