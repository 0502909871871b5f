Imports System.Reflection
Imports System.Text.RegularExpressions

' Runs the setup program's own CreateDatabase (frmSQLSetup, 045) against the SQL Server stand-in at
' 127.0.0.1 with the stand-in's administrator login (stubs/SqlServer/standin.json).
<Collection("VelraVik setup")>
Public Class DatabaseSetupTests

    ''' <summary>
    ''' These are the tables CreateDatabase must leave behind. The first test checks that each one
    ''' exists, and Snapshot keeps only the columns of these tables.
    ''' </summary>
    Private Shared ReadOnly Tables As String() = (
        "Accessibility Action AlarmAcknowledgeList AlarmArchive AlarmInstruction AlarmTriggeredList AntiPassback " &
        "AntiPassback_ExcludeCard APBTransaction Area AuditTrail CardLocation Cards Cards_Unregistered CardType CP_Bay_Group " &
        "CP_Card CP_IncompProcData CP_Info CP_Summary DB_Version Department ExtCardExpDateHist FireEvacDeviceGroup FireEvacGroup " &
        "FireEvacGroupConfig_Input FireEvacGroupConfig_Output FloorDeviceMap FloorPlan FloorRelease FlrSelection FlrZone Holiday " &
        "IMX_BlockCards IMX_Cards IMX_CardSerial IMX_CardsHistory IMX_FlrSelection InputDevice LiftAccessibility LiftFlrSelection " &
        "LiftFlrZone New_TimeAttd_Daily New_TimeAttd_DailyWork OutputDevice Personnel Photo PIN_Codes Position Reaction Reader " &
        "ReaderTimer ReaderTimezone SystemGroup SystemInformation SystemUser SystemUserLogin TempCard TerminalServer TimeAttd_Daily " &
        "TimeAttd_Device TimeAttd_FlexWorkSchd TimeAttd_Month TimeAttd_Remarks TimeAttd_Schedule TimeAttd_WorkSchd Timer Timezone " &
        "TransColor TransRecord UpdateDateTime UserDefinedFields UserDefinedTitle UserDevice Visitor_DoorAccessibility " &
        "Visitor_LiftAccessibility Visitor_Records Visitor_Registered").Split(" "c)

    ''' <summary>
    ''' These are the tables the setup fills with default rows. Their full contents go into
    ''' Snapshot, so an added or changed seed row shows up as a difference.
    ''' </summary>
    Private Shared ReadOnly SeedTables As String() = ("CardType TransColor Timer Timezone TimeAttd_WorkSchd SystemGroup FlrSelection " &
        "FlrZone SystemUser SystemInformation PIN_Codes TimeAttd_Remarks TimeAttd_Schedule TimeAttd_FlexWorkSchd FloorPlan " &
        "UpdateDateTime DB_Version").Split(" "c)

    ' The stand-in's administrator login and password, from its settings file.
    Private Shared Function Admin() As String()
        ' The settings file is found by walking up from the test output folder to the one that
        ' holds stubs/SqlServer. Both values are then read from it by pattern.
        Dim dir As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        Do Until Directory.Exists(Path.Combine(dir.FullName, "stubs", "SqlServer"))
            dir = dir.Parent
        Loop
        Dim json As String = File.ReadAllText(Path.Combine(dir.FullName, "stubs", "SqlServer", "standin.json"))
        Return {Regex.Match(json, """AdminLogin""\s*:\s*""([^""]*)""").Groups(1).Value,
                Regex.Match(json, """AdminPassword""\s*:\s*""([^""]*)""").Groups(1).Value}
    End Function

    ' No step may fail. The floor-plan seed reads MainMap.jpg beside the running program; under the
    ' test host Application.StartupPath is the host's folder, so the program's copy is put there.
    Private Const ExpectedErrors As Integer = 0

    ' Fills the form's server, login and password boxes and runs its CreateDatabase; returns its result
    ' and the number of failed steps (ErrCount).
    Private Shared Function RunSetup(password As String, ByRef errCount As Integer) As Boolean
        Dim map As String = Path.Combine(Application.StartupPath, "MainMap.jpg")
        ' placed records whether this call made the copy, so Finally deletes only a file it
        ' created and never one that was already there.
        Dim placed As Boolean = Not File.Exists(map)
        If placed Then File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "MainMap.jpg"), map)
        Try
            ' A Return inside Try still runs Finally before the value is handed back, so the
            ' copied map is removed on success, on failure and on exceptions.
            Return RunSetupForm(password, errCount)
        Finally
            If placed Then File.Delete(map)
        End Try
    End Function

    Private Shared Function RunSetupForm(password As String, ByRef errCount As Integer) As Boolean
        Using frm As New IxtaVel.frmSQLSetup
            frm.Controls.Find("cbo_SvrName", True)(0).Text = "127.0.0.1"
            frm.Controls.Find("txt_Slogin", True)(0).Text = Admin()(0)
            ' The password comes in as a parameter so that WrongAdminPasswordFails can pass a
            ' wrong one while the login stays right.
            frm.Controls.Find("txt_Spwd", True)(0).Text = password
            Dim ok As Boolean = GetType(IxtaVel.frmSQLSetup).GetMethod("CreateDatabase", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm, Nothing)
            ' ErrCount is read only after CreateDatabase has returned, so it holds the count as
            ' this run left it.
            errCount = GetType(IxtaVel.frmSQLSetup).GetField("ErrCount", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(frm)
            Return ok
        End Using
    End Function

    Private Shared Function AdminConn() As SqlConnection
        ' The connection goes straight to the database with the admin login, without clsDatabase,
        ' so these checks do not depend on the client's data layer.
        Dim c As New SqlConnection("SERVER=127.0.0.1;DATABASE=VelraVik;USER ID=" & Admin()(0) & ";Password=" & Admin()(1) & ";Trusted_Connection=False")
        c.Open()
        Return c
    End Function

    Private Shared Function Rows(c As SqlConnection, sql As String) As List(Of String)
        Dim list As New List(Of String)
        Using cmd As New SqlCommand(sql, c), rd As SqlDataReader = cmd.ExecuteReader()
            While rd.Read()
                Dim vals As New List(Of String)
                For i As Integer = 0 To rd.FieldCount - 1
                    ' Convert.ToString turns DBNull into an empty string, so NULL and empty
                    ' columns look the same in the joined row.
                    vals.Add(Convert.ToString(rd.GetValue(i)))
                Next
                ' Unlike the rows clsDatabase returns, these have no trailing bar.
                list.Add(String.Join("|", vals))
            End While
        End Using
        Return list
    End Function

    ' Columns of the setup's tables and the rows of its seeded tables.
    Private Shared Function Snapshot() As List(Of String)
        Using c As SqlConnection = AdminConn()
            ' information_schema also lists views and any other tables, so rows are filtered to
            ' the setup's table names, ignoring case. They are then sorted so that the server's
            ' column order does not matter.
            Dim snap As List(Of String) = Rows(c, "SELECT table_name, column_name, data_type, character_maximum_length FROM information_schema.columns")
            snap = snap.Where(Function(r) Tables.Contains(r.Split("|"c)(0), StringComparer.OrdinalIgnoreCase)).OrderBy(Function(r) r.ToLowerInvariant()).ToList()
            For Each t As String In SeedTables
                ' Each seed row is sorted and prefixed with its table name, so any row added, lost
                ' or changed by a rerun changes the list.
                snap.AddRange(Rows(c, "SELECT * FROM " & t).OrderBy(Function(r) r).Select(Function(r) t & ":" & r))
            Next
            Return snap
        End Using
    End Function

    <Fact>
    Public Sub CreateDatabaseBuildsTablesViewsAndSeeds()
        ' A table and a seed row taken away beforehand must come back.
        Using c As SqlConnection = AdminConn()
            ' The dropped table and the deleted GRD card type must both be recreated by the run.
            ' The assertions below expect GRD among the card types and six TimeAttd_Remarks rows.
            Using cmd As New SqlCommand("IF EXISTS(SELECT * FROM information_schema.tables WHERE table_name = 'TimeAttd_Remarks') DROP TABLE TimeAttd_Remarks", c)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As New SqlCommand("DELETE FROM CardType WHERE CardType = 'GRD'", c)
                cmd.ExecuteNonQuery()
            End Using
        End Using

        Dim errCount As Integer
        Assert.True(RunSetup(Admin()(1), errCount))
        Assert.Equal(ExpectedErrors, errCount)

        Using c As SqlConnection = AdminConn()
            Dim names As List(Of String) = Rows(c, "SELECT table_name FROM information_schema.tables")
            ' The names that are missing are left in the collection, so a failure lists exactly
            ' the tables the run did not create.
            Assert.Empty(Tables.Where(Function(t) Not names.Contains(t, StringComparer.OrdinalIgnoreCase)))
            Assert.Contains("VW_VisitorAccessibility", names, StringComparer.OrdinalIgnoreCase)
            Assert.Contains("VW_VisitorLiftAccessibility", names, StringComparer.OrdinalIgnoreCase)

            ' The rows are sorted before comparing, so the server's return order does not matter.
            Assert.Equal({"GRD", "TMP", "USR", "VST"}, Rows(c, "SELECT CardType FROM CardType").OrderBy(Function(r) r))
            Assert.Equal(6, Rows(c, "SELECT Description FROM TimeAttd_Remarks").Count)
            Assert.Equal({"admin|admin|Administrator"}, Rows(c, "SELECT Username, Password, SysGroupTag FROM SystemUser WHERE Username = 'admin'"))
            Assert.Equal({"V2.0.6|3"}, Rows(c, "SELECT Version, Revision FROM DB_Version"))
            Assert.Equal(81, Rows(c, "SELECT GroupFunction FROM SystemGroup WHERE SysGroupTag = 'Administrator'").Count)
        End Using
    End Sub

    <Fact>
    Public Sub SecondRunChangesNothing()
        Dim errCount As Integer
        ' A first full run brings the database to its finished state. The snapshot before the
        ' second run then compares like with like: any new column, changed type or extra seed row
        ' makes the lists differ.
        Assert.True(RunSetup(Admin()(1), errCount))
        Dim before As List(Of String) = Snapshot()
        Assert.True(RunSetup(Admin()(1), errCount))
        Assert.Equal(ExpectedErrors, errCount)
        Assert.Equal(before, Snapshot())
    End Sub

    <Fact>
    Public Sub FailedTerminalServerStepIsCounted()
        Dim errCount As Integer
        ' A clean first run ensures that the only failure in the next run comes from the column
        ' added below.
        Assert.True(RunSetup(Admin()(1), errCount))
        ' An old IPAdd beside IPAddr makes the rename fail, which ends the terminal server step.
        Using c As SqlConnection = AdminConn(), cmd As New SqlCommand("ALTER TABLE TerminalServer ADD IPAdd nvarchar(15)", c)
            cmd.ExecuteNonQuery()
        End Using
        ' Finally drops the extra column even when an assertion fails, so later tests see the
        ' usual TerminalServer table.
        Try
            Assert.True(RunSetup(Admin()(1), errCount))
            ' The run still returns True while ErrCount is 1. A failed step is counted and does
            ' not end the whole run.
            Assert.Equal(1, errCount)
        Finally
            Using c As SqlConnection = AdminConn(), cmd As New SqlCommand("ALTER TABLE TerminalServer DROP COLUMN IPAdd", c)
                cmd.ExecuteNonQuery()
            End Using
        End Try
    End Sub

    <Fact>
    Public Sub WrongAdminPasswordFails()
        Dim errCount As Integer
        ' Only the False result is checked here. errCount is not looked at.
        Assert.False(RunSetup(Admin()(1) & "x", errCount))
    End Sub

    <Fact>
    Public Sub ClsDBLogsInWithTheSetupLoginAndReadsSystemUser()
        Dim errCount As Integer
        Assert.True(RunSetup(Admin()(1), errCount))
        ' Only the server is set on clsDatabase, with no login or password. The query succeeding
        ' after setup is what this test checks.
        Dim db As New clsDB.clsDatabase
        db.DBServer = "127.0.0.1"
        Dim result As New ArrayList
        Assert.True(db.ExecuteSQLQuery("SELECT Username, Password FROM SystemUser WHERE Username = 'admin'", result))
        ' Two columns come back as two values, each followed by a bar.
        Assert.Equal({"admin|admin|"}, result.Cast(Of String)())
    End Sub

End Class
