Imports System.Drawing
Imports MySqlConnector

' The program's tests share its settings and its one database connection.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Tests the General module and MainForm against the live database and the user's settings. xUnit
''' makes a new instance for each test, so the constructor opens the shared LibraryDB connection
''' before every test and Dispose closes it afterwards. Execute runs setup and cleanup SQL on that
''' same connection.
''' </summary>
Public Class ProgramTests
    Implements IDisposable

    Public Sub New()
        Assert.True(ConnectDatabase())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CleanUpProgram()
    End Sub

    Private Sub Execute(ByVal sql As String, ByVal ParamArray values() As Object)
        Using command As New MySqlCommand(sql, LibraryDB)
            For i As Integer = 0 To values.Length - 1
                command.Parameters.AddWithValue("@" & i, values(i))
            Next
            command.ExecuteNonQuery()
        End Using
    End Sub

    <Fact>
    Public Sub MainFormOpensWhereItWasClosed()
        Dim form As New MainForm()
        form.Show()
        ' FormClosed stores this location in My.Settings, and the next form's Load puts it back.
        form.Location = New Point(123, 45)
        form.Close()

        Dim reopened As New MainForm()
        reopened.Show()
        Assert.Equal(New Point(123, 45), reopened.Location)
        reopened.Close()
    End Sub

    <Fact>
    Public Sub InitializeSystemUpgradesSettingsOnce()
        My.Settings.SettingsUpgraded = False
        InitializeSystem()
        Assert.True(My.Settings.SettingsUpgraded)
    End Sub

    <Fact>
    Public Sub GetSystemValueReadsStoredValueAndEmptyForMissingName()
        Assert.Equal("1", GetSystemValue("DatabaseVersion"))
        Assert.Equal("", GetSystemValue("NoSuchValue"))
    End Sub

    <Fact>
    Public Sub LoadDatabaseSettingsKeepsValuesAsTheyAreInTheDatabase()
        Execute("INSERT INTO SystemValue (ValueName, ValueData) VALUES ('TestValue', 'x')")
        LoadDatabaseSettings()
        Assert.Equal("1", SystemValues("DatabaseVersion"))
        Assert.Equal("x", SystemValues("TestValue"))

        Execute("DELETE FROM SystemValue WHERE ValueName = 'TestValue'")
        LoadDatabaseSettings()
        Assert.False(SystemValues.ContainsKey("TestValue"))
    End Sub

    <Fact>
    Public Sub RefreshHolidaysKeepsOnlyThisYears()
        ' July 4 of this year passes RefreshHolidays' year filter, but the same date a year
        ' earlier does not.
        Dim thisYear As New Date(Today.Year, 7, 4)
        Execute("INSERT INTO Holidays (HolidayDate, FullName) VALUES (@0, 'This year'), (@1, 'Last year')", _
                thisYear, thisYear.AddYears(-1))
        Try
            RefreshHolidays()
            ' The second call must replace the first call's list rather than add to it, or the
            ' date would appear twice.
            RefreshHolidays()
            Assert.Single(Holidays, thisYear)
            Assert.DoesNotContain(thisYear.AddYears(-1), Holidays)
        Finally
            Execute("DELETE FROM Holidays WHERE HolidayDate IN (@0, @1)", thisYear, thisYear.AddYears(-1))
        End Try
    End Sub

    <Fact>
    Public Sub CleanUpProgramClosesTheConnection()
        CleanUpProgram()
        Assert.Equal(ConnectionState.Closed, LibraryDB.State)
    End Sub

End Class
