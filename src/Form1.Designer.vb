Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents CB_AvieNames As System.Windows.Forms.ComboBox
    Friend WithEvents RB_PointsOrder As System.Windows.Forms.RadioButton
    Friend WithEvents delay_num As System.Windows.Forms.ComboBox
    Friend WithEvents Group_regular As System.Windows.Forms.GroupBox
    Friend WithEvents rtb_pointsround As System.Windows.Forms.RichTextBox
    Friend WithEvents rtb_pointsmonth As System.Windows.Forms.RichTextBox
    Friend WithEvents Button_pointsround As System.Windows.Forms.Button
    Friend WithEvents Button_pointsday As System.Windows.Forms.Button
    Friend WithEvents Button_pointsmonth As System.Windows.Forms.Button
    Friend WithEvents rtb_pointsday As System.Windows.Forms.RichTextBox
    Friend WithEvents Button_saypoints As System.Windows.Forms.Button
    Friend WithEvents CB_Pointsround As System.Windows.Forms.ComboBox
    Friend WithEvents CB_Pointsday As System.Windows.Forms.ComboBox
    Friend WithEvents CB_Pointsmonth As System.Windows.Forms.ComboBox
    Friend WithEvents NUD_pointschange As System.Windows.Forms.NumericUpDown
    Friend WithEvents tb_pointsmanual As System.Windows.Forms.TextBox
    Friend WithEvents NUD_manualadd As System.Windows.Forms.NumericUpDown
    Friend WithEvents button_movepoints As System.Windows.Forms.Button
    Friend WithEvents Button_changepoints As System.Windows.Forms.Button
    Friend WithEvents Button_addpoints As System.Windows.Forms.Button
    Friend WithEvents Button_Loadpoints As System.Windows.Forms.Button
    Friend WithEvents Button_savepoints As System.Windows.Forms.Button
    Friend WithEvents RTB_Points As System.Windows.Forms.RichTextBox
    Friend WithEvents RTB_weekbyweek As System.Windows.Forms.RichTextBox
    Friend WithEvents Button_pointsWBW As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents GroupBox_Macro As System.Windows.Forms.GroupBox
    Friend WithEvents Button_macro1 As System.Windows.Forms.Button
    Friend WithEvents Button_macro2 As System.Windows.Forms.Button
    Friend WithEvents Button_macro3 As System.Windows.Forms.Button
    Friend WithEvents Button_macro4 As System.Windows.Forms.Button
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents Button_macro5 As System.Windows.Forms.Button
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents ContextMenu5 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItemEditMacros As System.Windows.Forms.MenuItem
    Friend WithEvents RTB_AvieWords As System.Windows.Forms.RichTextBox
    Friend WithEvents Button_MacroExit As System.Windows.Forms.Button
    Friend WithEvents MI_AutoFill As System.Windows.Forms.MenuItem
    Friend WithEvents Button_SaveMacros As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Button_DP As System.Windows.Forms.Button
    Friend WithEvents TB_letters As System.Windows.Forms.TextBox
    Friend WithEvents Button_GetWords As System.Windows.Forms.Button
    Friend WithEvents Button_sayletters As System.Windows.Forms.Button
    Friend WithEvents Button_ListWhoCanAnswer As System.Windows.Forms.Button
    Friend WithEvents Button_ReSetTie As System.Windows.Forms.Button
    Friend WithEvents Button_ExitTie As System.Windows.Forms.Button
    Friend WithEvents Button_ListWords As System.Windows.Forms.Button
    Friend WithEvents Button_StartTie As System.Windows.Forms.Button
    Friend WithEvents CM_AutoFill As System.Windows.Forms.ContextMenu
    Friend WithEvents Button_TieBreaker As System.Windows.Forms.Button
    Friend WithEvents RTB_TieBreaker As System.Windows.Forms.RichTextBox
    Friend WithEvents ContextMenu4 As System.Windows.Forms.ContextMenu
    Friend WithEvents Button_nextRound As System.Windows.Forms.Button
    Friend WithEvents Button_Start As System.Windows.Forms.Button
    Friend WithEvents Button_pausecountdown As System.Windows.Forms.Button
    Friend WithEvents Button_Exit As System.Windows.Forms.Button
    Friend WithEvents Label_RoundNumber As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label_timeleft As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Button_Recover As System.Windows.Forms.Button
    Friend WithEvents CB_AutoRepeat As System.Windows.Forms.CheckBox
    Friend WithEvents RichTextBox2 As System.Windows.Forms.RichTextBox
    Friend WithEvents ContextMenu3 As System.Windows.Forms.ContextMenu
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents MenuItemRemoveWord As System.Windows.Forms.MenuItem
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CB_NameLetters As System.Windows.Forms.ComboBox
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents Button_macro6 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button_NeedsToAnswer As System.Windows.Forms.Button
    Friend WithEvents Button_macro7 As System.Windows.Forms.Button
    Friend WithEvents Button_saywords As System.Windows.Forms.Button
    Friend WithEvents Button_macro8 As System.Windows.Forms.Button
    Friend WithEvents ContextMenu6 As System.Windows.Forms.ContextMenu
    Friend WithEvents GB_Settings As System.Windows.Forms.GroupBox
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents RB_AlphaOrder As System.Windows.Forms.RadioButton
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents CheckedListBox1 As System.Windows.Forms.CheckedListBox
    Friend WithEvents TB_Temp As System.Windows.Forms.TextBox
    Friend WithEvents GB_TieBreaker As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MI_ListAllWords As System.Windows.Forms.MenuItem
    Friend WithEvents Button_PickNumber As System.Windows.Forms.Button
    Friend WithEvents Button_ViewAll As System.Windows.Forms.Button
    Friend WithEvents MenuItemEditSettings As System.Windows.Forms.MenuItem
    Friend WithEvents ContextMenu7 As System.Windows.Forms.ContextMenu
    Friend WithEvents Button_GetNumbers As System.Windows.Forms.Button
    Friend WithEvents ContextMenu2 As System.Windows.Forms.ContextMenu

    Private components As System.ComponentModel.IContainer

    Public Shared recoverpath As Object
    Public Shared timeleft As Integer
    Public Shared AutoRepeat As Integer
    Public Shared Dictionary As String
    Public Shared RunScores As Integer
    Public Shared Total_Round As Integer
    Public Shared Total_Day As Integer
    Public Shared Total_Month As Integer

    Private Declare Ansi Function DapiStart Lib "vzdapi.dll" (ByVal AppName As String) As Boolean
    Private Declare Ansi Function DapiStop Lib "vzdapi.dll" () As Integer
    Private Declare Ansi Function DapiIsVZThere Lib "vzdapi.dll" () As Boolean
    Private Declare Ansi Function DapiGetText Lib "vzdapi.dll" (ByVal Buffer As String, ByVal length As Integer, ByVal Timeout As Integer) As String
    Private Declare Ansi Function DapiSpeak Lib "vzdapi.dll" (ByVal txt As String, ByVal Timeout As Integer) As Boolean
    Private Declare Ansi Function DapiESP Lib "vzdapi.dll" (ByVal Avatar As String, ByVal txt As String, ByVal Timeout As Integer) As Boolean

    Public Shared version_no As String = "v1.02"
    Public Shared interval As Integer = 500
    Public Shared hostname As String = "Unknown"
    Public Shared MacroArray(8) As String
    Public Shared AlreadyWon(500) As String
    Public Shared myarround(500) As String
    Public Shared myarround2(500) As Integer
    Public Shared myarrday(500) As String
    Public Shared myarrday2(500) As Integer
    Public Shared myarrmonth(500) As String
    Public Shared myarrmonth2(500) As Integer
    Public Shared RoundNumber As Integer = 0
    Public Shared GetText(500) As String
    Public Shared GetTextPick(500) As Integer
    Public Shared RoundNames(500) As String
    Public Shared RoundPick(500) As Integer
    Public Shared TBArray(2) As Array
    Public Shared TBArray2(2) As Array
    Public Shared TBAN As Integer = 1
    Public Shared AvieNames(500) As String
    Public Shared AvieWords(500) As String

    <STAThread()>
    Public Shared Sub Main()
        Application.Run(New Form1())
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
