Imports System.IO
Imports Microsoft.Win32
Imports System.Xml ' not required,its already with ref to this form
Imports System.Windows.Forms

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ' Global array to hold Avie Names
    ' WHICH array to hold Avie Words

    Dim PickReplyStart As DateTime
    Dim StartTime As DateTime
    Dim FinishTime As DateTime
    Dim LoopTime As DateTime
    Dim TimesUpStart As DateTime
    Dim TimesUpFinish As DateTime
    Dim TieAnnounceStart As DateTime
    Dim TieAnnounceFinish As DateTime
    Dim PickReplyFinish As DateTime
    Dim PickNumberStart As DateTime
    Dim PickNumberFinish As DateTime

    Private Sub Button_Recover_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Recover.Click

        Dim p1 As Integer
        Dim p2 As Integer
        Dim p3 As Integer
        Dim words As String
        Dim wd As String
        Dim item As Integer

        If File.Exists(recoverpath + "\SolvevioMain.hbu") Then

            Start()

            TextBox1.Text = RoundNumber ' needed cos it will be saved again 
            ' to retain the time to save in the information it is read below

            DapiSpeak("Attempting to Recover", 5000)

            ' The points file is optional. Only the main backup decides whether recovery runs.
            If File.Exists(recoverpath + "\Wianpoints.hps") Then _
                Call loadpointsfile(recoverpath + "\Wianpoints.hps")
            RichTextBox1.Text = File.ReadAllText(recoverpath + "\SolvevioMain.hbu").Replace(vbCrLf, vbLf)
            ' fill lb1 with words exchanged - start after the ** START OF WORDS *.. line
            ListBox1.Items.Clear()

            ' Each marker must sit on its own line with a vbLf on both sides, and START must come
            ' before END. InStr positions are 1-based.
            p1 = InStr(RichTextBox1.Text, vbLf & " ** START OF WORDS ** " & vbLf)
            p2 = InStr(RichTextBox1.Text, vbLf & " ** END OF WORDS ** " & vbLf)
            ' This moves p1 to the vbLf that ends the START line. Each pass then takes the text
            ' between two line feeds, and the loop stops once p1 reaches the vbLf that opens the
            ' END line.
            p1 = InStr(p1 + 1, RichTextBox1.Text, vbLf)
            Do While p1 < p2
                p3 = InStr(p1 + 1, RichTextBox1.Text, vbLf)
                ListBox1.Items.Add(Mid(RichTextBox1.Text, p1 + 1, p3 - p1 - 1))
                p1 = p3
            Loop

            ' fill tb_1 with name letters ditto start after the ** START OF NAMES *.. line
            CB_NameLetters.Items.Clear()
            ' This is the same scan as the words block, bounded by the NAMES markers.
            p1 = InStr(RichTextBox1.Text, vbLf & " ** START OF NAMES ** " & vbLf)
            p2 = InStr(RichTextBox1.Text, vbLf & " ** END OF NAMES ** " & vbLf)
            p1 = InStr(p1 + 1, RichTextBox1.Text, vbLf)
            Do While p1 < p2
                p3 = InStr(p1 + 1, RichTextBox1.Text, vbLf)
                CB_NameLetters.Items.Add(Mid(RichTextBox1.Text, p1 + 1, p3 - p1 - 1))
                p1 = p3
            Loop

            p1 = InStr(RichTextBox1.Text, vbLf & " * TimeLeft * = ")
            If p1 > 0 Then
                p2 = InStr(p1 + 1, RichTextBox1.Text, vbLf)
                ' The slice starts at the vbLf before the label and stops before the line's
                ' closing vbLf, so MakeNumber receives the label text as well as the value.
                timeleft = MakeNumber(Mid(RichTextBox1.Text, p1, p2 - p1))
            End If

            p1 = InStr(RichTextBox1.Text, vbLf & " * RoundNumber * = ")
            If p1 > 0 Then
                p2 = InStr(p1 + 1, RichTextBox1.Text, vbLf)
                RoundNumber = MakeNumber(Mid(RichTextBox1.Text, p1, p2 - p1))
            End If

            p1 = InStr(RichTextBox1.Text, vbLf & " * RoundName * = ")
            If p1 > 0 Then
                p2 = InStr(p1 + 1, RichTextBox1.Text, vbLf)
                ' The 18 skips the vbLf plus the 17 characters of " * RoundName * = ", so the name
                ' runs from there to the line's closing vbLf.
                wd = Mid(RichTextBox1.Text, p1 + 18, p2 - p1 - 18)
                p1 = CB_NameLetters.Items.IndexOf(wd)
                If p1 > -1 Then
                    ' If the saved name is not among the loaded name letters, it is still shown as
                    ' typed text.
                    CB_NameLetters.SelectedIndex = p1
                Else
                    CB_NameLetters.Text = wd
                End If
            End If

            'load the AviesNames and words to say fro debug put words at end
            For item = 0 To (ListBox1.Items.Count - 1)
                wd = ListBox1.Items(item)
                p1 = InStr(wd, " Sent by ")
                words = Mid(wd, 1, p1 - 1)
                ' " Sent by " is 9 characters, so the name starts at p1 + 9. For "cat dog Sent by
                ' X", p1 is 8, the words are "cat dog" and the name is "X". Every word line must
                ' contain " Sent by " for this split to work.
                wd = Mid(wd, p1 + 9)
                p3 = Array.IndexOf(AvieNames, wd)
                If p3 = -1 Then
                    ' add name wd to list and put words in list
                    p3 = Array.IndexOf(AvieNames, Nothing)
                    ' A new name takes the first Nothing slot, so AvieNames needs a free slot for
                    ' each new name. AvieWords shares the same index.
                    AvieNames.SetValue(wd, p3)
                    ' Each word line is stored with a trailing vbLf, so later lines for the same
                    ' name append one per line.
                    AvieWords.SetValue(words & vbLf, p3)
                    CB_AvieNames.Items.Add(wd)
                Else
                    ' avie exists add words
                    AvieWords.SetValue(AvieWords.GetValue(p3) + words + vbLf, p3)
                End If
            Next item

            'readout Round number 
            Label_RoundNumber.Text = "Round Number = " & RoundNumber.ToString
            Label_timeleft.Text = "Time Left = " & timeleft.ToString

            ' A positive saved time means the backup was taken during a countdown. Zero or less
            ' means the round had ended.
            If timeleft > 0 Then
                ListBox1.BringToFront()

                'setup for playing
                CB_NameLetters.Enabled = False
                TB_letters.Text = Removepunctuation(CB_NameLetters.Text)
                ' load listbox2 from CB_letters.text
                ListBox2.Items.Clear()
                p1 = 1
                p2 = 1
                ' This splits the name letters on single spaces into lowercase items, e.g. "Ab Cd"
                ' gives "ab" and "cd". p2 = 0 marks the last piece.
                Do While p1 <= CB_NameLetters.Text.Length And p2 > 0
                    p2 = InStr(p1, CB_NameLetters.Text, " ")
                    If p2 > 0 Then ListBox2.Items.Add(LCase(Mid(CB_NameLetters.Text, p1, p2 - p1))) Else _
                    ListBox2.Items.Add(LCase(Mid(CB_NameLetters.Text, p1)))
                    p1 = p2 + 1
                Loop
                ' Button so you cant get next round or see/speak words while in a round (besides round finished )
                Button_nextRound.Enabled = False
                Button_ListWords.Enabled = False
                CB_AvieNames.Enabled = False
                Button_saywords.Enabled = False
                Button_ViewAll.Enabled = False
                MenuItemRemoveWord.Enabled = False
                ' display the round number: the backup holds the round that was running
                TextBox1.Text = RoundNumber
                Label_RoundNumber.Text = "Round Number = " & TextBox1.Text
                'say the next round(of recoveries)
                ' copy round number to tb2 so we can check its not a countdown to next round
                '  that sets textbox2
                TextBox2.Text = RoundNumber
                DapiSpeak("Starting New Round", 5000)
                Button_sayletters.PerformClick() 'say letters
                RunScores = 0
                ' token to stop DisplaySwap and Button_getworlds saying out of time
                Button_GetWords.Enabled = True
                'alow getwords
                Button_pausecountdown.Text = "Resume CountDown"
                '  change label to recog pressing starts
                DapiSpeak("CountDown Currently Paused at " & timeleft.ToString & " Seconds remaining", 5000)
                AutoRepeat = timeleft
                'give alarm point for countdown busy, timeleft is loaded as number of seconds left
                ' will be set to zero when finished
            Else
                Button_ListWords.Enabled = True
                'alow removal
                Button_nextRound.Enabled = True
                CB_AvieNames.Enabled = True
                Button_saywords.Enabled = True
                Button_ViewAll.Enabled = True
                MenuItemRemoveWord.Enabled = True
                CB_NameLetters.Enabled = True
                DapiSpeak("Recover Compleat, We finished round " & RoundNumber.ToString, 5000)
            End If
        Else
            MsgBox("Error No Recover File")
        End If

    End Sub

#Region " Windows Form Designer generated code "

#End Region

End Class
