' Holds game state as shared fields, so one copy serves every form instance, and provides the
' entry point, which runs a new form on the message loop until it closes.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Shared version_no As String = "v1.01"
    Public Shared LastUpdated As String = "11th Oct 2008"


    ''' <summary>
    ''' Built once during shared initialization, which follows declaration order, so version_no must
    ''' stay declared above this line.
    ''' </summary>
    Public Shared hostername As String = " * Get-A-Clue Hoster by Marlow " & version_no & " * "

    Public Shared interval As Integer = 500

    Public Shared hostname As String = "Unknown"
    ''' <summary>
    ''' Windows Forms controls require a single-threaded apartment on the UI thread.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        Application.Run(New Form1)

    End Sub

    Public Shared MacroArray() As String = New String(9) {}
    ''' <summary>
    ''' A bound of 500 gives 501 slots, indices 0 to 500, as in the arrays below.
    ''' </summary>
    Public Shared AlreadyWon(500) As String
    Public Shared myarround(500) As String
    Public Shared myarround2(500) As Integer
    Public Shared myarrday(500) As String
    Public Shared myarrday2(500) As Integer
    Public Shared myarrmonth(500) As String
    Public Shared myarrmonth2(500) As Integer
    Public Shared RoundNumber As Integer = 1
    Public Shared GetText(500) As String
    Public Shared GetTextPick(500) As Integer
    Public Shared RoundNames(500) As String
    Public Shared RoundPick(500) As Integer
    Public Shared randObj As Random = New Random
    Public Shared TBArray(2) As Array
    Public Shared TBArray2(2) As Array
    Public Shared TBAN As Integer = 1
    Public Shared LastClue(2) As String
    Public Shared GameSolved As Boolean = False


    Public Shared LastScore As String = ""
    Public Shared PanelSize(10) As Integer

    Public Shared LV_GameBoard(4) As ListView

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Components are released only on explicit disposal; the base call always runs.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub


End Class
