Imports Microsoft.VisualBasic.MsgBoxStyle
Imports Microsoft.VisualBasic.ApplicationServices


Namespace My

    Partial Friend Class MyApplication

        Private Sub MyApplication_Shutdown(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles Me.Shutdown

            CleanUpProgram()
        End Sub

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As StartupEventArgs) _
            Handles Me.Startup

            Dim dbaVersion As String

            ' The splash stays up at least 3000 ms, even if startup finishes sooner.
            My.Application.MinimumSplashScreenDisplayTime = 3000

            ' Initialize base system for startup.
            InitializeSystem()

            ' Try to open the database.
            If Not ConnectDatabase() Then
                HideSplashScreen()
                ' Cancelling startup ends the program before the main form is created.
                e.Cancel = True
                Exit Sub
            End If

            ' Check the database version, and stop if incompatible.
            dbaVersion = Trim$(GetSystemValue("DatabaseVersion"))
            ' Val reads only the leading number, so an empty or non-numeric value gives 0 and
            ' stops here, as does a fraction below 1 such as "0.6".
            If Val(dbaVersion) < 1 Then
                MsgBox("The program cannot continue due to an " & _
                       "incompatible database. Current database version is '" & _
                       dbaVersion & "'; minimum acceptable version is '1'.", Critical, ProgramTitle)
                CleanUpProgram()
                HideSplashScreen()
                e.Cancel = True
                Exit Sub
            End If

            ' Load database settings
            LoadDatabaseSettings()

            ' Read holidays from the Holidays table for the current year
            RefreshHolidays()
        End Sub

        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As UnhandledExceptionEventArgs) _
            Handles Me.UnhandledException

            ' Setting False keeps the program running after the error is reported.
            e.ExitApplication = False
            GeneralError("Unhandled Exception", e.Exception)
        End Sub

    End Class

End Namespace
