''' <summary>Macros, settings, the tie breaker and Recover.</summary>
Public Class HostToolsTests

    ''' <summary>Edits macro number to the text and saves, through the Edit Macros box.</summary>
    Private Shared Sub EditMacro(ByVal form As Form1, ByVal number As Integer, ByVal text As String)
        ' Opening the Edit Macros box comes first because the number and text below are set inside
        ' that box, and Button_SaveMacros then stores them.
        form.MenuItemEditMacros.PerformClick()
        ' The number is set before the text because choosing a macro number loads that macro's
        ' saved text into RichTextBox2, which would replace any text typed earlier.
        form.NumericUpDown2.Value = number
        form.RichTextBox2.Text = text
        Press(form.Button_SaveMacros)
    End Sub

    <Fact>
    Public Sub MacrosAreSpokenOrEspedToTheNamedPlayer()
        Using form As Form1 = OpenForm()
            ' The blank middle line produces no chat line: the expected output holds only the two
            ' non-empty lines, each spoken with the "Host: " prefix.
            EditMacro(form, 1, "Welcome all" & vbLf & vbLf & "Have fun")
            Press(form.Button_macro1)
            Assert.EndsWith("Host: Welcome all" & vbLf & "Host: Have fun" & vbLf, Chat())
            ' With CheckBox1 ticked and a name in TextBox3, the same macro goes out as one ESP per
            ' line to that player instead of being spoken.
            form.CheckBox1.Checked = True
            form.TextBox3.Text = "Ann"
            Press(form.Button_macro1)
            Assert.EndsWith("ESP to Ann: Welcome all" & vbLf & "ESP to Ann: Have fun" & vbLf, Chat())
            ' Saving empty text leaves macro 2 with nothing to say, so its button shows a message
            ' box, which Answers records and closes with OK.
            EditMacro(form, 2, "")
            Using answers As New Answers()
                Press(form.Button_macro2)
                Assert.Equal({"No Macro to Say"}, answers.Shown)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub EditedMacrosAndTheirTooltipsComeBackAfterARestart()
        Using form As Form1 = OpenForm()
            ' The tooltip keeps only the first line, cut to 30 characters, so this one becomes "A
            ' first line that runs well pa". The shorter "Short" stays whole, and a macro never
            ' edited keeps "Macro N".
            EditMacro(form, 3, "A first line that runs well past thirty characters" & vbLf & "second")
            EditMacro(form, 4, "Short" & vbLf & "second")
            form.NumericUpDown2.Value = 1
            Press(form.Button_MacroExit)
            Assert.False(form.GroupBox_Macro.Enabled)
        End Using
        ' Reopen keeps the same working folder and clears Form1's Shared fields, so anything seen
        ' after it must have been read back from the files that the first form wrote.
        Using form As Form1 = Reopen()
            Assert.Equal("A first line that runs well pa", form.ToolTip1.GetToolTip(form.Button_macro3))
            Assert.Equal("Short", form.ToolTip1.GetToolTip(form.Button_macro4))
            Assert.Equal("Macro 5", form.ToolTip1.GetToolTip(form.Button_macro5))
            ' Choosing macro 4 loads its full saved text, blank line breaks included, and retitles
            ' the group box.
            form.NumericUpDown2.Value = 4
            Assert.Equal("Short" & vbLf & "second", form.RichTextBox2.Text)
            Assert.Equal("Macro 4", form.GroupBox_Macro.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SettingsAreSavedAndReadAtTheNextStart()
        Using form As Form1 = OpenForm()
            form.MenuItemEditSettings.PerformClick()
            Assert.True(form.GB_Settings.Enabled)
            form.NumericUpDown1.Value = 45
            ' Index 2 sets Form1.interval to 300 ms as soon as it is chosen, before any save. The
            ' settings file stores the index ("Talk Delay = 2"), not the milliseconds, and after a
            ' restart it shows as "0.3 Seconds".
            form.delay_num.SelectedIndex = 2
            Assert.Equal(300, Form1.interval)
            form.CB_AutoRepeat.Checked = True
            form.RB_AlphaOrder.Checked = True
            ' Button1 writes all five settings lines in a fixed order with LF endings and closes
            ' the settings box; the exact file text is checked below.
            Press(form.Button1)
            Assert.False(form.GB_Settings.Enabled)
        End Using
        Assert.Equal("SOLVEVIO SETTINGS FILE" & vbLf & "Round Length = 45" & vbLf & "Talk Delay = 2" & vbLf & "AutoRepeat = True" & vbLf &
                     "List Results = Alpha Order" & vbLf, File.ReadAllText("SolvevioSettings.hbu"))
        Using form As Form1 = Reopen()
            Assert.Equal(45D, form.NumericUpDown1.Value)
            Assert.Equal("0.3 Seconds", form.delay_num.Text)
            Assert.Equal(300, Form1.interval)
            Assert.True(form.CB_AutoRepeat.Checked)
            Assert.True(form.RB_AlphaOrder.Checked)
        End Using
    End Sub

    ''' <summary>Day points for Ann, Bob and Cid, the tie breaker opened on them, and Ann and Bob checked.</summary>
    Private Shared Function TieBreaker() As Form1
        ' Giving each player 5 day points makes the tie breaker list show items of the form "5 -
        ' Name", which the selections below match exactly.
        Dim form As Form1 = OpenForm()
        Press(form.Button_Start)
        For Each name As String In {"Ann", "Bob", "Cid"}
            AddPoints(form, form.Button_pointsday, name, 5)
        Next
        Press(form.Button_TieBreaker)
        ' Only Ann and Bob are selected here; the chat checks in the tests below expect only those
        ' two to be allowed to answer, while Cid is left out.
        For Each item As String In {"5 - Ann", "5 - Bob"}
            form.CheckedListBox1.SelectedItem = item
        Next
        Press(form.Button_StartTie)
        Return form
    End Function

    <Fact>
    Public Sub TieBreakerTakesOneFreeNumberFromEachCheckedPlayer()
        Using form As Form1 = TieBreaker()
            Assert.EndsWith("Host: Starting New TieBreaker" & vbLf & "Host: Only The Following People May Answer" & vbLf & "Host: Ann" & vbLf &
                            "Host: Bob" & vbLf & "Host: Please ESP Host a Number from 1 to 100 now" & vbLf, Chat())
            ' Ann's 42 is accepted, and Bob's 42 is refused because it is already taken. The test
            ' expects no reply to Cid, who was not chosen, or to Bob's 150, which is outside 1 to
            ' 100, since the chat ends with the refusal.
            Say("ESP from Ann: 42", "ESP from Bob: 42", "ESP from Cid: 7", "ESP from Bob: 150")
            Press(form.Button_GetNumbers)
            Assert.EndsWith("ESP to Ann: Your Pick of 42 Has been Accepted" & vbLf &
                            "ESP to Bob: Your Pick of 42 Has Already been sent in, Please pick again" & vbLf, Chat())
            Assert.Equal({"Ann - 42"}, Lines(form.RTB_TieBreaker))
            Say("ESP from Bob: 50")
            Press(form.Button_GetNumbers)
            Assert.EndsWith("ESP to Bob: Your Pick of 50 Has been Accepted" & vbLf, Chat())
            ' A player who already has a pick may change it only to a free number: 50 is Bob's, so
            ' Ann keeps 42, while 60 replaces it. The box keeps one line per player.
            Say("ESP from Ann: 50")
            Press(form.Button_GetNumbers)
            Assert.EndsWith("ESP to Ann: Your New Pick of 50 Has Already been sent in, Your Number is still 42" & vbLf, Chat())
            Say("ESP from Ann: 60")
            Press(form.Button_GetNumbers)
            Assert.EndsWith("ESP to Ann: Your Pick has been change to 60" & vbLf, Chat())
            Assert.Equal({"Ann - 60", "Bob - 50"}, Lines(form.RTB_TieBreaker))
            ' The last ESP may come without its LF.
            File.AppendAllText("vzchat.txt", "ESP from Bob: 70")
            Press(form.Button_GetNumbers)
            Assert.EndsWith("ESP to Bob: Your Pick has been change to 70" & vbLf, Chat())
            Assert.Equal({"Ann - 60", "Bob - 70"}, Lines(form.RTB_TieBreaker))
        End Using
    End Sub

    <Fact>
    Public Sub WithNoOneCheckedEveryoneMayAnswer()
        Using form As Form1 = OpenForm()
            Press(form.Button_Start)
            Press(form.Button_TieBreaker)
            Press(form.Button_StartTie)
            Assert.Contains("Host: Everyone May Answer" & vbLf, Chat())
            Say("ESP from Ann: 42", "ESP from Zed: 7")
            Press(form.Button_GetNumbers)
            Assert.Equal({"Ann - 42", "Zed - 7"}, Lines(form.RTB_TieBreaker))
        End Using
    End Sub

    <Fact>
    Public Sub TieBreakerListsWhoMayAnswerAndWhoStillNeedsTo()
        Using form As Form1 = TieBreaker()
            Press(form.Button_ListWhoCanAnswer)
            Assert.EndsWith("Host: Only The Following People May Answer" & vbLf & "Host: Ann" & vbLf & "Host: Bob" & vbLf & "Host:  ++ End Of List ++ " & vbLf, Chat())
            Say("ESP from Ann: 42")
            ' Only allowed players without an accepted number are listed, so after Ann answers,
            ' only Bob remains.
            Press(form.Button_NeedsToAnswer)
            Assert.EndsWith("Host: Checking Who Still needs to Send in a Number" & vbLf & "Host: Bob" & vbLf & "Host:  ++ End Of List ++ " & vbLf, Chat())
            ' MenuItem1 sits on ContextMenu4, which is attached to the Needs To Answer button, and
            ' ESPs a reminder to each player still missing a number.
            form.MenuItem1.PerformClick()
            Assert.EndsWith("ESP to Bob: TieBreaker - Please ESP me a Number between 1 & 100" & vbLf, Chat())
            Assert.Same(form.ContextMenu4, form.Button_NeedsToAnswer.ContextMenu)
        End Using
    End Sub

    <Fact>
    Public Sub AutoFillGivesDistinctNumbersAndPickNumberReadsTheClosestFirst()
        Using form As Form1 = TieBreaker()
            Say("ESP from Ann: 42")
            ' A menu click does not go through Press, so Pump is called here by hand. AutoFill
            ' gives Bob a random number from 1 to 100 that is not Ann's 42.
            form.MI_AutoFill.PerformClick()
            Pump()
            Assert.EndsWith("Host: Bob Has not answered and a Number has been randomly picked for them" & vbLf & "Host:  ++ End Of List ++ " & vbLf, Chat())
            Dim picks As String() = Lines(form.RTB_TieBreaker)
            Assert.Equal("Ann - 42", picks(0))
            Assert.Matches("^Bob - ([1-9]|[1-9][0-9]|100)$", picks(1))
            Assert.NotEqual("Bob - 42", picks(1))
            Press(form.Button_PickNumber)
            Dim said As String() = Chat().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
            ' "Host: The Host picks " is 21 characters long, so Substring(21) leaves just the
            ' host's number.
            Dim host As Integer = CInt(said.Last(Function(x) x.StartsWith("Host: The Host picks ")).Substring(21))
            ' The two chat lines right after the host's pick are the readings for the two players,
            ' closest first.
            Dim read As String() = said.Skip(Array.FindLastIndex(said, Function(x) x.StartsWith("Host: The Host picks ")) + 1).Take(2).ToArray()
            ' Substring(6) drops "Ann - " and keeps the guess. For example, with a host pick of
            ' 50, "Ann - 42" is 8 away and is read as "Ann Was '8' Away, with a guess of 42"; an
            ' exact match is read as "Got it Spot On WTG !!".
            Dim distance = Function(pick As String) If(CInt(pick.Substring(6)) = host, 0, Math.Abs(CInt(pick.Substring(6)) - host))
            Dim expected As String() = picks.OrderBy(distance).Select(
                Function(pick) If(distance(pick) = 0, pick.Substring(0, 3) & " Got it Spot On WTG !!",
                                  pick.Substring(0, 3) & " Was '" & distance(pick) & "' Away, with a guess of " & pick.Substring(6))).ToArray()
            ' The order is checked only when the distances differ, because a tie gives no defined
            ' order to compare against.
            If distance(picks(0)) <> distance(picks(1)) Then Assert.Equal(expected.Select(Function(x) "Host: " & x), read)
            Assert.EndsWith("Host:  ++ End of List ++ " & vbLf, Chat())
        End Using
    End Sub

    <Fact>
    Public Sub ResetAndExitTheTieBreaker()
        Using form As Form1 = TieBreaker()
            ' Reset clears the round of picks but keeps the tie breaker open: Get Numbers goes off
            ' and the player list and Start come back. Exit then turns off the whole group.
            Press(form.Button_ReSetTie)
            Assert.False(form.Button_GetNumbers.Enabled)
            Assert.True(form.CheckedListBox1.Enabled)
            Assert.True(form.Button_StartTie.Enabled)
            Press(form.Button_ExitTie)
            Assert.False(form.GB_TieBreaker.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub RecoverResumesAPausedRound()
        ' The form is disposed mid-round after Get Words, so the only way the second form can
        ' learn about the round is through the files this one leaves in the folder.
        Using form As Form1 = OpenForm()
            StartRound(form, "Big Red")
            Say("ESP from Ann: bird", "ESP from Bob: rig")
            Press(form.Button_GetWords)
        End Using
        Using form As Form1 = Reopen()
            Press(form.Button_Recover)
            ' Recover rebuilds the word list and the round points, 2 each for bird and rig, from
            ' those files alone.
            Assert.Equal({"BIRD Sent by Ann", "RIG Sent by Bob"}, form.ListBox1.Items.Cast(Of String)())
            Assert.Equal({"Ann = 2", "Bob = 2"}, Lines(form.rtb_pointsround))
            Assert.Equal("Big Red", form.CB_NameLetters.Text)
            Assert.Equal("bigred", form.TB_letters.Text)
            ' The recovered countdown waits paused at the full 30 seconds from the settings file
            ' until the host presses Resume, which turns on Timer1.
            Assert.Equal("Resume CountDown", form.Button_pausecountdown.Text)
            Assert.EndsWith("Host: The Name For Round 1 is - Big Red" & vbLf & "Host: CountDown Currently Paused at 30 Seconds remaining" & vbLf, Chat())
            Assert.Equal("Round Number = 1", form.Label_RoundNumber.Text)
            Press(form.Button_pausecountdown)
            Assert.True(form.Timer1.Enabled)
            ' Selecting a player shows that player's accepted words in upper case, one per line.
            form.CB_AvieNames.SelectedItem = "Ann"
            Assert.Equal("BIRD" & vbLf, form.RTB_AvieWords.Text)
        End Using
    End Sub

    <Fact>
    Public Sub RecoverResumesARoundNotYetReadAmongTheLoadedNames()
        Using form As Form1 = OpenForm()
            ' Month points and a loaded names list are both set up before the round starts, so
            ' Recover has to restore each of them. The 6 second round length should show up as the
            ' paused time.
            AddPoints(form, form.Button_pointsmonth, "Cid", 10)
            LoadNames(form, "Big Red" & vbLf & "Sun Hat" & vbLf & "Old Cab" & vbLf)
            form.NumericUpDown1.Value = 6
            Press(form.Button_Start)
            ' Next Round with no name typed takes the first loaded name, and after recovery it is
            ' still at index 0.
            Press(form.Button_nextRound)
        End Using
        Using form As Form1 = Reopen()
            Press(form.Button_Recover)
            Assert.EndsWith("Host: CountDown Currently Paused at 6 Seconds remaining" & vbLf, Chat())
            Assert.Equal("Round Number = 1", form.Label_RoundNumber.Text)
            Assert.Equal({"Big Red", "Sun Hat", "Old Cab"}, form.CB_NameLetters.Items.Cast(Of String)())
            Assert.Equal(0, form.CB_NameLetters.SelectedIndex)
            Assert.Equal({"Cid = 10"}, Lines(form.rtb_pointsmonth))
        End Using
    End Sub

    <Fact>
    Public Sub NextRoundAndRecoverTakeTheNamesLastOneLetterWord()
        Using form As Form1 = OpenForm()
            ' The round name is split into lower-case words, and the one-letter "a" at the end is
            ' kept as a word of its own, both when the round starts and after Recover.
            StartRound(form, "Bird A")
            Assert.Equal({"bird", "a"}, form.ListBox2.Items.Cast(Of String)())
        End Using
        Using form As Form1 = Reopen()
            Press(form.Button_Recover)
            Assert.Equal({"bird", "a"}, form.ListBox2.Items.Cast(Of String)())
        End Using
    End Sub

    <Fact>
    Public Sub RecoverReportsAFinishedRoundOrThatThereIsNoFile()
        Using form As Form1 = OpenForm()
            Using answers As New Answers()
                ' Before any round has been played there is no recover file, and Recover says so
                ' in a message box.
                Press(form.Button_Recover)
                Assert.Equal({"Error No Recover File"}, answers.Shown)
            End Using
            ' FinishedRound plays a one-second round to its end, so the recover file it leaves
            ' describes a finished round, not a paused one.
            FinishedRound(form, "ESP from Ann: bird")
        End Using
        Using form As Form1 = Reopen()
            Press(form.Button_Recover)
            ' After a finished round, Recover announces the round number, re-enables Next Round
            ' and restores the day points, giving Ann 2 for bird.
            Assert.EndsWith("Host: Recover Compleat, We finished round 1" & vbLf, Chat())
            Assert.True(form.Button_nextRound.Enabled)
            Assert.Equal({"Ann = 2"}, Lines(form.rtb_pointsday))
        End Using
    End Sub
End Class
