''' <summary>Hosting a round, from Start to the word lists, and Exit.</summary>
Public Class RoundTests

    <Fact>
    Public Sub StartFindsTheHostInTheChat()
        Using form As Form1 = OpenForm()
            Press(form.Button_Start)
            ' The host's name is taken from the speaker of the banner line that Start writes to
            ' the chat.
            Assert.EndsWith("Host:  * Solvevio by Fenbedex v1.02 * " & vbLf & "Host: Your Host is Host" & vbLf, Chat())
            Assert.Equal("Host", Form1.hostname)
            Assert.True(form.Button_nextRound.Enabled)
        End Using
        ' The banner's line may be the first of the chat text, with no LF before it.
        File.WriteAllText("vzchat.txt", "")
        Using form As Form1 = Reopen()
            Press(form.Button_Start)
            Assert.Equal("Host:  * Solvevio by Fenbedex v1.02 * " & vbLf & "Host: Your Host is Host" & vbLf, Chat())
        End Using
        ' Or the last, with no LF after it, as the chat client may give it.
        Using form As Form1 = Reopen()
            ' This task waits until Start has written the banner again after the host line left by
            ' the earlier form. It then strips the trailing LF, so the host line that follows is
            ' glued onto the banner.
            Dim dropLastLf As Threading.Tasks.Task = Threading.Tasks.Task.Run(
                Sub()
                    Do Until Chat().EndsWith("Host: Your Host is Host" & vbLf & "Host:  * Solvevio by Fenbedex v1.02 * " & vbLf)
                        ' Polling every 5 ms lets the task act while Press is still waiting on the
                        ' chat.
                        Threading.Thread.Sleep(5)
                    Loop
                    File.WriteAllText("vzchat.txt", Chat().TrimEnd(vbLf(0)))
                End Sub)
            Press(form.Button_Start)
            ' The task has finished before Start returns, so the host was found even with the LF
            ' missing.
            Assert.True(dropLastLf.IsCompleted)
            Assert.EndsWith("Host:  * Solvevio by Fenbedex v1.02 * Host: Your Host is Host" & vbLf, Chat())
            Assert.Equal("Host", Form1.hostname)
        End Using
    End Sub

    <Fact>
    Public Sub LoadNamesFillsTheNameBox()
        Using form As Form1 = OpenForm()
            LoadNames(form, "Big Red" & vbLf & "Dog Sled" & vbLf & "Zebra")
            ' Each line of the file becomes one item, and the first item is selected.
            Assert.Equal({"Big Red", "Dog Sled", "Zebra"}, form.CB_NameLetters.Items.Cast(Of String)())
            Assert.Equal("Big Red", form.CB_NameLetters.Text)
            ' A file saved on Windows, whose last name is three letters: every name comes in, without its CR.
            LoadNames(form, "Big Red" & vbCrLf & "Sun Hat" & vbCrLf & "Cab" & vbCrLf)
            Assert.Equal({"Big Red", "Sun Hat", "Cab"}, form.CB_NameLetters.Items.Cast(Of String)())
        End Using
    End Sub

    <Fact>
    Public Sub NextRoundSetsUpTheRoundAndBacksItUp()
        Using form As Form1 = OpenForm()
            StartRound(form, "Big-Top 2!")
            Assert.EndsWith("Host: Starting New Round" & vbLf & "Host: The Name For Round 1 is - Big-Top 2!" & vbLf &
                            "Host: Timer Started, you have 30 Seconds" & vbLf, Chat())
            ' The letters are the name lower-cased, with the space and punctuation taken out:
            ' "Big-Top 2!" becomes "bigtop2".
            Assert.Equal("bigtop2", form.TB_letters.Text)
            ' The name's words are kept lower-cased and split on spaces, with their punctuation
            ' kept, so they can be refused as guesses.
            Assert.Equal({"big-top", "2!"}, form.ListBox2.Items.Cast(Of String)())
            Assert.True(form.Timer1.Enabled)
            Assert.Equal("Round Number = 1", form.Label_RoundNumber.Text)
            ' Starting a round writes the round's state to the backup file right away.
            Assert.Contains(" * RoundName * = Big-Top 2!" & vbLf, File.ReadAllText("SolvevioMain.hbu"))
        End Using
    End Sub

    <Fact>
    Public Sub RepeatNameSpeaksTheRoundsName()
        Using form As Form1 = OpenForm()
            StartRound(form, "Big Red")
            Press(form.Button_sayletters)
            Assert.EndsWith("Host: The Name For Round 1 is - Big Red" & vbLf, Chat())
        End Using
    End Sub

    <Fact>
    Public Sub CountdownRepeatsReadsWordsAndEndsTheRound()
        Using form As Form1 = OpenForm()
            ' With a 6 second countdown, the 5 second mark comes at the first tick, which is when
            ' the auto repeat fires.
            form.NumericUpDown1.Value = 6
            form.CB_AutoRepeat.Checked = True
            form.CB_NameLetters.Items.AddRange({"Big Red", "Dog Sled"})
            form.CB_NameLetters.SelectedIndex = 0
            StartRound(form, "Big Red")
            Say("ESP from Ann: bird")
            ' The pump keeps going until both the end message is in the chat and the next round
            ' can be started.
            RunUntil(Function() Chat().Contains("Times Up!!") AndAlso form.Button_nextRound.Enabled)
            Dim said As String = Chat()
            ' At 5 seconds the auto repeat reads the words and repeats the name, then the last seconds are counted.
            Assert.Contains("Host: The Name For Round 1 is - Big Red" & vbLf & "Host: 5 Seconds left" & vbLf, said)
            Assert.Contains("Host: 2 Seconds left" & vbLf & "Host: 1 Second left" & vbLf & "Host: Times Up!!" & vbLf, said)
            Assert.Equal({"BIRD Sent by Ann"}, form.ListBox1.Items.Cast(Of String)())
            ' The words gathered at the end of the round are credited to the day: bird scores 2.
            Assert.Equal({"Ann = 2"}, Lines(form.rtb_pointsday))
            ' Ending the round moves the name box on to the next name, ready for the next round.
            Assert.Equal("Dog Sled", form.CB_NameLetters.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CountdownPausesWhenTheChatIsGone()
        Using form As Form1 = OpenForm()
            form.NumericUpDown1.Value = 2
            StartRound(form, "Big Red")
            ' With the chat file gone, the next tick shows the message and stops the timer. It
            ' does not end the round.
            File.Delete("vzchat.txt")
            Using answers As New Answers()
                RunUntil(Function() answers.Shown.Count > 0)
                Assert.Equal({"VZones is not running" & vbLf & "Countdown Paused"}, answers.Shown)
            End Using
            Assert.False(form.Timer1.Enabled)
            ' The pause button's text flips to offer Resume while the countdown is stopped.
            Assert.Equal("Resume CountDown", form.Button_pausecountdown.Text)
        End Using
    End Sub

    <Fact>
    Public Sub PauseAndResumeTheCountdown()
        Using form As Form1 = OpenForm()
            StartRound(form, "Big Red")
            Press(form.Button_pausecountdown)
            Assert.False(form.Timer1.Enabled)
            Assert.EndsWith("Host: CountDown Paused" & vbLf, Chat())
            Press(form.Button_pausecountdown)
            Assert.True(form.Timer1.Enabled)
            Assert.Equal("Pause CountDown", form.Button_pausecountdown.Text)
            Assert.EndsWith("Host: CountDown Resumed" & vbLf, Chat())
        End Using
    End Sub

    <Fact>
    Public Sub GetWordsCreditsEachPlayerOnceAndRefusesTheNamesWords()
        Using form As Form1 = OpenForm()
            StartRound(form, "Big Red")
            ' Ann's second bird and her "red", a word of the name, earn nothing. Bob's bird still
            ' counts, so one word can score once for each player who sends it.
            Say("ESP from Ann: bird", "ESP from Ann: red", "ESP from Bob: bird", "ESP from Ann: bird")
            Press(form.Button_GetWords)
            Assert.Equal({"BIRD Sent by Ann", "BIRD Sent by Bob"}, form.ListBox1.Items.Cast(Of String)())
            Assert.Equal({"Ann = 2", "Bob = 2"}, Lines(form.rtb_pointsround).OrderBy(Function(x) x))
            ' Getting words also writes the points out to the points file.
            Assert.Contains("Ann = 2", File.ReadAllText("Wianpoints.hps"))
            Dim backup As String = File.ReadAllText("SolvevioMain.hbu")
            ' The backup keeps the time left, the round number, the name, then the accepted words
            ' between markers, and last a names section.
            Assert.StartsWith(vbLf & " * TimeLeft * = 30" & vbLf & " * RoundNumber * = 1" & vbLf & " * RoundName * = Big Red" & vbLf &
                              " ** START OF WORDS ** " & vbLf & "BIRD Sent by Ann" & vbLf & "BIRD Sent by Bob" & vbLf & " ** END OF WORDS ** " & vbLf, backup)
            Assert.EndsWith(" ** START OF NAMES ** " & vbLf & " ** END OF NAMES ** " & vbLf, backup)
            ' The last ESP may come without its LF.
            File.AppendAllText("vzchat.txt", "ESP from Cid: bide")
            Press(form.Button_GetWords)
            ' The word list stays sorted, so BIDE goes in ahead of the two BIRD lines.
            Assert.Equal({"BIDE Sent by Cid", "BIRD Sent by Ann", "BIRD Sent by Bob"}, form.ListBox1.Items.Cast(Of String)())
        End Using
    End Sub

    <Fact>
    Public Sub AWordCountsOnlyWithTheNamesLettersInTheDictionaryAndNotInTheName()
        Using form As Form1 = OpenForm()
            StartRound(form, "Big Red")
            ' bib uses b twice, dogs needs letters the name lacks, gird is no word, BIG is a word of the name.
            Say("ESP from Ann: bib", "ESP from Ann: dogs", "ESP from Ann: gird", "ESP from Ann: BIG", "ESP from Ann: Bide")
            Press(form.Button_GetWords)
            ' The accepted word is stored upper-cased, whatever case it was sent in.
            Assert.Equal({"BIDE Sent by Ann"}, form.ListBox1.Items.Cast(Of String)())
        End Using
    End Sub

    <Fact>
    Public Sub WordsScoreByLength()
        Using form As Form1 = OpenForm()
            StartRound(form, "Big Abridged Red")
            ' The expected points are half the word's length rounded up: be 2→1, bird 4→2, bridge
            ' 6→3, brigade 7→4.
            Say("ESP from Ann: be", "ESP from Bob: bird", "ESP from Cid: bridge", "ESP from Dee: brigade")
            Press(form.Button_GetWords)
            ' The expected order puts the highest score first, the reverse of the order the words
            ' were sent.
            Assert.Equal({"Dee = 4", "Cid = 3", "Bob = 2", "Ann = 1"}, Lines(form.rtb_pointsround))
        End Using
    End Sub

    <Fact>
    Public Sub OnlyWordsAfterTheHostsLastNewRoundCount()
        Using form As Form1 = OpenForm()
            Press(form.Button_Start)
            ' Old's word comes before the host starts the round, so it must not count. Zed's
            ' "Starting New Round" must not mark a round start either, because Zed is not the
            ' host.
            Say("ESP from Old: bird", "Zed: Starting New Round")
            StartRound(form, "Big Red")
            Say("ESP from Ann: bird", "Zed: Starting New Round", "ESP from Bob: bird")
            Press(form.Button_GetWords)
            ' Bob's word comes after Zed's line and still counts, so only the host's own line sets
            ' where reading begins.
            Assert.Equal({"BIRD Sent by Ann", "BIRD Sent by Bob"}, form.ListBox1.Items.Cast(Of String)())
        End Using
    End Sub

    <Fact>
    Public Sub ListWordsSpeaksEachPlayersWords()
        Using form As Form1 = PlayedRound()
            Press(form.Button_ListWords)
            ' Each player's valid words are spoken lower-cased, in the order sent, joined by " ,
            ' ".
            Assert.EndsWith("Host: List Of Valid Words sent in" & vbLf & "Host: Ann :- bird , bide" & vbLf &
                            "Host: Bob :- rig" & vbLf & "Host: End Of List" & vbLf, Chat())
            form.MI_ListAllWords.PerformClick()
            ' The list of all words is read in the word list's sorted order, upper-cased, one line
            ' per word.
            Assert.EndsWith("Host: List Of Words Sent In" & vbLf & "Host: BIDE Sent by Ann" & vbLf & "Host: BIRD Sent by Ann" & vbLf &
                            "Host: RIG Sent by Bob" & vbLf & "Host: End Of List" & vbLf, Chat())
        End Using
    End Sub

    <Fact>
    Public Sub OnePlayersWordsAreShownSaidAndEsped()
        Using form As Form1 = PlayedRound()
            ' Index 0 is Ann, and Pump lets the selection's handler run before her words are
            ' checked.
            form.CB_AvieNames.SelectedIndex = 0
            Pump()
            Assert.Equal("bird" & vbLf & "bide" & vbLf, form.RTB_AvieWords.Text)
            ' Showing one player's words brings their box to the front, at child index 0. View All
            ' brings the full list back in front.
            Assert.Equal(0, form.Controls.GetChildIndex(form.RTB_AvieWords))
            Press(form.Button_saywords)
            Assert.EndsWith("Host: The list of words sent in by Ann are :-" & vbLf & "Host: bird , bide" & vbLf & "Host: ++ End of List ++" & vbLf, Chat())
            ' This menu item sends the same list to the player by ESP instead of saying it in the
            ' chat.
            form.MenuItem2.PerformClick()
            Assert.EndsWith("ESP to Ann: The list of valid words you sent in are" & vbLf & "ESP to Ann: bird , bide" & vbLf & "ESP to Ann: ++ End of List ++" & vbLf, Chat())
            Press(form.Button_ViewAll)
            Assert.Equal(0, form.Controls.GetChildIndex(form.ListBox1))
        End Using
    End Sub

    <Fact>
    Public Sub RemoveWordRevokesItsPointsAndKeepsThePlayersOtherWords()
        Using form As Form1 = FinishedRound(OpenForm(), "ESP from Ann: bird", "ESP from Ann: bide", "ESP from Ann: rig", "ESP from Bob: rig")
            ' Ann's 6 points are 2 each for bird, bide and rig.
            Assert.Equal({"Ann = 6", "Bob = 2"}, Lines(form.rtb_pointsday))
            form.ListBox1.SelectedItem = "BIDE Sent by Ann"
            Using answers As New Answers(DialogResult.Yes)
                form.MenuItemRemoveWord.PerformClick()
                Assert.Equal({"Are you Sure you want to remove 'BIDE Sent by Ann' ?"}, answers.Shown)
            End Using
            Assert.EndsWith("ESP to Ann: Your word 'BIDE' Has been removed and the points Revoked" & vbLf, Chat())
            ' Removing BIDE takes its 2 points from both the round and the day: 6 − 2 = 4.
            Assert.Equal({"Ann = 4", "Bob = 2"}, Lines(form.rtb_pointsround))
            Assert.Equal({"Ann = 4", "Bob = 2"}, Lines(form.rtb_pointsday))
            Assert.Equal({"BIRD Sent by Ann", "RIG Sent by Ann", "RIG Sent by Bob"}, form.ListBox1.Items.Cast(Of String)())
            ' The player's word box is refreshed when the selection is made, so it no longer shows
            ' the removed word.
            form.CB_AvieNames.SelectedIndex = 0
            Assert.Equal({"bird", "rig"}, Lines(form.RTB_AvieWords))
            ' The player's first word goes the same way.
            form.ListBox1.SelectedItem = "BIRD Sent by Ann"
            Using answers As New Answers(DialogResult.Yes)
                form.MenuItemRemoveWord.PerformClick()
            End Using
            ' Choosing Bob and then Ann again forces her word box to reload.
            form.CB_AvieNames.SelectedIndex = 1
            form.CB_AvieNames.SelectedIndex = 0
            Assert.Equal({"rig"}, Lines(form.RTB_AvieWords))
            ' After Add to Month no one is in the day, and only the round's points are revoked.
            Press(form.Button_pointsday)
            Using answers As New Answers(DialogResult.Yes)
                Press(form.button_movepoints)
            End Using
            form.ListBox1.SelectedItem = "RIG Sent by Bob"
            Using answers As New Answers(DialogResult.Yes)
                form.MenuItemRemoveWord.PerformClick()
            End Using
            Assert.EndsWith("ESP to Bob: Your word 'RIG' Has been removed and the points Revoked" & vbLf, Chat())
            ' Bob drops to 0 but stays in the round's list. Ann's round total is 2, from her one
            ' remaining word.
            Assert.Equal({"Ann = 2", "Bob = 0"}, Lines(form.rtb_pointsround))
            Assert.Equal({"RIG Sent by Ann"}, form.ListBox1.Items.Cast(Of String)())
        End Using
    End Sub

    <Fact>
    Public Sub TheRoundsBranchesForNoChatNoNameAndAnEmptyChat()
        Using form As Form1 = OpenForm()
            File.Delete("vzchat.txt")
            Using answers As New Answers()
                Press(form.Button_Start)
                ' With no chat file, Start cannot find the banner, so the host stays Unknown.
                Assert.Equal({"VZones is not running"}, answers.Shown)
            End Using
            Assert.Equal("Unknown", Form1.hostname)
            File.WriteAllText("vzchat.txt", "VZones: chat opened" & vbLf)
            Press(form.Button_Start)
            Using answers As New Answers()
                ' An empty name stops Next Round before anything changes, so the round number
                ' stays 0.
                form.CB_NameLetters.Text = ""
                Press(form.Button_nextRound)
                Assert.Equal({"Error, No name set"}, answers.Shown)
            End Using
            Assert.Equal(0, Form1.RoundNumber)
            StartRound(form, "Big Red")
            File.Delete("vzchat.txt")
            Using answers As New Answers()
                Press(form.Button_GetWords)
                Assert.Equal({"VZones is not running"}, answers.Shown)
            End Using
            File.WriteAllText("vzchat.txt", "")
            ' An empty chat yields no text, and answering No gives up instead of reading again.
            Using answers As New Answers(DialogResult.No)
                Press(form.Button_GetWords)
                Assert.Equal({"DapiTimeOut - No Text Grabbed, Do you want to Try Again ?"}, answers.Shown)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub NextRoundAsksWhenScoresWereNotRead()
        Using form As Form1 = FinishedRound(OpenForm())
            Using answers As New Answers(DialogResult.No)
                ' Answering No cancels, so the round count stays at 1.
                Press(form.Button_nextRound)
                Assert.Equal({"You have not run scores, do you wish to continue ?"}, answers.Shown)
            End Using
            Assert.Equal(1, Form1.RoundNumber)
        End Using
    End Sub

    <Fact>
    Public Sub ExitAsksThenCloses()
        ' There is no Using here, because answering Yes closes the form itself.
        Dim form As Form1 = OpenForm()
        Using answers As New Answers(DialogResult.Yes)
            Press(form.Button_Exit)
            Assert.Equal({"Are You Sure ?"}, answers.Shown)
        End Using
        ' The form may be either disposed or just hidden after closing, so either one passes.
        Assert.True(form.IsDisposed OrElse Not form.Visible)
    End Sub
End Class
