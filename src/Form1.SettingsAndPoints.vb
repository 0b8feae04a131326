' Loads the form's startup state and keeps three points tables (this round, today and this month)
' in parallel name and score arrays that are saved to and read from text files. Form1_Load reads
' the dictionary, macros and settings from the current directory, and SaveSettings and
' LoadSettings round-trip a few control values through a plain text file, using RichTextBox1 as a
' scratch buffer. Loading a points file, a manual add and a manual change each end in
' ReSort_Points, which sorts every table by descending score, redraws the text and combo boxes,
' and rewrites Wianpoints.hps. Manual edits go to whichever tables have Button_pointsround,
' Button_pointsday or Button_pointsmonth disabled, and each manual edit is spoken through
' DapiSpeak.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Startup order matters: the dictionary file gates everything else, so without Solvevio.dic
    ''' the form shows an error and closes before any macros or settings are read.
    ''' </summary>
    Private Sub Form1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        GB_Settings.Enabled = False
        GB_Settings.SendToBack()

        Group_regular.BringToFront()
        ListBox1.BringToFront()

        ' This runs before any file is read, so TBArray and TBArray2 already pair each table's
        ' names with its scores.
        SetControlArray()

        Me.Text = Me.Text & " " & version_no

        ' DapiStart here is paired with DapiStop in Form1_Closed.
        DapiStart("FenbedexSolvevio")

        Dim objReader As TextReader

        ' recoverpath is the process's current directory, which need not be the executable's
        ' folder; every dictionary, macro, settings and points file here is read and written
        ' relative to it.
        recoverpath = CurDir()

        If System.IO.File.Exists(recoverpath & "\Solvevio.dic") Then
            'open up the file Solvevio.dic to get the windvox dictionary from which we will take commands from for Macro's
            objReader = File.OpenText(recoverpath & "\Solvevio.dic")
            ' The whole dictionary text is kept in Dictionary, and the reader is closed at once so
            ' the file is not held open.
            Dictionary = objReader.ReadToEnd()
            objReader.Close()

            'load up my Macro's
            If System.IO.File.Exists(recoverpath & "\SolvevioMacro.file") Then
                LoadMacrosFromfile(recoverpath & "\SolvevioMacro.file")
            Else
                ' With no macro file, the current macros are saved first to create it and then
                ' read back, so both branches load through the same path.
                SaveMacrostofile(recoverpath & "\SolvevioMacro.file")
                LoadMacrosFromfile(recoverpath & "\SolvevioMacro.file")
            End If

            SetMacroToolTips()
            ' setinterval must run before LoadSettings and before the default below, because
            ' SelectedIndex can only be set to an index that already exists in delay_num's items.
            setinterval()

            'Load Solvevio Settings
            If System.IO.File.Exists(recoverpath & "\SolvevioSettings.hbu") Then
                LoadSettings()
            Else
                ' Index 4 is the fifth item added by setinterval, "0.5 Seconds".
                delay_num.SelectedIndex = 4
            End If

            Button_Start.Enabled = True
            Button_Exit.Enabled = True

            'make any needed initialisations
            RunScores = 1

        Else
            MsgBox("Error Dictionary File Not Found")
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Timer1 is switched off before DapiStop so it raises no further ticks while the form shuts
    ''' down.
    ''' </summary>
    Private Sub Form1_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Closed
        Timer1.Enabled = False
        DapiStop()

    End Sub

    ''' <summary>
    ''' Item order is the settings file format: SaveSettings stores the selected index, not the
    ''' text, so inserting or reordering entries changes what an existing file means; a stored 9,
    ''' for example, selects "1 Second".
    ''' </summary>
    Private Sub setinterval()
        delay_num.Items.Add("0.1 Seconds")
        delay_num.Items.Add("0.2 Seconds")
        delay_num.Items.Add("0.3 Seconds")
        delay_num.Items.Add("0.4 Seconds")
        delay_num.Items.Add("0.5 Seconds")
        delay_num.Items.Add("0.6 Seconds")
        delay_num.Items.Add("0.7 Seconds")
        delay_num.Items.Add("0.8 Seconds")
        delay_num.Items.Add("0.9 Seconds")
        delay_num.Items.Add("1 Second")
        delay_num.Items.Add("2 Seconds")

    End Sub

    ''' <summary>
    ''' Index 0, 1 and 2 are round, day and month in both arrays, so TBArray(i) holds the names that
    ''' go with the scores in TBArray2(i).
    ''' </summary>
    Sub SetControlArray()

        TBArray(0) = myarround
        TBArray(1) = myarrday
        TBArray(2) = myarrmonth

        TBArray2(0) = myarround2
        TBArray2(1) = myarrday2
        TBArray2(2) = myarrmonth2

    End Sub
    ''' <summary>
    ''' Writes a title and four "Label = value" lines, each ended by vbLf, into RichTextBox1, which
    ''' is cleared before and after and so must not hold anything the user needs. With round length
    ''' 5, delay index 4, auto repeat on and points order, the lines read "Round Length = 5", "Talk
    ''' Delay = 4", "AutoRepeat = True" and "List Results = Points Order". LoadSettings depends on
    ''' these exact labels and on the vbLf after each line.
    ''' </summary>
    Private Function SaveSettings()

        RichTextBox1.Clear()
        RichTextBox1.Text = "SOLVEVIO SETTINGS FILE" & vbLf
        RichTextBox1.AppendText("Round Length = " & NumericUpDown1.Value.ToString & vbLf)
        RichTextBox1.AppendText("Talk Delay = " & delay_num.SelectedIndex.ToString & vbLf)
        If CB_AutoRepeat.Checked = True Then
            RichTextBox1.AppendText("AutoRepeat = True" & vbLf)
        Else
            RichTextBox1.AppendText("AutoRepeat = False" & vbLf)
        End If
        If RB_PointsOrder.Checked = True Then
            RichTextBox1.AppendText("List Results = Points Order" & vbLf)
        Else
            RichTextBox1.AppendText("List Results = Alpha Order" & vbLf)
        End If
        RichTextBox1.SaveFile(recoverpath & "\SolvevioSettings.hbu", RichTextBoxStreamType.PlainText)
        RichTextBox1.Clear()

    End Function
    ''' <summary>
    ''' Each value is found by searching for its label. A missing Round Length leaves NumericUpDown1
    ''' unchanged, and a missing Talk Delay falls back to index 4.
    ''' </summary>
    Private Function LoadSettings()

        Dim start As Integer
        Dim ends As Integer

        RichTextBox1.LoadFile(recoverpath & "\SolvevioSettings.hbu", RichTextBoxStreamType.PlainText)
        start = InStr(RichTextBox1.Text, "Round Length = ", CompareMethod.Binary)
        If start > 0 Then
            ends = InStr(start, RichTextBox1.Text, vbLf, CompareMethod.Binary)
            ' The substring runs from the start of the label to just before the vbLf, so
            ' MakeNumber receives the whole line with its label, such as "Round Length = 5".
            NumericUpDown1.Value = MakeNumber(Mid(RichTextBox1.Text, start, ends - start))
        End If

        start = InStr(RichTextBox1.Text, "Talk Delay = ", CompareMethod.Binary)
        If start > 0 Then
            ends = InStr(start, RichTextBox1.Text, vbLf, CompareMethod.Binary)
            delay_num.SelectedIndex = MakeNumber(Mid(RichTextBox1.Text, start, ends - start))
        Else
            delay_num.SelectedIndex = 4
        End If

        ' Only the exact text "AutoRepeat = False" unchecks the box; a missing or different line
        ' leaves auto repeat on.
        start = InStr(RichTextBox1.Text, "AutoRepeat = False", CompareMethod.Binary)
        If start > 0 Then
            CB_AutoRepeat.Checked = False
        Else
            CB_AutoRepeat.Checked = True
        End If

        ' Points order is likewise the default, and alpha order is chosen only when its exact line
        ' is present.
        start = InStr(RichTextBox1.Text, "List Results = Alpha Order", CompareMethod.Binary)
        If start > 0 Then
            RB_AlphaOrder.Checked = True
        Else
            RB_PointsOrder.Checked = True
        End If

        RichTextBox1.Clear()

    End Function
    ''' <summary>
    ''' Builds the points file from the three displayed tables, each after its 39-character header,
    ''' and writes it as plain text; an empty filename writes nothing. No header is added before
    ''' RTB_weekbyweek because loadpointsfile fills it from the week-by-week header onward, so its
    ''' text already carries that header. The header strings must match those searched for in
    ''' loadpointsfile character for character.
    ''' </summary>
    Private Function savePointsfile(ByVal filename As String)

        RTB_Points.Clear()
        If filename = "" Then Exit Function
        RTB_Points.Text = "============Round Points==============="
        RTB_Points.AppendText(vbCrLf)
        ' The rtb_points boxes end every entry with vbCrLf, so the next header starts on its own
        ' line.
        RTB_Points.AppendText(rtb_pointsround.Text)
        RTB_Points.AppendText("============Daily Points===============")
        RTB_Points.AppendText(vbCrLf)
        RTB_Points.AppendText(rtb_pointsday.Text)
        RTB_Points.AppendText("===========Monthly Points==============")
        RTB_Points.AppendText(vbCrLf)
        RTB_Points.AppendText(rtb_pointsmonth.Text)
        RTB_Points.AppendText(RTB_weekbyweek.Text)

        RTB_Points.SaveFile(filename, RichTextBoxStreamType.PlainText)

    End Function
    ''' <summary>
    ''' Parses a file written by savePointsfile back into the six arrays, then calls ReSort_Points,
    ''' which redraws the tables and overwrites Wianpoints.hps. Line endings become vbLf first, so
    ''' each header plus its line break is exactly 40 characters, and the fixed offsets below rely
    ''' on that.
    ''' </summary>
    Private Function loadpointsfile(ByVal filename As String)

        Dim round As Integer
        Dim day As Integer
        Dim month As Integer
        Dim wbw As Integer

        Dim start As Integer
        Dim position As Integer

        Dim Contestant As Integer
        Dim score As Integer

        RTB_Points.Clear()
        If filename <> "" Then
            RTB_Points.Text = File.ReadAllText(filename).Replace(vbCrLf, vbLf)

            round = InStr(1, RTB_Points.Text, "============Round Points===============", CompareMethod.Binary)
            day = InStr(1, RTB_Points.Text, "============Daily Points===============", CompareMethod.Binary)
            month = InStr(1, RTB_Points.Text, "===========Monthly Points==============", CompareMethod.Binary)
            wbw = InStr(1, RTB_Points.Text, "=========Week by Week Points============", CompareMethod.Binary)

            'if there is no week by week section the monthly data runs to the end of the text
            If wbw < 1 Then wbw = RTB_Points.TextLength

            ' The round, daily and monthly headers are required, while the week-by-week section is
            ' optional. A missing required header leaves the arrays untouched, but ReSort_Points
            ' still runs at the end.
            If round < 1 Or day < 1 Or month < 1 Then
                MsgBox("Error Unable to Load, Unsupported File")
            Else

                'clear contestants scores array
                Array.Clear(myarround, 0, myarround.Length)
                Array.Clear(myarround2, 0, myarround.Length)
                Array.Clear(myarrday, 0, myarrday.Length)
                Array.Clear(myarrday2, 0, myarrday2.Length)
                Array.Clear(myarrmonth, 0, myarrmonth.Length)
                Array.Clear(myarrmonth2, 0, myarrmonth2.Length)
                ' Data starts at 41 because the round header is 39 characters plus one vbLf and
                ' InStr positions are 1-based, so a file that begins with the header has its first
                ' entry at 41.
                start = 41
                ' A gap of more than 40 between two headers means the section holds at least one
                ' entry; an empty section is skipped, and start is left where it was.
                If day - round > 40 Then

                    Contestant = 0
                    'load points round data
                    Do While start < day
                        'load contestantsname
                        position = InStr(start, RTB_Points.Text, " = ", CompareMethod.Binary)
                        ' Each entry is "name = score" ending in vbLf. For example, "Kit = 12" at
                        ' 41 finds " = " at 44, takes "Kit", moves start to 47, finds the vbLf at
                        ' 49 and reads "12". Contestant counts up from 0, so entries fill the
                        ' arrays in file order.
                        tb_pointsmanual.Text = Mid(RTB_Points.Text, start, position - start)
                        'load the RTB into the array
                        myarround.SetValue(tb_pointsmanual.Text, Contestant)
                        'load contestantsScore
                        start = position + 3
                        position = InStr(start, RTB_Points.Text, vbLf, CompareMethod.Binary)
                        tb_pointsmanual.Text = Mid(RTB_Points.Text, start, position - start)
                        ' CInt raises an exception when the text between " = " and the line end is
                        ' not a number, for example when a name itself contains " = ".
                        score = CInt(tb_pointsmanual.Text)
                        'load the text into the array
                        myarround2.SetValue(score, Contestant)
                        start = position + 1
                        Contestant = Contestant + 1
                    Loop

                End If

                'load points day data
                'the next position in the array is by default
                Contestant = 0
                ' After the loop, start sits on the daily header, so adding 40 skips that header
                ' and its vbLf. When the round section was empty, start is still 41 and day is 41,
                ' so the result is 81, the same place.
                start = start + 40

                If month - day > 40 Then

                    Do While start < month
                        'load contestantsname
                        position = InStr(start, RTB_Points.Text, " = ", CompareMethod.Binary)
                        tb_pointsmanual.Text = Mid(RTB_Points.Text, start, position - start)
                        'load the RTB into the array
                        myarrday.SetValue(tb_pointsmanual.Text, Contestant)
                        'load contestantsScore
                        start = position + 3
                        position = InStr(start, RTB_Points.Text, vbLf, CompareMethod.Binary)
                        tb_pointsmanual.Text = Mid(RTB_Points.Text, start, position - start)
                        score = CInt(tb_pointsmanual.Text)
                        'load the text into the array
                        myarrday2.SetValue(score, Contestant)
                        start = position + 1
                        Contestant = Contestant + 1
                    Loop

                End If

                'load points month data
                'the next position in the array is by default
                Contestant = 0
                ' The same 40-character skip passes over the monthly header.
                start = start + 40

                If wbw - month > 40 Then

                    ' The monthly loop stops at the week-by-week header, or at TextLength when
                    ' that section is absent.
                    Do While start < wbw
                        'load contestantsname
                        position = InStr(start, RTB_Points.Text, " = ", CompareMethod.Binary)
                        tb_pointsmanual.Text = Mid(RTB_Points.Text, start, position - start)
                        'load the RTB into the array
                        myarrmonth.SetValue(tb_pointsmanual.Text, Contestant)
                        'load contestantsScore
                        start = position + 3
                        position = InStr(start, RTB_Points.Text, vbLf, CompareMethod.Binary)
                        tb_pointsmanual.Text = Mid(RTB_Points.Text, start, position - start)
                        score = CInt(tb_pointsmanual.Text)
                        'load the text into the array
                        myarrmonth2.SetValue(score, Contestant)
                        start = position + 1
                        Contestant = Contestant + 1
                    Loop

                End If

                'LOAD THE WEEK BY WEEK DATA
                RTB_weekbyweek.Clear()
                ' Copies from the week-by-week header to the end. When there was no such section,
                ' wbw is TextLength, only one character is copied, and the length check below
                ' discards it.
                RTB_weekbyweek.Text = Mid(RTB_Points.Text, wbw)
                If RTB_weekbyweek.TextLength < 10 Then RTB_weekbyweek.Clear()
            End If
        End If

        ' This runs even when the file was rejected or the filename was empty, so the current
        ' arrays are redisplayed and saved again.
        ReSort_Points()

    End Function
    ''' <summary>
    ''' Array.Sort orders each score array ascending and moves the matching name with it. Reversing
    ''' both arrays then puts the highest score first while keeping each name beside its score:
    ''' scores 3, 10, 7 become 10, 7, 3. Cleared slots hold Nothing with score 0, so they sort below
    ''' any positive score. All three tables are then redrawn and saved to Wianpoints.hps, so every
    ''' call also saves the file.
    ''' </summary>
    Private Function ReSort_Points()
        'sort in Round points
        Array.Sort(myarround2, myarround)
        Array.Reverse(myarround)
        Array.Reverse(myarround2)
        'sort in Daily points
        Array.Sort(myarrday2, myarrday)
        Array.Reverse(myarrday)
        Array.Reverse(myarrday2)

        'sort in monthly points
        Array.Sort(myarrmonth2, myarrmonth)
        Array.Reverse(myarrmonth)
        Array.Reverse(myarrmonth2)

        'run rtb population and sound module
        ShowPointsround()
        ShowPointsDay()
        ShowPointsMonth()

        savePointsfile(recoverpath & "\Wianpoints.hps")

    End Function
    ''' <summary>
    ''' Rebuilds rtb_pointsround and CB_Pointsround from the arrays in their current order, and
    ''' recomputes Total_Round as the sum of the listed scores. Slots whose name is Nothing or empty
    ''' come out as an empty string and are skipped, so gaps in the array don't show.
    ''' tb_pointsmanual serves as a scratch conversion box and is cleared at the end. The combo text
    ''' is reset to "Pick Avatar", which ChangeRoundScore treats as no selection.
    ''' </summary>
    Private Function ShowPointsround()
        ' this function populate the Richtext box arround the arrays
        'it sets the arrays to a string in the Rich textbox.

        rtb_pointsround.Clear()
        rtb_pointsround.SelectionAlignment = HorizontalAlignment.Right
        Total_Round = 0
        CB_Pointsround.Items.Clear()
        Dim Counttbarray As Integer
        For Counttbarray = 0 To myarround.Length - 1
            tb_pointsmanual.Clear()
            tb_pointsmanual.Text = myarround.GetValue(Counttbarray)
            If tb_pointsmanual.Text = "" Then
            Else
                CB_Pointsround.Items.Add(tb_pointsmanual.Text)
                rtb_pointsround.AppendText(tb_pointsmanual.Text)
                rtb_pointsround.AppendText(" = ")
                tb_pointsmanual.Clear()
                'Need to gert the Score as well
                Total_Round = Total_Round + myarround2.GetValue(Counttbarray)
                tb_pointsmanual.Text = myarround2.GetValue(Counttbarray)
                rtb_pointsround.AppendText(tb_pointsmanual.Text)
                rtb_pointsround.AppendText(vbCrLf)
            End If
        Next Counttbarray
        tb_pointsmanual.Clear()
        CB_Pointsround.Text = "Pick Avatar"


    End Function
    ''' <summary>
    ''' Works the same way as ShowPointsround, but for the daily arrays, Total_Day and CB_Pointsday.
    ''' </summary>
    Private Function ShowPointsDay()
        ' this function populate the Richtext box arrday the arrays
        'it sets the arrays to a string in the Rich textbox.
        rtb_pointsday.Clear()
        rtb_pointsday.SelectionAlignment = HorizontalAlignment.Right
        Total_Day = 0
        CB_Pointsday.Items.Clear()
        Dim Counttbarray As Integer
        For Counttbarray = 0 To myarrday.Length - 1
            tb_pointsmanual.Clear()
            tb_pointsmanual.Text = myarrday.GetValue(Counttbarray)
            If tb_pointsmanual.Text = "" Then
            Else
                CB_Pointsday.Items.Add(tb_pointsmanual.Text)
                rtb_pointsday.AppendText(tb_pointsmanual.Text)
                rtb_pointsday.AppendText(" = ")
                tb_pointsmanual.Clear()
                'Need to gert the Score as well
                Total_Day = Total_Day + myarrday2.GetValue(Counttbarray)
                tb_pointsmanual.Text = myarrday2.GetValue(Counttbarray)
                rtb_pointsday.AppendText(tb_pointsmanual.Text)
                rtb_pointsday.AppendText(vbCrLf)
            End If
        Next Counttbarray
        tb_pointsmanual.Clear()
        CB_Pointsday.Text = "Pick Avatar"

    End Function
    ''' <summary>
    ''' Works the same way as ShowPointsround, but for the monthly arrays, Total_Month and
    ''' CB_Pointsmonth.
    ''' </summary>
    Private Function ShowPointsMonth()
        'it sets the arrays to a string in the Rich textbox.
        rtb_pointsmonth.Clear()
        rtb_pointsmonth.SelectionAlignment = HorizontalAlignment.Right
        Total_Month = 0
        CB_Pointsmonth.Items.Clear()
        Dim Counttbarray As Integer
        For Counttbarray = 0 To myarrmonth.Length - 1
            tb_pointsmanual.Clear()
            tb_pointsmanual.Text = myarrmonth.GetValue(Counttbarray)
            If tb_pointsmanual.Text = "" Then
            Else
                CB_Pointsmonth.Items.Add(tb_pointsmanual.Text)
                rtb_pointsmonth.AppendText(tb_pointsmanual.Text)
                rtb_pointsmonth.AppendText(" = ")
                tb_pointsmanual.Clear()
                'Need to gert the Score as well
                Total_Month = Total_Month + myarrmonth2.GetValue(Counttbarray)
                tb_pointsmanual.Text = myarrmonth2.GetValue(Counttbarray)
                rtb_pointsmonth.AppendText(tb_pointsmanual.Text)
                rtb_pointsmonth.AppendText(vbCrLf)
            End If
        Next Counttbarray
        tb_pointsmanual.Clear()
        CB_Pointsmonth.Text = "Pick Avatar"

    End Function
    ''' <summary>
    ''' Adds NUD_manualadd's value to the round score of the name in tb_pointsmanual, or inserts
    ''' that name with the value as its score. Array.IndexOf matches names exactly and
    ''' case-sensitively. For example, a current score of 7 plus a value of 5 becomes 12 and is
    ''' announced as changed from 7 to 12.
    ''' </summary>
    Private Function Manual_add_round()
        Dim location As Integer
        Dim sourcescore As Integer
        Dim saysourcescore As String
        Dim saydestinationscore As String
        If tb_pointsmanual.Text = "" Then
            MsgBox("No Avatar Selected")
            Exit Function
        End If

        location = Array.IndexOf(myarround, tb_pointsmanual.Text)
        If location > -1 Then
            'avatar already exists so add points to it
            Dim change As Integer
            change = NUD_manualadd.Value
            Dim destinationscore As Integer
            Dim said As String

            destinationscore = myarround2.GetValue(location)
            change = change + destinationscore

            saydestinationscore = CStr(change)
            saysourcescore = CStr(destinationscore)

            said = "This Rounds Points for " & tb_pointsmanual.Text & " have been Manually Changed from " & saysourcescore & " to " & saydestinationscore
            DapiSpeak(said, 5000)
            'put the new points into the array
            myarround2.SetValue(change, location)
        Else
            'add a new avatar at the first null value
            location = Array.IndexOf(myarround, Nothing)
            myarround.SetValue(tb_pointsmanual.Text, location)
            sourcescore = NUD_manualadd.Value
            myarround2.SetValue(sourcescore, location)

            saysourcescore = CStr(sourcescore)

            Dim said As String
            said = tb_pointsmanual.Text & " Has been Manually added to this round with " & saysourcescore & " Points"
            DapiSpeak(said, 5000)

        End If
        ' ReSort_Points moves the entry to its ranked place and saves the points file.
        ReSort_Points()


    End Function
    ''' <summary>
    ''' Uses the same add-or-insert logic as Manual_add_round, applied to the daily arrays.
    ''' </summary>
    Private Function Manual_add_score_day()
        Dim location As Integer
        Dim sourcescore As Integer
        Dim saysourcescore As String
        Dim saydestinationscore As String
        If tb_pointsmanual.Text = "" Then
            MsgBox("No Avatar Selected")
            Exit Function
        End If

        location = Array.IndexOf(myarrday, tb_pointsmanual.Text)
        If location > -1 Then
            'avatar already exists so add points to it
            Dim change As Integer
            change = NUD_manualadd.Value
            Dim destinationscore As Integer
            Dim said As String
            destinationscore = myarrday2.GetValue(location)
            change = change + destinationscore

            saydestinationscore = CStr(change)
            saysourcescore = CStr(destinationscore)

            said = "Todays Points for " & tb_pointsmanual.Text & " have been Manually Changed from " & saysourcescore & " to " & saydestinationscore
            DapiSpeak(said, 5000)
            'put the new points into the array
            myarrday2.SetValue(change, location)
        Else
            'add a new avatar at the first null value
            location = Array.IndexOf(myarrday, Nothing)
            myarrday.SetValue(tb_pointsmanual.Text, location)
            sourcescore = NUD_manualadd.Value
            myarrday2.SetValue(sourcescore, location)

            saysourcescore = CStr(sourcescore)

            Dim said As String
            said = tb_pointsmanual.Text & " Has been Manually added to Today with " & saysourcescore & " Points"
            DapiSpeak(said, 5000)

        End If

        ReSort_Points()

    End Function
    ''' <summary>
    ''' Uses the same add-or-insert logic as Manual_add_round, applied to the monthly arrays.
    ''' </summary>
    Private Function Manual_add_month()
        Dim location As Integer
        Dim sourcescore As Integer
        Dim saysourcescore As String
        Dim saydestinationscore As String
        If tb_pointsmanual.Text = "" Then
            MsgBox("No Avatar Selected")
            Exit Function
        End If

        location = Array.IndexOf(myarrmonth, tb_pointsmanual.Text)
        If location > -1 Then
            'avatar already exists so add points to it
            Dim change As Integer
            change = NUD_manualadd.Value
            Dim destinationscore As Integer
            Dim said As String

            destinationscore = myarrmonth2.GetValue(location)
            change = change + destinationscore

            saydestinationscore = CStr(change)
            saysourcescore = CStr(destinationscore)

            said = "The Monthly Points for " & tb_pointsmanual.Text & " have been Manually Changed from " & saysourcescore & " to " & saydestinationscore
            DapiSpeak(said, 5000)
            'put the new points into the array
            myarrmonth2.SetValue(change, location)
        Else
            'add a new avatar at the first null value
            location = Array.IndexOf(myarrmonth, Nothing)
            myarrmonth.SetValue(tb_pointsmanual.Text, location)
            sourcescore = NUD_manualadd.Value
            myarrmonth2.SetValue(sourcescore, location)

            saysourcescore = CStr(sourcescore)

            Dim said As String
            said = tb_pointsmanual.Text & " Has been Manually added to The Monthly Score with " & saysourcescore & " Points"
            DapiSpeak(said, 5000)

        End If

        ReSort_Points()

    End Function
    ''' <summary>
    ''' The table to edit is chosen by which of the three table buttons is disabled. Each disabled
    ''' table receives the same added value, with its own spoken message and its own resort and
    ''' save.
    ''' </summary>
    Private Sub Button_addpoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_addpoints.Click


        'add points to this round but not day month
        If Me.Button_pointsround.Enabled = False Then
            Manual_add_round()
        End If
        'add points to the day but don't add to the month
        If Me.Button_pointsday.Enabled = False Then
            Manual_add_score_day()
        End If
        'add points to the month
        If Me.Button_pointsmonth.Enabled = False Then
            Manual_add_month()
        End If

    End Sub
    ''' <summary>
    ''' Replaces, rather than adds to, the round score of the name chosen in CB_Pointsround with
    ''' NUD_pointschange's value: a score of 7 and a value of 10 gives 10, where Manual_add_round
    ''' would give 17. "Pick Avatar" means nothing is chosen, so the function returns at once. A
    ''' name not found in the array changes nothing but still triggers ReSort_Points.
    ''' </summary>
    Private Function ChangeRoundScore()
        Dim location As Integer

        Dim AvatarName As String

        AvatarName = CB_Pointsround.Text

        If CB_Pointsround.Text = "Pick Avatar" Then Exit Function
        location = Array.IndexOf(myarround, AvatarName)
        If location > -1 Then
            Dim change As Integer
            Dim saychange As String
            Dim saycurrent As String

            change = NUD_pointschange.Value
            Dim said As String
            saychange = CStr(change)
            saycurrent = CStr(myarround2.GetValue(location))

            said = "This Rounds Points for " & AvatarName & " have been Manually Changed from " & saycurrent & " to " & saychange
            DapiSpeak(said, 5000)
            'put the new points into the array
            myarround2.SetValue(change, location)
        Else
        End If
        ReSort_Points()

    End Function
    ''' <summary>
    ''' Uses the same replace logic as ChangeRoundScore, applied to the daily arrays and the name
    ''' chosen in CB_Pointsday.
    ''' </summary>
    Private Function ChangeDayScore()
        Dim location As Integer

        Dim AvatarName As String

        AvatarName = CB_Pointsday.Text

        If CB_Pointsday.Text = "Pick Avatar" Then Exit Function
        location = Array.IndexOf(myarrday, AvatarName)
        If location > -1 Then
            Dim change As Integer
            Dim saychange As String
            Dim saycurrent As String

            change = NUD_pointschange.Value
            Dim said As String
            saychange = CStr(change)
            saycurrent = CStr(myarrday2.GetValue(location))

            said = "Todays Points for " & AvatarName & " have been Manually Changed from " & saycurrent & " to " & saychange
            DapiSpeak(said, 5000)
            'put the new points into the array
            myarrday2.SetValue(change, location)
        Else
        End If
        ReSort_Points()

    End Function
    ''' <summary>
    ''' Uses the same replace logic as ChangeRoundScore, applied to the monthly arrays and the name
    ''' chosen in CB_Pointsmonth.
    ''' </summary>
    Private Function ChangeMonthScore()
        Dim location As Integer

        Dim AvatarName As String

        AvatarName = CB_Pointsmonth.Text

        If CB_Pointsmonth.Text = "Pick Avatar" Then Exit Function
        location = Array.IndexOf(myarrmonth, AvatarName)
        If location > -1 Then
            Dim change As Integer
            Dim saychange As String
            Dim saycurrent As String

            change = NUD_pointschange.Value
            Dim said As String
            saychange = CStr(change)
            saycurrent = CStr(myarrmonth2.GetValue(location))

            said = "The Monthly Points for " & AvatarName & " have been Manually Changed from " & saycurrent & " to " & saychange
            DapiSpeak(said, 5000)
            'put the new points into the array
            myarrmonth2.SetValue(change, location)
        Else
        End If
        ReSort_Points()

    End Function
    ''' <summary>
    ''' Routes to the same tables as Button_addpoints_Click, chosen by which buttons are disabled,
    ''' but sets the scores instead of adding to them.
    ''' </summary>
    Private Sub Button_changepoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_changepoints.Click

        'add points to this round but not day month
        If Me.Button_pointsround.Enabled = False Then
            ChangeRoundScore()
        End If
        'add points to the day but don't add to the month
        If Me.Button_pointsday.Enabled = False Then
            ChangeDayScore()
        End If
        'add points to the month
        If Me.Button_pointsmonth.Enabled = False Then
            ChangeMonthScore()
        End If


    End Sub
End Class
