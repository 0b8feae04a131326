Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs Form1 the way a host does: in a working folder of its own holding a small dictionary, the
''' chat transcript that the vzdapi stand-in keeps, and settings with the 0.1 s speak delay.
''' </summary>
Friend Module Host

    Friend Const Words As String = "be,bird,bib,red,rig,big,bide,bridge,abridged,brigade,dogs,sled,zebra"

    ''' <summary>An exception in an event handler that Windows Forms would otherwise swallow.</summary>
    Private failure As Exception

    Friend Function OpenForm(Optional ByVal withDictionary As Boolean = True) As Form1
        failure = Nothing
        RemoveHandler Application.ThreadException, AddressOf Failed
        AddHandler Application.ThreadException, AddressOf Failed
        Dim folder As String = Path.Combine(Path.GetTempPath(), "solvevio-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Directory.SetCurrentDirectory(folder)
        If withDictionary Then File.WriteAllText("Solvevio.dic", vbCrLf & Words.Replace(",", vbCrLf) & vbCrLf)
        File.WriteAllText("vzchat.txt", "VZones: chat opened" & vbLf)
        File.WriteAllText("SolvevioSettings.hbu", "SOLVEVIO SETTINGS FILE" & vbLf & "Round Length = 30" & vbLf &
                          "Talk Delay = 0" & vbLf & "AutoRepeat = False" & vbLf & "List Results = Points Order" & vbLf)
        Return Reopen()
    End Function

    ''' <summary>Starts the program afresh in the current working folder, as after a restart.</summary>
    Friend Function Reopen() As Form1
        ResetShared()
        Dim form As New Form1()
        form.Show()
        Pump()
        Return form
    End Function

    ''' <summary>Form1 keeps the game in Shared fields; each test starts from a fresh program.</summary>
    Private Sub ResetShared()
        For Each field As FieldInfo In GetType(Form1).GetFields(BindingFlags.Public Or BindingFlags.Static)
            If TypeOf field.GetValue(Nothing) Is Array AndAlso field.Name <> "TBArray" AndAlso field.Name <> "TBArray2" Then
                Dim values As Array = CType(field.GetValue(Nothing), Array)
                Array.Clear(values, 0, values.Length)
            End If
        Next
        Form1.hostname = "Unknown"
        Form1.RoundNumber = 0
        Form1.timeleft = 0
        Form1.AutoRepeat = 0
        Form1.TBAN = 1
    End Sub

    Private Sub Failed(ByVal sender As Object, ByVal e As Threading.ThreadExceptionEventArgs)
        failure = e.Exception
    End Sub

    ''' <summary>Lets the form handle its pending messages, and fails the test on a handler's exception.</summary>
    Friend Sub Pump()
        Application.DoEvents()
        If failure IsNot Nothing Then Throw New Exception("the program failed", failure)
    End Sub

    ''' <summary>Presses a button as a person would.</summary>
    Friend Sub Press(ByVal button As Button)
        button.PerformClick()
        Pump()
    End Sub

    ''' <summary>Starts hosting, then sets the round's name and starts the round.</summary>
    Friend Sub StartRound(ByVal form As Form1, ByVal name As String)
        If Form1.hostname = "Unknown" Then Press(form.Button_Start)
        form.CB_NameLetters.Text = name
        Press(form.Button_nextRound)
    End Sub

    ''' <summary>Adds points by hand in the view that the button opens, as the host does with Add.</summary>
    Friend Sub AddPoints(ByVal form As Form1, ByVal view As Button, ByVal name As String, ByVal points As Integer)
        Press(view)
        form.tb_pointsmanual.Text = name
        form.NUD_manualadd.Value = points
        Press(form.Button_addpoints)
    End Sub

    ''' <summary>Writes a names file with this text and loads it through Load Names, as the host does.</summary>
    Friend Sub LoadNames(ByVal form As Form1, ByVal text As String)
        File.WriteAllText("names.txt", text)
        Using answers As New Answers({Path.Combine(CurDir(), "names.txt")})
            form.MenuItem3.PerformClick()
        End Using
    End Sub

    ''' <summary>Plays a one-second round of Big Red with these ESPs to its end.</summary>
    Friend Function FinishedRound(ByVal form As Form1, ByVal ParamArray espLines() As String) As Form1
        form.NumericUpDown1.Value = 1
        StartRound(form, "Big Red")
        Say(espLines)
        RunUntil(Function() form.Button_nextRound.Enabled)
        Return form
    End Function

    ''' <summary>A finished round of Big Red: Ann sent bird and bide (4 points), Bob rig (2 points).</summary>
    Friend Function PlayedRound() As Form1
        Return FinishedRound(OpenForm(), "ESP from Ann: bird", "ESP from Ann: bide", "ESP from Bob: rig")
    End Function

    Friend Function Chat() As String
        Return File.ReadAllText("vzchat.txt")
    End Function

    Friend Sub Say(ByVal ParamArray lines() As String)
        For Each line As String In lines
            File.AppendAllText("vzchat.txt", line & vbLf)
        Next
    End Sub

    Friend Function Lines(ByVal box As RichTextBox) As String()
        Return box.Text.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    ''' <summary>Pumps the form's messages until the condition holds, as the running program would.</summary>
    Friend Sub RunUntil(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 15)
        Dim deadline As DateTime = DateTime.Now.AddSeconds(seconds)
        Do Until condition()
            If DateTime.Now > deadline Then Throw New TimeoutException("the program did not get there")
            Pump()
            Threading.Thread.Sleep(10)
        Loop
    End Sub
End Module

''' <summary>
''' Answers each message box the way a person would, and keeps the texts it was shown. Under Mono a
''' MsgBox is a modal form in Application.OpenForms; setting its DialogResult answers it. A file
''' dialog gets the next file name typed in and its Open or Save button pressed.
''' </summary>
Friend Class Answers
    Implements IDisposable

    Friend ReadOnly Shown As New List(Of String)
    Private ReadOnly replies As Queue(Of DialogResult)
    Private ReadOnly fileNames As Queue(Of String)
    Private ReadOnly answered As New HashSet(Of Form)
    Private WithEvents Watch As New Timer With {.Interval = 20}

    ''' <summary>Replies go to the message boxes in turn, OK once they run out.</summary>
    Friend Sub New(ByVal ParamArray replies() As DialogResult)
        Me.New(New String() {}, replies)
    End Sub

    Friend Sub New(ByVal fileNames() As String, ByVal ParamArray replies() As DialogResult)
        Me.replies = New Queue(Of DialogResult)(replies)
        Me.fileNames = New Queue(Of String)(fileNames)
        Watch.Start()
    End Sub

    Private Sub Watch_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Watch.Tick
        For Each box As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If box.GetType().Name = "MessageBoxForm" AndAlso answered.Add(box) Then
                Shown.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                box.DialogResult = If(replies.Count > 0, replies.Dequeue(), DialogResult.OK)
            ElseIf box.GetType().Name = "DialogForm" AndAlso box.Visible AndAlso answered.Add(box) Then
                Dim parts As List(Of Control) = Descendants(box)
                parts.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = fileNames.Dequeue()
                parts.OfType(Of Button)().First(Function(b) {"Open", "Save"}.Contains(b.Text.Replace("&", ""))).PerformClick()
            End If
        Next
    End Sub

    Private Shared Function Descendants(ByVal parent As Control) As List(Of Control)
        Dim all As New List(Of Control)
        For Each child As Control In parent.Controls
            all.Add(child)
            all.AddRange(Descendants(child))
        Next
        Return all
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Watch.Dispose()
    End Sub
End Class
