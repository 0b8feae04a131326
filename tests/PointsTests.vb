''' <summary>The points views, Say, Add, Update, Add to Month, Save and Load, and DP Draw.</summary>
Public Class PointsTests

    <Fact>
    Public Sub ViewsShowTheirListAndPickingAPlayerShowsTheirPoints()
        ' The asserts below rely on the played round leaving Ann with 4 points from two words and
        ' Bob with 2 from one.
        Using form As Form1 = PlayedRound()
            ' Pressing a view's button disables that button, so the disabled one marks the view on
            ' screen. The move button reads "Add to Month" while the day view shows.
            Press(form.Button_pointsday)
            Assert.False(form.Button_pointsday.Enabled)
            Assert.Equal("Add to Month", form.button_movepoints.Text)
            ' A lower child index means nearer the front, so the day's box must sit in front of
            ' the round's box once the day view is chosen.
            Assert.True(form.Group_regular.Controls.GetChildIndex(form.rtb_pointsday) < form.Group_regular.Controls.GetChildIndex(form.rtb_pointsround))
            ' Picking a player in a view's box copies that player's points for that view into the
            ' change box.
            form.CB_Pointsday.SelectedItem = "Bob"
            Assert.Equal(2D, form.NUD_pointschange.Value)
            Press(form.Button_pointsround)
            form.CB_Pointsround.SelectedItem = "Ann"
            Assert.Equal(4D, form.NUD_pointschange.Value)
            ' The week by week log has no per-player totals, so both the player box and the move
            ' button are disabled there.
            Press(form.Button_pointsWBW)
            Assert.False(form.CB_Pointsround.Enabled)
            Assert.False(form.button_movepoints.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub SayPointsReadsTheViewOnScreen()
        Using form As Form1 = PlayedRound()
            Press(form.Button_saypoints)
            Assert.EndsWith("Host: List Of Totals" & vbLf & "Host: Ann Sent in 2 Words for 4 Points" & vbLf &
                            "Host: Bob Sent in 1 Word for 2 Points" & vbLf & "Host: End Of List" & vbLf, Chat())
            ' Cid gets 9 round points by hand but sent no words, which lets the alpha order read
            ' below show whether it lists him.
            AddPoints(form, form.Button_pointsround, "Cid", 9)
            form.RB_AlphaOrder.Checked = True
            Press(form.Button_saypoints)
            ' Alpha order reads the players who sent words, in the order they first sent one.
            Assert.EndsWith("Host: List Of Totals" & vbLf & "Host: Ann Sent in 2 Words for 4 Points" & vbLf &
                            "Host: Bob Sent in 1 Word for 2 Points" & vbLf & "Host: End Of List" & vbLf, Chat())
            ' The day view reads each player as "name = points", which differs from the round's
            ' word-and-points lines.
            Press(form.Button_pointsday)
            Press(form.Button_saypoints)
            ' Mono's RichTextBox keeps CR LF in Text, so the day's lines reach the chat with a CR.
            Assert.EndsWith("Host: Points For Today" & vbLf & "Host: Ann = 4" & vbLf & "Host: Bob = 2" & vbLf & "Host:  ++ End of Points ++ " & vbLf,
                            Chat().Replace(vbCr, ""))
            ' Nothing has been added to the month yet, so saying its view gives an error instead
            ' of an empty list.
            Press(form.Button_pointsmonth)
            Using answers As New Answers()
                Press(form.Button_saypoints)
                Assert.Equal({"Error, No Points to Say"}, answers.Shown)
            End Using
            ' After loading a points file whose round holds Ann alone, alpha order leaves Bob out.
            File.WriteAllText("ann.hps", "============Round Points===============" & vbLf & "Ann = 7" & vbLf &
                              "============Daily Points===============" & vbLf & "===========Monthly Points==============" & vbLf)
            ' The loaded round sets Ann to 7 points, yet her line still says 2 words. The word
            ' count follows the words sent, while the points follow the loaded file.
            Using answers As New Answers({Path.Combine(CurDir(), "ann.hps")})
                Press(form.Button_Loadpoints)
            End Using
            Press(form.Button_pointsround)
            Press(form.Button_saypoints)
            Assert.EndsWith("Host: List Of Totals" & vbLf & "Host: Ann Sent in 2 Words for 7 Points" & vbLf & "Host: End Of List" & vbLf, Chat())
        End Using
    End Sub

    <Fact>
    Public Sub AddAddsToAPlayersPointsWhileUpdateSetsThem()
        Using form As Form1 = OpenForm()
            ' A second Add for a player who is already listed sums the points, here 5 + 3 = 8, and
            ' the chat names the old and new totals.
            AddPoints(form, form.Button_pointsday, "Ann", 5)
            AddPoints(form, form.Button_pointsday, "Ann", 3)
            Assert.EndsWith("Host: Ann Has been Manually added to Today with 5 Points" & vbLf &
                            "Host: Todays Points for Ann have been Manually Changed from 5 to 8" & vbLf, Chat())
            form.CB_Pointsday.SelectedItem = "Ann"
            form.NUD_pointschange.Value = 2
            ' Update replaces the total instead of adding to it, so 8 becomes 2.
            Press(form.Button_changepoints)
            Assert.EndsWith("Host: Todays Points for Ann have been Manually Changed from 8 to 2" & vbLf, Chat())
            Assert.Equal({"Ann = 2"}, Lines(form.rtb_pointsday))
            AddPoints(form, form.Button_pointsmonth, "Bob", 7)
            Assert.Equal({"Bob = 7"}, Lines(form.rtb_pointsmonth))
            ' Adding to the month leaves the round's list untouched.
            Assert.Equal("", form.rtb_pointsround.Text)
            Using answers As New Answers()
                ' A blank player name is refused with a message, and no points are added.
                AddPoints(form, form.Button_pointsround, "", 1)
                Assert.Equal({"No Avatar Selected"}, answers.Shown)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub AddToMonthMergesLogsAndClearsTheDay()
        Using form As Form1 = PlayedRound()
            ' Ann already has 10 month points, so the merge must add to her entry: 10 + 4 = 14.
            ' Bob, who is new to the month, is appended with 2.
            AddPoints(form, form.Button_pointsmonth, "Ann", 10)
            Press(form.Button_pointsday)
            Using answers As New Answers(DialogResult.Yes)
                Press(form.button_movepoints)
                Assert.Equal({"Are You Sure you want to Move the Points to the Monthly Total ?"}, answers.Shown)
            End Using
            Assert.Equal({"Ann = 14", "Bob = 2"}, Lines(form.rtb_pointsmonth))
            Assert.Equal("", form.rtb_pointsday.Text)
            ' After the move the month view is the one on screen, so its button is disabled.
            Assert.False(form.Button_pointsmonth.Enabled)
            Dim log As String() = Lines(form.RTB_weekbyweek)
            Assert.Equal("=========Week by Week Points============", log(0))
            Assert.StartsWith("====== Added on ", log(1))
            ' The log holds a header, a stamped "Added on" line, then the day's points as they
            ' stood before the day was cleared.
            Assert.Equal({"Ann = 4", "Bob = 2"}, log.Skip(2))
        End Using
    End Sub

    <Fact>
    Public Sub SavedPointsLoadBackAndAnotherFileIsRefused()
        Dim saved As String, weeks As String(), noWeeks As String
        Using form As Form1 = PlayedRound()
            AddPoints(form, form.Button_pointsmonth, "Cid", 10)
            noWeeks = Path.Combine(CurDir(), "noweeks.hps")
            Using answers As New Answers({noWeeks})
                ' This first save comes before any Add to Month, so the file holds Cid's month
                ' points and has no week by week section.
                Press(form.Button_savepoints)
            End Using
            Press(form.Button_pointsday)
            Using answers As New Answers(DialogResult.Yes)
                Press(form.button_movepoints)
            End Using
            AddPoints(form, form.Button_pointsday, "Dee", 3)
            weeks = Lines(form.RTB_weekbyweek)
            saved = Path.Combine(CurDir(), "saved.hps")
            Using answers As New Answers({saved})
                Press(form.Button_savepoints)
            End Using
        End Using
        Using form As Form1 = Reopen()
            Using answers As New Answers({saved})
                Press(form.Button_Loadpoints)
            End Using
            Assert.Equal({"Ann = 4", "Bob = 2"}, Lines(form.rtb_pointsround))
            Assert.Equal({"Dee = 3"}, Lines(form.rtb_pointsday))
            ' The month keeps its existing entries first and appends the moved players after them.
            Assert.Equal({"Cid = 10", "Ann = 4", "Bob = 2"}, Lines(form.rtb_pointsmonth))
            Assert.Equal(weeks, Lines(form.RTB_weekbyweek))
            ' The log has four lines: the header, the stamp, and one line each for Ann and Bob.
            Assert.Equal(4, weeks.Length)
            ' A file with month points and no week by week log.
            Using answers As New Answers({noWeeks})
                Press(form.Button_Loadpoints)
            End Using
            Assert.Equal({"Ann = 4", "Bob = 2"}, Lines(form.rtb_pointsround))
            Assert.Equal({"Ann = 4", "Bob = 2"}, Lines(form.rtb_pointsday))
            ' Loading replaces every list, so the older file also empties the week log, which that
            ' file lacks.
            Assert.Equal({"Cid = 10"}, Lines(form.rtb_pointsmonth))
            Assert.Equal("", form.RTB_weekbyweek.Text)
            ' The file has no section headers, so it is refused as unsupported.
            File.WriteAllText("other.hps", "Ann = 4" & vbLf)
            Using answers As New Answers({Path.Combine(CurDir(), "other.hps")})
                Press(form.Button_Loadpoints)
                Assert.Equal({"Error Unable to Load, Unsupported File"}, answers.Shown)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub DrawNeverDrawsAPlayerTwiceUntilTheListIsReset()
        Using form As Form1 = OpenForm()
            Using answers As New Answers()
                Press(form.Button_DP)
                ' Winners are drawn from the day's points, which are empty at first.
                Assert.Equal({"Error No Winners to Draw From"}, answers.Shown)
            End Using
            AddPoints(form, form.Button_pointsday, "Ann", 5)
            AddPoints(form, form.Button_pointsday, "Bob", 3)
            Press(form.Button_DP)
            Press(form.Button_DP)
            Dim winners As String() = Chat().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Where(Function(x) x.StartsWith("Host: The Winner Is - ")).ToArray()
            ' The order of the two draws is random, so the winners are sorted before being
            ' compared. Each player must still come up exactly once.
            Assert.Equal({"Host: The Winner Is - Ann", "Host: The Winner Is - Bob"}, winners.OrderBy(Function(x) x))
            Using answers As New Answers(DialogResult.Yes)
                Press(form.Button_DP)
                Assert.Equal({"All current Players have been called" & vbLf & "Do you wish to Reset ?"}, answers.Shown)
            End Using
            ' Answering Yes resets the list, and the same press goes straight on to draw again
            ' from both players.
            Assert.Matches("Host: Everyone Called, Resetting List\nHost: Drawing a Player at Random...\nHost: The Winner Is - (Ann|Bob)\n$", Chat())
        End Using
    End Sub
End Class
