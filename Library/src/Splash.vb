''' <summary>
''' The splash screen shown while the program starts and opens its database.
''' </summary>
Public Class Splash
    Inherits Form

    Public Sub New()
        Me.FormBorderStyle = FormBorderStyle.None
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ShowInTaskbar = False
        Me.Controls.Add(New Label With {.Text = ProgramTitle, .Dock = DockStyle.Fill, _
            .TextAlign = ContentAlignment.MiddleCenter, .Font = New Font(Me.Font.FontFamily, 20)})
    End Sub

End Class
