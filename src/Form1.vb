Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
    ''' <summary>
    ''' WithEvents lets Handles clauses in this class attach to these controls. Assigning a
    ''' different control to one of these fields moves its handlers to the new control.
    ''' </summary>
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    ''' <summary>
    ''' Friend makes these fields reachable from any code in the same assembly, not just from this
    ''' class, so other types can change a control directly without going through the form.
    ''' </summary>
    Friend WithEvents Button_ExitSettings As System.Windows.Forms.Button
    ''' <summary>
    ''' A ContextMenu shows nothing by itself; it appears only after being assigned to a control's
    ''' ContextMenu property or when its Show method is called with a control and a point.
    ''' </summary>
    Friend WithEvents CM_AutoFill As System.Windows.Forms.ContextMenu
    Friend WithEvents GB_Settings As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A MenuItem raises Click when chosen; setting Enabled to False stops those clicks, while
    ''' Checked only draws a check mark and changes no behavior by itself.
    ''' </summary>
    Friend WithEvents MI_AutoFill As System.Windows.Forms.MenuItem
    Friend WithEvents Button_AskForRegs As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal kept between Minimum and Maximum; assigning a value outside
    ''' that range throws ArgumentOutOfRangeException, and using it as a count needs a conversion to
    ''' an integer type.
    ''' </summary>
    Friend WithEvents NUD_ListTopPlayers As System.Windows.Forms.NumericUpDown
    Friend WithEvents CM_TieBreaker As System.Windows.Forms.ContextMenu
    Friend WithEvents CM_ListTopPlayers As System.Windows.Forms.ContextMenu
    Friend WithEvents GB_TieBreaker As System.Windows.Forms.GroupBox
    Friend WithEvents Button_ReSetTie As System.Windows.Forms.Button
    Friend WithEvents MI_ListTopPlayers As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A MainMenu is drawn as the form's menu bar only while it is assigned to the form's Menu
    ''' property; the MenuItem entries inside it raise Click when chosen.
    ''' </summary>
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents Button_NeedsToAnswer As System.Windows.Forms.Button
    Friend WithEvents Button_ListWhoCanAnswer As System.Windows.Forms.Button
    Friend WithEvents MI_Start As System.Windows.Forms.MenuItem
    Friend WithEvents MI_Recover As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A CheckedListBox keeps checked state apart from selection; with CheckOnClick left False, the
    ''' first click only selects an item and a later click toggles its check, and CheckedItems lists
    ''' just the checked ones.
    ''' </summary>
    Friend WithEvents CLB_TieBreaker As System.Windows.Forms.CheckedListBox
    Friend WithEvents MI_exit As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents Button_PickNumber As System.Windows.Forms.Button
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MI_EditMacros As System.Windows.Forms.MenuItem
    Friend WithEvents MI_About As System.Windows.Forms.MenuItem
    Friend WithEvents Button_GetNumbers As System.Windows.Forms.Button
    Friend WithEvents Button_StartTie As System.Windows.Forms.Button
    Friend WithEvents Button_ExitTie As System.Windows.Forms.Button
    Friend WithEvents Button_GameTotal As System.Windows.Forms.Button
    Friend WithEvents GB_BasicSize As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A RichTextBox exposes both plain Text and formatted Rtf; reading Text gives the content
    ''' without formatting, while Rtf carries it.
    ''' </summary>
    Friend WithEvents RTB_TieBreaker As System.Windows.Forms.RichTextBox
    Friend WithEvents GB_NormalSize As System.Windows.Forms.GroupBox
    Friend WithEvents MI_EditSettings As System.Windows.Forms.MenuItem
    Friend WithEvents MI_ESPNeedsToPick As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' CheckedChanged is raised when code sets Checked as well as on user clicks, so a handler on
    ''' this box also runs for programmatic changes.
    ''' </summary>
    Friend WithEvents CB_AlwaysOnTop As System.Windows.Forms.CheckBox
    Friend WithEvents Button_TieBreaker As System.Windows.Forms.Button
    Friend WithEvents Button_GetRegs As System.Windows.Forms.Button
    Friend WithEvents Button_macro8 As System.Windows.Forms.Button
    Friend WithEvents Label_Round As System.Windows.Forms.Label
    Friend WithEvents Button_macro7 As System.Windows.Forms.Button
    Friend WithEvents Button_macro6 As System.Windows.Forms.Button
    Friend WithEvents NUD_MacroNo As System.Windows.Forms.NumericUpDown
    Friend WithEvents CB_ESPMacro As System.Windows.Forms.CheckBox
    Friend WithEvents TB_ESPMacroTo As System.Windows.Forms.TextBox
    Friend WithEvents CM_DPWinners As System.Windows.Forms.ContextMenu
    Friend WithEvents RTB_Macro As System.Windows.Forms.RichTextBox
    Friend WithEvents MI_ListAllDPs As System.Windows.Forms.MenuItem
    Friend WithEvents CB_BackupFail As System.Windows.Forms.CheckBox
    Friend WithEvents Button_Start As System.Windows.Forms.Button
    ''' <summary>
    ''' One ToolTip component serves many controls: each control's tip text is stored on the
    ''' component through SetToolTip rather than on the control itself.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Button_DP As System.Windows.Forms.Button
    Friend WithEvents MI_EditGameBoard As System.Windows.Forms.MenuItem
    Friend WithEvents Button_SaveMacros As System.Windows.Forms.Button
    Friend WithEvents Button_MacroExit As System.Windows.Forms.Button
    ''' <summary>
    ''' A ColumnHeader shows only after it is added to a ListView's Columns collection, and only
    ''' while that list view's View is Details.
    ''' </summary>
    Friend WithEvents Suspects As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button_macro5 As System.Windows.Forms.Button
    Friend WithEvents SuspectsSaid As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button_CallPlayer As System.Windows.Forms.Button
    Friend WithEvents Button_macro9 As System.Windows.Forms.Button
    Friend WithEvents Button_macro4 As System.Windows.Forms.Button
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button_macro3 As System.Windows.Forms.Button
    Friend WithEvents ListView3 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button_macro2 As System.Windows.Forms.Button
    Friend WithEvents ListView4 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader23 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader24 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button_macro1 As System.Windows.Forms.Button
    Friend WithEvents RTB_ChatText As System.Windows.Forms.RichTextBox
    Friend WithEvents GroupBox_Macro As System.Windows.Forms.GroupBox
    Friend WithEvents RTB_Settings As System.Windows.Forms.RichTextBox
    Friend WithEvents RTB_FileTemp As System.Windows.Forms.RichTextBox
    Friend WithEvents TB_Temp As System.Windows.Forms.TextBox
    Friend WithEvents Button_pointsWBW As System.Windows.Forms.Button
    Friend WithEvents GB_Macros As System.Windows.Forms.GroupBox
    Friend WithEvents GB_DiceRolls As System.Windows.Forms.GroupBox
    Friend WithEvents RTB_weekbyweek As System.Windows.Forms.RichTextBox
    ''' <summary>
    ''' PerformClick raises the same Click event as a mouse click, so code can trigger these
    ''' buttons' handlers directly; it does nothing while the button is disabled.
    ''' </summary>
    Friend WithEvents Button_DiceRoll5 As System.Windows.Forms.Button
    Friend WithEvents RTB_Points As System.Windows.Forms.RichTextBox
    Friend WithEvents Button_savepoints As System.Windows.Forms.Button
    Friend WithEvents Button_DiceRoll1 As System.Windows.Forms.Button
    Friend WithEvents Button_Loadpoints As System.Windows.Forms.Button
    Friend WithEvents Button_DiceRoll6 As System.Windows.Forms.Button
    Friend WithEvents Button_addpoints As System.Windows.Forms.Button
    Friend WithEvents Button_RollForPlayer As System.Windows.Forms.Button
    Friend WithEvents Button_changepoints As System.Windows.Forms.Button
    Friend WithEvents Button_DiceRoll4 As System.Windows.Forms.Button
    Friend WithEvents Button_DiceRoll3 As System.Windows.Forms.Button
    Friend WithEvents Button_DiceRoll2 As System.Windows.Forms.Button
    Friend WithEvents button_movepoints As System.Windows.Forms.Button
    Friend WithEvents Button_GiveSuspectClue As System.Windows.Forms.Button
    Friend WithEvents Button_GiveVictimClue As System.Windows.Forms.Button
    ''' <summary>
    ''' NumericUpDown defaults to a Minimum of 0, a Maximum of 100 and a Value of 0 unless other
    ''' values are set, so an unset control limits input to that range.
    ''' </summary>
    Friend WithEvents NUD_manualadd As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button_GiveRoomClue As System.Windows.Forms.Button
    Friend WithEvents Button_GiveWeaponClue As System.Windows.Forms.Button
    ''' <summary>
    ''' A TextBox is single-line by default with a MaxLength of 32767; MaxLength only limits typing,
    ''' and text assigned from code is not cut to it.
    ''' </summary>
    Friend WithEvents tb_pointsmanual As System.Windows.Forms.TextBox
    Friend WithEvents Button_GetGuess As System.Windows.Forms.Button
    Friend WithEvents NUD_pointschange As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button_CheckGuess As System.Windows.Forms.Button
    Friend WithEvents GB_Clues As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A ComboBox has SelectedIndex -1 and SelectedItem Nothing whenever nothing is chosen, so
    ''' reading the selection has to handle that case.
    ''' </summary>
    Friend WithEvents CB_Pointsmonth As System.Windows.Forms.ComboBox
    Friend WithEvents TB_Player As System.Windows.Forms.TextBox
    Friend WithEvents CB_Pointsday As System.Windows.Forms.ComboBox
    Friend WithEvents Button_saypoints As System.Windows.Forms.Button
    Friend WithEvents rtb_pointsday As System.Windows.Forms.RichTextBox
    Friend WithEvents Button_pointsmonth As System.Windows.Forms.Button
    Friend WithEvents Button_pointsday As System.Windows.Forms.Button
    Friend WithEvents rtb_pointsmonth As System.Windows.Forms.RichTextBox
    ''' <summary>
    ''' With the default DropDown style the user can type into this box, so Text may hold a value
    ''' that is not one of the Items and may not parse as a number.
    ''' </summary>
    Friend WithEvents delay_num As System.Windows.Forms.ComboBox
    Friend WithEvents Button_SayBoard As System.Windows.Forms.Button
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MI_NameCaller As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' ListBox.Items accepts any object and allows duplicates, showing each through its ToString;
    ''' Remove takes out only the first matching entry.
    ''' </summary>
    Friend WithEvents LB_AllPlayers As System.Windows.Forms.ListBox
    ''' <summary>
    ''' A TabControl shows only the TabPage objects in its TabPages collection, in that collection's
    ''' order, and its SelectedIndex is -1 when it has no pages.
    ''' </summary>
    Friend WithEvents TC_NameCaller As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Button_ListPlayers As System.Windows.Forms.Button
    Friend WithEvents Button_DeletePlayer As System.Windows.Forms.Button
    Friend WithEvents MI_GamePoints As System.Windows.Forms.MenuItem
    Friend WithEvents LB_LeftToCall As System.Windows.Forms.ListBox
    Friend WithEvents LB_Called As System.Windows.Forms.ListBox
    ''' <summary>
    ''' A ListView's native window, and with it any header child window, is created on first access
    ''' to Handle or when shown. Changing some style properties recreates the handle, which also
    ''' gives it a new header window.
    ''' </summary>
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents GB_EditGameBoard As System.Windows.Forms.GroupBox
    Friend WithEvents Button_ExitGameBoard As System.Windows.Forms.Button
    Friend WithEvents TB_GameBoard As System.Windows.Forms.TextBox
    Friend WithEvents CB_Clues As System.Windows.Forms.ComboBox
    Friend WithEvents Button_UpdateBoard As System.Windows.Forms.Button
    Friend WithEvents MI_LoadBoard As System.Windows.Forms.MenuItem
    Friend WithEvents Button_RemoveFromCalled As System.Windows.Forms.Button
    Friend WithEvents MI_SaveBoard As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents LB_UsedFreeGuess As System.Windows.Forms.ListBox
    Friend WithEvents Button_ListUsedFree As System.Windows.Forms.Button
    Friend WithEvents Button_GiveAnotherFreeGuess As System.Windows.Forms.Button
    Friend WithEvents GB_Guess As System.Windows.Forms.GroupBox
    Friend WithEvents CB_RepeatClues As System.Windows.Forms.CheckBox
    Friend WithEvents CM_ESPBoard As System.Windows.Forms.ContextMenu
    ''' <summary>
    ''' StatusBarPanel text appears only while the owning StatusBar has ShowPanels set to True;
    ''' otherwise the bar shows its own Text instead.
    ''' </summary>
    Friend WithEvents SBP_Players As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Button_ListCalledPlayers As System.Windows.Forms.Button
    Friend WithEvents SBP_PlayerCount As System.Windows.Forms.StatusBarPanel
    Friend WithEvents SBP_Round As System.Windows.Forms.StatusBarPanel
    Friend WithEvents MI_ReSendBoard As System.Windows.Forms.MenuItem
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents NUD_GiveFreeFor As System.Windows.Forms.NumericUpDown
    Friend WithEvents SBP_RoundNo As System.Windows.Forms.StatusBarPanel
    Friend WithEvents CM_Clues As System.Windows.Forms.ContextMenu
    Friend WithEvents MI_RepeatClue As System.Windows.Forms.MenuItem
    Friend WithEvents MI_ClearPrivateClues As System.Windows.Forms.MenuItem
    Friend WithEvents MI_Whodunnit As System.Windows.Forms.MenuItem
    Friend WithEvents MI_RepeatScore As System.Windows.Forms.MenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button_RemoveFromToCall As System.Windows.Forms.Button
    Friend WithEvents GB_SuperSize As System.Windows.Forms.GroupBox
    Friend WithEvents SBP_CluesLeftAmount As System.Windows.Forms.StatusBarPanel
    Friend WithEvents GB_Points As System.Windows.Forms.GroupBox
    Friend WithEvents MI_ViewBasic As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A Panel is a plain container: controls placed in it move with it, and setting its Visible to
    ''' False hides every control inside it as well.
    ''' </summary>
    Friend WithEvents ClueSize1 As System.Windows.Forms.Panel
    Friend WithEvents ClueSize2 As System.Windows.Forms.Panel
    Friend WithEvents SBP_PlayersRoll As System.Windows.Forms.StatusBarPanel
    ''' <summary>
    ''' ThreeState is False by default, so Checked is a plain True or False and CheckState never
    ''' takes the Indeterminate value unless that property is changed.
    ''' </summary>
    Friend WithEvents CB_MouseOverClue As System.Windows.Forms.CheckBox
    Friend WithEvents SBP_CluesLeft As System.Windows.Forms.StatusBarPanel
    Friend WithEvents SBP_PublicClueGiven As System.Windows.Forms.StatusBarPanel
    Friend WithEvents SBP_PublicClue As System.Windows.Forms.StatusBarPanel
    Friend WithEvents SBP_RollValue As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Button_ListLeftToCall As System.Windows.Forms.Button
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Disposing an IContainer disposes each component added to it. Components that are not
    ''' controls sit in no Controls collection, so this container is the route by which they get
    ''' released.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Shared members hold a single value for the whole process, not one per form instance. They
    ''' can also be read without a reference to the form.
    ''' </summary>
    Public Shared recoverpath As Object
    ''' <summary>
    ''' Shared like recoverpath, so every Form1 instance sees and changes the same count.
    ''' </summary>
    Public Shared Total_Round As Integer
    ''' <summary>
    ''' As Shared Integer fields these start at zero once per process, not per form. Arithmetic that
    ''' goes past Integer.MaxValue throws OverflowException under Visual Basic's default overflow
    ''' checking.
    ''' </summary>
    Public Shared Total_Day As Integer
    ''' <summary>
    ''' Shared in the same way as Total_Day, so resetting it anywhere resets it for every form
    ''' instance and every reader.
    ''' </summary>
    Public Shared Total_Month As Integer
    ''' <summary>
    ''' This is the Win32 GetWindow command for a window's first child. A ListView's column header
    ''' is a child window of the list view. Passing the list view's handle with this value therefore
    ''' gets the header's handle.
    ''' </summary>
    Private Const GW_CHILD As Integer = 5
    ''' <summary>
    ''' An IntPtr field starts as IntPtr.Zero. A native handle belongs to its window, so a stored
    ''' value stops being valid once that window is destroyed or its handle is recreated.
    ''' </summary>
    Private SysHdr32Handle As System.IntPtr  'handle for listview's header
    '  Windows header Object for Listview control
    Private ListViewHeader1 As ListViewHeader
    ''' <summary>
    ''' Like ListViewHeader1, these reference fields start as Nothing, and calling a member on one
    ''' before it is assigned throws NullReferenceException.
    ''' </summary>
    Private ListViewHeader2 As ListViewHeader
    Private ListViewHeader3 As ListViewHeader
    ''' <summary>
    ''' These are Private, so these header objects are reachable only from Form1's own code, unlike
    ''' the Friend control fields declared above.
    ''' </summary>
    Private ListViewHeader4 As ListViewHeader
#End Region

    ''' <summary>
    ''' Ansi converts strings to the system ANSI code page on the way in and back. Characters that
    ''' code page lacks do not survive the round trip.
    ''' </summary>
    Private Declare Ansi Function DapiStart Lib "vzdapi.dll" (<MarshalAs(UnmanagedType.LPStr)> ByRef AppName As String) As Boolean
    ''' <summary>
    ''' Unlike the other entry points, this returns Integer rather than Boolean. Callers get the raw
    ''' value and must interpret it themselves.
    ''' </summary>
    Private Declare Ansi Function DapiStop Lib "vzdapi.dll" () As Integer
    ''' <summary>
    ''' Takes no arguments. In a Declare statement a Boolean return is marshaled as a 4-byte Win32
    ''' BOOL, so any nonzero value from the DLL reads as True.
    ''' </summary>
    Private Declare Ansi Function DapiIsVZThere Lib "vzdapi.dll" () As Boolean
    ''' <summary>
    ''' Buffer is passed ByRef as an ANSI string pointer, and the returned String is also read as
    ''' ANSI text. length and Timeout go by value as 32-bit integers.
    ''' </summary>
    Private Declare Ansi Function DapiGetText Lib "vzdapi.dll" (<MarshalAs(UnmanagedType.LPStr)> ByRef Buffer As String, ByVal length As Integer, ByVal Timeout As Integer) As String
    ''' <summary>
    ''' Like DapiStart, the text is passed ByRef and converted to ANSI. The Boolean result follows
    ''' the same nonzero-is-True rule.
    ''' </summary>
    Private Declare Ansi Function DapiSpeak Lib "vzdapi.dll" (<MarshalAs(UnmanagedType.LPStr)> ByRef txt As String, ByVal Timeout As Integer) As Boolean
    ''' <summary>
    ''' Both strings go through the same ANSI conversion and may be written back after the call.
    ''' </summary>
    Private Declare Ansi Function DapiESP Lib "vzdapi.dll" (<MarshalAs(UnmanagedType.LPStr)> ByRef Avatar As String, <MarshalAs(UnmanagedType.LPStr)> ByRef txt As String, ByVal Timeout As Integer) As Boolean
    ''' <summary>
    ''' Declaring the handle as IntPtr keeps it the right width in both 32-bit and 64-bit processes.
    ''' GetWindow returns IntPtr.Zero when the window has no child of the requested kind, so the
    ''' result should be checked before use.
    ''' </summary>
    Private Declare Ansi Function GetWindow Lib "user32" (ByVal hwnd As System.IntPtr, ByVal wCmd As Integer) As System.IntPtr

End Class
