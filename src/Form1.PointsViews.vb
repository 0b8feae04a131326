' Keeps three point tallies (round, day and month) as parallel arrays of names and points, and
' lets the user view, read out, move and load or save them. Each view button brings its rich text
' box forward and disables only itself, and the say and move buttons use that disabled button to
' tell which tally to act on. Points flow one way: round merges into day, and day merges into
' month. Each confirmed merge clears its source arrays and then calls ReSort_Points. The reading
' routines send lines to DapiSpeak and busy-wait interval milliseconds between them, timed by the
' Start and Finish field pairs.
Imports System.Data
Imports System.String
Imports System.Math
Imports System.Runtime.InteropServices


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each reading routine has its own Start and Finish pair, so each one times its pause against
    ''' the moment its last line was sent.
    ''' </summary>
    Private RoundPointsStart As DateTime
    Private AlphaOrderStart As DateTime
    Private PointsOrderStart As DateTime
    Private DayPointsStart As DateTime
    Private MonthPointsStart As DateTime
    ''' <summary>
    ''' Time stamp written into the week by week log header when day points are merged into the
    ''' month.
    ''' </summary>
    Private AddedToMonth As DateTime
    Private RoundPointsFinish As DateTime
    Private AlphaOrderFinish As DateTime
    Private PointsOrderFinish As DateTime
    Private DayPointsFinish As DateTime
    Private MonthPointsFinish As DateTime


    ''' <summary>
    ''' Shows the stored round points of the picked name in NUD_pointschange. myarround holds names
    ''' and myarround2 holds their points at the same index, so a match at index 2 loads
    ''' myarround2(2).
    ''' </summary>
    Private Sub CB_Pointsround_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_Pointsround.SelectedIndexChanged
        ' Find The Points for a Avie
        Dim ar As Integer
        Dim changed_avie As String
        changed_avie = Me.CB_Pointsround.Text

        ' The placeholder entry is skipped so that it is never looked up as a name.
        If CB_Pointsround.Text = "Pick Avatar" Then Exit Sub

        ' A name not found gives -1 and leaves the spinner unchanged, while a match at index 0 is
        ' still valid.
        ar = Array.IndexOf(myarround, changed_avie)
        If ar > -1 Then 'Removed "And ar <> empty and ar <> 0" Cause it was skipping the first avatar
            Dim ar3 As Integer
            ar3 = myarround2.GetValue(ar)
            Me.NUD_pointschange.Value = ar3
        End If
    End Sub
    ''' <summary>
    ''' Same lookup as the round combo, using the day name and points arrays, and it writes to the
    ''' same shared spinner.
    ''' </summary>
    Private Sub CB_Pointsday_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_Pointsday.SelectedIndexChanged
        ' Find The Points for a Avie
        Dim ar As Integer
        Dim changed_avie As String
        changed_avie = Me.CB_Pointsday.Text

        If CB_Pointsday.Text = "Pick Avatar" Then Exit Sub

        ar = Array.IndexOf(myarrday, changed_avie)
        If ar > -1 Then 'Removed "And ar <> empty and ar <> 0" Cause it was skipping the first avatar
            Dim ar3 As Integer
            ar3 = myarrday2.GetValue(ar)
            Me.NUD_pointschange.Value = ar3
        End If
    End Sub

    ''' <summary>
    ''' Same lookup against the month arrays, and it also writes to the shared spinner.
    ''' </summary>
    Private Sub CB_Pointsmonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_Pointsmonth.SelectedIndexChanged
        ' Find The Points for a Avie
        Dim ar As Integer
        Dim changed_avie As String
        changed_avie = Me.CB_Pointsmonth.Text

        If CB_Pointsmonth.Text = "Pick Avatar" Then Exit Sub

        ar = Array.IndexOf(myarrmonth, changed_avie)
        If ar > -1 Then 'Removed "And ar <> empty and ar <> 0" Cause it was skipping the first avatar
            Dim ar3 As Integer
            ar3 = myarrmonth2.GetValue(ar)
            Me.NUD_pointschange.Value = ar3
        End If
    End Sub
    ''' <summary>
    ''' Each view button disables itself and enables the other view buttons, so at most one of them
    ''' is disabled and it marks the current view.
    ''' </summary>
    Private Sub Button_pointsround_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_pointsround.Click
        Me.rtb_pointsround.BringToFront()
        Me.CB_Pointsround.BringToFront()
        Me.CB_Pointsround.Enabled = True
        Me.Button_pointsround.Enabled = False
        Me.Button_pointsday.Enabled = True
        Me.Button_pointsmonth.Enabled = True
        Me.Button_pointsWBW.Enabled = True
        ' The move button is blanked and disabled here, so nothing moves out of round view through
        ' this button.
        Me.button_movepoints.Text = ""
        Me.button_movepoints.Enabled = False
    End Sub

    Private Sub Button_pointsday_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_pointsday.Click
        Me.rtb_pointsday.BringToFront()
        Me.CB_Pointsday.BringToFront()
        Me.CB_Pointsday.Enabled = True
        Me.Button_pointsround.Enabled = True
        Me.Button_pointsday.Enabled = False
        Me.Button_pointsmonth.Enabled = True
        Me.Button_pointsWBW.Enabled = True
        ' Only the day view offers a move, labelled to merge the day tally into the month.
        Me.button_movepoints.Text = "Add to Month"
        Me.button_movepoints.Enabled = True
    End Sub

    Private Sub Button_pointsmonth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_pointsmonth.Click
        Me.rtb_pointsmonth.BringToFront()
        CB_Pointsmonth.BringToFront()
        Me.CB_Pointsmonth.Enabled = True
        Me.Button_pointsround.Enabled = True
        Me.Button_pointsday.Enabled = True
        Me.Button_pointsmonth.Enabled = False
        Me.button_movepoints.Text = ""
        Me.button_movepoints.Enabled = False
        Me.Button_pointsWBW.Enabled = True

    End Sub

    ''' <summary>
    ''' The week by week view disables all three name combos and enables all three tally buttons, so
    ''' Button_saypoints finds no disabled tally button and reads nothing.
    ''' </summary>
    Private Sub Button_pointsWBW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_pointsWBW.Click
        Me.RTB_weekbyweek.BringToFront()
        Me.CB_Pointsmonth.Enabled = False
        Me.CB_Pointsday.Enabled = False
        Me.CB_Pointsround.Enabled = False
        Me.Button_pointsround.Enabled = True
        Me.Button_pointsday.Enabled = True
        Me.Button_pointsmonth.Enabled = True
        Me.Button_pointsWBW.Enabled = False
        Me.button_movepoints.Text = ""
        Me.button_movepoints.Enabled = False
    End Sub


    ''' <summary>
    ''' Reads the round list aloud: a heading, then each line of rtb_pointsround, then an end
    ''' marker, with an interval pause after each line. It first checks DapiIsVZThere and stops with
    ''' a message box if that returns false.
    ''' </summary>
    Private Function say_roundpoints()
        Dim TimeSpent As TimeSpan
        If Not DapiIsVZThere() Then
            MsgBox("VZones is not running")
            Exit Function
        End If

        Dim pos As Object = 1
        Dim pos1 As Object
        Dim mystring As String
        ' Text shorter than 4 characters counts as no points, and a "no one got points" line is
        ' read instead of the list.
        If Me.rtb_pointsround.TextLength < 4 Then
            TextBox1.Text = CStr(RoundNumber)
            mystring = "No one got any points for Round " & TextBox1.Text
            DapiSpeak(mystring, 5000)
            Exit Function
        End If

        RoundPointsStart = Now()
        TextBox1.Text = CStr(RoundNumber)
        mystring = "Points For Round " & TextBox1.Text
        DapiSpeak(mystring, 5000)
        RoundPointsFinish = Now()
        TimeSpent = RoundPointsFinish.Subtract(RoundPointsStart)
        ' Spins until interval milliseconds have passed since RoundPointsStart, timed from before
        ' DapiSpeak, so lines start at least interval ms apart. No other form event runs until the
        ' whole list has been spoken.
        Do While TimeSpent.TotalMilliseconds < interval
            RoundPointsFinish = Now()
            TimeSpent = RoundPointsFinish.Subtract(RoundPointsStart)
        Loop

        ' Lines are cut at each vbLf. For "Ann 3" & vbLf & "Bob 2" & vbLf (length 12): pos 1 finds
        ' vbLf at 6 and reads "Ann 3", pos 7 finds 12 and reads "Bob 2", and pos 13 ends the loop.
        Do While pos < Me.rtb_pointsround.TextLength
            RoundPointsStart = Now()
            pos1 = InStr(pos, Me.rtb_pointsround.Text, vbLf)
            mystring = Mid(Me.rtb_pointsround.Text, pos, pos1 - pos)
            DapiSpeak(mystring, 5000)
            RoundPointsFinish = Now()
            TimeSpent = RoundPointsFinish.Subtract(RoundPointsStart)
            Do While TimeSpent.TotalMilliseconds < interval
                RoundPointsFinish = Now()
                TimeSpent = RoundPointsFinish.Subtract(RoundPointsStart)
            Loop
            ' Steps past the line feed so the next search starts on the next line.
            pos = pos1 + 1
        Loop
        mystring = " ++ End of Points ++ "
        DapiSpeak(mystring, 5000)
        ' RunScores is set to 1 once the whole list has been read.
        RunScores = 1
    End Function

    ''' <summary>
    ''' Reads one line per name in CB_AvieNames order, giving how many words the name sent in and
    ''' its round points. Phrasing changes for singular and plural counts.
    ''' </summary>
    Private Function WordTotalsAphaOrder()
        RunScores = 1
        Dim i, word_totals, place, word_count As Integer
        i = 0
        Dim words As String
        place = 0
        word_totals = 0
        word_count = 0

        AlphaOrderStart = Now()
        Dim TimeSpent As TimeSpan
        Dim mystring As String
        mystring = "List Of Totals"
        DapiSpeak(mystring, 5000)

        AlphaOrderFinish = Now()
        TimeSpent = AlphaOrderFinish.Subtract(AlphaOrderStart)
        Do While TimeSpent.TotalMilliseconds < interval
            AlphaOrderFinish = Now()
            TimeSpent = AlphaOrderFinish.Subtract(AlphaOrderStart)
        Loop

        ' The combo's item order sets the spoken order, and each item is looked up in AvieNames to
        ' find its word list in AvieWords.
        Do While i < CB_AvieNames.Items.Count
            place = Array.IndexOf(AvieNames, CB_AvieNames.Items(i))
            words = AvieWords.GetValue(place)
            ' Counts line feeds found after position 1. For "cat" & vbLf & "dog" & vbLf (length
            ' 8), InStr from 2 finds 4 and then from 5 finds 8. The loop stops because 8 is not
            ' less than 8, so the count is 2. A list with no line feed counts 0.
            word_totals = 1
            word_count = 0
            'remembers to exit the loop if the program cannot find another word
            Do While word_totals < words.Length And word_totals > 0
                'number of words found
                word_totals = InStr(word_totals + 1, words, vbLf)
                If word_totals > 0 Then
                    word_count = word_count + 1
                End If
            Loop
            ' word_totals now holds points instead of a search position. A name with no entry in
            ' myarround, as after loading another points file, is left out, as in points order.
            place = Array.IndexOf(myarround, CB_AvieNames.Items(i))
            If place > -1 Then
                word_totals = myarround2.GetValue(place)
                AlphaOrderStart = Now()

                ' A count of 0 falls to the plural branches, giving "Sent in 0 Words".
                If word_count = 1 Then
                    If word_totals = 1 Then
                        mystring = CB_AvieNames.Items(i) + " Sent in 1 Word for 1 Point"
                        DapiSpeak(mystring, 5000)
                    Else
                        mystring = CB_AvieNames.Items(i) + " Sent in 1 Word for " + word_totals.ToString() + " Points"
                        DapiSpeak(mystring, 5000)
                    End If
                Else
                    If word_totals = 1 Then
                        mystring = CB_AvieNames.Items(i) + " Sent in " + word_count.ToString() + " Words for 1 Point"
                        DapiSpeak(mystring, 5000)
                    Else
                        mystring = CB_AvieNames.Items(i) + " Sent in " + word_count.ToString() + " Words for " + word_totals.ToString() + " Points"
                        DapiSpeak(mystring, 5000)
                    End If
                End If

                ' The pause runs only for names that were read, so skipped names add no delay.
                AlphaOrderFinish = Now()
                TimeSpent = AlphaOrderFinish.Subtract(AlphaOrderStart)
                Do While TimeSpent.TotalMilliseconds < interval
                    AlphaOrderFinish = Now()
                    TimeSpent = AlphaOrderFinish.Subtract(AlphaOrderStart)
                Loop
            End If
            i = i + 1
        Loop

        ' Nothing is returned, and the closing line is sent straight after the last pause.
        mystring = "End Of List"
        DapiSpeak(mystring, 5000)

    End Function

    ''' <summary>
    ''' Reads the same kind of lines as the alphabetic list but walks myarround by index. The spoken
    ''' order is therefore whatever order that array holds.
    ''' </summary>
    Private Function WordTotalsPointsOrder()
        RunScores = 1
        Dim i, word_totals, place, word_count As Integer
        i = 0
        Dim words As String
        place = 0
        word_totals = 0
        word_count = 0


        PointsOrderStart = Now()
        Dim TimeSpent As TimeSpan
        Dim mystring As String
        mystring = "List Of Totals"
        DapiSpeak(mystring, 5000)

        PointsOrderFinish = Now()
        TimeSpent = PointsOrderFinish.Subtract(PointsOrderStart)
        Do While TimeSpent.TotalMilliseconds < interval
            PointsOrderFinish = Now()
            TimeSpent = PointsOrderFinish.Subtract(PointsOrderStart)
        Loop
        'Take the Array And find the highest points number
        i = 0
        ' Every slot of myarround is visited, including empty ones left after merges or clears.
        Dim k As Integer = myarround.Length - 1
        Do While i <= k

            ' Empty slots are passed over without any speech or pause.
            If myarround.GetValue(i) = Nothing Then
                'dont do anything
            Else
                ' Only names also present in CB_AvieNames are read, and their words come from the
                ' AvieNames and AvieWords pair.
                If CB_AvieNames.Items.IndexOf(myarround.GetValue(i)) > -1 Then
                    place = Array.IndexOf(AvieNames, myarround.GetValue(i))
                    words = AvieWords.GetValue(place)
                    word_totals = 1
                    word_count = 0
                    'remembers to exit the loop if the program cannot find another word
                    Do While word_totals < words.Length And word_totals > 0
                        'number of words found
                        word_totals = InStr(word_totals + 1, words, vbLf)
                        If word_totals > 0 Then
                            word_count = word_count + 1
                        End If
                    Loop
                    ' Points come straight from myarround2 at the same index i, with no second
                    ' lookup.
                    word_totals = myarround2.GetValue(i)
                    PointsOrderStart = Now()
                    If word_count = 1 Then
                        If word_totals = 1 Then
                            mystring = myarround.GetValue(i) + " Sent in 1 Word for 1 Point"
                            DapiSpeak(mystring, 5000)
                        Else
                            mystring = myarround.GetValue(i) + " Sent in 1 Word for " + word_totals.ToString() + " Points"
                            DapiSpeak(mystring, 5000)
                        End If
                    Else
                        If word_totals = 1 Then
                            mystring = myarround.GetValue(i) + " Sent in " + word_count.ToString() + " Words for 1 Point"
                            DapiSpeak(mystring, 5000)
                        Else
                            mystring = myarround.GetValue(i) + " Sent in " + word_count.ToString() + " Words for " + word_totals.ToString() + " Points"
                            DapiSpeak(mystring, 5000)
                        End If
                    End If
                    PointsOrderFinish = Now()
                    TimeSpent = PointsOrderFinish.Subtract(PointsOrderStart)
                    Do While TimeSpent.TotalMilliseconds < interval
                        PointsOrderFinish = Now()
                        TimeSpent = PointsOrderFinish.Subtract(PointsOrderStart)
                    Loop
                End If
            End If
            i = i + 1
        Loop


        mystring = "End Of List"
        DapiSpeak(mystring, 5000)

    End Function


    ''' <summary>
    ''' Reads the day list the same way as the round list, but with a day heading and no RunScores
    ''' change.
    ''' </summary>
    Private Function say_daypoints()
        Dim TimeSpent As TimeSpan
        If Not DapiIsVZThere() Then
            MsgBox("VZones is not running")
            Exit Function
        End If

        Dim pos As Object = 1
        Dim pos1 As Object
        Dim mystring As String
        ' Too little text here shows an error box instead of reading a "no points" line.
        If Me.rtb_pointsday.TextLength < 4 Then
            MsgBox("Error, No Points to Say")
            Exit Function
        End If
        ' The tie breaker button is enabled only after the day list passes the length check.
        Me.Button_TieBreaker.Enabled = True
        DayPointsStart = Now()
        mystring = "Points For Today"
        DapiSpeak(mystring, 5000)
        DayPointsFinish = Now()
        TimeSpent = DayPointsFinish.Subtract(DayPointsStart)
        Do While TimeSpent.TotalMilliseconds < interval
            DayPointsFinish = Now()
            TimeSpent = DayPointsFinish.Subtract(DayPointsStart)
        Loop

        Do While pos < Me.rtb_pointsday.TextLength
            DayPointsStart = Now()
            pos1 = InStr(pos, Me.rtb_pointsday.Text, vbLf)
            mystring = Mid(Me.rtb_pointsday.Text, pos, pos1 - pos)
            DapiSpeak(mystring, 5000)
            DayPointsFinish = Now()
            TimeSpent = DayPointsFinish.Subtract(DayPointsStart)
            Do While TimeSpent.TotalMilliseconds < interval
                DayPointsFinish = Now()
                TimeSpent = DayPointsFinish.Subtract(DayPointsStart)
            Loop
            pos = pos1 + 1
        Loop
        mystring = " ++ End of Points ++ "
        DapiSpeak(mystring, 5000)

    End Function


    ''' <summary>
    ''' Reads the month list line by line like the day list, with its own heading and its own timing
    ''' pair.
    ''' </summary>
    Private Function say_monthpoints()
        Dim TimeSpent As TimeSpan
        If Not DapiIsVZThere() Then
            MsgBox("VZones is not running")
            Exit Function
        End If

        Dim pos As Object = 1
        Dim pos1 As Object
        Dim mystring As String
        ' As with the day list, fewer than 4 characters shows an error box and nothing is read.
        If Me.rtb_pointsmonth.TextLength < 4 Then
            MsgBox("Error, No Points to Say")
            Exit Function
        End If
        MonthPointsStart = Now()
        mystring = "Total Points for this Month"
        DapiSpeak(mystring, 5000)
        MonthPointsFinish = Now()
        TimeSpent = MonthPointsFinish.Subtract(MonthPointsStart)
        Do While TimeSpent.TotalMilliseconds < interval
            MonthPointsFinish = Now()
            TimeSpent = MonthPointsFinish.Subtract(MonthPointsStart)
        Loop

        Do While pos < Me.rtb_pointsmonth.TextLength
            MonthPointsStart = Now()
            pos1 = InStr(pos, Me.rtb_pointsmonth.Text, vbLf)
            mystring = Mid(Me.rtb_pointsmonth.Text, pos, pos1 - pos)
            DapiSpeak(mystring, 5000)
            MonthPointsFinish = Now()
            TimeSpent = MonthPointsFinish.Subtract(MonthPointsStart)
            Do While TimeSpent.TotalMilliseconds < interval
                MonthPointsFinish = Now()
                TimeSpent = MonthPointsFinish.Subtract(MonthPointsStart)
            Loop
            pos = pos1 + 1
        Loop
        mystring = " ++ End of Points ++ "
        DapiSpeak(mystring, 5000)

    End Function


    ''' <summary>
    ''' The disabled view button picks what is read: round uses RB_PointsOrder to choose points
    ''' order or alphabetic order, while day and month read their text boxes.
    ''' </summary>
    Private Sub Button_saypoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_saypoints.Click
        If Me.Button_pointsround.Enabled = False Then
            If Me.RB_PointsOrder.Checked Then
                WordTotalsPointsOrder()
            Else
                WordTotalsAphaOrder()
            End If
        End If

        If Me.Button_pointsday.Enabled = False Then
            say_daypoints()
        End If

        If Me.Button_pointsmonth.Enabled = False Then
            say_monthpoints()
        End If
    End Sub

    ''' <summary>
    ''' In round view it merges round into day and switches to day view. In day view it merges day
    ''' into month and switches to month view. PerformClick runs the target view's handler, which
    ''' resets the buttons.
    ''' </summary>
    Private Sub button_movepoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button_movepoints.Click
        If Me.Button_pointsround.Enabled = False Then
            round_to_day()
            Me.Button_pointsday.PerformClick()
            Exit Sub
        ElseIf Me.Button_pointsday.Enabled = False Then
            Day_to_month()
            Me.Button_pointsmonth.PerformClick()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Adds each round score into the day arrays after a yes/no confirmation. A known name adds to
    ''' its total, for example round 3 plus day 5 gives day 8. A new name takes the first empty day
    ''' slot with its round points.
    ''' </summary>
    Private Function round_to_day()

        If MsgBox("Are You Sure you want to Move the Points to the Daily Total ?", vbYesNo) <> vbYes Then Exit Function

        Dim Points As Integer
        Dim HeldPoints As Integer

        Dim i, j As Integer
        i = 0

        Do While i < myarround.Length
            ' tb_pointsmanual is used only to hold the current name, and an empty text skips
            ' unused round slots.
            Me.tb_pointsmanual.Clear()
            Me.tb_pointsmanual.Text = myarround.GetValue(i)
            If Me.tb_pointsmanual.Text <> "" Then
                j = Array.IndexOf(myarrday, Me.tb_pointsmanual.Text)
                If j > -1 Then
                    Points = myarround2.GetValue(i)
                    HeldPoints = myarrday2.GetValue(j)
                    Points = Points + HeldPoints
                    myarrday2.SetValue(Points, j)
                Else
                    ' New names go into the first Nothing slot of myarrday, and the points are
                    ' written at that same index in myarrday2 to keep the pair aligned.
                    j = Array.IndexOf(myarrday, Nothing)
                    myarrday.SetValue(Me.tb_pointsmanual.Text, j)
                    Points = myarround2.GetValue(i)
                    myarrday2.SetValue(Points, j)
                End If
            End If
            i = i + 1
        Loop
        Me.tb_pointsmanual.Clear()
        ' Both round arrays are emptied after the merge, so the next round starts from zero.
        Array.Clear(myarround, 0, myarround.Length)
        Array.Clear(myarround2, 0, myarround2.Length)
        ReSort_Points()
    End Function
    ''' <summary>
    ''' Performs the same round to day merge with no confirmation and without clearing the round
    ''' arrays, then calls ReSort_Points.
    ''' </summary>
    Private Function roundtoday2()
        Dim Points As Integer
        Dim HeldPoints As Integer
        Dim i, j As Integer
        i = 0
        Do While i < myarround.Length
            Me.tb_pointsmanual.Clear()
            Me.tb_pointsmanual.Text = myarround.GetValue(i)
            If Me.tb_pointsmanual.Text <> "" Then
                j = Array.IndexOf(myarrday, Me.tb_pointsmanual.Text)
                If j > -1 Then
                    Points = myarround2.GetValue(i)
                    HeldPoints = myarrday2.GetValue(j)
                    Points = Points + HeldPoints
                    myarrday2.SetValue(Points, j)
                Else
                    j = Array.IndexOf(myarrday, Nothing)
                    myarrday.SetValue(Me.tb_pointsmanual.Text, j)
                    Points = myarround2.GetValue(i)
                    myarrday2.SetValue(Points, j)
                End If
            End If
            i = i + 1
        Loop
        Me.tb_pointsmanual.Clear()
        ReSort_Points()
    End Function

    ''' <summary>
    ''' After confirmation, logs the day text to the week by week box and then merges day totals
    ''' into the month arrays, using the same add-or-insert rule as the round merge.
    ''' </summary>
    Private Function Day_to_month()
        If MsgBox("Are You Sure you want to Move the Points to the Monthly Total ?", vbYesNo) <> vbYes Then Exit Function

        ' The log entry is written only when the day text has more than 3 characters, and it is
        ' appended before the day arrays are cleared.
        If Me.rtb_pointsday.TextLength > 3 Then
            AddedToMonth = Now()
            Me.RTB_weekbyweek.AppendText("=========Week by Week Points============")
            Me.RTB_weekbyweek.AppendText(vbCrLf)
            ' The header carries the AddedToMonth time stamp, so each week's block in the log can
            ' be told apart.
            Me.RTB_weekbyweek.AppendText("====== Added on " & AddedToMonth & " ======")
            Me.RTB_weekbyweek.AppendText(vbCrLf)
            Me.RTB_weekbyweek.AppendText(Me.rtb_pointsday.Text)
        End If


        Dim Points As Integer
        Dim HeldPoints As Integer
        Dim i, j As Integer
        i = 0
        Do While i < myarrday.Length
            Me.tb_pointsmanual.Clear()
            Me.tb_pointsmanual.Text = myarrday.GetValue(i)
            If Me.tb_pointsmanual.Text <> "" Then
                ' An existing month name has the day points added to it. A new name goes into the
                ' first Nothing slot of myarrmonth, with its points at the same index in
                ' myarrmonth2.
                j = Array.IndexOf(myarrmonth, Me.tb_pointsmanual.Text)
                If j > -1 Then
                    Points = myarrday2.GetValue(i)
                    HeldPoints = myarrmonth2.GetValue(j)
                    Points = Points + HeldPoints
                    myarrmonth2.SetValue(Points, j)
                Else
                    j = Array.IndexOf(myarrmonth, Nothing)
                    myarrmonth.SetValue(Me.tb_pointsmanual.Text, j)
                    Points = myarrday2.GetValue(i)
                    myarrmonth2.SetValue(Points, j)
                End If
            End If
            i = i + 1
        Loop
        Me.tb_pointsmanual.Clear()
        ' The day arrays are cleared only after every slot has been merged, so the next day starts
        ' empty.
        Array.Clear(myarrday, 0, myarrday.Length)
        Array.Clear(myarrday2, 0, myarrday2.Length)
        ReSort_Points()
    End Function

    ''' <summary>
    ''' Opens a file picker filtered to .hps files and passes the chosen path to loadpointsfile.
    ''' Cancelling or an empty name does nothing.
    ''' </summary>
    Private Sub Button_Loadpoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Loadpoints.Click

        Dim o As New OpenFileDialog
        o.DefaultExt = "*.hps"
        o.Filter = "Fenbedex's Solvevio Points Files|*.hps"
        If o.ShowDialog() = Windows.Forms.DialogResult.OK And o.FileName.Length > 0 Then
            loadpointsfile(o.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Asks for a .hps path and passes it to savePointsfile only when the dialog returns OK with a
    ''' non-empty name.
    ''' </summary>
    Private Sub Button_savepoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_savepoints.Click
        Dim s As New SaveFileDialog
        s.DefaultExt = "*.hps"
        s.Filter = "Fenbedex's Solvevio Points Files|*.hps"
        If s.ShowDialog() = Windows.Forms.DialogResult.OK And s.FileName.Length > 0 Then
            savePointsfile(s.FileName)
        End If
    End Sub

End Class
