''' <summary>
''' The program's main window. It opens where the user last closed it.
''' </summary>
Public Class MainForm
    Inherits Form

    Public Sub New()
        Me.Text = ProgramTitle
        Me.StartPosition = FormStartPosition.Manual
    End Sub

    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Me.Location = My.Settings.MainFormPosition
    End Sub

    Private Sub MainForm_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' The framework saves the user's settings when the program ends.
        My.Settings.MainFormPosition = Me.Location
    End Sub

End Class
