Imports MySqlConnector

''' <summary>
''' The program's start-up, shutdown and error routines, with the database connection that they
''' keep open for the program's life and the values that they read from it.
''' </summary>
Module General

    ''' <summary>The title of the program's windows and messages.</summary>
    Public Const ProgramTitle As String = "The Library Project"

    Public LibraryDB As MySqlConnection
    ''' <summary>The system values, by name, as LoadDatabaseSettings read them.</summary>
    Public SystemValues As New Dictionary(Of String, String)
    ''' <summary>The current year's holidays, as RefreshHolidays read them.</summary>
    Public Holidays As New List(Of Date)

    Public Sub InitializeSystem()
        ' Bring the user's settings forward from an earlier version of the program, once.
        If Not My.Settings.SettingsUpgraded Then
            My.Settings.Upgrade()
            My.Settings.SettingsUpgraded = True
        End If
    End Sub

    Public Function ConnectDatabase() As Boolean
        ' Open the database for the program's life. Returns False, having told the user why,
        ' when it can't be opened.
        Try
            LibraryDB = New MySqlConnection(My.Settings.DBConnection)
            LibraryDB.Open()
            Return True
        Catch ex As Exception
            GeneralError("ConnectDatabase", ex)
            Return False
        End Try
    End Function

    Public Function GetSystemValue(ByVal valueName As String) As String
        ' Returns an empty string where no value has that name.
        Using command As New MySqlCommand("SELECT ValueData FROM SystemValue WHERE ValueName = @name", LibraryDB)
            command.Parameters.AddWithValue("@name", valueName)
            Dim result As Object = command.ExecuteScalar()
            Return If(result Is Nothing, "", CStr(result))
        End Using
    End Function

    Public Sub LoadDatabaseSettings()
        SystemValues.Clear()
        Using command As New MySqlCommand("SELECT ValueName, ValueData FROM SystemValue", LibraryDB)
            Using reader As MySqlDataReader = command.ExecuteReader()
                Do While reader.Read()
                    SystemValues(reader.GetString(0)) = reader.GetString(1)
                Loop
            End Using
        End Using
    End Sub

    Public Sub RefreshHolidays()
        ' The holidays read here replace those of an earlier call.
        Holidays.Clear()
        Using command As New MySqlCommand("SELECT HolidayDate FROM Holidays WHERE YEAR(HolidayDate) = @year", LibraryDB)
            command.Parameters.AddWithValue("@year", Today.Year)
            Using reader As MySqlDataReader = command.ExecuteReader()
                Do While reader.Read()
                    Holidays.Add(reader.GetDateTime(0))
                Loop
            End Using
        End Using
    End Sub

    Public Sub CleanUpProgram()
        ' Close the database connection.
        If LibraryDB IsNot Nothing Then LibraryDB.Close()
    End Sub

    Public Sub GeneralError(ByVal routineName As String, ByVal theError As System.Exception)
        ' Report an error to the user. The program goes on.
        MsgBox("An error occurred in '" & routineName & "':" & vbCrLf & vbCrLf & theError.Message, _
               MsgBoxStyle.Critical, ProgramTitle)
    End Sub

End Module
