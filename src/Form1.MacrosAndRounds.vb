' Runs a word game and a set of macros through the Dapi functions, which speak, whisper and read
' chat text. Macros live in MacroArray; they are saved to and loaded from a text file split by
' "@~@n@~@" markers, shown as tooltips on eight buttons, and spoken one line at a time. Start must
' find hostname before a round can begin. Button_nextRound_Click then builds the letter pool and
' the list of banned words from the round's name, and GetWordsFunction reads the chat, keeps the
' whispered words that CheckWord accepts, and adds their scores to myarround and myarround2.
' StartTime, FinishTime and interval are shared by many methods to space spoken lines with busy
' waits.
Imports System.IO


Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Speaks the macro in slot MacroNo one LF-separated line at a time. For "Hi" LF "There",
    ''' NextLf is 3, so "Hi" is spoken and linestart becomes 4; no LF is found after that, so
    ''' "There" is spoken by the else branch. For "Hi" LF LF "Yo", the empty middle line has NextLf
    ''' - linestart = 0 and is skipped.
    ''' </summary>
    Private Function SayMacro(ByVal MacroNo As Integer)
        Dim Macrotext As String
        Dim linestart As Integer
        Dim NextLf As Integer
        Dim TimeSpent As System.TimeSpan
        If MacroArray.GetValue(MacroNo) <> Nothing Then
            Macrotext = CStr(MacroArray.GetValue(MacroNo))
            If DapiIsVZThere() = False Then
                MsgBox("VZones is not running")
                Exit Function
            End If
            linestart = 1
            NextLf = 2
            ' NextLf starts at 2 only so the loop is entered. Each pass speaks up to the next LF
            ' and skips empty lines. The text after the last LF is spoken when no LF is left.
            Do While linestart < Macrotext.Length + 1 And NextLf > 0
                NextLf = InStr(linestart, Macrotext, vbLf)
                If NextLf > 0 Then
                    If NextLf - linestart > 0 Then
                        StartTime = Now
                        ' The line is whispered to the name in TextBox3 only when CheckBox1 is
                        ' checked and TextBox3 is not empty; otherwise it is spoken aloud.
                        If CheckBox1.Checked = False Or TextBox3.TextLength < 1 Then
                            DapiSpeak(Mid(Macrotext, linestart, NextLf - linestart), 60000)
                        Else
                            DapiESP(TextBox3.Text, Mid(Macrotext, linestart, NextLf - linestart), 60000)
                        End If
                        FinishTime = Now
                        TimeSpent = FinishTime.Subtract(StartTime)
                        ' Spins until interval milliseconds have passed since StartTime, which was
                        ' taken before the speak call. If speaking took longer than interval,
                        ' there is no extra wait.
                        Do While TimeSpent.TotalMilliseconds < interval
                            FinishTime = Now
                            TimeSpent = FinishTime.Subtract(StartTime)
                        Loop
                    End If
                Else
                    If Mid(Macrotext, linestart, 1) <> vbLf Then
                        StartTime = Now
                        If CheckBox1.Checked = False Or TextBox3.TextLength < 1 Then
                            DapiSpeak(Mid(Macrotext, linestart), 60000)
                        Else
                            DapiESP(TextBox3.Text, Mid(Macrotext, linestart), 60000)
                        End If
                        FinishTime = Now
                        TimeSpent = FinishTime.Subtract(StartTime)
                        Do While TimeSpent.TotalMilliseconds < interval
                            FinishTime = Now
                            TimeSpent = FinishTime.Subtract(StartTime)
                        Loop
                    End If
                End If
                ' After the final segment NextLf is 0, so linestart returns to 1, but the NextLf >
                ' 0 test ends the loop.
                linestart = NextLf + 1
            Loop
        Else
            MsgBox("No Macro to Say")
        End If
    End Function
    Private Function SaveMacrostofile(ByVal filename As String)
        Dim counter As Integer
        Dim CountNo As String = "0"
        Dim current As System.IO.FileStream
        Dim content As String
        Dim p As System.IO.StreamWriter
        Do While counter < MacroArray.Length
            content = content & "@~@" & CountNo & "@~@"
            If MacroArray.GetValue(counter) <> Nothing Then
                content = content + MacroArray.GetValue(counter)
            Else
                content = content & "Macro " & CountNo
            End If
            counter = counter + 1
            CountNo = CStr(counter)
        Loop
        CountNo = CStr(counter)
        ' The closing marker, numbered MacroArray.Length, ends the last slot; LoadMacrosFromfile
        ' needs it.
        content = content & "@~@" & CountNo & "@~@"
        current = New System.IO.FileStream(filename, System.IO.FileMode.Create)
        p = New System.IO.StreamWriter(current)
        p.WriteLine(content.ToString)
        p.Close()
        current.Close()
    End Function
    ''' <summary>
    ''' Reads the whole file and fills every slot with the text between consecutive markers, then
    ''' shows slot 1 in the editor and refreshes the button tooltips.
    ''' </summary>
    Private Function LoadMacrosFromfile(ByVal filename As String)
        Dim CountNo2 As Integer = 0
        Dim CountNo As String = "1"
        Dim newpos2 As Integer
        Dim oldpos As Integer = 1
        Dim newpos As Integer
        Dim oldlength As Integer
        Dim current As System.IO.FileStream
        Dim currentr As System.IO.StreamReader
        Dim content As String
        Dim temp As String
        current = New System.IO.FileStream(filename, IO.FileMode.Open)
        currentr = New System.IO.StreamReader(current)
        content = currentr.ReadToEnd
        currentr.Close()
        current.Close()
        ' The search begins with marker 1. Marker 0 is assumed to sit at position 1, so the first
        ' Mid starts at 1 + 7 without searching for it.
        temp = "@~@" & CountNo & "@~@"
        newpos = InStr(oldpos, content, temp)
        oldlength = temp.Length
        Do While CountNo2 < MacroArray.Length
            ' The text between the marker just passed and the next index's marker is one macro.
            ' oldlength holds the length of the marker just passed, so both "@~@9@~@" (7 chars) and
            ' "@~@10@~@" (8 chars) are skipped whole. The file needs a marker for every index up
            ' to MacroArray.Length; if one is missing, newpos is 0, the Mid length goes negative
            ' and Mid raises an exception.
            MacroArray.SetValue(Mid(content, oldpos + oldlength, newpos - oldpos - oldlength), CountNo2)
            CountNo2 = CountNo2 + 1
            ' After slot k is stored, CountNo2 is k + 1 and the search moves on to marker k + 2,
            ' which ends slot k + 1.
            newpos2 = CountNo2 + 1
            CountNo = CStr(newpos2)
            ' Takes the length of the marker now at oldpos before temp moves on to the next
            ' marker.
            oldlength = temp.Length
            temp = "@~@" & CountNo & "@~@"
            oldpos = newpos
            newpos = InStr(oldpos, content, temp)
        Loop
        NumericUpDown2.Value = 1
        RichTextBox2.Text = CStr(MacroArray.GetValue(1))
        GroupBox_Macro.Text = "Macro 1"
        SetMacroToolTips()
    End Function
    ''' <summary>
    ''' Builds a button tooltip from the first line of a macro, cut to 30 characters. "Hello" LF "x"
    ''' gives "Hello", a single line of 40 characters gives its first 30, and "" gives "MacroEmpty".
    ''' </summary>
    Private Function ToolTipText(ByVal MacroNo As Integer)
        Dim currentmacro As String
        Dim break As Integer
        currentmacro = CStr(MacroArray.GetValue(MacroNo))
        break = InStr(currentmacro, vbLf)
        If break > 30 Then
            Return Mid(currentmacro, 1, 30)
        ElseIf break <> 0 Then
            If break = 1 Then
                ' A macro that starts with LF has an empty first line, so a single space is
                ' returned in its place.
                Return " "
            Else
                Return Mid(currentmacro, 1, break - 1)
            End If
        ElseIf currentmacro.Length > 30 Then
            Return Mid(currentmacro, 1, 30)
        ElseIf currentmacro.Length > 0 Then
            Return currentmacro
        Else
            Return "MacroEmpty"
        End If
    End Function
    ''' <summary>
    ''' Shows the macro editor panel and enables it; Button_MacroExit_Click reverses this.
    ''' </summary>
    Private Sub MenuItemEditMacros_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemEditMacros.Click
        GroupBox_Macro.BringToFront()
        GroupBox_Macro.Enabled = True
    End Sub
    Private Sub Button_MacroExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_MacroExit.Click
        Group_regular.BringToFront()
        GroupBox_Macro.Enabled = False
    End Sub
    ''' <summary>
    ''' Buttons 1 to 8 map to slots 1 to 8. Slot 0 is saved and loaded but has no button.
    ''' </summary>
    Private Function SetMacroToolTips()
        ToolTip1.SetToolTip(Button_macro1, CStr(ToolTipText(1)))
        ToolTip1.SetToolTip(Button_macro2, CStr(ToolTipText(2)))
        ToolTip1.SetToolTip(Button_macro3, CStr(ToolTipText(3)))
        ToolTip1.SetToolTip(Button_macro4, CStr(ToolTipText(4)))
        ToolTip1.SetToolTip(Button_macro5, CStr(ToolTipText(5)))
        ToolTip1.SetToolTip(Button_macro6, CStr(ToolTipText(6)))
        ToolTip1.SetToolTip(Button_macro7, CStr(ToolTipText(7)))
        ToolTip1.SetToolTip(Button_macro8, CStr(ToolTipText(8)))
    End Function
    ''' <summary>
    ''' Stores the editor text in the slot chosen by NumericUpDown2, writes the whole array to the
    ''' macro file under recoverpath, then updates the tooltips to match.
    ''' </summary>
    Private Sub Button_SaveMacros_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_SaveMacros.Click
        Dim NoMacro As Integer
        NoMacro = Convert.ToInt32(NumericUpDown2.Value)
        MacroArray.SetValue(RichTextBox2.Text, NoMacro)
        SaveMacrostofile(recoverpath + "\SolvevioMacro.file")
        SetMacroToolTips()
    End Sub
    ''' <summary>
    ''' Draws a random player from myarrday who is not yet in AlreadyWon, speaks the result and
    ''' records it so the same player is skipped in later draws.
    ''' </summary>
    Private Sub Button_DP_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DP.Click
        Dim TimeSpent As System.TimeSpan
        Dim myrandom As System.Random
        Dim picked As Integer
        Dim currentday As Integer
        Dim stillgot As Integer
        Dim Appendtext As String
        ' The button stays disabled for the whole draw and is enabled again on each exit path.
        Button_DP.Enabled = False
        ' Fewer than 3 characters in rtb_pointsday is taken to mean there is no one to draw from.
        If rtb_pointsday.TextLength < 3 Then
            MsgBox("Error No Winners to Draw From")
            Button_DP.Enabled = True
            Exit Sub
        End If
        myrandom = New Random
        currentday = 0
        stillgot = 0
        ' Stops at the first set entry not in AlreadyWon: currentday is pushed past the end and
        ' stillgot is set to 1.
        Do While currentday < myarrday.Length
            If Array.IndexOf(AlreadyWon, myarrday.GetValue(currentday)) = -1 And myarrday.GetValue(currentday) <> Nothing Then
                currentday = myarrday.Length
                stillgot = 1
            End If
            currentday = currentday + 1
        Loop
        ' If the reset is declined, stillgot stays 0, so nothing is drawn.
        If stillgot = 0 Then
            If MsgBox("All current Players have been called" + vbLf + "Do you wish to Reset ?", vbYesNo) = MsgBoxResult.Yes Then
                StartTime = Now
                Array.Clear(AlreadyWon, 0, AlreadyWon.Length)
                Appendtext = "Everyone Called, Resetting List"
                DapiSpeak(Appendtext, 5000)
                stillgot = 1
                FinishTime = Now
                TimeSpent = FinishTime.Subtract(StartTime)
                Do While TimeSpent.TotalMilliseconds < interval
                    FinishTime = Now
                    TimeSpent = FinishTime.Subtract(StartTime)
                Loop
            End If
        End If
        If stillgot = 1 Then
            StartTime = Now
            Appendtext = "Drawing a Player at Random..."
            DapiSpeak(Appendtext, 5000)
            ' Next(1, 10000) returns 1 to 9999. The loop below walks round myarrday and counts
            ' only eligible entries until it reaches that number. With 3 eligible players and
            ' picked = 7, the counts run 1-3, 4-6, then 7, which lands on the first eligible
            ' player.
            picked = myrandom.Next(1, 10000)
            stillgot = 0
            currentday = -1
            ' The loop ends only because an eligible entry is known to exist, found by the scan
            ' above or made available by the reset.
            Do While stillgot < picked
                currentday = currentday + 1
                If currentday >= myarrday.Length Then
                    currentday = 0
                End If
                If myarrday.GetValue(currentday) <> Nothing And Array.IndexOf(AlreadyWon, myarrday.GetValue(currentday)) = -1 Then
                    stillgot = stillgot + 1
                End If
            Loop
            FinishTime = Now
            TimeSpent = FinishTime.Subtract(StartTime)
            Do While TimeSpent.TotalMilliseconds < interval
                FinishTime = Now
                TimeSpent = FinishTime.Subtract(StartTime)
            Loop
            TextBox1.Text = CStr(myarrday.GetValue(currentday))
            ' The winner goes into the first empty slot of AlreadyWon.
            picked = Array.IndexOf(AlreadyWon, Nothing)
            AlreadyWon.SetValue(myarrday.GetValue(currentday), picked)
            Appendtext = "The Winner Is - " + TextBox1.Text
            DapiSpeak(Appendtext, 5000)
        End If
        Button_DP.Enabled = True
    End Sub
    ''' <summary>
    ''' Accepts a word only if it can be spelled from the letters in TB_letters, each letter used at
    ''' most once, if it is a line of Dictionary, and if it is not one of the name's own words in
    ''' ListBox2. The result is the string "True" or "False"; GetWordsFunction compares it with
    ''' True, and VB converts the string for that test.
    ''' </summary>
    Private Function CheckWord(ByVal word As String)
        Dim Start As Integer
        Dim Reset As Integer = 0
        Dim Check As Integer
        Dim Appendtext As String
        ' One lowercase character of the letter pool is stored in each element.
        Dim Letters(TB_letters.TextLength - 1) As String
        Do While Start < TB_letters.TextLength
            Appendtext = Char.ToLower(CChar(Mid(TB_letters.Text, Start + 1, 1)))
            Letters.SetValue(Appendtext, Start)
            Start = Start + 1
        Loop
        Start = 1
        word = LCase(word)
        ' Each letter of the word uses up one matching element by setting it to Nothing. With the
        ' pool "anna", "nan" passes, but "nnn" fails on its third n.
        Do While Start < word.Length + 1
            Check = Array.IndexOf(Letters, Mid(word, Start, 1))
            If Check > -1 Then
                Letters.SetValue(Nothing, Check)
            Else
                Reset = 1
                ' Setting Start to word.Length ends the loop once Start is increased.
                Start = word.Length
            End If
            Start = Start + 1
        Loop
        If Reset = 0 Then
            ' A match needs an LF before the word and a CR after it, so only a whole line of
            ' Dictionary ending in CR LF counts.
            If InStr(1, Dictionary, vbLf + word + vbCr) > 0 Then
                If ListBox2.Items.IndexOf(word) > -1 Then
                    Return "False"
                Else
                    Return "True"
                End If
            Else
                Return "False"
            End If
        Else
            Return "False"
        End If
    End Function
    ''' <summary>
    ''' Reads the chat text and scores each new word whispered to the host since the round began,
    ''' then re-sorts the points and runs a backup.
    ''' </summary>
    Private Function GetWordsFunction()
        Dim AvieName As String
        Dim Position As Integer
        If DapiIsVZThere() = False Then
            MsgBox("VZones is not running")
        Else
            RichTextBox1.Clear()
            Dim LineStart As Integer
            Dim Colon As Integer
            Dim Index As Integer
            Dim Word As String
            Dim Buffer As String = New String(vbNullChar, 32678)
            ' A result under 5 characters is treated as a timeout.
            RichTextBox1.Text = DapiGetText(Buffer, Len(Buffer), 5000)
            If RichTextBox1.TextLength < 5 Then
                If MsgBox("DapiTimeOut - No Text Grabbed, Do you want to Try Again ?", vbYesNo) = MsgBoxResult.Yes Then
                    ' A retry calls this method again. When that call returns, this call still
                    ' goes on to ReSort_Points and RunBackUp, so they run once for each call made.
                    GetWordsFunction()
                End If
            Else
                ' Only whispers after the host's last "Starting New Round" line are read, so words
                ' from earlier rounds still in the chat text are ignored. With no such line the
                ' whole text is scanned. Position stays one past each match so the next search moves
                ' forward.
                LineStart = InStr(1, RichTextBox1.Text, vbLf + hostname + ": Starting New Round")
                Position = LineStart + 1
                If LineStart > 0 Then
                    Do While LineStart > 0
                        LineStart = InStr(Position, RichTextBox1.Text, vbLf + hostname + ": Starting New Round")
                        If LineStart > 0 Then
                            Position = LineStart + 1
                        End If
                    Loop
                Else
                    Position = 1
                End If
                ' Each pass handles one "ESP from" line. Position ends at 0 when no such line is
                ' left.
                Do While Position < RichTextBox1.TextLength And Position > 0
                    LineStart = InStr(Position, RichTextBox1.Text, vbLf + "ESP from ")
                    If LineStart > 0 Then
                        LineStart = LineStart + 1
                        Colon = InStr(LineStart, RichTextBox1.Text, ": ")
                        If Colon < 1 Then
                            Colon = RichTextBox1.TextLength
                        End If
                        ' LineStart was moved past the LF, and 9 is the length of "ESP from ". For
                        ' "\nESP from Bob: cat\n", AvieName is "Bob" and Word is "cat".
                        AvieName = Mid(RichTextBox1.Text, LineStart + 9, Colon - LineStart - 9)
                        Position = InStr(Colon, RichTextBox1.Text, vbLf)
                        ' The last line of the text may have no LF; its word runs to the end.
                        If Position < 1 Then Position = RichTextBox1.TextLength + 1
                        Word = Mid(RichTextBox1.Text, Colon + 2, Position - Colon - 2)
                        If CheckWord(Word) = True Then
                            ' The key is the word plus its sender, so a sender scores a word once,
                            ' while another sender can still score the same word.
                            If ListBox1.Items.IndexOf(UCase(Word) + " Sent by " + AvieName) = -1 Then
                                ListBox1.Items.Add(UCase(Word) + " Sent by " + AvieName)
                                ' AvieNames and AvieWords are parallel arrays. A new sender takes
                                ' the first Nothing slot, and their words are joined with LF for
                                ' RTB_AvieWords.
                                Index = Array.IndexOf(AvieNames, AvieName)
                                If Index = -1 Then
                                    Index = Array.IndexOf(AvieNames, Nothing)
                                    AvieNames.SetValue(AvieName, Index)
                                    AvieWords.SetValue(Word + vbLf, Index)
                                    CB_AvieNames.Items.Add(AvieName)
                                Else
                                    AvieWords.SetValue(AvieWords.GetValue(Index) + Word + vbLf, Index)
                                End If
                                ' myarround and myarround2 hold each sender's round total in
                                ' parallel slots; each accepted word adds
                                ' LetterScore(Word.Length).
                                Index = Array.IndexOf(myarround, AvieName)
                                If Index > -1 Then
                                    myarround2.SetValue(myarround2.GetValue(Index) + LetterScore(Word.Length), Index)
                                Else
                                    Index = Array.IndexOf(myarround, Nothing)
                                    myarround.SetValue(AvieName, Index)
                                    myarround2.SetValue(LetterScore(Word.Length), Index)
                                End If
                            End If
                        End If
                    Else
                        Position = 0
                    End If
                Loop
            End If
        End If
        Position = 0
        ' These run even when the chat client is not found.
        ReSort_Points()
        RunBackUp()
    End Function
    ''' <summary>
    ''' Speaks the round number and the round's name. If Timer1 is running it is stopped during the
    ''' speak call and started again afterwards.
    ''' </summary>
    Private Sub Button_sayletters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_sayletters.Click
        Button_sayletters.Enabled = False
        Dim l As String
        If Timer1.Enabled = True Then
            Timer1.Enabled = False
            TextBox2.Text = CStr(RoundNumber)
            l = "The Name For Round " & TextBox2.Text & " is - " & CB_NameLetters.Text
            DapiSpeak(l, 5000)
            Timer1.Enabled = True
        Else
            TextBox2.Text = CStr(RoundNumber)
            l = "The Name For Round " & TextBox2.Text & " is - " & CB_NameLetters.Text
            DapiSpeak(l, 5000)
        End If
        Button_sayletters.Enabled = True
    End Sub
    ''' <summary>
    ''' Speaks a header, then each entry of ListBox1, with each line spaced by interval. "End Of
    ''' List" is spoken without a wait after it.
    ''' </summary>
    Private Sub MI_ListAllWords_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_ListAllWords.Click
        Dim current As Integer
        Dim TimeSpent As System.TimeSpan
        Dim l As String
        current = 0
        StartTime = Now
        l = "List Of Words Sent In"
        DapiSpeak(l, 5000)
        FinishTime = Now
        TimeSpent = FinishTime.Subtract(StartTime)
        Do While TimeSpent.TotalMilliseconds < interval
            FinishTime = Now
            TimeSpent = FinishTime.Subtract(StartTime)
        Loop
        Do While current < ListBox1.Items.Count
            StartTime = Now
            l = CStr(ListBox1.Items(current))
            DapiSpeak(l, 5000)
            FinishTime = Now
            TimeSpent = FinishTime.Subtract(StartTime)
            Do While TimeSpent.TotalMilliseconds < interval
                FinishTime = Now
                TimeSpent = FinishTime.Subtract(StartTime)
            Loop
            current = current + 1
        Loop
        l = "End Of List"
        DapiSpeak(l, 5000)
    End Sub
    ''' <summary>
    ''' Keeps only ASCII letters and digits (codes 65-90, 97-122 and 48-57) and lowercases them, so
    ''' "Mary-Ann 2!" becomes "maryann2". An input with none of these returns a single space.
    ''' </summary>
    Private Function Removepunctuation(ByVal word As String)
        Dim current As Integer
        Dim answer As String
        Dim ascii As Integer
        current = 1
        Do While current < word.Length + 1
            ascii = Asc(Mid(word, current, 1))
            If (64 < ascii And ascii < 91) Or (96 < ascii And ascii < 123) Or (47 < ascii And ascii < 58) Then
                answer = answer & Mid(word, current, 1)
            End If
            current = current + 1
        Loop
        If answer = "" Then
            Return " "
        Else
            Return LCase(answer)
        End If
    End Function
    ''' <summary>
    ''' Starts a new round: resets the per-round data, builds the letter pool and banned words from
    ''' the name, announces the round and starts the timer.
    ''' </summary>
    Private Sub Button_nextRound_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_nextRound.Click
        Dim appendtext As String
        Dim space, wordstart As Integer
        ' RunScores 0 means scores have not been run since the last round; answering Yes sets it
        ' to 1 so the round can go ahead.
        If RunScores = 0 Then
            If MsgBox("You have not run scores, do you wish to continue ?", vbYesNo) = MsgBoxResult.Yes Then
                RunScores = 1
            End If
        End If
        If RunScores = 1 Then
            ListBox1.BringToFront()
            CB_AvieNames.Items.Clear()
            RTB_AvieWords.Clear()
            Array.Clear(AvieNames, 0, AvieNames.Length)
            Array.Clear(AvieWords, 0, AvieWords.Length)
            ' An empty name and the box's prompt text are both rejected.
            If CB_NameLetters.Text = "" Or CB_NameLetters.Text = "Enter Name, or Right Click to Load" Then
                MsgBox("Error, No name set")
                Exit Sub
            End If
            CB_NameLetters.Enabled = False
            ' The name without its punctuation becomes the letter pool that CheckWord spells from.
            TB_letters.Text = Removepunctuation(CB_NameLetters.Text)
            ListBox2.Items.Clear()
            wordstart = 1
            space = 1
            ' Splits the name at single spaces into lowercase words, punctuation kept, which
            ' CheckWord then rejects. "Mary Ann" adds "mary" and "ann".
            Do While wordstart <= CB_NameLetters.Text.Length And space > 0
                space = InStr(wordstart, CB_NameLetters.Text, " ")
                If space > 0 Then
                    ListBox2.Items.Add(LCase(Mid(CB_NameLetters.Text, wordstart, space - wordstart)))
                Else
                    ListBox2.Items.Add(LCase(Mid(CB_NameLetters.Text, wordstart)))
                End If
                wordstart = space + 1
            Loop
            Button_nextRound.Enabled = False
            Button_ListWords.Enabled = False
            CB_AvieNames.Enabled = False
            Button_saywords.Enabled = False
            Button_ViewAll.Enabled = False
            MenuItemRemoveWord.Enabled = False
            ListBox1.Items.Clear()
            Array.Clear(myarround, 0, myarround.Length)
            Array.Clear(myarround2, 0, myarround2.Length)
            rtb_pointsround.Clear()
            RoundNumber = RoundNumber + 1
            TextBox1.Text = CStr(RoundNumber)
            Label_RoundNumber.Text = "Round Number = " & TextBox1.Text
            TextBox2.Text = CStr(RoundNumber)
            ' GetWordsFunction searches for this line after the host's name to find where the
            ' round starts in the chat.
            appendtext = "Starting New Round"
            DapiSpeak(appendtext, 5000)
            Button_sayletters.PerformClick()
            ' NumericUpDown1 gives the round length in seconds; both timeleft and AutoRepeat are
            ' set from it before Timer1 starts.
            timeleft = Convert.ToInt32(NumericUpDown1.Value)
            RunBackUp()
            AutoRepeat = timeleft
            TextBox1.Text = CStr(timeleft)
            Label_timeleft.Text = "Time Left = " & TextBox1.Text
            TextBox2.Text = CStr(NumericUpDown1.Value)
            appendtext = "Timer Started, you have " & TextBox2.Text & " Seconds"
            DapiSpeak(appendtext, 5000)
            Timer1.Enabled = True
            ' Reset so that the next round asks for confirmation unless scores are run first.
            RunScores = 0
            Button_GetWords.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Speaks a banner, then reads the chat for up to 10 seconds to find who said it. That speaker
    ''' becomes hostname, and the round buttons are enabled. hostname must still be "Unknown" for
    ''' the search to run.
    ''' </summary>
    Private Function Start()
        Dim TimeSpent As System.TimeSpan
        Dim Appendtext As String
        Dim Failed As Integer
        Dim Banner As Integer
        Dim Found As Integer
        Dim NextBanner As Integer
        Dim LineStart As Integer
        If DapiIsVZThere() = False Then
            MsgBox("VZones is not running")
            Exit Function
        End If
        Failed = 0
        Appendtext = " * Solvevio by Fenbedex " & version_no & " * "
        DapiSpeak(Appendtext, 5000)
        StartTime = Now
        LoopTime = Now
        TimeSpent = LoopTime.Subtract(StartTime)
        ' Waits one second so the banner can show in the chat before it is read.
        Do While TimeSpent.TotalSeconds < 1
            LoopTime = Now
            TimeSpent = LoopTime.Subtract(StartTime)
        Loop
        StartTime = Now
        LoopTime = Now
        TimeSpent = LoopTime.Subtract(StartTime)
        ' The loop only runs while hostname is still "Unknown". Failed = 1 marks failure: the game
        ' stopped or 10 seconds passed.
        Do While (hostname = "Unknown") And (Failed = 0) And TimeSpent.TotalSeconds < 10
            RichTextBox1.Clear()
            Dim Buffer As String = New String(vbNullChar, 32678)
            RichTextBox1.Text = DapiGetText(Buffer, Len(Buffer), 5000)
            ' Keeps reading until at least 5 characters come back, the client is gone, or 10
            ' seconds have passed.
            Do While RichTextBox1.TextLength < 5 And Failed = 0
                If DapiIsVZThere() = False Then
                    MsgBox("VZones is not running")
                    Failed = 1
                Else
                    RichTextBox1.Text = DapiGetText(Buffer, Len(Buffer), 5000)
                End If
                LoopTime = Now
                TimeSpent = LoopTime.Subtract(StartTime)
                If TimeSpent.TotalSeconds > 10 Then
                    Failed = 1
                End If
            Loop
            If Failed = 0 Then
                Banner = InStr(1, RichTextBox1.Text, " * Solvevio by Fenbedex " & version_no & " * ")
                If Banner > 0 Then
                    LineStart = 0
                    NextBanner = 1
                    ' Moves Banner to the last copy of the banner. LineStart keeps the copy before
                    ' it, or 0, so the LF search starts there.
                    Do While NextBanner > 0
                        NextBanner = InStr(Banner + 1, RichTextBox1.Text, " * Solvevio by Fenbedex " & version_no & " * ")
                        If NextBanner > 0 Then
                            LineStart = Banner
                            Banner = NextBanner
                        End If
                    Loop
                    Found = LineStart
                    ' LineStart ends on the last LF before the latest banner, which is where that
                    ' chat line begins.
                    Do While Found < Banner
                        Found = InStr(LineStart + 1, RichTextBox1.Text, vbLf)
                        ' No LF after the banner: its line is the last, so the search ends.
                        If Found < 1 Then Found = RichTextBox1.TextLength + 1
                        If Found < Banner Then
                            LineStart = Found
                        End If
                    Loop
                    Found = InStr(LineStart + 1, RichTextBox1.Text, ": ")
                    ' The host name is the text from after that LF, or from the start of the text
                    ' when the banner's line is the first, up to the first ": ". For
                    ' "\nHost: * banner *" it is "Host".
                    hostname = Mid(RichTextBox1.Text, LineStart + 1, Found - LineStart - 1)
                End If
            End If
            LoopTime = Now
            TimeSpent = LoopTime.Subtract(StartTime)
        Loop
        ' On success the Start and Recover buttons are disabled and the round buttons are enabled.
        If Failed = 0 And hostname <> "Unknown" Then
            Appendtext = "Your Host is " & hostname
            DapiSpeak(Appendtext, 5000)
            Button_Start.Enabled = False
            Button_Recover.Enabled = False
            Button_nextRound.Enabled = True
            Button_ListWords.Enabled = True
            Button_sayletters.Enabled = True
        Else
            MsgBox("Error Getting Host Name, Try Again...")
        End If
    End Function
End Class
