Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.delay_num = New System.Windows.Forms.ComboBox
        Me.Group_regular = New System.Windows.Forms.GroupBox
        Me.Button_pointsWBW = New System.Windows.Forms.Button
        Me.button_movepoints = New System.Windows.Forms.Button
        Me.tb_pointsmanual = New System.Windows.Forms.TextBox
        Me.NUD_pointschange = New System.Windows.Forms.NumericUpDown
        Me.Button_pointsround = New System.Windows.Forms.Button
        Me.rtb_pointsround = New System.Windows.Forms.RichTextBox
        Me.Button_pointsday = New System.Windows.Forms.Button
        Me.Button_pointsmonth = New System.Windows.Forms.Button
        Me.rtb_pointsday = New System.Windows.Forms.RichTextBox
        Me.Button_saypoints = New System.Windows.Forms.Button
        Me.CB_Pointsround = New System.Windows.Forms.ComboBox
        Me.CB_Pointsday = New System.Windows.Forms.ComboBox
        Me.CB_Pointsmonth = New System.Windows.Forms.ComboBox
        Me.NUD_manualadd = New System.Windows.Forms.NumericUpDown
        Me.Button_changepoints = New System.Windows.Forms.Button
        Me.Button_addpoints = New System.Windows.Forms.Button
        Me.Button_Loadpoints = New System.Windows.Forms.Button
        Me.Button_savepoints = New System.Windows.Forms.Button
        Me.rtb_pointsmonth = New System.Windows.Forms.RichTextBox
        Me.RTB_weekbyweek = New System.Windows.Forms.RichTextBox
        Me.RTB_Points = New System.Windows.Forms.RichTextBox
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox_Macro = New System.Windows.Forms.GroupBox
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox
        Me.Button_MacroExit = New System.Windows.Forms.Button
        Me.Button_SaveMacros = New System.Windows.Forms.Button
        Me.Button_macro1 = New System.Windows.Forms.Button
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.MenuItemEditMacros = New System.Windows.Forms.MenuItem
        Me.Button_macro2 = New System.Windows.Forms.Button
        Me.Button_macro3 = New System.Windows.Forms.Button
        Me.Button_macro4 = New System.Windows.Forms.Button
        Me.Button_macro5 = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button_DP = New System.Windows.Forms.Button
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.TB_letters = New System.Windows.Forms.TextBox
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.ContextMenu3 = New System.Windows.Forms.ContextMenu
        Me.MenuItemRemoveWord = New System.Windows.Forms.MenuItem
        Me.Button_GetWords = New System.Windows.Forms.Button
        Me.Button_sayletters = New System.Windows.Forms.Button
        Me.Button_ListWords = New System.Windows.Forms.Button
        Me.ContextMenu7 = New System.Windows.Forms.ContextMenu
        Me.MI_ListAllWords = New System.Windows.Forms.MenuItem
        Me.Button_nextRound = New System.Windows.Forms.Button
        Me.Button_Start = New System.Windows.Forms.Button
        Me.Button_pausecountdown = New System.Windows.Forms.Button
        Me.Button_Exit = New System.Windows.Forms.Button
        Me.Label_RoundNumber = New System.Windows.Forms.Label
        Me.Label_timeleft = New System.Windows.Forms.Label
        Me.Button_Recover = New System.Windows.Forms.Button
        Me.Button_macro6 = New System.Windows.Forms.Button
        Me.Button_macro7 = New System.Windows.Forms.Button
        Me.Button_macro8 = New System.Windows.Forms.Button
        Me.CB_AutoRepeat = New System.Windows.Forms.CheckBox
        Me.GB_Settings = New System.Windows.Forms.GroupBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.RB_AlphaOrder = New System.Windows.Forms.RadioButton
        Me.RB_PointsOrder = New System.Windows.Forms.RadioButton
        Me.ContextMenu2 = New System.Windows.Forms.ContextMenu
        Me.MenuItemEditSettings = New System.Windows.Forms.MenuItem
        Me.Button_TieBreaker = New System.Windows.Forms.Button
        Me.GB_TieBreaker = New System.Windows.Forms.GroupBox
        Me.RTB_TieBreaker = New System.Windows.Forms.RichTextBox
        Me.Button_ExitTie = New System.Windows.Forms.Button
        Me.Button_StartTie = New System.Windows.Forms.Button
        Me.Button_GetNumbers = New System.Windows.Forms.Button
        Me.CM_AutoFill = New System.Windows.Forms.ContextMenu
        Me.MI_AutoFill = New System.Windows.Forms.MenuItem
        Me.Button_PickNumber = New System.Windows.Forms.Button
        Me.CheckedListBox1 = New System.Windows.Forms.CheckedListBox
        Me.Button_ListWhoCanAnswer = New System.Windows.Forms.Button
        Me.Button_NeedsToAnswer = New System.Windows.Forms.Button
        Me.Button_ReSetTie = New System.Windows.Forms.Button
        Me.ContextMenu4 = New System.Windows.Forms.ContextMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.TB_Temp = New System.Windows.Forms.TextBox
        Me.CB_NameLetters = New System.Windows.Forms.ComboBox
        Me.ContextMenu6 = New System.Windows.Forms.ContextMenu
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.ListBox2 = New System.Windows.Forms.ListBox
        Me.CB_AvieNames = New System.Windows.Forms.ComboBox
        Me.Button_saywords = New System.Windows.Forms.Button
        Me.ContextMenu5 = New System.Windows.Forms.ContextMenu
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.Button_ViewAll = New System.Windows.Forms.Button
        Me.RTB_AvieWords = New System.Windows.Forms.RichTextBox
        Me.Group_regular.SuspendLayout()
        CType(Me.NUD_pointschange, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_manualadd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Macro.SuspendLayout()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB_Settings.SuspendLayout()
        Me.GB_TieBreaker.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(48, 80)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(80, 20)
        Me.TextBox1.TabIndex = 30
        Me.TextBox1.TabStop = False
        Me.TextBox1.Text = ""
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Location = New System.Drawing.Point(72, 40)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(56, 24)
        Me.RichTextBox1.WordWrap = False
        Me.RichTextBox1.TabIndex = 46
        Me.RichTextBox1.TabStop = False
        Me.RichTextBox1.Text = "RichTextBox1"
        '
        'delay_num
        '
        Me.delay_num.Location = New System.Drawing.Point(8, 16)
        Me.delay_num.Name = "delay_num"
        Me.delay_num.Size = New System.Drawing.Size(88, 21)
        Me.delay_num.TabIndex = 47
        Me.delay_num.TabStop = False
        Me.delay_num.Text = "0.5 Seconds"
        '
        'Group_regular
        '
        Me.Group_regular.Controls.Add(Me.Button_pointsWBW)
        Me.Group_regular.Controls.Add(Me.button_movepoints)
        Me.Group_regular.Controls.Add(Me.tb_pointsmanual)
        Me.Group_regular.Controls.Add(Me.NUD_pointschange)
        Me.Group_regular.Controls.Add(Me.Button_pointsround)
        Me.Group_regular.Controls.Add(Me.rtb_pointsround)
        Me.Group_regular.Controls.Add(Me.Button_pointsday)
        Me.Group_regular.Controls.Add(Me.Button_pointsmonth)
        Me.Group_regular.Controls.Add(Me.rtb_pointsday)
        Me.Group_regular.Controls.Add(Me.Button_saypoints)
        Me.Group_regular.Controls.Add(Me.CB_Pointsround)
        Me.Group_regular.Controls.Add(Me.CB_Pointsday)
        Me.Group_regular.Controls.Add(Me.CB_Pointsmonth)
        Me.Group_regular.Controls.Add(Me.NUD_manualadd)
        Me.Group_regular.Controls.Add(Me.Button_changepoints)
        Me.Group_regular.Controls.Add(Me.Button_addpoints)
        Me.Group_regular.Controls.Add(Me.Button_Loadpoints)
        Me.Group_regular.Controls.Add(Me.Button_savepoints)
        Me.Group_regular.Controls.Add(Me.rtb_pointsmonth)
        Me.Group_regular.Controls.Add(Me.RTB_weekbyweek)
        Me.Group_regular.Controls.Add(Me.RTB_Points)
        Me.Group_regular.Location = New System.Drawing.Point(208, 0)
        Me.Group_regular.Name = "Group_regular"
        Me.Group_regular.Size = New System.Drawing.Size(160, 248)
        Me.Group_regular.TabIndex = 50
        Me.Group_regular.TabStop = False
        Me.Group_regular.Text = "Points"
        '
        'Button_pointsWBW
        '
        Me.Button_pointsWBW.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_pointsWBW.Location = New System.Drawing.Point(116, 136)
        Me.Button_pointsWBW.Name = "Button_pointsWBW"
        Me.Button_pointsWBW.Size = New System.Drawing.Size(36, 24)
        Me.Button_pointsWBW.TabIndex = 10
        Me.Button_pointsWBW.Text = "WBW"
        '
        'button_movepoints
        '
        Me.button_movepoints.Enabled = False
        Me.button_movepoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.button_movepoints.Location = New System.Drawing.Point(72, 112)
        Me.button_movepoints.Name = "button_movepoints"
        Me.button_movepoints.Size = New System.Drawing.Size(80, 24)
        Me.button_movepoints.TabIndex = 7
        '
        'tb_pointsmanual
        '
        Me.tb_pointsmanual.Location = New System.Drawing.Point(8, 204)
        Me.tb_pointsmanual.Name = "tb_pointsmanual"
        Me.tb_pointsmanual.Size = New System.Drawing.Size(104, 20)
        Me.tb_pointsmanual.TabIndex = 6
        Me.tb_pointsmanual.Text = "ManualAdd"
        '
        'NUD_pointschange
        '
        Me.NUD_pointschange.Location = New System.Drawing.Point(8, 184)
        Me.NUD_pointschange.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_pointschange.Name = "NUD_pointschange"
        Me.NUD_pointschange.Size = New System.Drawing.Size(56, 20)
        Me.NUD_pointschange.TabIndex = 5
        '
        'Button_pointsround
        '
        Me.Button_pointsround.Enabled = False
        Me.Button_pointsround.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_pointsround.Location = New System.Drawing.Point(8, 136)
        Me.Button_pointsround.Name = "Button_pointsround"
        Me.Button_pointsround.Size = New System.Drawing.Size(40, 24)
        Me.Button_pointsround.TabIndex = 3
        Me.Button_pointsround.Text = "Round"
        '
        'rtb_pointsround
        '
        Me.rtb_pointsround.Location = New System.Drawing.Point(8, 16)
        Me.rtb_pointsround.Name = "rtb_pointsround"
        Me.rtb_pointsround.ReadOnly = True
        Me.rtb_pointsround.Size = New System.Drawing.Size(144, 96)
        Me.rtb_pointsround.TabIndex = 0
        Me.rtb_pointsround.Text = ""
        '
        'Button_pointsday
        '
        Me.Button_pointsday.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_pointsday.Location = New System.Drawing.Point(48, 136)
        Me.Button_pointsday.Name = "Button_pointsday"
        Me.Button_pointsday.Size = New System.Drawing.Size(30, 24)
        Me.Button_pointsday.TabIndex = 3
        Me.Button_pointsday.Text = "Day"
        '
        'Button_pointsmonth
        '
        Me.Button_pointsmonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_pointsmonth.Location = New System.Drawing.Point(78, 136)
        Me.Button_pointsmonth.Name = "Button_pointsmonth"
        Me.Button_pointsmonth.Size = New System.Drawing.Size(38, 24)
        Me.Button_pointsmonth.TabIndex = 3
        Me.Button_pointsmonth.Text = "Month"
        '
        'rtb_pointsday
        '
        Me.rtb_pointsday.Location = New System.Drawing.Point(8, 16)
        Me.rtb_pointsday.Name = "rtb_pointsday"
        Me.rtb_pointsday.ReadOnly = True
        Me.rtb_pointsday.Size = New System.Drawing.Size(144, 96)
        Me.rtb_pointsday.TabIndex = 1
        Me.rtb_pointsday.Text = ""
        '
        'Button_saypoints
        '
        Me.Button_saypoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_saypoints.Location = New System.Drawing.Point(8, 112)
        Me.Button_saypoints.Name = "Button_saypoints"
        Me.Button_saypoints.Size = New System.Drawing.Size(64, 24)
        Me.Button_saypoints.TabIndex = 3
        Me.Button_saypoints.Text = "Say Points"
        '
        'CB_Pointsround
        '
        Me.CB_Pointsround.Location = New System.Drawing.Point(8, 160)
        Me.CB_Pointsround.Name = "CB_Pointsround"
        Me.CB_Pointsround.Size = New System.Drawing.Size(104, 21)
        Me.CB_Pointsround.TabIndex = 4
        '
        'CB_Pointsday
        '
        Me.CB_Pointsday.Location = New System.Drawing.Point(8, 160)
        Me.CB_Pointsday.Name = "CB_Pointsday"
        Me.CB_Pointsday.Size = New System.Drawing.Size(104, 21)
        Me.CB_Pointsday.TabIndex = 4
        '
        'CB_Pointsmonth
        '
        Me.CB_Pointsmonth.Location = New System.Drawing.Point(8, 160)
        Me.CB_Pointsmonth.Name = "CB_Pointsmonth"
        Me.CB_Pointsmonth.Size = New System.Drawing.Size(104, 21)
        Me.CB_Pointsmonth.TabIndex = 4
        '
        'NUD_manualadd
        '
        Me.NUD_manualadd.Location = New System.Drawing.Point(8, 224)
        Me.NUD_manualadd.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_manualadd.Name = "NUD_manualadd"
        Me.NUD_manualadd.Size = New System.Drawing.Size(56, 20)
        Me.NUD_manualadd.TabIndex = 5
        '
        'Button_changepoints
        '
        Me.Button_changepoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_changepoints.Location = New System.Drawing.Point(64, 184)
        Me.Button_changepoints.Name = "Button_changepoints"
        Me.Button_changepoints.Size = New System.Drawing.Size(48, 18)
        Me.Button_changepoints.TabIndex = 3
        Me.Button_changepoints.Text = "Update"
        '
        'Button_addpoints
        '
        Me.Button_addpoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_addpoints.Location = New System.Drawing.Point(64, 224)
        Me.Button_addpoints.Name = "Button_addpoints"
        Me.Button_addpoints.Size = New System.Drawing.Size(48, 18)
        Me.Button_addpoints.TabIndex = 3
        Me.Button_addpoints.Text = "Add"
        '
        'Button_Loadpoints
        '
        Me.Button_Loadpoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Loadpoints.Location = New System.Drawing.Point(112, 160)
        Me.Button_Loadpoints.Name = "Button_Loadpoints"
        Me.Button_Loadpoints.Size = New System.Drawing.Size(40, 40)
        Me.Button_Loadpoints.TabIndex = 3
        Me.Button_Loadpoints.Text = "Load Points"
        '
        'Button_savepoints
        '
        Me.Button_savepoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_savepoints.Location = New System.Drawing.Point(112, 200)
        Me.Button_savepoints.Name = "Button_savepoints"
        Me.Button_savepoints.Size = New System.Drawing.Size(40, 42)
        Me.Button_savepoints.TabIndex = 3
        Me.Button_savepoints.Text = "Save Points"
        '
        'rtb_pointsmonth
        '
        Me.rtb_pointsmonth.Location = New System.Drawing.Point(8, 16)
        Me.rtb_pointsmonth.Name = "rtb_pointsmonth"
        Me.rtb_pointsmonth.ReadOnly = True
        Me.rtb_pointsmonth.Size = New System.Drawing.Size(144, 96)
        Me.rtb_pointsmonth.TabIndex = 2
        Me.rtb_pointsmonth.Text = ""
        '
        'RTB_weekbyweek
        '
        Me.RTB_weekbyweek.Location = New System.Drawing.Point(8, 16)
        Me.RTB_weekbyweek.Name = "RTB_weekbyweek"
        Me.RTB_weekbyweek.ReadOnly = True
        Me.RTB_weekbyweek.Size = New System.Drawing.Size(144, 96)
        Me.RTB_weekbyweek.TabIndex = 9
        Me.RTB_weekbyweek.Text = ""
        '
        'RTB_Points
        '
        Me.RTB_Points.Location = New System.Drawing.Point(56, 16)
        Me.RTB_Points.Name = "RTB_Points"
        Me.RTB_Points.Size = New System.Drawing.Size(72, 64)
        Me.RTB_Points.WordWrap = False
        Me.RTB_Points.TabIndex = 8
        Me.RTB_Points.Text = ""
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(8, 48)
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown1.TabIndex = 54
        Me.NumericUpDown1.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(56, 51)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 21)
        Me.Label1.TabIndex = 55
        Me.Label1.Text = "Round Length"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(96, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 20)
        Me.Label2.TabIndex = 55
        Me.Label2.Text = "Speak Delay"
        '
        'GroupBox_Macro
        '
        Me.GroupBox_Macro.Controls.Add(Me.NumericUpDown2)
        Me.GroupBox_Macro.Controls.Add(Me.CheckBox1)
        Me.GroupBox_Macro.Controls.Add(Me.TextBox3)
        Me.GroupBox_Macro.Controls.Add(Me.RichTextBox2)
        Me.GroupBox_Macro.Controls.Add(Me.Button_MacroExit)
        Me.GroupBox_Macro.Controls.Add(Me.Button_SaveMacros)
        Me.GroupBox_Macro.Enabled = False
        Me.GroupBox_Macro.Location = New System.Drawing.Point(208, 0)
        Me.GroupBox_Macro.Name = "GroupBox_Macro"
        Me.GroupBox_Macro.Size = New System.Drawing.Size(160, 248)
        Me.GroupBox_Macro.TabIndex = 57
        Me.GroupBox_Macro.TabStop = False
        Me.GroupBox_Macro.Text = "Macro 1"
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.Location = New System.Drawing.Point(64, 216)
        Me.NumericUpDown2.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.NumericUpDown2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Size = New System.Drawing.Size(40, 20)
        Me.NumericUpDown2.TabIndex = 5
        Me.NumericUpDown2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CheckBox1
        '
        Me.CheckBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(104, 192)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(48, 24)
        Me.CheckBox1.TabIndex = 4
        Me.CheckBox1.Text = "ESP"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(8, 192)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(88, 20)
        Me.TextBox3.TabIndex = 3
        Me.TextBox3.Text = ""
        '
        'RichTextBox2
        '
        Me.RichTextBox2.Location = New System.Drawing.Point(8, 16)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.Size = New System.Drawing.Size(144, 176)
        Me.RichTextBox2.TabIndex = 2
        Me.RichTextBox2.Text = "RichTextBox2"
        '
        'Button_MacroExit
        '
        Me.Button_MacroExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_MacroExit.Location = New System.Drawing.Point(8, 216)
        Me.Button_MacroExit.Name = "Button_MacroExit"
        Me.Button_MacroExit.Size = New System.Drawing.Size(48, 23)
        Me.Button_MacroExit.TabIndex = 1
        Me.Button_MacroExit.Text = "Exit Edit"
        '
        'Button_SaveMacros
        '
        Me.Button_SaveMacros.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_SaveMacros.Location = New System.Drawing.Point(112, 216)
        Me.Button_SaveMacros.Name = "Button_SaveMacros"
        Me.Button_SaveMacros.Size = New System.Drawing.Size(40, 23)
        Me.Button_SaveMacros.TabIndex = 1
        Me.Button_SaveMacros.Text = "Save"
        '
        'Button_macro1
        '
        Me.Button_macro1.ContextMenu = Me.ContextMenu1
        Me.Button_macro1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro1.Location = New System.Drawing.Point(72, 232)
        Me.Button_macro1.Name = "Button_macro1"
        Me.Button_macro1.Size = New System.Drawing.Size(16, 16)
        Me.Button_macro1.TabIndex = 58
        Me.Button_macro1.Text = "1"
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemEditMacros})
        '
        'MenuItemEditMacros
        '
        Me.MenuItemEditMacros.Index = 0
        Me.MenuItemEditMacros.Text = "Edit Macros"
        '
        'Button_macro2
        '
        Me.Button_macro2.ContextMenu = Me.ContextMenu1
        Me.Button_macro2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro2.Location = New System.Drawing.Point(88, 232)
        Me.Button_macro2.Name = "Button_macro2"
        Me.Button_macro2.Size = New System.Drawing.Size(16, 16)
        Me.Button_macro2.TabIndex = 58
        Me.Button_macro2.Text = "2"
        '
        'Button_macro3
        '
        Me.Button_macro3.ContextMenu = Me.ContextMenu1
        Me.Button_macro3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro3.Location = New System.Drawing.Point(104, 232)
        Me.Button_macro3.Name = "Button_macro3"
        Me.Button_macro3.Size = New System.Drawing.Size(16, 16)
        Me.Button_macro3.TabIndex = 58
        Me.Button_macro3.Text = "3"
        '
        'Button_macro4
        '
        Me.Button_macro4.ContextMenu = Me.ContextMenu1
        Me.Button_macro4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro4.Location = New System.Drawing.Point(120, 232)
        Me.Button_macro4.Name = "Button_macro4"
        Me.Button_macro4.Size = New System.Drawing.Size(16, 16)
        Me.Button_macro4.TabIndex = 58
        Me.Button_macro4.Text = "4"
        '
        'Button_macro5
        '
        Me.Button_macro5.ContextMenu = Me.ContextMenu1
        Me.Button_macro5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro5.Location = New System.Drawing.Point(136, 232)
        Me.Button_macro5.Name = "Button_macro5"
        Me.Button_macro5.Size = New System.Drawing.Size(16, 16)
        Me.Button_macro5.TabIndex = 58
        Me.Button_macro5.Text = "5"
        '
        'Button_DP
        '
        Me.Button_DP.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_DP.Location = New System.Drawing.Point(136, 168)
        Me.Button_DP.Name = "Button_DP"
        Me.Button_DP.Size = New System.Drawing.Size(64, 16)
        Me.Button_DP.TabIndex = 60
        Me.Button_DP.Text = "DP Draw"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(48, 64)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(80, 20)
        Me.TextBox2.TabIndex = 30
        Me.TextBox2.TabStop = False
        Me.TextBox2.Text = ""
        '
        'TB_letters
        '
        Me.TB_letters.BackColor = System.Drawing.Color.White
        Me.TB_letters.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_letters.Location = New System.Drawing.Point(24, 24)
        Me.TB_letters.MaxLength = 9
        Me.TB_letters.Name = "TB_letters"
        Me.TB_letters.ReadOnly = True
        Me.TB_letters.Size = New System.Drawing.Size(32, 20)
        Me.TB_letters.TabIndex = 30
        Me.TB_letters.TabStop = False
        Me.TB_letters.Text = ""
        '
        'ListBox1
        '
        Me.ListBox1.ContextMenu = Me.ContextMenu3
        Me.ListBox1.Location = New System.Drawing.Point(8, 8)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(192, 95)
        Me.ListBox1.Sorted = True
        Me.ListBox1.TabIndex = 61
        '
        'ContextMenu3
        '
        Me.ContextMenu3.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemRemoveWord})
        '
        'MenuItemRemoveWord
        '
        Me.MenuItemRemoveWord.Enabled = False
        Me.MenuItemRemoveWord.Index = 0
        Me.MenuItemRemoveWord.Text = "Remove Word From List"
        '
        'Button_GetWords
        '
        Me.Button_GetWords.Enabled = False
        Me.Button_GetWords.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_GetWords.Location = New System.Drawing.Point(8, 184)
        Me.Button_GetWords.Name = "Button_GetWords"
        Me.Button_GetWords.Size = New System.Drawing.Size(64, 32)
        Me.Button_GetWords.TabIndex = 60
        Me.Button_GetWords.Text = "Get Words"
        '
        'Button_sayletters
        '
        Me.Button_sayletters.Enabled = False
        Me.Button_sayletters.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_sayletters.Location = New System.Drawing.Point(8, 216)
        Me.Button_sayletters.Name = "Button_sayletters"
        Me.Button_sayletters.Size = New System.Drawing.Size(64, 32)
        Me.Button_sayletters.TabIndex = 60
        Me.Button_sayletters.Text = "Repeat Name"
        '
        'Button_ListWords
        '
        Me.Button_ListWords.ContextMenu = Me.ContextMenu7
        Me.Button_ListWords.Enabled = False
        Me.Button_ListWords.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_ListWords.Location = New System.Drawing.Point(72, 168)
        Me.Button_ListWords.Name = "Button_ListWords"
        Me.Button_ListWords.Size = New System.Drawing.Size(64, 16)
        Me.Button_ListWords.TabIndex = 60
        Me.Button_ListWords.Text = "List Words"
        '
        'ContextMenu7
        '
        Me.ContextMenu7.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_ListAllWords})
        '
        'MI_ListAllWords
        '
        Me.MI_ListAllWords.Index = 0
        Me.MI_ListAllWords.Text = "List All Words"
        '
        'Button_nextRound
        '
        Me.Button_nextRound.Enabled = False
        Me.Button_nextRound.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_nextRound.Location = New System.Drawing.Point(72, 152)
        Me.Button_nextRound.Name = "Button_nextRound"
        Me.Button_nextRound.Size = New System.Drawing.Size(64, 16)
        Me.Button_nextRound.TabIndex = 60
        Me.Button_nextRound.Text = "Next Round"
        '
        'Button_Start
        '
        Me.Button_Start.Enabled = False
        Me.Button_Start.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Start.Location = New System.Drawing.Point(152, 184)
        Me.Button_Start.Name = "Button_Start"
        Me.Button_Start.Size = New System.Drawing.Size(48, 16)
        Me.Button_Start.TabIndex = 60
        Me.Button_Start.Text = "Start"
        '
        'Button_pausecountdown
        '
        Me.Button_pausecountdown.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_pausecountdown.Location = New System.Drawing.Point(8, 152)
        Me.Button_pausecountdown.Name = "Button_pausecountdown"
        Me.Button_pausecountdown.Size = New System.Drawing.Size(64, 32)
        Me.Button_pausecountdown.TabIndex = 62
        Me.Button_pausecountdown.Text = "Pause CountDown"
        '
        'Button_Exit
        '
        Me.Button_Exit.Enabled = False
        Me.Button_Exit.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Exit.Location = New System.Drawing.Point(120, 184)
        Me.Button_Exit.Name = "Button_Exit"
        Me.Button_Exit.Size = New System.Drawing.Size(32, 16)
        Me.Button_Exit.TabIndex = 60
        Me.Button_Exit.Text = "Exit"
        '
        'Label_RoundNumber
        '
        Me.Label_RoundNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_RoundNumber.Location = New System.Drawing.Point(80, 200)
        Me.Label_RoundNumber.Name = "Label_RoundNumber"
        Me.Label_RoundNumber.Size = New System.Drawing.Size(112, 16)
        Me.Label_RoundNumber.TabIndex = 63
        '
        'Label_timeleft
        '
        Me.Label_timeleft.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_timeleft.Location = New System.Drawing.Point(80, 216)
        Me.Label_timeleft.Name = "Label_timeleft"
        Me.Label_timeleft.Size = New System.Drawing.Size(112, 16)
        Me.Label_timeleft.TabIndex = 63
        '
        'Button_Recover
        '
        Me.Button_Recover.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Recover.Location = New System.Drawing.Point(72, 184)
        Me.Button_Recover.Name = "Button_Recover"
        Me.Button_Recover.Size = New System.Drawing.Size(48, 16)
        Me.Button_Recover.TabIndex = 60
        Me.Button_Recover.Text = "Recover"
        '
        'Button_macro6
        '
        Me.Button_macro6.ContextMenu = Me.ContextMenu1
        Me.Button_macro6.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro6.Location = New System.Drawing.Point(152, 232)
        Me.Button_macro6.Name = "Button_macro6"
        Me.Button_macro6.Size = New System.Drawing.Size(16, 16)
        Me.Button_macro6.TabIndex = 58
        Me.Button_macro6.Text = "6"
        '
        'Button_macro7
        '
        Me.Button_macro7.ContextMenu = Me.ContextMenu1
        Me.Button_macro7.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro7.Location = New System.Drawing.Point(168, 232)
        Me.Button_macro7.Name = "Button_macro7"
        Me.Button_macro7.Size = New System.Drawing.Size(16, 16)
        Me.Button_macro7.TabIndex = 58
        Me.Button_macro7.Text = "7"
        '
        'Button_macro8
        '
        Me.Button_macro8.ContextMenu = Me.ContextMenu1
        Me.Button_macro8.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro8.Location = New System.Drawing.Point(184, 232)
        Me.Button_macro8.Name = "Button_macro8"
        Me.Button_macro8.Size = New System.Drawing.Size(16, 16)
        Me.Button_macro8.TabIndex = 58
        Me.Button_macro8.Text = "8"
        '
        'CB_AutoRepeat
        '
        Me.CB_AutoRepeat.Checked = True
        Me.CB_AutoRepeat.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_AutoRepeat.Location = New System.Drawing.Point(96, 72)
        Me.CB_AutoRepeat.Name = "CB_AutoRepeat"
        Me.CB_AutoRepeat.Size = New System.Drawing.Size(88, 16)
        Me.CB_AutoRepeat.TabIndex = 64
        Me.CB_AutoRepeat.Text = "Auto Repeat"
        '
        'GB_Settings
        '
        Me.GB_Settings.Controls.Add(Me.Button1)
        Me.GB_Settings.Controls.Add(Me.NumericUpDown1)
        Me.GB_Settings.Controls.Add(Me.delay_num)
        Me.GB_Settings.Controls.Add(Me.Label1)
        Me.GB_Settings.Controls.Add(Me.Label2)
        Me.GB_Settings.Controls.Add(Me.CB_AutoRepeat)
        Me.GB_Settings.Controls.Add(Me.RB_AlphaOrder)
        Me.GB_Settings.Controls.Add(Me.RB_PointsOrder)
        Me.GB_Settings.Location = New System.Drawing.Point(8, 8)
        Me.GB_Settings.Name = "GB_Settings"
        Me.GB_Settings.Size = New System.Drawing.Size(192, 120)
        Me.GB_Settings.TabIndex = 65
        Me.GB_Settings.TabStop = False
        Me.GB_Settings.Text = "Settings"
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(112, 96)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 16)
        Me.Button1.TabIndex = 65
        Me.Button1.Text = "Exit Settings"
        '
        'RB_AlphaOrder
        '
        Me.RB_AlphaOrder.Location = New System.Drawing.Point(8, 72)
        Me.RB_AlphaOrder.Name = "RB_AlphaOrder"
        Me.RB_AlphaOrder.Size = New System.Drawing.Size(104, 16)
        Me.RB_AlphaOrder.TabIndex = 66
        Me.RB_AlphaOrder.Text = "Alpha Order"
        '
        'RB_PointsOrder
        '
        Me.RB_PointsOrder.Checked = True
        Me.RB_PointsOrder.Location = New System.Drawing.Point(8, 96)
        Me.RB_PointsOrder.Name = "RB_PointsOrder"
        Me.RB_PointsOrder.Size = New System.Drawing.Size(104, 16)
        Me.RB_PointsOrder.TabIndex = 66
        Me.RB_PointsOrder.TabStop = True
        Me.RB_PointsOrder.Text = "Points Order"
        '
        'ContextMenu2
        '
        Me.ContextMenu2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemEditSettings})
        '
        'MenuItemEditSettings
        '
        Me.MenuItemEditSettings.Index = 0
        Me.MenuItemEditSettings.Text = "Edit Settings"
        '
        'Button_TieBreaker
        '
        Me.Button_TieBreaker.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_TieBreaker.Location = New System.Drawing.Point(136, 152)
        Me.Button_TieBreaker.Name = "Button_TieBreaker"
        Me.Button_TieBreaker.Size = New System.Drawing.Size(64, 16)
        Me.Button_TieBreaker.TabIndex = 60
        Me.Button_TieBreaker.Text = "TieBreaker"
        '
        'GB_TieBreaker
        '
        Me.GB_TieBreaker.Controls.Add(Me.RTB_TieBreaker)
        Me.GB_TieBreaker.Controls.Add(Me.Button_ExitTie)
        Me.GB_TieBreaker.Controls.Add(Me.Button_StartTie)
        Me.GB_TieBreaker.Controls.Add(Me.Button_GetNumbers)
        Me.GB_TieBreaker.Controls.Add(Me.Button_PickNumber)
        Me.GB_TieBreaker.Controls.Add(Me.CheckedListBox1)
        Me.GB_TieBreaker.Controls.Add(Me.Button_ListWhoCanAnswer)
        Me.GB_TieBreaker.Controls.Add(Me.Button_NeedsToAnswer)
        Me.GB_TieBreaker.Controls.Add(Me.Button_ReSetTie)
        Me.GB_TieBreaker.Enabled = False
        Me.GB_TieBreaker.Location = New System.Drawing.Point(208, 0)
        Me.GB_TieBreaker.Name = "GB_TieBreaker"
        Me.GB_TieBreaker.Size = New System.Drawing.Size(160, 248)
        Me.GB_TieBreaker.TabIndex = 66
        Me.GB_TieBreaker.TabStop = False
        Me.GB_TieBreaker.Text = "TieBreaker"
        '
        'RTB_TieBreaker
        '
        Me.RTB_TieBreaker.Location = New System.Drawing.Point(8, 160)
        Me.RTB_TieBreaker.Name = "RTB_TieBreaker"
        Me.RTB_TieBreaker.ReadOnly = True
        Me.RTB_TieBreaker.Size = New System.Drawing.Size(144, 64)
        Me.RTB_TieBreaker.TabIndex = 10
        Me.RTB_TieBreaker.Text = ""
        '
        'Button_ExitTie
        '
        Me.Button_ExitTie.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_ExitTie.Location = New System.Drawing.Point(104, 224)
        Me.Button_ExitTie.Name = "Button_ExitTie"
        Me.Button_ExitTie.Size = New System.Drawing.Size(48, 16)
        Me.Button_ExitTie.TabIndex = 9
        Me.Button_ExitTie.Text = "Exit TB"
        '
        'Button_StartTie
        '
        Me.Button_StartTie.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_StartTie.Location = New System.Drawing.Point(8, 224)
        Me.Button_StartTie.Name = "Button_StartTie"
        Me.Button_StartTie.Size = New System.Drawing.Size(48, 16)
        Me.Button_StartTie.TabIndex = 9
        Me.Button_StartTie.Text = "Start TB"
        '
        'Button_GetNumbers
        '
        Me.Button_GetNumbers.ContextMenu = Me.CM_AutoFill
        Me.Button_GetNumbers.Enabled = False
        Me.Button_GetNumbers.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_GetNumbers.Location = New System.Drawing.Point(8, 48)
        Me.Button_GetNumbers.Name = "Button_GetNumbers"
        Me.Button_GetNumbers.Size = New System.Drawing.Size(64, 16)
        Me.Button_GetNumbers.TabIndex = 9
        Me.Button_GetNumbers.Text = "Get Pics"
        '
        'CM_AutoFill
        '
        Me.CM_AutoFill.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_AutoFill})
        '
        'MI_AutoFill
        '
        Me.MI_AutoFill.Index = 0
        Me.MI_AutoFill.Text = "Auto Pick"
        '
        'Button_PickNumber
        '
        Me.Button_PickNumber.Enabled = False
        Me.Button_PickNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_PickNumber.Location = New System.Drawing.Point(72, 48)
        Me.Button_PickNumber.Name = "Button_PickNumber"
        Me.Button_PickNumber.Size = New System.Drawing.Size(80, 16)
        Me.Button_PickNumber.TabIndex = 9
        Me.Button_PickNumber.Text = "Pick a Number"
        '
        'CheckedListBox1
        '
        Me.CheckedListBox1.Location = New System.Drawing.Point(8, 64)
        Me.CheckedListBox1.Name = "CheckedListBox1"
        Me.CheckedListBox1.Size = New System.Drawing.Size(144, 94)
        Me.CheckedListBox1.TabIndex = 17
        Me.CheckedListBox1.ThreeDCheckBoxes = True
        '
        'Button_ListWhoCanAnswer
        '
        Me.Button_ListWhoCanAnswer.Enabled = False
        Me.Button_ListWhoCanAnswer.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_ListWhoCanAnswer.Location = New System.Drawing.Point(8, 32)
        Me.Button_ListWhoCanAnswer.Name = "Button_ListWhoCanAnswer"
        Me.Button_ListWhoCanAnswer.Size = New System.Drawing.Size(144, 16)
        Me.Button_ListWhoCanAnswer.TabIndex = 9
        Me.Button_ListWhoCanAnswer.Text = "Whos Can Answer"
        '
        'Button_NeedsToAnswer
        '
        Me.Button_NeedsToAnswer.ContextMenu = Me.ContextMenu4
        Me.Button_NeedsToAnswer.Enabled = False
        Me.Button_NeedsToAnswer.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_NeedsToAnswer.Location = New System.Drawing.Point(8, 16)
        Me.Button_NeedsToAnswer.Name = "Button_NeedsToAnswer"
        Me.Button_NeedsToAnswer.Size = New System.Drawing.Size(144, 16)
        Me.Button_NeedsToAnswer.TabIndex = 9
        Me.Button_NeedsToAnswer.Text = "Needs to Answer"
        '
        'Button_ReSetTie
        '
        Me.Button_ReSetTie.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_ReSetTie.Location = New System.Drawing.Point(56, 224)
        Me.Button_ReSetTie.Name = "Button_ReSetTie"
        Me.Button_ReSetTie.Size = New System.Drawing.Size(48, 16)
        Me.Button_ReSetTie.TabIndex = 9
        Me.Button_ReSetTie.Text = "ReSet"
        '
        'ContextMenu4
        '
        Me.ContextMenu4.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "ESP Who still needs to Pick"
        '
        'TB_Temp
        '
        Me.TB_Temp.Location = New System.Drawing.Point(248, 200)
        Me.TB_Temp.Name = "TB_Temp"
        Me.TB_Temp.Size = New System.Drawing.Size(88, 20)
        Me.TB_Temp.TabIndex = 3
        Me.TB_Temp.Text = ""
        '
        'CB_NameLetters
        '
        Me.CB_NameLetters.ContextMenu = Me.ContextMenu6
        Me.CB_NameLetters.Location = New System.Drawing.Point(8, 128)
        Me.CB_NameLetters.Name = "CB_NameLetters"
        Me.CB_NameLetters.Size = New System.Drawing.Size(192, 21)
        Me.CB_NameLetters.TabIndex = 67
        Me.CB_NameLetters.Text = "Enter Name, or Right Click to Load"
        '
        'ContextMenu6
        '
        Me.ContextMenu6.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem3})
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 0
        Me.MenuItem3.Text = "Load Names"
        '
        'ListBox2
        '
        Me.ListBox2.Location = New System.Drawing.Point(64, 24)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(56, 30)
        Me.ListBox2.TabIndex = 68
        '
        'CB_AvieNames
        '
        Me.CB_AvieNames.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_AvieNames.Enabled = False
        Me.CB_AvieNames.Location = New System.Drawing.Point(8, 104)
        Me.CB_AvieNames.Name = "CB_AvieNames"
        Me.CB_AvieNames.Size = New System.Drawing.Size(96, 21)
        Me.CB_AvieNames.Sorted = True
        Me.CB_AvieNames.TabIndex = 69
        '
        'Button_saywords
        '
        Me.Button_saywords.ContextMenu = Me.ContextMenu5
        Me.Button_saywords.Enabled = False
        Me.Button_saywords.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_saywords.Location = New System.Drawing.Point(104, 104)
        Me.Button_saywords.Name = "Button_saywords"
        Me.Button_saywords.Size = New System.Drawing.Size(48, 24)
        Me.Button_saywords.TabIndex = 60
        Me.Button_saywords.Text = "Say"
        '
        'ContextMenu5
        '
        Me.ContextMenu5.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2})
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 0
        Me.MenuItem2.Text = "ESP words To Avie"
        '
        'Button_ViewAll
        '
        Me.Button_ViewAll.Enabled = False
        Me.Button_ViewAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_ViewAll.Location = New System.Drawing.Point(152, 104)
        Me.Button_ViewAll.Name = "Button_ViewAll"
        Me.Button_ViewAll.Size = New System.Drawing.Size(48, 24)
        Me.Button_ViewAll.TabIndex = 60
        Me.Button_ViewAll.Text = "View All"
        '
        'RTB_AvieWords
        '
        Me.RTB_AvieWords.Location = New System.Drawing.Point(8, 8)
        Me.RTB_AvieWords.Name = "RTB_AvieWords"
        Me.RTB_AvieWords.Size = New System.Drawing.Size(192, 95)
        Me.RTB_AvieWords.TabIndex = 70
        Me.RTB_AvieWords.Text = ""
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(370, 255)
        Me.ContextMenu = Me.ContextMenu2
        Me.Controls.Add(Me.GB_Settings)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.RTB_AvieWords)
        Me.Controls.Add(Me.CB_AvieNames)
        Me.Controls.Add(Me.CB_NameLetters)
        Me.Controls.Add(Me.Label_RoundNumber)
        Me.Controls.Add(Me.Button_pausecountdown)
        Me.Controls.Add(Me.Button_macro1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.Button_macro2)
        Me.Controls.Add(Me.Button_macro3)
        Me.Controls.Add(Me.Button_macro4)
        Me.Controls.Add(Me.Button_macro5)
        Me.Controls.Add(Me.Button_DP)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TB_letters)
        Me.Controls.Add(Me.Button_GetWords)
        Me.Controls.Add(Me.Button_sayletters)
        Me.Controls.Add(Me.Button_ListWords)
        Me.Controls.Add(Me.Button_nextRound)
        Me.Controls.Add(Me.Button_Start)
        Me.Controls.Add(Me.Button_Exit)
        Me.Controls.Add(Me.Label_timeleft)
        Me.Controls.Add(Me.Button_Recover)
        Me.Controls.Add(Me.Button_macro6)
        Me.Controls.Add(Me.Button_macro7)
        Me.Controls.Add(Me.Button_macro8)
        Me.Controls.Add(Me.Button_TieBreaker)
        Me.Controls.Add(Me.Button_saywords)
        Me.Controls.Add(Me.Button_ViewAll)
        Me.Controls.Add(Me.ListBox2)
        Me.Controls.Add(Me.GB_TieBreaker)
        Me.Controls.Add(Me.TB_Temp)
        Me.Controls.Add(Me.GroupBox_Macro)
        Me.Controls.Add(Me.Group_regular)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "Solvevio by Fenbedex"
        Me.Group_regular.ResumeLayout(False)
        CType(Me.NUD_pointschange, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_manualadd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Macro.ResumeLayout(False)
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB_Settings.ResumeLayout(False)
        Me.GB_TieBreaker.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
