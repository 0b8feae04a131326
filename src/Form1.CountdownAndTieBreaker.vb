' Runs a timed word round and a number-guessing tie breaker on one form, speaking progress through
' the Dapi calls. A one-second timer counts timeleft down. It replays the letters every five
' seconds when auto repeat is on, announces the last seconds, and at zero unlocks the scoring
' controls and closes the round. The tie breaker runs through four buttons in order:
' Button_TieBreaker lists one ranking's players, Button_StartTie clears state and asks for picks,
' Button_GetNumbers reads replies into RoundNames and RoundPick, and Button_PickNumber draws the
' host number and ranks players by distance from it. GetText and GetTextPick are scratch pairs
' reused by both the reading and the ranking, and interval, set from delay_num, is the minimum
' spacing between spoken lines; Option Strict Off lets Object values from GetValue and control
' text be compared and assigned without casts.
Option Strict Off
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each tick takes one second off timeleft. AutoRepeat holds the timeleft at which the letters
    ''' were last replayed, so replays come every five seconds while more than seven seconds remain,
    ''' plus once at 5. For example, with AutoRepeat at 60 the block runs at 55, sets AutoRepeat to
    ''' 55, and runs next at 50.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        timeleft = timeleft - 1

        If (timeleft <= (AutoRepeat - 5) And timeleft > 7) Or timeleft = 5 Then
            ' The timer is switched off while the words are fetched and the letters replayed, so
            ' no tick arrives during the replay, and it is switched back on once the replay ends.
            Timer1.Enabled = False
            AutoRepeat = timeleft
            If CB_AutoRepeat.Checked = True Then
                Call GetWordsFunction()
                Button_sayletters.PerformClick()
            End If
            Timer1.Enabled = True
        End If

        ' TextBox1 mirrors the count, and the label is built from its text.
        TextBox1.Text = timeleft
        Label_timeleft.Text = "Time Left = " & TextBox1.Text

        ' From 5 down, the timer is stopped before each spoken line and re-enabled only on the
        ' branches that keep counting; the zero branch leaves it stopped, which ends the round.
        If timeleft < 6 Then
            Timer1.Enabled = False
            ' If the check fails, the countdown stays paused and the pause button is relabelled,
            ' so Button_pausecountdown_Click takes the next click as a resume.
            If DapiIsVZThere() = False Then
                MsgBox("VZones is not running" & vbLf & "Countdown Paused")
                Button_pausecountdown.Text = "Resume CountDown"
            Else

                ' Fetching words is blocked while the count is spoken, and it is restored on the 1
                ' second and 2 to 5 second branches.
                Button_GetWords.Enabled = False

                If timeleft < 2 Then
                    If timeleft = 1 Then
                        DapiSpeak("1 Second left", 5000)
                        Button_GetWords.Enabled = True
                        Timer1.Enabled = True
                    Else
                        ' Start and finish bracket the spoken line, and the loop spins until
                        ' interval milliseconds have passed since the start, so the speak call's
                        ' own time counts toward the gap. The wait holds the form's thread.
                        TimesUpStart = DateAndTime.Now
                        DapiSpeak("Times Up!!", 5000)
                        TimesUpFinish = DateAndTime.Now
                        Do Until TimesUpFinish.Subtract(TimesUpStart).TotalMilliseconds >= interval
                            TimesUpFinish = DateAndTime.Now
                        Loop
                        ' With the round over, the listing, scoring and word-removal controls are
                        ' unlocked.
                        Button_ListWords.Enabled = True
                        Button_nextRound.Enabled = True
                        CB_AvieNames.Enabled = True
                        Button_saywords.Enabled = True
                        Button_ViewAll.Enabled = True
                        MenuItemRemoveWord.Enabled = True

                        Call GetWordsFunction()
                        Call roundtoday2()
                        CB_NameLetters.Enabled = True
                        ' Moves to the next entry of CB_NameLetters unless the last one is already
                        ' selected, in which case the selection stays on the last entry.
                        If CB_NameLetters.SelectedIndex < CB_NameLetters.Items.Count - 1 Then
                            CB_NameLetters.SelectedIndex = CB_NameLetters.SelectedIndex + 1
                        End If
                    End If
                Else
                    ' Reached for timeleft 2 to 5: the count is spoken and counting resumes.
                    TextBox1.Text = timeleft
                    DapiSpeak(TextBox1.Text & " Seconds left", 5000)
                    Timer1.Enabled = True
                    Button_GetWords.Enabled = True
                End If
            End If

        End If
    End Sub


    ''' <summary>
    ''' When the countdown is running it is paused around the fetch so no tick fires during it;
    ''' otherwise the timer is left stopped.
    ''' </summary>
    Private Sub Button_GetWords_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_GetWords.Click

        If Timer1.Enabled = True Then
            Timer1.Enabled = False
            Call GetWordsFunction()
            Timer1.Enabled = True
        Else
            Call GetWordsFunction()
        End If
    End Sub

    Private Sub Button_pausecountdown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_pausecountdown.Click
        ' Acts while the countdown runs, or after the tick handler paused it and relabelled this
        ' button; a stopped timer that still shows the Pause label, as after time is up, is
        ' ignored. The button text is the pause state, so both labels must match the ones the tick
        ' handler writes.
        If Timer1.Enabled = True Or Button_pausecountdown.Text = "Resume CountDown" Then
            ' The button is disabled while speaking, so a second click cannot toggle the state
            ' before the first one finishes.
            Button_pausecountdown.Enabled = False
            Timer1.Enabled = False
            If Button_pausecountdown.Text = "Pause CountDown" Then
                Button_pausecountdown.Text = "Resume CountDown"
                DapiSpeak("CountDown Paused", 5000)
            Else
                DapiSpeak("CountDown Resumed", 5000)
                Timer1.Enabled = True
                Button_pausecountdown.Text = "Pause CountDown"
            End If
            Button_pausecountdown.Enabled = True
        End If
    End Sub

    Private Sub Button_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Exit.Click
        Dim response As MsgBoxResult
        response = MsgBox("Are You Sure ?", MsgBoxStyle.YesNo)
        If response = MsgBoxResult.Yes Then    ' User chose Yes.
            Close()
        End If
    End Sub

    Private Sub Button_Start_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Start.Click
        Start()
    End Sub

    ''' <summary>
    ''' Maps the chosen text to milliseconds for interval; any text not listed falls back to 500 ms.
    ''' </summary>
    Private Sub delay_num_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles delay_num.SelectedIndexChanged
        interval = 500
        If delay_num.Text = "0.1 Seconds" Then interval = 100
        If delay_num.Text = "0.2 Seconds" Then interval = 200
        If delay_num.Text = "0.3 Seconds" Then interval = 300
        If delay_num.Text = "0.4 Seconds" Then interval = 400
        If delay_num.Text = "0.5 Seconds" Then interval = 500
        If delay_num.Text = "0.6 Seconds" Then interval = 600
        If delay_num.Text = "0.7 Seconds" Then interval = 700
        If delay_num.Text = "0.8 Seconds" Then interval = 800
        If delay_num.Text = "0.9 Seconds" Then interval = 900
        If delay_num.Text = "1 Second" Then interval = 1000
        If delay_num.Text = "2 Seconds" Then interval = 2000
    End Sub

    ''' <summary>
    ''' Each macro button speaks the macro with its own number through SayMacro.
    ''' </summary>
    Private Sub Button_macro1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro1.Click
        Call SayMacro(1)
    End Sub

    Private Sub Button_macro2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro2.Click
        Call SayMacro(2)
    End Sub
    Private Sub Button_macro3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro3.Click
        SayMacro(3)
    End Sub

    Private Sub Button_macro4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro4.Click
        SayMacro(4)
    End Sub

    Private Sub Button_macro5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro5.Click
        SayMacro(5)
    End Sub

    Private Sub Button_macro6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro6.Click
        SayMacro(6)
    End Sub

    Private Sub Button_macro7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro7.Click
        SayMacro(7)
    End Sub

    Private Sub Button_macro8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro8.Click
        SayMacro(8)
    End Sub

    ''' <summary>
    ''' Shows the stored text of the macro picked by number, using the control's value as the index
    ''' into MacroArray; the Integer-to-String assignment to txtmacro relies on Option Strict Off.
    ''' </summary>
    Private Sub NumericUpDown2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown2.ValueChanged
        Dim intMacro As Integer
        Dim txtmacro As String
        intMacro = NumericUpDown2.Value
        txtmacro = intMacro
        RichTextBox2.Text = MacroArray.GetValue(intMacro)
        GroupBox_Macro.Text = "Macro " & txtmacro
    End Sub
    ''' <summary>
    ''' Closes the settings panel by disabling it and moving it behind the word list, then saves.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        GB_Settings.Enabled = False
        GB_Settings.SendToBack()
        ListBox1.BringToFront()
        SaveSettings()
    End Sub

    Private Sub MenuItemEditSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemEditSettings.Click
        GB_Settings.Enabled = True
        GB_Settings.BringToFront()
    End Sub

    ''' <summary>
    ''' Removes the selected entry, whose text reads 'word Sent by name', revokes its points and
    ''' strikes the word from that player's list. For 'CAT Sent by Bob', InStr gives 4, the name
    ''' starts 9 characters later at 13, and the word length 3 (myindex - 1) picks the LetterScore
    ''' that is deducted.
    ''' </summary>
    Private Sub MenuItemRemoveWord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemRemoveWord.Click
        Dim myname, myword As String
        Dim myindex, searchindex As Integer

        ' A SelectedIndex of -1 means nothing is selected.
        If ListBox1.SelectedIndex = -1 Then

            MsgBox("No Words Selected")
            Exit Sub
        End If
        Dim response As MsgBoxResult
        response = MsgBox("Are you Sure you want to remove '" & ListBox1.SelectedItem & "' ?", MsgBoxStyle.YesNo)
        If response = MsgBoxResult.Yes Then

            myname = ListBox1.SelectedItem
            myindex = InStr(myname, " Sent by ")
            myname = Mid(myname, myindex + 9)

            ' Points are revoked where the name stands in the round and day arrays. A name missing
            ' from one, as after Add to Month or loading another points file, has none there.
            searchindex = Array.IndexOf(myarround, myname)
            If searchindex > -1 Then myarround2.SetValue(myarround2.GetValue(searchindex) - LetterScore(myindex - 1), searchindex)

            searchindex = Array.IndexOf(myarrday, myname)
            If searchindex > -1 Then myarrday2.SetValue(myarrday2.GetValue(searchindex) - LetterScore(myindex - 1), searchindex)
            myword = Mid(ListBox1.SelectedItem, 1, myindex - 1)
            DapiESP(myname, "Your word '" & myword & "' Has been removed and the points Revoked", 5000)
            ListBox1.Items.Remove(ListBox1.SelectedItem)

            ' Rankings are recomputed after the deductions.
            Call ReSort_Points()

            ' AvieWords holds, at the same index as the name in AvieNames, that player's words
            ' joined by line feeds; the search below ignores case.
            searchindex = Array.IndexOf(AvieNames, myname)
            myname = AvieWords.GetValue(searchindex)
            myindex = InStr(myname, vbLf & myword & vbLf, CompareMethod.Text)

            ' A match inside the list keeps everything up to the line feed before the word and
            ' resumes after the line feed that follows it. Writing | for a line feed, 'AT|CAT|DOG'
            ' with CAT gives myindex 3, so the kept parts are 'AT|' and 'DOG' and the result is
            ' 'AT|DOG'.
            If myindex > 0 Then
                If myname.Length > myword.Length + 1 Then
                    AvieWords.SetValue(Mid(myname, 1, myindex) & Mid(myname, myindex + myword.Length + 2), searchindex)
                Else
                    AvieWords.SetValue(Mid(myname, 1, myindex), searchindex)
                End If
            Else
                ' Otherwise the word may open the list with no line feed before it; the word and
                ' its line feed are dropped, and a list left with nothing is stored as a single
                ' space.
                If InStr(myname, myword & vbLf, CompareMethod.Text) = 1 Then
                    If myname.Length > myword.Length + 2 Then
                        AvieWords.SetValue(Mid(myname, myword.Length + 2), searchindex)
                    Else
                        AvieWords.SetValue(" ", searchindex)
                    End If
                Else
                    ' Reached when the word is found neither inside the list nor at its start; by
                    ' now the points were already revoked and the entry removed.
                    MsgBox("Error, Word Not Found")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lists the players of one ranking for the tie breaker. The ranking comes from whichever
    ''' points button is disabled, checked in the order round, day, month; with none disabled, TBAN
    ''' keeps its previous value. Entries read 'points - name', which is the form Button_GetNumbers
    ''' rebuilds to find a player's check box.
    ''' </summary>
    Private Sub Button_TieBreaker_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_TieBreaker.Click
        Dim myTBnr As Integer
        Dim mypoints As String
        Button_TieBreaker.Enabled = False
        GB_TieBreaker.BringToFront()
        GB_TieBreaker.Enabled = True
        CheckedListBox1.Items.Clear()

        If Button_pointsround.Enabled = False Then
            TBAN = 0
        ElseIf Button_pointsday.Enabled = False Then
            TBAN = 1
        ElseIf Button_pointsmonth.Enabled = False Then
            TBAN = 2
        End If

        For myTBnr = 0 To TBArray(TBAN).Length - 1
            ' Empty slots of the ranking array are skipped.
            If TBArray(TBAN).GetValue(myTBnr) <> Nothing Then
                mypoints = TBArray2(TBAN).GetValue(myTBnr)
                CheckedListBox1.Items.Add(mypoints & " - " & TBArray(TBAN).GetValue(myTBnr))

            End If
        Next
        Button_TieBreaker.Enabled = True

    End Sub

    Private Sub Button_ExitTie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ExitTie.Click
        GB_TieBreaker.SendToBack()
        GB_TieBreaker.Enabled = False
    End Sub

    ''' <summary>
    ''' Clears the picks and replies from any earlier tie breaker, announces the new one, enables
    ''' reading of replies and asks for numbers.
    ''' </summary>
    Private Sub Button_StartTie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_StartTie.Click
        CheckedListBox1.ClearSelected()
        GB_TieBreaker.Enabled = False
        Button_StartTie.Enabled = False

        Array.Clear(GetTextPick, 0, GetTextPick.Length)
        Array.Clear(GetText, 0, GetText.Length)
        Array.Clear(RoundNames, 0, RoundNames.Length)
        Array.Clear(RoundPick, 0, RoundPick.Length)
        RTB_TieBreaker.Clear()
        TieAnnounceStart = DateAndTime.Now
        DapiSpeak("Starting New TieBreaker", 5000)
        TieAnnounceFinish = DateAndTime.Now
        Do Until TieAnnounceFinish.Subtract(TieAnnounceStart).TotalMilliseconds >= interval
            TieAnnounceFinish = DateAndTime.Now
        Loop
        Button_GetNumbers.Enabled = True
        GB_TieBreaker.Enabled = True

        Button_ListWhoCanAnswer.Enabled = True
        Button_NeedsToAnswer.Enabled = True

        ' The player list is locked so the checked set stays fixed while picks come in;
        ' Button_GetNumbers uses that set to decide who may answer.
        CheckedListBox1.Enabled = False
        Call WhoCan(1)

        TieAnnounceStart = DateAndTime.Now
        ' Button_GetNumbers searches for this exact wording, so changing one means changing the
        ' other.
        DapiSpeak("Please ESP " & hostname & " a Number from 1 to 100 now", 5000)
        TieAnnounceFinish = DateAndTime.Now
        Do Until TieAnnounceFinish.Subtract(TieAnnounceStart).TotalMilliseconds >= interval
            TieAnnounceFinish = DateAndTime.Now
        Loop
    End Sub

    ''' <summary>
    ''' Reads the latest chat text, takes the numbers sent by ESP after the last request, and
    ''' records each allowed player's pick in RoundNames and RoundPick without letting two players
    ''' hold the same number.
    ''' </summary>
    Private Sub Button_GetNumbers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_GetNumbers.Click
        Dim myname, mypoints, mynumber As String
        Dim mynumbernr, searchindex, mayanswer, myestart, myestop, mycolon, listindex, position As Integer

        GB_TieBreaker.Enabled = False
        Array.Clear(GetText, 0, GetText.Length)
        Array.Clear(GetTextPick, 0, GetTextPick.Length)
        ' DapiGetText is given a buffer of null characters and its length; fewer than 5 characters
        ' back is treated as a timeout, and the panel reopens.
        RichTextBox1.Text = DapiGetText(New String(vbNullChar, 32678), Len(New String(vbNullChar, 32678)), 1500)
        If RichTextBox1.TextLength < 5 Then
            MsgBox("DapiTimeOut... Please Try again")
            GB_TieBreaker.Enabled = True
            Exit Sub
        End If

        position = 1
        ' Finds the last line where the host asked for numbers, and parsing begins one past its
        ' line feed so only replies after the latest request count. With no request in the text,
        ' parsing starts at the top.
        myestop = InStr(position, RichTextBox1.Text, vbLf & hostname & ": Please ESP " & hostname & " a Number from 1 to 100 now")
        myestart = myestop + 1
        If myestop > 0 Then
            'If overlap then we need to find the end point off all the Please ESP 

            Do Until myestop = 0
                position = myestart
                myestop = InStr(position, RichTextBox1.Text, vbLf & hostname & ": Please ESP " & hostname & " a Number from 1 to 100 now")
                If myestop > 0 Then myestart = myestop + 1
            Loop
        Else
            myestart = 1
        End If

        ' Each pass handles one line starting with 'ESP from ', taking the name between those 9
        ' characters and the next ': '. myestart then becomes the next line feed, or one past the
        ' end when there is none; when no ESP line remains it becomes 0, which ends the loop.
        Do Until myestart >= RichTextBox1.TextLength Or myestart <= 0
            myestop = InStr(myestart, RichTextBox1.Text, vbLf & "ESP from ")
            If myestop > 0 Then
                myestop = myestop + 1
                mycolon = InStr(myestop, RichTextBox1.Text, ": ")
                If mycolon < 1 Then mycolon = RichTextBox1.TextLength
                myname = Mid(RichTextBox1.Text, myestop + 9, mycolon - myestop - 9)

                myestart = InStr(mycolon, RichTextBox1.Text, vbLf)
                If myestart < 1 Then myestart = RichTextBox1.TextLength + 1

                ' The number is the text between ": " and the next line feed, or the end of the
                ' text on its last line.
                mynumber = Mid(RichTextBox1.Text, mycolon + 2, myestart - mycolon - 2)
                mynumbernr = MakeNumber(mynumber)
                ' Only 1 to 100 is taken, so MakeNumber's 0 for no digits is dropped. A player who
                ' sends several numbers keeps the last one, because their slot in GetText is
                ' reused and the pick overwritten; a new name takes the first empty slot.
                If mynumbernr > 0 And mynumbernr < 101 Then
                    searchindex = Array.IndexOf(GetText, myname)
                    If searchindex = -1 Then
                        searchindex = Array.IndexOf(GetText, Nothing)
                        GetText.SetValue(myname, searchindex)
                    End If
                    GetTextPick.SetValue(mynumbernr, searchindex)
                End If
            Else
                myestart = 0
            End If

        Loop
        searchindex = 0
        Do Until searchindex >= GetText.Length
            If GetText.GetValue(searchindex) <> Nothing Then
                myname = GetText.GetValue(searchindex)
                mayanswer = 0

                ' A player may answer if their 'points - name' entry is checked, or anyone may
                ' answer when nothing is checked.
                If Array.IndexOf(TBArray(TBAN), myname) > -1 Then
                    listindex = Array.IndexOf(TBArray(TBAN), myname)
                    mypoints = TBArray2(TBAN).GetValue(listindex)

                    listindex = CheckedListBox1.Items.IndexOf(mypoints & " - " & TBArray(TBAN).GetValue(listindex))
                    If CheckedListBox1.GetItemCheckState(listindex) = CheckState.Checked Then mayanswer = 1
                End If
                If CheckedListBox1.CheckedItems.Count = 0 Then mayanswer = 1

                If mayanswer = 1 Then

                    position = Array.IndexOf(RoundNames, myname)
                    ' RichTextBox1 is reused to hold the pick as text for the messages.
                    RichTextBox1.Text = GetTextPick.GetValue(searchindex)
                    If position > -1 Then
                        ' A player who already has a pick and sends a different one keeps the old
                        ' pick if the new number belongs to someone else; otherwise the new number
                        ' replaces it. Resending the same number draws no reply.
                        If GetTextPick.GetValue(searchindex) <> RoundPick.GetValue(position) Then
                            PickReplyStart = DateAndTime.Now
                            If Array.IndexOf(RoundPick, GetTextPick.GetValue(searchindex)) > -1 Then
                                TB_Temp.Text = RoundPick.GetValue(position)
                                DapiESP(myname, "Your New Pick of " & RichTextBox1.Text & " Has Already been sent in, Your Number is still " & TB_Temp.Text, 5000)
                            Else
                                RoundPick.SetValue(GetTextPick.GetValue(searchindex), position)
                                DapiESP(myname, "Your Pick has been change to " & RichTextBox1.Text, 5000)
                            End If
                            PickReplyFinish = DateAndTime.Now
                            Do Until PickReplyFinish.Subtract(PickReplyStart).TotalMilliseconds >= interval
                                PickReplyFinish = DateAndTime.Now
                            Loop

                        End If

                    Else
                        ' A first pick that another player already holds is refused; otherwise it
                        ' takes the first empty slot of RoundNames, with the number at the same
                        ' index of RoundPick.
                        PickReplyStart = DateAndTime.Now
                        If Array.IndexOf(RoundPick, GetTextPick.GetValue(searchindex)) > -1 Then
                            DapiESP(myname, "Your Pick of " & RichTextBox1.Text & " Has Already been sent in, Please pick again", 5000)
                        Else
                            position = Array.IndexOf(RoundNames, Nothing)
                            RoundPick.SetValue(GetTextPick.GetValue(searchindex), position)
                            RoundNames.SetValue(myname, position)
                            DapiESP(myname, "Your Pick of " & RichTextBox1.Text & " Has been Accepted", 5000)

                        End If
                        PickReplyFinish = DateAndTime.Now
                        Do Until PickReplyFinish.Subtract(PickReplyStart).TotalMilliseconds >= interval
                            PickReplyFinish = DateAndTime.Now
                        Loop

                    End If
                End If
            End If
            searchindex = searchindex + 1
        Loop
        ' Sorting by name carries each pick along with its player; empty slots sort first and are
        ' skipped in the listing.
        Array.Sort(RoundNames, RoundPick)
        RTB_TieBreaker.Clear()
        searchindex = 0
        Do Until searchindex >= RoundNames.Length
            If RoundNames.GetValue(searchindex) <> Nothing Then
                myname = RoundNames.GetValue(searchindex)
                RTB_TieBreaker.AppendText(myname & " - ")
                RTB_TieBreaker.AppendText(RoundPick.GetValue(searchindex))
                RTB_TieBreaker.AppendText(vbCrLf)
            End If
            searchindex = searchindex + 1
        Loop
        GB_TieBreaker.Enabled = True
    End Sub

    ''' <summary>
    ''' Keeps only the ASCII digits '0' to '9' (codes 48 to 57) and joins them, so "4 2" gives 42
    ''' and "a7b" gives 7. It returns 0 when there are no digits, or more than nine, which an Integer
    ''' may not hold.
    ''' </summary>
    Private Function MakeNumber(ByVal word As String)
        Dim searchIndex As Integer
        Dim value As Integer, tempvalue As String
        tempvalue = ""
        For searchIndex = 1 To word.Length
            value = Asc(Mid(word, searchIndex, 1))
            If value < 58 And value > 47 Then
                tempvalue = tempvalue & Mid(word, searchIndex, 1)
            End If
        Next
        If tempvalue = "" Or tempvalue.Length > 9 Then Return 0
        ' The digit string is returned as it is, and the caller's Integer assignment converts it,
        ' so "007" becomes 7.
        Return tempvalue
    End Function

    ''' <summary>
    ''' Collects the latest picks first, then draws the host number and announces each player by
    ''' distance from it, closest first. GetText and GetTextPick are reused here for the name and
    ''' the distance.
    ''' </summary>
    Private Sub Button_PickNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_PickNumber.Click
        Button_GetNumbers.PerformClick()
        GB_TieBreaker.Enabled = False

        Dim myHostPick, myIndex, mypick, mydistance As Integer
        Dim RandomNumber As New Random()

        Array.Clear(GetText, 0, GetText.Length)
        Array.Clear(GetTextPick, 0, GetTextPick.Length)

        ' The upper bound of Next is exclusive, so the draw is 1 to 100.
        myHostPick = RandomNumber.Next(1, 101)
        TB_Temp.Text = myHostPick
        PickNumberStart = DateAndTime.Now
        DapiSpeak("The Host picks " & TB_Temp.Text, 5000)
        PickNumberFinish = DateAndTime.Now
        Do Until PickNumberFinish.Subtract(PickNumberStart).TotalMilliseconds >= interval
            PickNumberFinish = DateAndTime.Now
        Loop

        For myIndex = 0 To RoundNames.Length - 1

            If RoundNames.GetValue(myIndex) <> Nothing Then

                mypick = RoundPick.GetValue(myIndex) - myHostPick
                ' The square root of the square is the absolute difference: a pick of 30 against
                ' 42 gives -12, then 144, then 12.
                mydistance = Math.Sqrt(mypick * mypick)
                mypick = Array.IndexOf(GetText, Nothing)
                GetText.SetValue(RoundNames.GetValue(myIndex), mypick)
                GetTextPick.SetValue(mydistance, mypick)
            End If
        Next
        ' Sorting by distance reorders the names with it; Array.Sort is not stable, so players at
        ' equal distance come in no set order.
        Array.Sort(GetTextPick, GetText)

        For myIndex = 0 To GetText.Length - 1
            If GetText.GetValue(myIndex) <> Nothing Then
                ' The player's own guess is looked up by name in RoundNames.
                mypick = Array.IndexOf(RoundNames, GetText.GetValue(myIndex))
                TB_Temp.Text = RoundPick.GetValue(mypick)
                RichTextBox1.Text = GetTextPick.GetValue(myIndex)
                PickNumberStart = DateAndTime.Now
                ' A distance of 0 means the exact number.
                If GetTextPick.GetValue(myIndex) = 0 Then
                    DapiSpeak(GetText.GetValue(myIndex) & " Got it Spot On WTG !!", 5000)
                Else
                    DapiSpeak(GetText.GetValue(myIndex) & " Was '" & RichTextBox1.Text & "' Away, with a guess of " & TB_Temp.Text, 5000)
                End If
                PickNumberFinish = DateAndTime.Now
                Do Until PickNumberFinish.Subtract(PickNumberStart).TotalMilliseconds >= interval
                    PickNumberFinish = DateAndTime.Now
                Loop
            End If
        Next
        PickNumberStart = DateAndTime.Now
        DapiSpeak(" ++ End of List ++ ", 5000)
        PickNumberFinish = DateAndTime.Now
        Do Until PickNumberFinish.Subtract(PickNumberStart).TotalMilliseconds >= interval
            PickNumberFinish = DateAndTime.Now
        Loop
        ' The panel reopens only after the whole list has been read out.
        GB_TieBreaker.Enabled = True
    End Sub

    ''' <summary>
    ''' Selecting an item flips its check mark, so each click toggles whether that player may
    ''' answer.
    ''' </summary>
    Private Sub CheckedListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckedListBox1.SelectedIndexChanged
        If CheckedListBox1.SelectedIndex > -1 Then
            If CheckedListBox1.GetItemCheckState(CheckedListBox1.SelectedIndex) = CheckState.Checked Then
                CheckedListBox1.SetItemChecked(CheckedListBox1.SelectedIndex, False)
            Else
                CheckedListBox1.SetItemChecked(CheckedListBox1.SelectedIndex, True)
            End If
        End If
    End Sub

End Class
