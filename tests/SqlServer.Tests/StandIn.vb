Imports System.Text.RegularExpressions

''' <summary>
''' The database as the suite reaches it through the SQL Server stand-in (stubs/start.sh must have
''' run): the server name the parts default to, database VelraVik and the login LORVARENSol08 that
''' the setup program (045) creates with the administrator login of stubs/SqlServer/standin.json.
''' </summary>
Friend Module StandIn
    Friend Const Server As String = "(local)\SQLEXPRESS"

    Private ReadOnly Ready As New Lazy(Of Boolean)(AddressOf Prepare)

    ''' <summary>A clsDatabase of the part 004, pointed at the stand-in.</summary>
    Friend Function NewDb() As clsDB.clsDatabase
        Dim unused As Boolean = Ready.Value
        Dim db As New clsDB.clsDatabase
        db.DBServer = Server
        Return db
    End Function

    ''' <summary>Drops the test table if a former run left it, then creates it.</summary>
    Friend Sub Recreate(table As String, columns As String)
        Dim db As clsDB.clsDatabase = NewDb()
        Assert.True(db.ExecuteSQLCommand("IF EXISTS (SELECT * FROM information_schema.tables WHERE table_name = '" & table & "') DROP TABLE " & table))
        Assert.True(db.ExecuteSQLCommand("CREATE TABLE " & table & " (" & columns & ")"))
    End Sub

    ' The steps of 045's CreateDatabase that the tests rest on: the database and the service login.
    Private Function Prepare() As Boolean
        Dim settings As String = File.ReadAllText(SettingsFile())
        Dim admin As String = Regex.Match(settings, """AdminLogin""\s*:\s*""([^""]*)""").Groups(1).Value
        Dim password As String = Regex.Match(settings, """AdminPassword""\s*:\s*""([^""]*)""").Groups(1).Value
        Using c As New SqlConnection("SERVER=" & Server & ";DATABASE=Master;USER ID=" & admin & ";Password=" & password)
            c.Open()
            Run(c, "IF NOT EXISTS(SELECT * FROM sys.databases WHERE NAME = 'VelraVik') BEGIN CREATE DATABASE VelraVik END", False)
            Run(c, "EXEC sp_addLogin 'LORVARENSol08', '<SERVICE_LOGIN_PASSWORD>'", True)
            Run(c, "EXEC sp_addsrvrolemember 'LORVARENSol08', 'sysadmin'", False)
            Run(c, "USE VelraVik", False)
            Run(c, "EXEC sp_adduser 'LORVARENSol08'", True)
        End Using
        Return True
    End Function

    ' A rerun finds the login and user already there; SQL Server then raises an error, as the setup program expects.
    Private Sub Run(c As SqlConnection, sql As String, mayExist As Boolean)
        Try
            Using cmd As New SqlCommand(sql, c)
                cmd.ExecuteNonQuery()
            End Using
        Catch ex As SqlException When mayExist AndAlso ex.Message.Contains("already exists")
        End Try
    End Sub

    Private Function SettingsFile() As String
        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        Do While dir IsNot Nothing
            Dim f As String = Path.Combine(dir, "stubs", "SqlServer", "standin.json")
            If File.Exists(f) Then Return f
            dir = Path.GetDirectoryName(dir.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        Throw New FileNotFoundException("stubs/SqlServer/standin.json not found above " & AppDomain.CurrentDomain.BaseDirectory)
    End Function
End Module
