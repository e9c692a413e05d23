Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.RTB_ChatText = New System.Windows.Forms.RichTextBox
        Me.delay_num = New System.Windows.Forms.ComboBox
        Me.GB_Points = New System.Windows.Forms.GroupBox
        Me.Button_pointsday = New System.Windows.Forms.Button
        Me.Button_pointsWBW = New System.Windows.Forms.Button
        Me.button_movepoints = New System.Windows.Forms.Button
        Me.tb_pointsmanual = New System.Windows.Forms.TextBox
        Me.Button_pointsmonth = New System.Windows.Forms.Button
        Me.Button_saypoints = New System.Windows.Forms.Button
        Me.CM_ListTopPlayers = New System.Windows.Forms.ContextMenu
        Me.MI_ListTopPlayers = New System.Windows.Forms.MenuItem
        Me.CB_Pointsday = New System.Windows.Forms.ComboBox
        Me.CB_Pointsmonth = New System.Windows.Forms.ComboBox
        Me.NUD_manualadd = New System.Windows.Forms.NumericUpDown
        Me.Button_changepoints = New System.Windows.Forms.Button
        Me.Button_addpoints = New System.Windows.Forms.Button
        Me.Button_Loadpoints = New System.Windows.Forms.Button
        Me.Button_savepoints = New System.Windows.Forms.Button
        Me.rtb_pointsday = New System.Windows.Forms.RichTextBox
        Me.rtb_pointsmonth = New System.Windows.Forms.RichTextBox
        Me.RTB_weekbyweek = New System.Windows.Forms.RichTextBox
        Me.RTB_Points = New System.Windows.Forms.RichTextBox
        Me.NUD_pointschange = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox_Macro = New System.Windows.Forms.GroupBox
        Me.NUD_MacroNo = New System.Windows.Forms.NumericUpDown
        Me.CB_ESPMacro = New System.Windows.Forms.CheckBox
        Me.TB_ESPMacroTo = New System.Windows.Forms.TextBox
        Me.RTB_Macro = New System.Windows.Forms.RichTextBox
        Me.Button_MacroExit = New System.Windows.Forms.Button
        Me.Button_SaveMacros = New System.Windows.Forms.Button
        Me.Button_macro1 = New System.Windows.Forms.Button
        Me.Button_macro2 = New System.Windows.Forms.Button
        Me.Button_macro3 = New System.Windows.Forms.Button
        Me.Button_macro4 = New System.Windows.Forms.Button
        Me.Button_macro5 = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button_DP = New System.Windows.Forms.Button
        Me.CM_DPWinners = New System.Windows.Forms.ContextMenu
        Me.MI_ListAllDPs = New System.Windows.Forms.MenuItem
        Me.Button_Start = New System.Windows.Forms.Button
        Me.Button_macro6 = New System.Windows.Forms.Button
        Me.Button_macro7 = New System.Windows.Forms.Button
        Me.Button_macro8 = New System.Windows.Forms.Button
        Me.Button_TieBreaker = New System.Windows.Forms.Button
        Me.CM_TieBreaker = New System.Windows.Forms.ContextMenu
        Me.MI_ESPNeedsToPick = New System.Windows.Forms.MenuItem
        Me.TB_Temp = New System.Windows.Forms.TextBox
        Me.RTB_TieBreaker = New System.Windows.Forms.RichTextBox
        Me.Button_ExitTie = New System.Windows.Forms.Button
        Me.Button_StartTie = New System.Windows.Forms.Button
        Me.Button_GetNumbers = New System.Windows.Forms.Button
        Me.CM_AutoFill = New System.Windows.Forms.ContextMenu
        Me.MI_AutoFill = New System.Windows.Forms.MenuItem
        Me.Button_PickNumber = New System.Windows.Forms.Button
        Me.CLB_TieBreaker = New System.Windows.Forms.CheckedListBox
        Me.Button_ListWhoCanAnswer = New System.Windows.Forms.Button
        Me.Button_NeedsToAnswer = New System.Windows.Forms.Button
        Me.Button_ReSetTie = New System.Windows.Forms.Button
        Me.GB_TieBreaker = New System.Windows.Forms.GroupBox
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.Suspects = New System.Windows.Forms.ColumnHeader
        Me.SuspectsSaid = New System.Windows.Forms.ColumnHeader
        Me.CM_Clues = New System.Windows.Forms.ContextMenu
        Me.MI_RepeatClue = New System.Windows.Forms.MenuItem
        Me.MI_Whodunnit = New System.Windows.Forms.MenuItem
        Me.MI_RepeatScore = New System.Windows.Forms.MenuItem
        Me.RTB_FileTemp = New System.Windows.Forms.RichTextBox
        Me.Button_AskForRegs = New System.Windows.Forms.Button
        Me.Button_GetRegs = New System.Windows.Forms.Button
        Me.Button_SayBoard = New System.Windows.Forms.Button
        Me.GB_Settings = New System.Windows.Forms.GroupBox
        Me.CB_AlwaysOnTop = New System.Windows.Forms.CheckBox
        Me.NUD_ListTopPlayers = New System.Windows.Forms.NumericUpDown
        Me.Button_ExitSettings = New System.Windows.Forms.Button
        Me.Label19 = New System.Windows.Forms.Label
        Me.CB_BackupFail = New System.Windows.Forms.CheckBox
        Me.CB_RepeatClues = New System.Windows.Forms.CheckBox
        Me.NUD_GiveFreeFor = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.CB_MouseOverClue = New System.Windows.Forms.CheckBox
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.SBP_Players = New System.Windows.Forms.StatusBarPanel
        Me.SBP_PlayerCount = New System.Windows.Forms.StatusBarPanel
        Me.SBP_Round = New System.Windows.Forms.StatusBarPanel
        Me.SBP_RoundNo = New System.Windows.Forms.StatusBarPanel
        Me.SBP_PlayersRoll = New System.Windows.Forms.StatusBarPanel
        Me.SBP_RollValue = New System.Windows.Forms.StatusBarPanel
        Me.SBP_PublicClue = New System.Windows.Forms.StatusBarPanel
        Me.SBP_PublicClueGiven = New System.Windows.Forms.StatusBarPanel
        Me.SBP_CluesLeft = New System.Windows.Forms.StatusBarPanel
        Me.SBP_CluesLeftAmount = New System.Windows.Forms.StatusBarPanel
        Me.RTB_Settings = New System.Windows.Forms.RichTextBox
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MI_Start = New System.Windows.Forms.MenuItem
        Me.MI_Recover = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.MI_LoadBoard = New System.Windows.Forms.MenuItem
        Me.MI_SaveBoard = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MI_exit = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.MI_ViewBasic = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MI_NameCaller = New System.Windows.Forms.MenuItem
        Me.MI_GamePoints = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MI_EditMacros = New System.Windows.Forms.MenuItem
        Me.MI_EditSettings = New System.Windows.Forms.MenuItem
        Me.MI_EditGameBoard = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MI_ClearPrivateClues = New System.Windows.Forms.MenuItem
        Me.MI_About = New System.Windows.Forms.MenuItem
        Me.Button_GameTotal = New System.Windows.Forms.Button
        Me.GB_BasicSize = New System.Windows.Forms.GroupBox
        Me.GB_NormalSize = New System.Windows.Forms.GroupBox
        Me.Label_Round = New System.Windows.Forms.Label
        Me.GB_Macros = New System.Windows.Forms.GroupBox
        Me.Button_macro9 = New System.Windows.Forms.Button
        Me.Button_CallPlayer = New System.Windows.Forms.Button
        Me.GB_DiceRolls = New System.Windows.Forms.GroupBox
        Me.Button_DiceRoll5 = New System.Windows.Forms.Button
        Me.Button_DiceRoll1 = New System.Windows.Forms.Button
        Me.Button_DiceRoll6 = New System.Windows.Forms.Button
        Me.Button_RollForPlayer = New System.Windows.Forms.Button
        Me.Button_DiceRoll4 = New System.Windows.Forms.Button
        Me.Button_DiceRoll3 = New System.Windows.Forms.Button
        Me.Button_DiceRoll2 = New System.Windows.Forms.Button
        Me.ListView2 = New System.Windows.Forms.ListView
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ListView3 = New System.Windows.Forms.ListView
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader
        Me.ListView4 = New System.Windows.Forms.ListView
        Me.ColumnHeader23 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader24 = New System.Windows.Forms.ColumnHeader
        Me.Button_GiveSuspectClue = New System.Windows.Forms.Button
        Me.Button_GiveVictimClue = New System.Windows.Forms.Button
        Me.Button_GiveRoomClue = New System.Windows.Forms.Button
        Me.Button_GiveWeaponClue = New System.Windows.Forms.Button
        Me.Button_GetGuess = New System.Windows.Forms.Button
        Me.Button_CheckGuess = New System.Windows.Forms.Button
        Me.GB_Clues = New System.Windows.Forms.GroupBox
        Me.TB_Player = New System.Windows.Forms.TextBox
        Me.GB_Guess = New System.Windows.Forms.GroupBox
        Me.LB_AllPlayers = New System.Windows.Forms.ListBox
        Me.CM_ESPBoard = New System.Windows.Forms.ContextMenu
        Me.MI_ReSendBoard = New System.Windows.Forms.MenuItem
        Me.TC_NameCaller = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Button_ListPlayers = New System.Windows.Forms.Button
        Me.Button_DeletePlayer = New System.Windows.Forms.Button
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.LB_Called = New System.Windows.Forms.ListBox
        Me.Button_RemoveFromCalled = New System.Windows.Forms.Button
        Me.Button_ListCalledPlayers = New System.Windows.Forms.Button
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.LB_LeftToCall = New System.Windows.Forms.ListBox
        Me.Button_RemoveFromToCall = New System.Windows.Forms.Button
        Me.Button_ListLeftToCall = New System.Windows.Forms.Button
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.LB_UsedFreeGuess = New System.Windows.Forms.ListBox
        Me.Button_ListUsedFree = New System.Windows.Forms.Button
        Me.Button_GiveAnotherFreeGuess = New System.Windows.Forms.Button
        Me.GB_EditGameBoard = New System.Windows.Forms.GroupBox
        Me.CB_Clues = New System.Windows.Forms.ComboBox
        Me.TB_GameBoard = New System.Windows.Forms.TextBox
        Me.Button_ExitGameBoard = New System.Windows.Forms.Button
        Me.Button_UpdateBoard = New System.Windows.Forms.Button
        Me.GB_SuperSize = New System.Windows.Forms.GroupBox
        Me.ClueSize1 = New System.Windows.Forms.Panel
        Me.ClueSize2 = New System.Windows.Forms.Panel
        Me.GB_Points.SuspendLayout()
        CType(Me.NUD_manualadd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pointschange, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Macro.SuspendLayout()
        CType(Me.NUD_MacroNo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB_TieBreaker.SuspendLayout()
        Me.GB_Settings.SuspendLayout()
        CType(Me.NUD_ListTopPlayers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_GiveFreeFor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SBP_Players, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SBP_PlayerCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SBP_Round, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SBP_RoundNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SBP_PlayersRoll, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SBP_RollValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SBP_PublicClue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SBP_PublicClueGiven, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SBP_CluesLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SBP_CluesLeftAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB_Macros.SuspendLayout()
        Me.GB_DiceRolls.SuspendLayout()
        Me.GB_Clues.SuspendLayout()
        Me.GB_Guess.SuspendLayout()
        Me.TC_NameCaller.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GB_EditGameBoard.SuspendLayout()
        Me.SuspendLayout()
        '
        'RTB_ChatText
        '
        Me.RTB_ChatText.Location = New System.Drawing.Point(696, 272)
        Me.RTB_ChatText.Name = "RTB_ChatText"
        Me.RTB_ChatText.ReadOnly = True
        Me.RTB_ChatText.Size = New System.Drawing.Size(88, 24)
        Me.RTB_ChatText.TabIndex = 46
        Me.RTB_ChatText.TabStop = False
        Me.RTB_ChatText.Text = "RichTextBox1"
        '
        'delay_num
        '
        Me.delay_num.Items.AddRange(New Object() {"0.1 Seconds", "0.2 Seconds", "0.3 Seconds", "0.4 Seconds", "0.5 Seconds", "0.6 Seconds", "0.7 Seconds", "0.8 Seconds", "0.9 Seconds", "1 Second", "2 Seconds"})
        Me.delay_num.Location = New System.Drawing.Point(72, 24)
        Me.delay_num.Name = "delay_num"
        Me.delay_num.Size = New System.Drawing.Size(84, 21)
        Me.delay_num.TabIndex = 47
        Me.delay_num.TabStop = False
        Me.delay_num.Text = "0.5 Seconds"
        '
        'GB_Points
        '
        Me.GB_Points.Controls.Add(Me.Button_pointsday)
        Me.GB_Points.Controls.Add(Me.Button_pointsWBW)
        Me.GB_Points.Controls.Add(Me.button_movepoints)
        Me.GB_Points.Controls.Add(Me.tb_pointsmanual)
        Me.GB_Points.Controls.Add(Me.Button_pointsmonth)
        Me.GB_Points.Controls.Add(Me.Button_saypoints)
        Me.GB_Points.Controls.Add(Me.CB_Pointsday)
        Me.GB_Points.Controls.Add(Me.CB_Pointsmonth)
        Me.GB_Points.Controls.Add(Me.NUD_manualadd)
        Me.GB_Points.Controls.Add(Me.Button_changepoints)
        Me.GB_Points.Controls.Add(Me.Button_addpoints)
        Me.GB_Points.Controls.Add(Me.Button_Loadpoints)
        Me.GB_Points.Controls.Add(Me.Button_savepoints)
        Me.GB_Points.Controls.Add(Me.rtb_pointsday)
        Me.GB_Points.Controls.Add(Me.rtb_pointsmonth)
        Me.GB_Points.Controls.Add(Me.RTB_weekbyweek)
        Me.GB_Points.Controls.Add(Me.RTB_Points)
        Me.GB_Points.Controls.Add(Me.NUD_pointschange)
        Me.GB_Points.Location = New System.Drawing.Point(296, 0)
        Me.GB_Points.Name = "GB_Points"
        Me.GB_Points.Size = New System.Drawing.Size(160, 248)
        Me.GB_Points.TabIndex = 50
        Me.GB_Points.TabStop = False
        Me.GB_Points.Text = "Total Points"
        '
        'Button_pointsday
        '
        Me.Button_pointsday.Enabled = False
        Me.Button_pointsday.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_pointsday.Location = New System.Drawing.Point(8, 136)
        Me.Button_pointsday.Name = "Button_pointsday"
        Me.Button_pointsday.Size = New System.Drawing.Size(56, 24)
        Me.Button_pointsday.TabIndex = 3
        Me.Button_pointsday.Text = "Day"
        '
        'Button_pointsWBW
        '
        Me.Button_pointsWBW.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_pointsWBW.Location = New System.Drawing.Point(112, 136)
        Me.Button_pointsWBW.Name = "Button_pointsWBW"
        Me.Button_pointsWBW.Size = New System.Drawing.Size(40, 24)
        Me.Button_pointsWBW.TabIndex = 10
        Me.Button_pointsWBW.Text = "WBW"
        '
        'button_movepoints
        '
        Me.button_movepoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.button_movepoints.Location = New System.Drawing.Point(72, 112)
        Me.button_movepoints.Name = "button_movepoints"
        Me.button_movepoints.Size = New System.Drawing.Size(80, 24)
        Me.button_movepoints.TabIndex = 7
        Me.button_movepoints.Text = "Add to Month"
        '
        'tb_pointsmanual
        '
        Me.tb_pointsmanual.Location = New System.Drawing.Point(8, 204)
        Me.tb_pointsmanual.Name = "tb_pointsmanual"
        Me.tb_pointsmanual.Size = New System.Drawing.Size(104, 20)
        Me.tb_pointsmanual.TabIndex = 6
        Me.tb_pointsmanual.Text = "ManualAdd"
        '
        'Button_pointsmonth
        '
        Me.Button_pointsmonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_pointsmonth.Location = New System.Drawing.Point(64, 136)
        Me.Button_pointsmonth.Name = "Button_pointsmonth"
        Me.Button_pointsmonth.Size = New System.Drawing.Size(48, 24)
        Me.Button_pointsmonth.TabIndex = 3
        Me.Button_pointsmonth.Text = "Month"
        '
        'Button_saypoints
        '
        Me.Button_saypoints.ContextMenu = Me.CM_ListTopPlayers
        Me.Button_saypoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_saypoints.Location = New System.Drawing.Point(8, 112)
        Me.Button_saypoints.Name = "Button_saypoints"
        Me.Button_saypoints.Size = New System.Drawing.Size(64, 24)
        Me.Button_saypoints.TabIndex = 3
        Me.Button_saypoints.Text = "Say Points"
        '
        'CM_ListTopPlayers
        '
        Me.CM_ListTopPlayers.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_ListTopPlayers})
        '
        'MI_ListTopPlayers
        '
        Me.MI_ListTopPlayers.Index = 0
        Me.MI_ListTopPlayers.Text = "List Top 3 Players"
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
        Me.NUD_manualadd.Maximum = New Decimal(New Integer() {276447231, 23283, 0, 0})
        Me.NUD_manualadd.Minimum = New Decimal(New Integer() {276447231, 23283, 0, -2147483648})
        Me.NUD_manualadd.Name = "NUD_manualadd"
        Me.NUD_manualadd.Size = New System.Drawing.Size(56, 20)
        Me.NUD_manualadd.TabIndex = 5
        '
        'Button_changepoints
        '
        Me.Button_changepoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_changepoints.Location = New System.Drawing.Point(64, 184)
        Me.Button_changepoints.Name = "Button_changepoints"
        Me.Button_changepoints.Size = New System.Drawing.Size(48, 18)
        Me.Button_changepoints.TabIndex = 3
        Me.Button_changepoints.Text = "Update"
        '
        'Button_addpoints
        '
        Me.Button_addpoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        'rtb_pointsday
        '
        Me.rtb_pointsday.Location = New System.Drawing.Point(8, 16)
        Me.rtb_pointsday.Name = "rtb_pointsday"
        Me.rtb_pointsday.ReadOnly = True
        Me.rtb_pointsday.Size = New System.Drawing.Size(144, 96)
        Me.rtb_pointsday.TabIndex = 1
        Me.rtb_pointsday.Text = ""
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
        Me.RTB_Points.TabIndex = 8
        Me.RTB_Points.Text = ""
        Me.RTB_Points.WordWrap = False
        '
        'NUD_pointschange
        '
        Me.NUD_pointschange.Location = New System.Drawing.Point(8, 184)
        Me.NUD_pointschange.Maximum = New Decimal(New Integer() {276447231, 23283, 0, 0})
        Me.NUD_pointschange.Minimum = New Decimal(New Integer() {-1304428545, 434162106, 542, -2147483648})
        Me.NUD_pointschange.Name = "NUD_pointschange"
        Me.NUD_pointschange.Size = New System.Drawing.Size(56, 20)
        Me.NUD_pointschange.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 30)
        Me.Label2.TabIndex = 55
        Me.Label2.Text = "Talk Delay"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox_Macro
        '
        Me.GroupBox_Macro.Controls.Add(Me.NUD_MacroNo)
        Me.GroupBox_Macro.Controls.Add(Me.CB_ESPMacro)
        Me.GroupBox_Macro.Controls.Add(Me.TB_ESPMacroTo)
        Me.GroupBox_Macro.Controls.Add(Me.RTB_Macro)
        Me.GroupBox_Macro.Controls.Add(Me.Button_MacroExit)
        Me.GroupBox_Macro.Controls.Add(Me.Button_SaveMacros)
        Me.GroupBox_Macro.Enabled = False
        Me.GroupBox_Macro.Location = New System.Drawing.Point(296, 0)
        Me.GroupBox_Macro.Name = "GroupBox_Macro"
        Me.GroupBox_Macro.Size = New System.Drawing.Size(160, 248)
        Me.GroupBox_Macro.TabIndex = 57
        Me.GroupBox_Macro.TabStop = False
        Me.GroupBox_Macro.Text = "Macro 1"
        '
        'NUD_MacroNo
        '
        Me.NUD_MacroNo.Location = New System.Drawing.Point(64, 216)
        Me.NUD_MacroNo.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.NUD_MacroNo.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_MacroNo.Name = "NUD_MacroNo"
        Me.NUD_MacroNo.Size = New System.Drawing.Size(40, 20)
        Me.NUD_MacroNo.TabIndex = 5
        Me.NUD_MacroNo.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CB_ESPMacro
        '
        Me.CB_ESPMacro.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_ESPMacro.Location = New System.Drawing.Point(104, 192)
        Me.CB_ESPMacro.Name = "CB_ESPMacro"
        Me.CB_ESPMacro.Size = New System.Drawing.Size(48, 24)
        Me.CB_ESPMacro.TabIndex = 4
        Me.CB_ESPMacro.Text = "ESP"
        '
        'TB_ESPMacroTo
        '
        Me.TB_ESPMacroTo.Location = New System.Drawing.Point(8, 192)
        Me.TB_ESPMacroTo.Name = "TB_ESPMacroTo"
        Me.TB_ESPMacroTo.Size = New System.Drawing.Size(88, 20)
        Me.TB_ESPMacroTo.TabIndex = 3
        Me.TB_ESPMacroTo.Text = ""
        '
        'RTB_Macro
        '
        Me.RTB_Macro.Location = New System.Drawing.Point(8, 16)
        Me.RTB_Macro.Name = "RTB_Macro"
        Me.RTB_Macro.Size = New System.Drawing.Size(144, 176)
        Me.RTB_Macro.TabIndex = 2
        Me.RTB_Macro.Text = "RichTextBox2"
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
        Me.Button_macro1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro1.Location = New System.Drawing.Point(5, 15)
        Me.Button_macro1.Name = "Button_macro1"
        Me.Button_macro1.Size = New System.Drawing.Size(20, 20)
        Me.Button_macro1.TabIndex = 58
        Me.Button_macro1.Text = "1"
        '
        'Button_macro2
        '
        Me.Button_macro2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro2.Location = New System.Drawing.Point(25, 15)
        Me.Button_macro2.Name = "Button_macro2"
        Me.Button_macro2.Size = New System.Drawing.Size(20, 20)
        Me.Button_macro2.TabIndex = 58
        Me.Button_macro2.Text = "2"
        '
        'Button_macro3
        '
        Me.Button_macro3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro3.Location = New System.Drawing.Point(45, 15)
        Me.Button_macro3.Name = "Button_macro3"
        Me.Button_macro3.Size = New System.Drawing.Size(20, 20)
        Me.Button_macro3.TabIndex = 58
        Me.Button_macro3.Text = "3"
        '
        'Button_macro4
        '
        Me.Button_macro4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro4.Location = New System.Drawing.Point(5, 35)
        Me.Button_macro4.Name = "Button_macro4"
        Me.Button_macro4.Size = New System.Drawing.Size(20, 20)
        Me.Button_macro4.TabIndex = 58
        Me.Button_macro4.Text = "4"
        '
        'Button_macro5
        '
        Me.Button_macro5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro5.Location = New System.Drawing.Point(25, 35)
        Me.Button_macro5.Name = "Button_macro5"
        Me.Button_macro5.Size = New System.Drawing.Size(20, 20)
        Me.Button_macro5.TabIndex = 58
        Me.Button_macro5.Text = "5"
        '
        'ToolTip1
        '
        Me.ToolTip1.ShowAlways = True
        '
        'Button_DP
        '
        Me.Button_DP.ContextMenu = Me.CM_DPWinners
        Me.Button_DP.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_DP.Location = New System.Drawing.Point(216, 124)
        Me.Button_DP.Name = "Button_DP"
        Me.Button_DP.Size = New System.Drawing.Size(36, 20)
        Me.Button_DP.TabIndex = 60
        Me.Button_DP.Text = "DP"
        '
        'CM_DPWinners
        '
        Me.CM_DPWinners.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_ListAllDPs})
        '
        'MI_ListAllDPs
        '
        Me.MI_ListAllDPs.Index = 0
        Me.MI_ListAllDPs.Text = "List all DP winners"
        '
        'Button_Start
        '
        Me.Button_Start.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Start.Location = New System.Drawing.Point(0, 124)
        Me.Button_Start.Name = "Button_Start"
        Me.Button_Start.Size = New System.Drawing.Size(72, 20)
        Me.Button_Start.TabIndex = 60
        Me.Button_Start.Text = "Start"
        '
        'Button_macro6
        '
        Me.Button_macro6.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro6.Location = New System.Drawing.Point(45, 35)
        Me.Button_macro6.Name = "Button_macro6"
        Me.Button_macro6.Size = New System.Drawing.Size(20, 20)
        Me.Button_macro6.TabIndex = 58
        Me.Button_macro6.Text = "6"
        '
        'Button_macro7
        '
        Me.Button_macro7.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro7.Location = New System.Drawing.Point(5, 55)
        Me.Button_macro7.Name = "Button_macro7"
        Me.Button_macro7.Size = New System.Drawing.Size(20, 20)
        Me.Button_macro7.TabIndex = 58
        Me.Button_macro7.Text = "7"
        '
        'Button_macro8
        '
        Me.Button_macro8.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro8.Location = New System.Drawing.Point(25, 55)
        Me.Button_macro8.Name = "Button_macro8"
        Me.Button_macro8.Size = New System.Drawing.Size(20, 20)
        Me.Button_macro8.TabIndex = 58
        Me.Button_macro8.Text = "8"
        '
        'Button_TieBreaker
        '
        Me.Button_TieBreaker.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_TieBreaker.Location = New System.Drawing.Point(252, 124)
        Me.Button_TieBreaker.Name = "Button_TieBreaker"
        Me.Button_TieBreaker.Size = New System.Drawing.Size(36, 20)
        Me.Button_TieBreaker.TabIndex = 60
        Me.Button_TieBreaker.Text = "TB"
        '
        'CM_TieBreaker
        '
        Me.CM_TieBreaker.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_ESPNeedsToPick})
        '
        'MI_ESPNeedsToPick
        '
        Me.MI_ESPNeedsToPick.Index = 0
        Me.MI_ESPNeedsToPick.Text = "ESP Who still needs to Pick"
        '
        'TB_Temp
        '
        Me.TB_Temp.BackColor = System.Drawing.Color.Red
        Me.TB_Temp.Location = New System.Drawing.Point(696, 344)
        Me.TB_Temp.Name = "TB_Temp"
        Me.TB_Temp.ReadOnly = True
        Me.TB_Temp.Size = New System.Drawing.Size(88, 20)
        Me.TB_Temp.TabIndex = 3
        Me.TB_Temp.Text = ""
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
        Me.Button_ExitTie.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_ExitTie.Location = New System.Drawing.Point(104, 224)
        Me.Button_ExitTie.Name = "Button_ExitTie"
        Me.Button_ExitTie.Size = New System.Drawing.Size(48, 16)
        Me.Button_ExitTie.TabIndex = 9
        Me.Button_ExitTie.Text = "Exit TB"
        '
        'Button_StartTie
        '
        Me.Button_StartTie.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.Button_GetNumbers.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.Button_PickNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_PickNumber.Location = New System.Drawing.Point(72, 48)
        Me.Button_PickNumber.Name = "Button_PickNumber"
        Me.Button_PickNumber.Size = New System.Drawing.Size(80, 16)
        Me.Button_PickNumber.TabIndex = 9
        Me.Button_PickNumber.Text = "Pick a Number"
        '
        'CLB_TieBreaker
        '
        Me.CLB_TieBreaker.Location = New System.Drawing.Point(8, 64)
        Me.CLB_TieBreaker.Name = "CLB_TieBreaker"
        Me.CLB_TieBreaker.Size = New System.Drawing.Size(144, 94)
        Me.CLB_TieBreaker.TabIndex = 17
        Me.CLB_TieBreaker.ThreeDCheckBoxes = True
        '
        'Button_ListWhoCanAnswer
        '
        Me.Button_ListWhoCanAnswer.Enabled = False
        Me.Button_ListWhoCanAnswer.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_ListWhoCanAnswer.Location = New System.Drawing.Point(8, 32)
        Me.Button_ListWhoCanAnswer.Name = "Button_ListWhoCanAnswer"
        Me.Button_ListWhoCanAnswer.Size = New System.Drawing.Size(144, 16)
        Me.Button_ListWhoCanAnswer.TabIndex = 9
        Me.Button_ListWhoCanAnswer.Text = "Whos Can Answer"
        '
        'Button_NeedsToAnswer
        '
        Me.Button_NeedsToAnswer.ContextMenu = Me.CM_TieBreaker
        Me.Button_NeedsToAnswer.Enabled = False
        Me.Button_NeedsToAnswer.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_NeedsToAnswer.Location = New System.Drawing.Point(8, 16)
        Me.Button_NeedsToAnswer.Name = "Button_NeedsToAnswer"
        Me.Button_NeedsToAnswer.Size = New System.Drawing.Size(144, 16)
        Me.Button_NeedsToAnswer.TabIndex = 9
        Me.Button_NeedsToAnswer.Text = "Needs to Answer"
        '
        'Button_ReSetTie
        '
        Me.Button_ReSetTie.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_ReSetTie.Location = New System.Drawing.Point(56, 224)
        Me.Button_ReSetTie.Name = "Button_ReSetTie"
        Me.Button_ReSetTie.Size = New System.Drawing.Size(48, 16)
        Me.Button_ReSetTie.TabIndex = 9
        Me.Button_ReSetTie.Text = "ReSet"
        '
        'GB_TieBreaker
        '
        Me.GB_TieBreaker.Controls.Add(Me.RTB_TieBreaker)
        Me.GB_TieBreaker.Controls.Add(Me.Button_ExitTie)
        Me.GB_TieBreaker.Controls.Add(Me.Button_StartTie)
        Me.GB_TieBreaker.Controls.Add(Me.Button_GetNumbers)
        Me.GB_TieBreaker.Controls.Add(Me.Button_PickNumber)
        Me.GB_TieBreaker.Controls.Add(Me.CLB_TieBreaker)
        Me.GB_TieBreaker.Controls.Add(Me.Button_ListWhoCanAnswer)
        Me.GB_TieBreaker.Controls.Add(Me.Button_NeedsToAnswer)
        Me.GB_TieBreaker.Controls.Add(Me.Button_ReSetTie)
        Me.GB_TieBreaker.Enabled = False
        Me.GB_TieBreaker.Location = New System.Drawing.Point(296, 0)
        Me.GB_TieBreaker.Name = "GB_TieBreaker"
        Me.GB_TieBreaker.Size = New System.Drawing.Size(160, 248)
        Me.GB_TieBreaker.TabIndex = 66
        Me.GB_TieBreaker.TabStop = False
        Me.GB_TieBreaker.Text = "TieBreaker"
        '
        'ListView1
        '
        Me.ListView1.AutoArrange = False
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Suspects, Me.SuspectsSaid})
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(0, 0)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Scrollable = False
        Me.ListView1.Size = New System.Drawing.Size(72, 120)
        Me.ListView1.TabIndex = 70
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'Suspects
        '
        Me.Suspects.Text = "Suspects"
        Me.Suspects.Width = 200
        '
        'SuspectsSaid
        '
        Me.SuspectsSaid.Width = 0
        '
        'CM_Clues
        '
        Me.CM_Clues.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_RepeatClue, Me.MI_Whodunnit, Me.MI_RepeatScore})
        '
        'MI_RepeatClue
        '
        Me.MI_RepeatClue.Index = 0
        Me.MI_RepeatClue.Text = "Repeat Last Clue"
        '
        'MI_Whodunnit
        '
        Me.MI_Whodunnit.Enabled = False
        Me.MI_Whodunnit.Index = 1
        Me.MI_Whodunnit.Text = "Say Whodunnit "
        Me.MI_Whodunnit.Visible = False
        '
        'MI_RepeatScore
        '
        Me.MI_RepeatScore.Index = 2
        Me.MI_RepeatScore.Text = "Repeat Last Score"
        '
        'RTB_FileTemp
        '
        Me.RTB_FileTemp.Location = New System.Drawing.Point(696, 320)
        Me.RTB_FileTemp.Name = "RTB_FileTemp"
        Me.RTB_FileTemp.ReadOnly = True
        Me.RTB_FileTemp.Size = New System.Drawing.Size(88, 24)
        Me.RTB_FileTemp.TabIndex = 72
        Me.RTB_FileTemp.Text = ""
        Me.RTB_FileTemp.WordWrap = False
        '
        'Button_AskForRegs
        '
        Me.Button_AskForRegs.Enabled = False
        Me.Button_AskForRegs.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_AskForRegs.Location = New System.Drawing.Point(0, 124)
        Me.Button_AskForRegs.Name = "Button_AskForRegs"
        Me.Button_AskForRegs.Size = New System.Drawing.Size(72, 20)
        Me.Button_AskForRegs.TabIndex = 60
        Me.Button_AskForRegs.Text = "Ask For Regs"
        '
        'Button_GetRegs
        '
        Me.Button_GetRegs.Enabled = False
        Me.Button_GetRegs.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_GetRegs.Location = New System.Drawing.Point(72, 124)
        Me.Button_GetRegs.Name = "Button_GetRegs"
        Me.Button_GetRegs.Size = New System.Drawing.Size(72, 20)
        Me.Button_GetRegs.TabIndex = 60
        Me.Button_GetRegs.Text = "Get Regs"
        '
        'Button_SayBoard
        '
        Me.Button_SayBoard.Enabled = False
        Me.Button_SayBoard.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_SayBoard.Location = New System.Drawing.Point(144, 124)
        Me.Button_SayBoard.Name = "Button_SayBoard"
        Me.Button_SayBoard.Size = New System.Drawing.Size(72, 20)
        Me.Button_SayBoard.TabIndex = 60
        Me.Button_SayBoard.Text = "Say Board"
        '
        'GB_Settings
        '
        Me.GB_Settings.Controls.Add(Me.CB_AlwaysOnTop)
        Me.GB_Settings.Controls.Add(Me.NUD_ListTopPlayers)
        Me.GB_Settings.Controls.Add(Me.delay_num)
        Me.GB_Settings.Controls.Add(Me.Button_ExitSettings)
        Me.GB_Settings.Controls.Add(Me.Label19)
        Me.GB_Settings.Controls.Add(Me.Label2)
        Me.GB_Settings.Controls.Add(Me.CB_BackupFail)
        Me.GB_Settings.Controls.Add(Me.CB_RepeatClues)
        Me.GB_Settings.Controls.Add(Me.NUD_GiveFreeFor)
        Me.GB_Settings.Controls.Add(Me.Label1)
        Me.GB_Settings.Controls.Add(Me.CB_MouseOverClue)
        Me.GB_Settings.Enabled = False
        Me.GB_Settings.Location = New System.Drawing.Point(296, 0)
        Me.GB_Settings.Name = "GB_Settings"
        Me.GB_Settings.Size = New System.Drawing.Size(160, 248)
        Me.GB_Settings.TabIndex = 75
        Me.GB_Settings.TabStop = False
        Me.GB_Settings.Text = "Settings"
        '
        'CB_AlwaysOnTop
        '
        Me.CB_AlwaysOnTop.Location = New System.Drawing.Point(12, 48)
        Me.CB_AlwaysOnTop.Name = "CB_AlwaysOnTop"
        Me.CB_AlwaysOnTop.Size = New System.Drawing.Size(138, 16)
        Me.CB_AlwaysOnTop.TabIndex = 59
        Me.CB_AlwaysOnTop.Text = "Always on Top ?"
        '
        'NUD_ListTopPlayers
        '
        Me.NUD_ListTopPlayers.Location = New System.Drawing.Point(114, 156)
        Me.NUD_ListTopPlayers.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_ListTopPlayers.Name = "NUD_ListTopPlayers"
        Me.NUD_ListTopPlayers.Size = New System.Drawing.Size(40, 20)
        Me.NUD_ListTopPlayers.TabIndex = 58
        Me.NUD_ListTopPlayers.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_ListTopPlayers.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Button_ExitSettings
        '
        Me.Button_ExitSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_ExitSettings.Location = New System.Drawing.Point(78, 216)
        Me.Button_ExitSettings.Name = "Button_ExitSettings"
        Me.Button_ExitSettings.Size = New System.Drawing.Size(78, 24)
        Me.Button_ExitSettings.TabIndex = 1
        Me.Button_ExitSettings.Text = "Exit Settings"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(6, 156)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(114, 16)
        Me.Label19.TabIndex = 55
        Me.Label19.Text = "List Top # Players"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CB_BackupFail
        '
        Me.CB_BackupFail.Checked = True
        Me.CB_BackupFail.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_BackupFail.Location = New System.Drawing.Point(12, 96)
        Me.CB_BackupFail.Name = "CB_BackupFail"
        Me.CB_BackupFail.Size = New System.Drawing.Size(138, 24)
        Me.CB_BackupFail.TabIndex = 59
        Me.CB_BackupFail.Text = "Warn if BackUp Fails"
        '
        'CB_RepeatClues
        '
        Me.CB_RepeatClues.Checked = True
        Me.CB_RepeatClues.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_RepeatClues.Location = New System.Drawing.Point(12, 66)
        Me.CB_RepeatClues.Name = "CB_RepeatClues"
        Me.CB_RepeatClues.Size = New System.Drawing.Size(138, 30)
        Me.CB_RepeatClues.TabIndex = 59
        Me.CB_RepeatClues.Text = "Repeat All Clues At End of Round"
        '
        'NUD_GiveFreeFor
        '
        Me.NUD_GiveFreeFor.Location = New System.Drawing.Point(114, 126)
        Me.NUD_GiveFreeFor.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.NUD_GiveFreeFor.Name = "NUD_GiveFreeFor"
        Me.NUD_GiveFreeFor.Size = New System.Drawing.Size(40, 20)
        Me.NUD_GiveFreeFor.TabIndex = 58
        Me.NUD_GiveFreeFor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_GiveFreeFor.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 120)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(108, 30)
        Me.Label1.TabIndex = 55
        Me.Label1.Text = "Give Free Clues for the First # Rounds"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CB_MouseOverClue
        '
        Me.CB_MouseOverClue.Checked = True
        Me.CB_MouseOverClue.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_MouseOverClue.Location = New System.Drawing.Point(12, 180)
        Me.CB_MouseOverClue.Name = "CB_MouseOverClue"
        Me.CB_MouseOverClue.Size = New System.Drawing.Size(138, 36)
        Me.CB_MouseOverClue.TabIndex = 59
        Me.CB_MouseOverClue.Text = "Resize Clues if you move over them?"
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 371)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.SBP_Players, Me.SBP_PlayerCount, Me.SBP_Round, Me.SBP_RoundNo, Me.SBP_PlayersRoll, Me.SBP_RollValue, Me.SBP_PublicClue, Me.SBP_PublicClueGiven, Me.SBP_CluesLeft, Me.SBP_CluesLeftAmount})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(770, 16)
        Me.StatusBar1.SizingGrip = False
        Me.StatusBar1.TabIndex = 77
        Me.StatusBar1.Text = "StatusBar1"
        '
        'SBP_Players
        '
        Me.SBP_Players.Text = "Players"
        Me.SBP_Players.Width = 50
        '
        'SBP_PlayerCount
        '
        Me.SBP_PlayerCount.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.SBP_PlayerCount.Text = "0"
        Me.SBP_PlayerCount.Width = 30
        '
        'SBP_Round
        '
        Me.SBP_Round.Text = "Round"
        Me.SBP_Round.Width = 50
        '
        'SBP_RoundNo
        '
        Me.SBP_RoundNo.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.SBP_RoundNo.Text = "0"
        Me.SBP_RoundNo.Width = 30
        '
        'SBP_PlayersRoll
        '
        Me.SBP_PlayersRoll.Text = "Players Roll"
        Me.SBP_PlayersRoll.Width = 72
        '
        'SBP_RollValue
        '
        Me.SBP_RollValue.Text = "N/A"
        Me.SBP_RollValue.Width = 30
        '
        'SBP_PublicClue
        '
        Me.SBP_PublicClue.Text = "Public Clues"
        Me.SBP_PublicClue.Width = 75
        '
        'SBP_PublicClueGiven
        '
        Me.SBP_PublicClueGiven.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.SBP_PublicClueGiven.Text = "0"
        Me.SBP_PublicClueGiven.Width = 30
        '
        'SBP_CluesLeft
        '
        Me.SBP_CluesLeft.Text = "Clues Left"
        Me.SBP_CluesLeft.Width = 60
        '
        'SBP_CluesLeftAmount
        '
        Me.SBP_CluesLeftAmount.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.SBP_CluesLeftAmount.Text = "0"
        Me.SBP_CluesLeftAmount.Width = 30
        '
        'RTB_Settings
        '
        Me.RTB_Settings.Location = New System.Drawing.Point(696, 296)
        Me.RTB_Settings.Name = "RTB_Settings"
        Me.RTB_Settings.ReadOnly = True
        Me.RTB_Settings.Size = New System.Drawing.Size(88, 24)
        Me.RTB_Settings.TabIndex = 72
        Me.RTB_Settings.Text = ""
        Me.RTB_Settings.WordWrap = False
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem4, Me.MenuItem8, Me.MenuItem6, Me.MI_About})
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 0
        Me.MenuItem4.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_Start, Me.MI_Recover, Me.MenuItem9, Me.MI_LoadBoard, Me.MI_SaveBoard, Me.MenuItem5, Me.MI_exit})
        Me.MenuItem4.Text = "File"
        '
        'MI_Start
        '
        Me.MI_Start.Index = 0
        Me.MI_Start.Text = "Start"
        '
        'MI_Recover
        '
        Me.MI_Recover.Index = 1
        Me.MI_Recover.Text = "Recover"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 2
        Me.MenuItem9.Text = "-"
        '
        'MI_LoadBoard
        '
        Me.MI_LoadBoard.Index = 3
        Me.MI_LoadBoard.Text = "Load Game Board"
        '
        'MI_SaveBoard
        '
        Me.MI_SaveBoard.Index = 4
        Me.MI_SaveBoard.Text = "Save Game Board"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 5
        Me.MenuItem5.Text = "-"
        '
        'MI_exit
        '
        Me.MI_exit.Index = 6
        Me.MI_exit.Text = "Exit"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 1
        Me.MenuItem8.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_ViewBasic, Me.MenuItem2, Me.MI_NameCaller, Me.MI_GamePoints})
        Me.MenuItem8.Text = "View"
        '
        'MI_ViewBasic
        '
        Me.MI_ViewBasic.Index = 0
        Me.MI_ViewBasic.Text = "Basic Display"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "-"
        '
        'MI_NameCaller
        '
        Me.MI_NameCaller.Checked = True
        Me.MI_NameCaller.Index = 2
        Me.MI_NameCaller.Text = "Name Caller"
        '
        'MI_GamePoints
        '
        Me.MI_GamePoints.Index = 3
        Me.MI_GamePoints.Text = "Game Points"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 2
        Me.MenuItem6.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_EditMacros, Me.MI_EditSettings, Me.MI_EditGameBoard, Me.MenuItem3, Me.MI_ClearPrivateClues})
        Me.MenuItem6.Text = "Settings"
        '
        'MI_EditMacros
        '
        Me.MI_EditMacros.Index = 0
        Me.MI_EditMacros.Text = "Edit Macro's"
        '
        'MI_EditSettings
        '
        Me.MI_EditSettings.Index = 1
        Me.MI_EditSettings.Text = "Edit Settings"
        '
        'MI_EditGameBoard
        '
        Me.MI_EditGameBoard.Index = 2
        Me.MI_EditGameBoard.Text = "Edit Game Board"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 3
        Me.MenuItem3.Text = "-"
        '
        'MI_ClearPrivateClues
        '
        Me.MI_ClearPrivateClues.Index = 4
        Me.MI_ClearPrivateClues.Text = "Clear Private Clues"
        '
        'MI_About
        '
        Me.MI_About.Index = 3
        Me.MI_About.Text = "About"
        '
        'Button_GameTotal
        '
        Me.Button_GameTotal.ContextMenu = Me.CM_ListTopPlayers
        Me.Button_GameTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_GameTotal.Location = New System.Drawing.Point(160, 264)
        Me.Button_GameTotal.Name = "Button_GameTotal"
        Me.Button_GameTotal.Size = New System.Drawing.Size(112, 36)
        Me.Button_GameTotal.TabIndex = 92
        Me.Button_GameTotal.Text = "Total Scores for Game"
        '
        'GB_BasicSize
        '
        Me.GB_BasicSize.Location = New System.Drawing.Point(424, 288)
        Me.GB_BasicSize.Name = "GB_BasicSize"
        Me.GB_BasicSize.Size = New System.Drawing.Size(288, 304)
        Me.GB_BasicSize.TabIndex = 90
        Me.GB_BasicSize.TabStop = False
        Me.GB_BasicSize.Text = "GB Basic Size"
        '
        'GB_NormalSize
        '
        Me.GB_NormalSize.Location = New System.Drawing.Point(0, 312)
        Me.GB_NormalSize.Name = "GB_NormalSize"
        Me.GB_NormalSize.Size = New System.Drawing.Size(456, 264)
        Me.GB_NormalSize.TabIndex = 91
        Me.GB_NormalSize.TabStop = False
        Me.GB_NormalSize.Text = "GB Normal Size"
        '
        'Label_Round
        '
        Me.Label_Round.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Round.Location = New System.Drawing.Point(8, 270)
        Me.Label_Round.Name = "Label_Round"
        Me.Label_Round.Size = New System.Drawing.Size(120, 24)
        Me.Label_Round.TabIndex = 55
        Me.Label_Round.Text = "Round Number = 0"
        Me.Label_Round.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GB_Macros
        '
        Me.GB_Macros.Controls.Add(Me.Button_macro5)
        Me.GB_Macros.Controls.Add(Me.Button_macro1)
        Me.GB_Macros.Controls.Add(Me.Button_macro6)
        Me.GB_Macros.Controls.Add(Me.Button_macro7)
        Me.GB_Macros.Controls.Add(Me.Button_macro8)
        Me.GB_Macros.Controls.Add(Me.Button_macro4)
        Me.GB_Macros.Controls.Add(Me.Button_macro3)
        Me.GB_Macros.Controls.Add(Me.Button_macro2)
        Me.GB_Macros.Controls.Add(Me.Button_macro9)
        Me.GB_Macros.Location = New System.Drawing.Point(0, 166)
        Me.GB_Macros.Name = "GB_Macros"
        Me.GB_Macros.Size = New System.Drawing.Size(72, 82)
        Me.GB_Macros.TabIndex = 94
        Me.GB_Macros.TabStop = False
        Me.GB_Macros.Text = "Macros"
        '
        'Button_macro9
        '
        Me.Button_macro9.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro9.Location = New System.Drawing.Point(45, 55)
        Me.Button_macro9.Name = "Button_macro9"
        Me.Button_macro9.Size = New System.Drawing.Size(20, 20)
        Me.Button_macro9.TabIndex = 58
        Me.Button_macro9.Text = "9"
        '
        'Button_CallPlayer
        '
        Me.Button_CallPlayer.Enabled = False
        Me.Button_CallPlayer.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_CallPlayer.Location = New System.Drawing.Point(0, 144)
        Me.Button_CallPlayer.Name = "Button_CallPlayer"
        Me.Button_CallPlayer.Size = New System.Drawing.Size(72, 20)
        Me.Button_CallPlayer.TabIndex = 60
        Me.Button_CallPlayer.Text = "Call Player"
        '
        'GB_DiceRolls
        '
        Me.GB_DiceRolls.Controls.Add(Me.Button_DiceRoll5)
        Me.GB_DiceRolls.Controls.Add(Me.Button_DiceRoll1)
        Me.GB_DiceRolls.Controls.Add(Me.Button_DiceRoll6)
        Me.GB_DiceRolls.Controls.Add(Me.Button_RollForPlayer)
        Me.GB_DiceRolls.Controls.Add(Me.Button_DiceRoll4)
        Me.GB_DiceRolls.Controls.Add(Me.Button_DiceRoll3)
        Me.GB_DiceRolls.Controls.Add(Me.Button_DiceRoll2)
        Me.GB_DiceRolls.Enabled = False
        Me.GB_DiceRolls.Location = New System.Drawing.Point(80, 144)
        Me.GB_DiceRolls.Name = "GB_DiceRolls"
        Me.GB_DiceRolls.Size = New System.Drawing.Size(208, 40)
        Me.GB_DiceRolls.TabIndex = 94
        Me.GB_DiceRolls.TabStop = False
        Me.GB_DiceRolls.Text = "Dice Rolls"
        '
        'Button_DiceRoll5
        '
        Me.Button_DiceRoll5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_DiceRoll5.Location = New System.Drawing.Point(85, 16)
        Me.Button_DiceRoll5.Name = "Button_DiceRoll5"
        Me.Button_DiceRoll5.Size = New System.Drawing.Size(20, 20)
        Me.Button_DiceRoll5.TabIndex = 58
        Me.Button_DiceRoll5.Text = "5"
        '
        'Button_DiceRoll1
        '
        Me.Button_DiceRoll1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_DiceRoll1.Location = New System.Drawing.Point(5, 16)
        Me.Button_DiceRoll1.Name = "Button_DiceRoll1"
        Me.Button_DiceRoll1.Size = New System.Drawing.Size(20, 20)
        Me.Button_DiceRoll1.TabIndex = 58
        Me.Button_DiceRoll1.Text = "1"
        '
        'Button_DiceRoll6
        '
        Me.Button_DiceRoll6.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_DiceRoll6.Location = New System.Drawing.Point(105, 16)
        Me.Button_DiceRoll6.Name = "Button_DiceRoll6"
        Me.Button_DiceRoll6.Size = New System.Drawing.Size(20, 20)
        Me.Button_DiceRoll6.TabIndex = 58
        Me.Button_DiceRoll6.Text = "6"
        '
        'Button_RollForPlayer
        '
        Me.Button_RollForPlayer.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_RollForPlayer.Location = New System.Drawing.Point(130, 16)
        Me.Button_RollForPlayer.Name = "Button_RollForPlayer"
        Me.Button_RollForPlayer.Size = New System.Drawing.Size(70, 20)
        Me.Button_RollForPlayer.TabIndex = 58
        Me.Button_RollForPlayer.Text = "Hoster Rolls"
        '
        'Button_DiceRoll4
        '
        Me.Button_DiceRoll4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_DiceRoll4.Location = New System.Drawing.Point(65, 16)
        Me.Button_DiceRoll4.Name = "Button_DiceRoll4"
        Me.Button_DiceRoll4.Size = New System.Drawing.Size(20, 20)
        Me.Button_DiceRoll4.TabIndex = 58
        Me.Button_DiceRoll4.Text = "4"
        '
        'Button_DiceRoll3
        '
        Me.Button_DiceRoll3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_DiceRoll3.Location = New System.Drawing.Point(45, 16)
        Me.Button_DiceRoll3.Name = "Button_DiceRoll3"
        Me.Button_DiceRoll3.Size = New System.Drawing.Size(20, 20)
        Me.Button_DiceRoll3.TabIndex = 58
        Me.Button_DiceRoll3.Text = "3"
        '
        'Button_DiceRoll2
        '
        Me.Button_DiceRoll2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_DiceRoll2.Location = New System.Drawing.Point(25, 16)
        Me.Button_DiceRoll2.Name = "Button_DiceRoll2"
        Me.Button_DiceRoll2.Size = New System.Drawing.Size(20, 20)
        Me.Button_DiceRoll2.TabIndex = 58
        Me.Button_DiceRoll2.Text = "2"
        '
        'ListView2
        '
        Me.ListView2.AutoArrange = False
        Me.ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader4})
        Me.ListView2.FullRowSelect = True
        Me.ListView2.GridLines = True
        Me.ListView2.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView2.HideSelection = False
        Me.ListView2.Location = New System.Drawing.Point(72, 0)
        Me.ListView2.MultiSelect = False
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Scrollable = False
        Me.ListView2.Size = New System.Drawing.Size(72, 120)
        Me.ListView2.TabIndex = 70
        Me.ListView2.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Victims"
        Me.ColumnHeader3.Width = 200
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Width = 0
        '
        'ListView3
        '
        Me.ListView3.AutoArrange = False
        Me.ListView3.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader13, Me.ColumnHeader14})
        Me.ListView3.FullRowSelect = True
        Me.ListView3.GridLines = True
        Me.ListView3.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView3.HideSelection = False
        Me.ListView3.Location = New System.Drawing.Point(144, 0)
        Me.ListView3.MultiSelect = False
        Me.ListView3.Name = "ListView3"
        Me.ListView3.Scrollable = False
        Me.ListView3.Size = New System.Drawing.Size(72, 120)
        Me.ListView3.TabIndex = 70
        Me.ListView3.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Rooms"
        Me.ColumnHeader13.Width = 200
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Width = 0
        '
        'ListView4
        '
        Me.ListView4.AutoArrange = False
        Me.ListView4.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader23, Me.ColumnHeader24})
        Me.ListView4.FullRowSelect = True
        Me.ListView4.GridLines = True
        Me.ListView4.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView4.HideSelection = False
        Me.ListView4.Location = New System.Drawing.Point(216, 0)
        Me.ListView4.MultiSelect = False
        Me.ListView4.Name = "ListView4"
        Me.ListView4.Scrollable = False
        Me.ListView4.Size = New System.Drawing.Size(72, 120)
        Me.ListView4.TabIndex = 70
        Me.ListView4.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader23
        '
        Me.ColumnHeader23.Text = "Weapons"
        Me.ColumnHeader23.Width = 200
        '
        'ColumnHeader24
        '
        Me.ColumnHeader24.Width = 0
        '
        'Button_GiveSuspectClue
        '
        Me.Button_GiveSuspectClue.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_GiveSuspectClue.Location = New System.Drawing.Point(5, 15)
        Me.Button_GiveSuspectClue.Name = "Button_GiveSuspectClue"
        Me.Button_GiveSuspectClue.Size = New System.Drawing.Size(55, 20)
        Me.Button_GiveSuspectClue.TabIndex = 60
        Me.Button_GiveSuspectClue.Text = "Suspect"
        '
        'Button_GiveVictimClue
        '
        Me.Button_GiveVictimClue.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_GiveVictimClue.Location = New System.Drawing.Point(60, 15)
        Me.Button_GiveVictimClue.Name = "Button_GiveVictimClue"
        Me.Button_GiveVictimClue.Size = New System.Drawing.Size(45, 20)
        Me.Button_GiveVictimClue.TabIndex = 60
        Me.Button_GiveVictimClue.Text = "Victim"
        '
        'Button_GiveRoomClue
        '
        Me.Button_GiveRoomClue.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_GiveRoomClue.Location = New System.Drawing.Point(5, 35)
        Me.Button_GiveRoomClue.Name = "Button_GiveRoomClue"
        Me.Button_GiveRoomClue.Size = New System.Drawing.Size(45, 20)
        Me.Button_GiveRoomClue.TabIndex = 60
        Me.Button_GiveRoomClue.Text = "Room"
        '
        'Button_GiveWeaponClue
        '
        Me.Button_GiveWeaponClue.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_GiveWeaponClue.Location = New System.Drawing.Point(50, 35)
        Me.Button_GiveWeaponClue.Name = "Button_GiveWeaponClue"
        Me.Button_GiveWeaponClue.Size = New System.Drawing.Size(55, 20)
        Me.Button_GiveWeaponClue.TabIndex = 60
        Me.Button_GiveWeaponClue.Text = "Weapon"
        '
        'Button_GetGuess
        '
        Me.Button_GetGuess.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_GetGuess.Location = New System.Drawing.Point(5, 15)
        Me.Button_GetGuess.Name = "Button_GetGuess"
        Me.Button_GetGuess.Size = New System.Drawing.Size(40, 20)
        Me.Button_GetGuess.TabIndex = 60
        Me.Button_GetGuess.Text = "Get"
        '
        'Button_CheckGuess
        '
        Me.Button_CheckGuess.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_CheckGuess.Location = New System.Drawing.Point(45, 15)
        Me.Button_CheckGuess.Name = "Button_CheckGuess"
        Me.Button_CheckGuess.Size = New System.Drawing.Size(45, 20)
        Me.Button_CheckGuess.TabIndex = 60
        Me.Button_CheckGuess.Text = "Check"
        '
        'GB_Clues
        '
        Me.GB_Clues.Controls.Add(Me.Button_GiveSuspectClue)
        Me.GB_Clues.Controls.Add(Me.Button_GiveRoomClue)
        Me.GB_Clues.Controls.Add(Me.Button_GiveVictimClue)
        Me.GB_Clues.Controls.Add(Me.Button_GiveWeaponClue)
        Me.GB_Clues.Enabled = False
        Me.GB_Clues.Location = New System.Drawing.Point(80, 184)
        Me.GB_Clues.Name = "GB_Clues"
        Me.GB_Clues.Size = New System.Drawing.Size(112, 60)
        Me.GB_Clues.TabIndex = 94
        Me.GB_Clues.TabStop = False
        Me.GB_Clues.Text = "Give Clue"
        '
        'TB_Player
        '
        Me.TB_Player.BackColor = System.Drawing.SystemColors.Window
        Me.TB_Player.Location = New System.Drawing.Point(192, 224)
        Me.TB_Player.Name = "TB_Player"
        Me.TB_Player.ReadOnly = True
        Me.TB_Player.Size = New System.Drawing.Size(96, 20)
        Me.TB_Player.TabIndex = 95
        Me.TB_Player.Text = ""
        Me.TB_Player.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GB_Guess
        '
        Me.GB_Guess.Controls.Add(Me.Button_GetGuess)
        Me.GB_Guess.Controls.Add(Me.Button_CheckGuess)
        Me.GB_Guess.Enabled = False
        Me.GB_Guess.Location = New System.Drawing.Point(192, 184)
        Me.GB_Guess.Name = "GB_Guess"
        Me.GB_Guess.Size = New System.Drawing.Size(96, 40)
        Me.GB_Guess.TabIndex = 96
        Me.GB_Guess.TabStop = False
        Me.GB_Guess.Text = "Guess"
        '
        'LB_AllPlayers
        '
        Me.LB_AllPlayers.ContextMenu = Me.CM_ESPBoard
        Me.LB_AllPlayers.Location = New System.Drawing.Point(0, 0)
        Me.LB_AllPlayers.Name = "LB_AllPlayers"
        Me.LB_AllPlayers.Size = New System.Drawing.Size(152, 147)
        Me.LB_AllPlayers.Sorted = True
        Me.LB_AllPlayers.TabIndex = 0
        '
        'CM_ESPBoard
        '
        Me.CM_ESPBoard.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_ReSendBoard})
        '
        'MI_ReSendBoard
        '
        Me.MI_ReSendBoard.Enabled = False
        Me.MI_ReSendBoard.Index = 0
        Me.MI_ReSendBoard.Text = "ReSend Board to Player"
        '
        'TC_NameCaller
        '
        Me.TC_NameCaller.Controls.Add(Me.TabPage1)
        Me.TC_NameCaller.Controls.Add(Me.TabPage2)
        Me.TC_NameCaller.Controls.Add(Me.TabPage3)
        Me.TC_NameCaller.Controls.Add(Me.TabPage4)
        Me.TC_NameCaller.Location = New System.Drawing.Point(296, 0)
        Me.TC_NameCaller.Multiline = True
        Me.TC_NameCaller.Name = "TC_NameCaller"
        Me.TC_NameCaller.SelectedIndex = 0
        Me.TC_NameCaller.Size = New System.Drawing.Size(160, 248)
        Me.TC_NameCaller.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.TC_NameCaller.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Button_ListPlayers)
        Me.TabPage1.Controls.Add(Me.LB_AllPlayers)
        Me.TabPage1.Controls.Add(Me.Button_DeletePlayer)
        Me.TabPage1.Location = New System.Drawing.Point(4, 40)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(152, 204)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "All"
        '
        'Button_ListPlayers
        '
        Me.Button_ListPlayers.Location = New System.Drawing.Point(0, 152)
        Me.Button_ListPlayers.Name = "Button_ListPlayers"
        Me.Button_ListPlayers.Size = New System.Drawing.Size(152, 23)
        Me.Button_ListPlayers.TabIndex = 1
        Me.Button_ListPlayers.Text = "List Players"
        '
        'Button_DeletePlayer
        '
        Me.Button_DeletePlayer.Location = New System.Drawing.Point(0, 176)
        Me.Button_DeletePlayer.Name = "Button_DeletePlayer"
        Me.Button_DeletePlayer.Size = New System.Drawing.Size(152, 23)
        Me.Button_DeletePlayer.TabIndex = 1
        Me.Button_DeletePlayer.Text = "Delete Player"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.LB_Called)
        Me.TabPage2.Controls.Add(Me.Button_RemoveFromCalled)
        Me.TabPage2.Controls.Add(Me.Button_ListCalledPlayers)
        Me.TabPage2.Location = New System.Drawing.Point(4, 40)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(152, 204)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Called"
        '
        'LB_Called
        '
        Me.LB_Called.Location = New System.Drawing.Point(0, 0)
        Me.LB_Called.Name = "LB_Called"
        Me.LB_Called.Size = New System.Drawing.Size(152, 147)
        Me.LB_Called.TabIndex = 0
        '
        'Button_RemoveFromCalled
        '
        Me.Button_RemoveFromCalled.Location = New System.Drawing.Point(0, 176)
        Me.Button_RemoveFromCalled.Name = "Button_RemoveFromCalled"
        Me.Button_RemoveFromCalled.Size = New System.Drawing.Size(152, 23)
        Me.Button_RemoveFromCalled.TabIndex = 1
        Me.Button_RemoveFromCalled.Text = "Move back to ""ToCall"" List"
        '
        'Button_ListCalledPlayers
        '
        Me.Button_ListCalledPlayers.Location = New System.Drawing.Point(0, 152)
        Me.Button_ListCalledPlayers.Name = "Button_ListCalledPlayers"
        Me.Button_ListCalledPlayers.Size = New System.Drawing.Size(152, 23)
        Me.Button_ListCalledPlayers.TabIndex = 1
        Me.Button_ListCalledPlayers.Text = "List Called Players"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.LB_LeftToCall)
        Me.TabPage3.Controls.Add(Me.Button_RemoveFromToCall)
        Me.TabPage3.Controls.Add(Me.Button_ListLeftToCall)
        Me.TabPage3.Location = New System.Drawing.Point(4, 40)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(152, 204)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Left to Call"
        '
        'LB_LeftToCall
        '
        Me.LB_LeftToCall.Location = New System.Drawing.Point(0, 0)
        Me.LB_LeftToCall.Name = "LB_LeftToCall"
        Me.LB_LeftToCall.Size = New System.Drawing.Size(152, 147)
        Me.LB_LeftToCall.Sorted = True
        Me.LB_LeftToCall.TabIndex = 0
        '
        'Button_RemoveFromToCall
        '
        Me.Button_RemoveFromToCall.Location = New System.Drawing.Point(0, 176)
        Me.Button_RemoveFromToCall.Name = "Button_RemoveFromToCall"
        Me.Button_RemoveFromToCall.Size = New System.Drawing.Size(152, 23)
        Me.Button_RemoveFromToCall.TabIndex = 1
        Me.Button_RemoveFromToCall.Text = "Remove from 'ToCall' List"
        '
        'Button_ListLeftToCall
        '
        Me.Button_ListLeftToCall.Location = New System.Drawing.Point(0, 152)
        Me.Button_ListLeftToCall.Name = "Button_ListLeftToCall"
        Me.Button_ListLeftToCall.Size = New System.Drawing.Size(152, 23)
        Me.Button_ListLeftToCall.TabIndex = 1
        Me.Button_ListLeftToCall.Text = "List left to Call"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.LB_UsedFreeGuess)
        Me.TabPage4.Controls.Add(Me.Button_ListUsedFree)
        Me.TabPage4.Controls.Add(Me.Button_GiveAnotherFreeGuess)
        Me.TabPage4.Location = New System.Drawing.Point(4, 40)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(152, 204)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "UsedFree"
        '
        'LB_UsedFreeGuess
        '
        Me.LB_UsedFreeGuess.Location = New System.Drawing.Point(0, 0)
        Me.LB_UsedFreeGuess.Name = "LB_UsedFreeGuess"
        Me.LB_UsedFreeGuess.Size = New System.Drawing.Size(152, 147)
        Me.LB_UsedFreeGuess.TabIndex = 0
        '
        'Button_ListUsedFree
        '
        Me.Button_ListUsedFree.Location = New System.Drawing.Point(0, 152)
        Me.Button_ListUsedFree.Name = "Button_ListUsedFree"
        Me.Button_ListUsedFree.Size = New System.Drawing.Size(152, 23)
        Me.Button_ListUsedFree.TabIndex = 1
        Me.Button_ListUsedFree.Text = "List Who Used Free Guess"
        '
        'Button_GiveAnotherFreeGuess
        '
        Me.Button_GiveAnotherFreeGuess.Location = New System.Drawing.Point(0, 176)
        Me.Button_GiveAnotherFreeGuess.Name = "Button_GiveAnotherFreeGuess"
        Me.Button_GiveAnotherFreeGuess.Size = New System.Drawing.Size(152, 23)
        Me.Button_GiveAnotherFreeGuess.TabIndex = 1
        Me.Button_GiveAnotherFreeGuess.Text = "Give Another Free Guess"
        '
        'GB_EditGameBoard
        '
        Me.GB_EditGameBoard.Controls.Add(Me.CB_Clues)
        Me.GB_EditGameBoard.Controls.Add(Me.TB_GameBoard)
        Me.GB_EditGameBoard.Controls.Add(Me.Button_ExitGameBoard)
        Me.GB_EditGameBoard.Controls.Add(Me.Button_UpdateBoard)
        Me.GB_EditGameBoard.Enabled = False
        Me.GB_EditGameBoard.Location = New System.Drawing.Point(296, 0)
        Me.GB_EditGameBoard.Name = "GB_EditGameBoard"
        Me.GB_EditGameBoard.Size = New System.Drawing.Size(160, 248)
        Me.GB_EditGameBoard.TabIndex = 97
        Me.GB_EditGameBoard.TabStop = False
        Me.GB_EditGameBoard.Text = "Game Board Settings"
        '
        'CB_Clues
        '
        Me.CB_Clues.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Clues.Items.AddRange(New Object() {"Suspects", "Victims", "Rooms", "Weapons"})
        Me.CB_Clues.Location = New System.Drawing.Point(8, 192)
        Me.CB_Clues.Name = "CB_Clues"
        Me.CB_Clues.Size = New System.Drawing.Size(144, 21)
        Me.CB_Clues.TabIndex = 2
        '
        'TB_GameBoard
        '
        Me.TB_GameBoard.Location = New System.Drawing.Point(8, 16)
        Me.TB_GameBoard.Multiline = True
        Me.TB_GameBoard.Name = "TB_GameBoard"
        Me.TB_GameBoard.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TB_GameBoard.Size = New System.Drawing.Size(144, 168)
        Me.TB_GameBoard.TabIndex = 1
        Me.TB_GameBoard.Text = ""
        '
        'Button_ExitGameBoard
        '
        Me.Button_ExitGameBoard.Location = New System.Drawing.Point(104, 216)
        Me.Button_ExitGameBoard.Name = "Button_ExitGameBoard"
        Me.Button_ExitGameBoard.Size = New System.Drawing.Size(48, 23)
        Me.Button_ExitGameBoard.TabIndex = 0
        Me.Button_ExitGameBoard.Text = "Exit"
        '
        'Button_UpdateBoard
        '
        Me.Button_UpdateBoard.Location = New System.Drawing.Point(8, 216)
        Me.Button_UpdateBoard.Name = "Button_UpdateBoard"
        Me.Button_UpdateBoard.Size = New System.Drawing.Size(88, 23)
        Me.Button_UpdateBoard.TabIndex = 0
        Me.Button_UpdateBoard.Text = "Update Board"
        '
        'GB_SuperSize
        '
        Me.GB_SuperSize.Location = New System.Drawing.Point(460, 0)
        Me.GB_SuperSize.Name = "GB_SuperSize"
        Me.GB_SuperSize.Size = New System.Drawing.Size(620, 264)
        Me.GB_SuperSize.TabIndex = 91
        Me.GB_SuperSize.TabStop = False
        Me.GB_SuperSize.Text = "GB SuperSize Size"
        Me.GB_SuperSize.Visible = False
        '
        'ClueSize1
        '
        Me.ClueSize1.Location = New System.Drawing.Point(216, 0)
        Me.ClueSize1.Name = "ClueSize1"
        Me.ClueSize1.Size = New System.Drawing.Size(72, 120)
        Me.ClueSize1.TabIndex = 98
        Me.ClueSize1.Visible = False
        '
        'ClueSize2
        '
        Me.ClueSize2.Location = New System.Drawing.Point(160, 0)
        Me.ClueSize2.Name = "ClueSize2"
        Me.ClueSize2.Size = New System.Drawing.Size(128, 120)
        Me.ClueSize2.TabIndex = 98
        Me.ClueSize2.Visible = False
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(770, 387)
        Me.ContextMenu = Me.CM_Clues
        Me.Controls.Add(Me.GB_BasicSize)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.GB_Guess)
        Me.Controls.Add(Me.TB_Player)
        Me.Controls.Add(Me.GB_Macros)
        Me.Controls.Add(Me.GB_NormalSize)
        Me.Controls.Add(Me.Button_GameTotal)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.Button_DP)
        Me.Controls.Add(Me.Button_TieBreaker)
        Me.Controls.Add(Me.TB_Temp)
        Me.Controls.Add(Me.RTB_ChatText)
        Me.Controls.Add(Me.RTB_FileTemp)
        Me.Controls.Add(Me.Label_Round)
        Me.Controls.Add(Me.GB_DiceRolls)
        Me.Controls.Add(Me.ListView2)
        Me.Controls.Add(Me.ListView3)
        Me.Controls.Add(Me.GB_Clues)
        Me.Controls.Add(Me.Button_Start)
        Me.Controls.Add(Me.Button_GetRegs)
        Me.Controls.Add(Me.Button_SayBoard)
        Me.Controls.Add(Me.Button_CallPlayer)
        Me.Controls.Add(Me.Button_AskForRegs)
        Me.Controls.Add(Me.GB_SuperSize)
        Me.Controls.Add(Me.GB_TieBreaker)
        Me.Controls.Add(Me.ListView4)
        Me.Controls.Add(Me.ClueSize2)
        Me.Controls.Add(Me.ClueSize1)
        Me.Controls.Add(Me.RTB_Settings)
        Me.Controls.Add(Me.GB_Settings)
        Me.Controls.Add(Me.GroupBox_Macro)
        Me.Controls.Add(Me.GB_EditGameBoard)
        Me.Controls.Add(Me.TC_NameCaller)
        Me.Controls.Add(Me.GB_Points)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.Name = "Form1"
        Me.Text = "Get-A-Clue Hoster by Rivermoor"
        Me.GB_Points.ResumeLayout(False)
        CType(Me.NUD_manualadd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_pointschange, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Macro.ResumeLayout(False)
        CType(Me.NUD_MacroNo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB_TieBreaker.ResumeLayout(False)
        Me.GB_Settings.ResumeLayout(False)
        CType(Me.NUD_ListTopPlayers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_GiveFreeFor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SBP_Players, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SBP_PlayerCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SBP_Round, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SBP_RoundNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SBP_PlayersRoll, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SBP_RollValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SBP_PublicClue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SBP_PublicClueGiven, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SBP_CluesLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SBP_CluesLeftAmount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB_Macros.ResumeLayout(False)
        Me.GB_DiceRolls.ResumeLayout(False)
        Me.GB_Clues.ResumeLayout(False)
        Me.GB_Guess.ResumeLayout(False)
        Me.TC_NameCaller.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.GB_EditGameBoard.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
