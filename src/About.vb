''' <summary>
''' The About box: the program's credit line, its version and the date of its last update. The
''' window that opened it stays disabled until this box is closed.
''' </summary>
Public Class About
    Inherits System.Windows.Forms.Form

    Private Opener As Form
    Friend WithEvents Label_Credit As Label
    Friend WithEvents Button_OK As Button

    Public Sub New(ByVal Owner As Form)
        Opener = Owner
        Me.Text = "About"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ClientSize = New Size(300, 110)
        Label_Credit = New Label
        Label_Credit.Location = New Point(10, 10)
        Label_Credit.Size = New Size(280, 55)
        Label_Credit.TextAlign = ContentAlignment.MiddleCenter
        Label_Credit.Text = Form1.hostername.Trim() & vbLf & "Version " & Form1.version_no & vbLf & "Last Updated " & Form1.LastUpdated
        Button_OK = New Button
        Button_OK.Text = "OK"
        Button_OK.Location = New Point(112, 75)
        Button_OK.Size = New Size(75, 23)
        Me.Controls.Add(Label_Credit)
        Me.Controls.Add(Button_OK)
        Me.AcceptButton = Button_OK
    End Sub

    Private Sub Button_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_OK.Click
        Me.Close()
    End Sub

    Private Sub About_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        Opener.Enabled = True
    End Sub
End Class
