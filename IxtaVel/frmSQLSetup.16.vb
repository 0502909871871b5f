' Seeds a SQL Server database with default rows, two visitor views, a grant on those views and a
' FloorRelease table, with each step in a private helper that takes an already open connection.
' Each insert sits inside an IF (SELECT COUNT(*) ...) = 0 guard, and the drops and table changes
' check information_schema first, so the helpers can run again on a filled database without
' duplicating rows. Most statements are built by joining a shared guard prefix held in SqlCmd with
' a per-row suffix in KeepSQLCmd. The floor map is the exception and uses parameters for its
' binary image. Failures are caught inside each helper, added to the shared ErrCount and written
' to the error log, and the grant helper needs both view helpers to have run first.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports clsLogs.clsLogs
Imports System.IO

Partial Public Class frmSQLSetup
    Inherits System.Windows.Forms.Form

    Friend WithEvents btn_Connect As System.Windows.Forms.Button
    Friend WithEvents btn_Close As System.Windows.Forms.Button
    Friend WithEvents pnl_Message As System.Windows.Forms.Panel
    ''' <summary>
    ''' Used only as a loading surface in InsertMapIntoDB: the map file is read into its Image and
    ''' then re-encoded for the database.
    ''' </summary>
    Friend WithEvents picMap As System.Windows.Forms.PictureBox
    Friend WithEvents btnSearchServer As System.Windows.Forms.Button

    'Insert Default System User
    Private Function InsertSystemUser(ByVal SqlConn As SqlClient.SqlConnection) As Boolean
        Dim KeepSQLCmd As String = ""
        Dim SqlCmd As String = ""
        Dim MySqlCommand As New SqlCommand

        ' SqlCmd holds only the guard prefix, and KeepSQLCmd adds the literal and the insert to
        ' give IF (SELECT COUNT(*) FROM SystemUser WHERE Username = 'admin') = 0 BEGIN INSERT ...
        ' END, so a second run finds the admin row and inserts nothing.
        SqlCmd = "IF (SELECT COUNT(*) FROM SystemUser WHERE Username = "
        'Insert Default Admin User
        Try
            ' VALUES has no column list, so the five literals must match the number and order of
            ' the SystemUser columns; if they do not match, the insert throws and the method
            ' returns False.
            KeepSQLCmd = SqlCmd & "'admin') = 0 BEGIN " & "INSERT INTO SystemUser " & _
                "VALUES ('admin', 'Administrator', 'admin', 'Administrator', 'Administrator') END"
            MySqlCommand = New SqlCommand(KeepSQLCmd, SqlConn)
            MySqlCommand.ExecuteNonQuery()
            MySqlCommand.Dispose()

        Catch ex As Exception
            ' On failure the helper adds to the shared ErrCount, logs the exception under its own
            ' name and returns False without running any further statements.
            ErrCount += 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - InsertSystemUser() : " & ex.Message)
            Return False
        End Try
        Return True
    End Function

    Private Function InsertSystemInformation(ByVal SqlConn As SqlClient.SqlConnection) As Boolean
        Dim KeepSQLCmd As String = ""
        Dim SqlCmd As String = ""
        Dim MySqlCommand As New SqlCommand

        ' The guard counts every row instead of a key, so the defaults go in only when the table
        ' is completely empty; any existing row, whether default or edited, blocks the insert.
        SqlCmd = "IF (SELECT COUNT(*) FROM SystemInformation)"
        'Insert Default System Information
        Try
            ' Twenty positional literals fill the row in table column order, so adding or
            ' reordering SystemInformation columns breaks this statement.
            KeepSQLCmd = SqlCmd & " = 0 BEGIN " & "INSERT INTO SystemInformation " & _
                "VALUES ('Pellarex Technologies Sdn Bhd', '000', '000', '000', '000', '000', '000', '000', '000', '0', '', '1', '0', '0', '1', '15', '0', '0', '0', '0') END"

            MySqlCommand = New SqlCommand(KeepSQLCmd, SqlConn)
            MySqlCommand.ExecuteNonQuery()
            MySqlCommand.Dispose()

        Catch ex As Exception
            ErrCount += 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - InsertSystemInformation() : " & ex.Message)
            Return False
        End Try
        Return True
    End Function

    Private Function InsertCarparkInformation(ByVal SqlConn As SqlClient.SqlConnection) As Boolean
        Dim KeepSQLCmd As String = ""
        Dim SqlCmd As String = ""
        Dim MySqlCommand As New SqlCommand

        ' Uses the same whole-table guard as the system information seeding: the four zero values
        ' are written only into an empty CP_Info.
        SqlCmd = "IF (SELECT COUNT(*) FROM CP_Info)"
        'Insert Default Carpark Information
        Try
            KeepSQLCmd = SqlCmd & " = 0 BEGIN " & "INSERT INTO CP_Info " & _
                "VALUES ('0', '0', '0', '0') END"
            MySqlCommand = New SqlCommand(KeepSQLCmd, SqlConn)
            MySqlCommand.ExecuteNonQuery()
            MySqlCommand.Dispose()

        Catch ex As Exception
            ErrCount += 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - InsertCarparkInformation() : " & ex.Message)
            Return False
        End Try
        Return True
    End Function

    Private Function InsertPINCode(ByVal SqlConn As SqlClient.SqlConnection) As Boolean
        Dim KeepSQLCmd As String = ""
        Dim SqlCmd As String = ""
        Dim MySqlCommand As New SqlCommand

        ' The guard is keyed on set '01' only, so rows for other PIN sets do not stop this default
        ' set from being added.
        SqlCmd = "IF (SELECT COUNT(*) FROM PIN_Codes WHERE PIN_SetNo = "
        Try
            KeepSQLCmd = SqlCmd & "'01') = 0 BEGIN " & "INSERT INTO PIN_Codes " & _
                "VALUES ('01', '9999', '') END"
            MySqlCommand = New SqlCommand(KeepSQLCmd, SqlConn)
            MySqlCommand.ExecuteNonQuery()
            MySqlCommand.Dispose()
        Catch ex As Exception
            ErrCount += 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - InsertPINCode() : " & ex.Message)
            Return False
        End Try
        Return True
    End Function

    Private Function InsertTimeAttdRemarks(ByVal SqlConn As SqlClient.SqlConnection) As Boolean
        Dim KeepSQLCmd As String = ""
        Dim SqlCmd As String = ""
        Dim MySqlCommand As New SqlCommand

        ' The six remarks share one prefix, and each gets its own guard, so a table holding only
        ' some of them receives just the missing ones.
        SqlCmd = "IF (SELECT COUNT(*) FROM TimeAttd_Remarks WHERE Description = "
        ' One Try covers all six statements, so a failure skips the remarks after it, yet the
        ' method still returns True and only ErrCount and the log show the failure.
        Try
            KeepSQLCmd = SqlCmd & "'Valid') = 0 BEGIN " & "INSERT INTO TimeAttd_Remarks " & _
                "VALUES ('Valid') END"
            MySqlCommand = New SqlCommand(KeepSQLCmd, SqlConn)
            MySqlCommand.ExecuteNonQuery()
            MySqlCommand.Dispose()
            KeepSQLCmd = SqlCmd & "'Late In') = 0 BEGIN " & "INSERT INTO TimeAttd_Remarks " & _
                "VALUES ('Late In') END"
            MySqlCommand = New SqlCommand(KeepSQLCmd, SqlConn)
            MySqlCommand.ExecuteNonQuery()
            MySqlCommand.Dispose()
            KeepSQLCmd = SqlCmd & "'Early Out') = 0 BEGIN " & "INSERT INTO TimeAttd_Remarks " & _
                "VALUES ('Early Out') END"
            MySqlCommand = New SqlCommand(KeepSQLCmd, SqlConn)
            MySqlCommand.ExecuteNonQuery()
            MySqlCommand.Dispose()
            KeepSQLCmd = SqlCmd & "'Late In Early Out') = 0 BEGIN " & "INSERT INTO TimeAttd_Remarks " & _
                "VALUES ('Late In Early Out') END"
            MySqlCommand = New SqlCommand(KeepSQLCmd, SqlConn)
            MySqlCommand.ExecuteNonQuery()
            MySqlCommand.Dispose()
            KeepSQLCmd = SqlCmd & "'Incomplete') = 0 BEGIN " & "INSERT INTO TimeAttd_Remarks " & _
                "VALUES ('Incomplete') END"
            MySqlCommand = New SqlCommand(KeepSQLCmd, SqlConn)
            MySqlCommand.ExecuteNonQuery()
            MySqlCommand.Dispose()
            KeepSQLCmd = SqlCmd & "'Absent') = 0 BEGIN " & "INSERT INTO TimeAttd_Remarks " & _
                "VALUES ('Absent') END"
            MySqlCommand = New SqlCommand(KeepSQLCmd, SqlConn)
            MySqlCommand.ExecuteNonQuery()
            MySqlCommand.Dispose()

        Catch ex As Exception
            ErrCount += 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - InsertTimeAttdRemarks() : " & ex.Message)
        End Try
        Return True
    End Function

    Private Function InsertTimeAttdSchedule(ByVal SqlConn As SqlClient.SqlConnection) As Boolean
        Dim KeepSQLCmd As String = ""
        Dim SqlCmd As String = ""
        Dim MySqlCommand As New SqlCommand

        SqlCmd = "IF (SELECT COUNT(*) FROM TimeAttd_Schedule WHERE WorkSchd_Set = "
        ' Sets 1 to 10 are seeded; for idx = 3 the statement reads IF (... WorkSchd_Set = '3') = 0
        ' BEGIN INSERT INTO TimeAttd_Schedule VALUES ('3', 'FIX', '5', '30') END, so each set is
        ' guarded on its own.
        For idx = 1 To 10 Step 1
            ' The Try sits inside the loop, so a failing set is counted and logged and the loop
            ' moves on to the next set; the function returns True either way.
            Try
                Dim Gp_SchdTag As String = ""
                Gp_SchdTag = "FIX"
                KeepSQLCmd = SqlCmd & "'" & idx & "') = 0 BEGIN INSERT INTO TimeAttd_Schedule " & _
                    "VALUES ('" & idx & "', '" & Gp_SchdTag & "', '5', '30') END"
                MySqlCommand = New SqlCommand(KeepSQLCmd, SqlConn)
                MySqlCommand.ExecuteNonQuery()
                MySqlCommand.Dispose()

            Catch ex As Exception
                ErrCount += 1
                LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - InsertTimeAttdSchedule() : " & ex.Message)
            End Try
        Next
        Return True
    End Function


    Private Function InsertTimeAttdFlexWorkSchd(ByVal SqlConn As SqlClient.SqlConnection) As Boolean
        Dim KeepSQLCmd As String = ""
        Dim SqlCmd As String = ""
        Dim MySqlCommand As New SqlCommand

        SqlCmd = "IF (SELECT COUNT(*) FROM TimeAttd_FlexWorkSchd WHERE WorkSchd_Set = "
        ' Follows the same per-set loop as the schedule seeding: ten sets receive identical
        ' literals, each guarded by its own set number, and a failure is counted without stopping
        ' the loop or changing the True result.
        For idx = 1 To 10 Step 1
            Try
                KeepSQLCmd = SqlCmd & "'" & idx & "') = 0 BEGIN INSERT INTO TimeAttd_FlexWorkSchd " & _
                    "VALUES ('" & idx & "', '8', '0', '0900', '0', '0', '60', '0', '0') END"
                MySqlCommand = New SqlCommand(KeepSQLCmd, SqlConn)
                MySqlCommand.ExecuteNonQuery()
                MySqlCommand.Dispose()

            Catch ex As Exception
                ErrCount += 1
                LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - InsertTimeAttdFlexWorkSchd() : " & ex.Message)
            End Try
        Next
        Return True
    End Function

    Private Function InsertMapIntoDB(ByVal SqlConn As SqlClient.SqlConnection) As Boolean
        Dim DirPath As String
        Dim fsImage As New MemoryStream
        Dim bytImage() As Byte = Nothing
        ' Created up front so the Finally block can dispose a real object even when the file load
        ' fails before the parameterized command is assigned.
        Dim SqlCmd As New SqlCommand

        DirPath = Application.StartupPath
        ' Parameterized because the map is binary; the tag parameter feeds both the guard and the
        ' insert, which keeps one FloorPlan row per tag.
        Dim SqlCmd1 As String = "IF (SELECT COUNT(*) FROM FloorPlan WHERE FlrPlanTag = @FlrPlanTag) = 0 BEGIN INSERT INTO FloorPlan " & _
            "(FlrPlanTag, FlrPlanDesc, FlrPlanMap) VALUES (@FlrPlanTag, @FlrPlanDesc, @FlrPlanMap) END"
        Try
            ' Image.FromFile throws if MainMap.jpg is missing from the startup folder or
            ' unreadable, which leads to the Catch and a False result; the file stays locked while
            ' picMap holds the image.
            picMap.Image = Image.FromFile(Path.Combine(DirPath, "MainMap.jpg"))
            ' The JPEG is re-encoded as BMP in memory, so the stored bytes are an uncompressed
            ' bitmap rather than the file's own content.
            picMap.Image.Save(fsImage, Imaging.ImageFormat.Bmp)
            bytImage = fsImage.ToArray()
            SqlCmd = New SqlCommand(SqlCmd1, SqlConn)
            With SqlCmd
                .Parameters.Add(New SqlParameter("@FlrPlanTag", SqlDbType.NVarChar, 20)).Value = "FloorPlan"
                .Parameters.Add(New SqlParameter("@FlrPlanDesc", SqlDbType.NVarChar, 50)).Value = "Main floor map"
                .Parameters.Add(New SqlParameter("@FlrPlanMap", SqlDbType.Image)).Value = bytImage
            End With
            SqlCmd.ExecuteNonQuery()
        Catch ex As Exception
            ErrCount += 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - InsertMapIntoDB() : " & ex.Message)
            Return False
        Finally
            SqlCmd.Dispose()
        End Try
        Return True
    End Function

    'Initialize Update DateTime
    Private Function InsertUpdateDateTime(ByVal SqlConn As SqlClient.SqlConnection) As Boolean
        Dim KeepSQLCmd As String = ""
        Dim SqlCmd As New SqlCommand
        ' Today's date is formatted as an eight-digit yyyyMMdd string and built into the
        ' statement; because of the whole-table guard, later runs never refresh it.
        KeepSQLCmd = "IF (SELECT COUNT(*) FROM UpdateDateTime) = 0 BEGIN " & "INSERT INTO UpdateDateTime " & _
            "VALUES ('0', '1', '" & Now.Date.ToString("yyyyMMdd") & "') END"
        ' Failures here are logged and counted, but the function still returns True.
        Try
            SqlCmd = New SqlCommand(KeepSQLCmd, SqlConn)
            SqlCmd.ExecuteNonQuery()
            SqlCmd.Dispose()
        Catch ex As Exception
            ErrCount += 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - InsertUpdateDateTimeValues() : " & ex.Message)
        End Try
        Return True
    End Function

    'Insert Default Timezone for Visitor's Access Level
    Private Function InsertVisitorTimezone(ByVal SqlConn As SqlClient.SqlConnection) As Boolean
        Dim KeepSQLCmd As String = ""
        Dim SqlCmd As String = ""
        Dim MySqlCommand As New SqlCommand

        ' Keyed on the tag, so any other visitor timezone rows do not block this default from
        ' being inserted.
        SqlCmd = "IF (SELECT COUNT(*) FROM Visitor_Timezone WHERE TZTag = "
        Try
            KeepSQLCmd = SqlCmd & "'FreeAccTZ') = 0 BEGIN " & "INSERT INTO Visitor_Timezone " & _
                "VALUES ('FreeAccTZ') END"
            MySqlCommand = New SqlCommand(KeepSQLCmd, SqlConn)
            MySqlCommand.ExecuteNonQuery()
            MySqlCommand.Dispose()

        Catch ex As Exception
            ErrCount += 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - InsertVisitorTimezone() : " & ex.Message)
            Return False
        End Try
        Return True
    End Function

    'Insert Database Version
    Private Function InsertDB_Version(ByVal SqlConn As SqlClient.SqlConnection) As Boolean
        Dim KeepSQLCmd As String = ""
        Dim SqlCmd As String = ""
        Dim MySqlCommand As New SqlCommand

        ' Unlike the other seeders this is an upsert: an empty table gets one row, while otherwise
        ' the UPDATE with no WHERE sets Version and Revision on every existing row to the
        ' literals, so each run stamps the schema level.
        SqlCmd = "IF (SELECT COUNT(*) FROM DB_Version)"
        Try
            KeepSQLCmd = SqlCmd & " = 0 BEGIN " & "INSERT INTO DB_Version " & _
                "VALUES ('V2.0.6', '3') END ELSE BEGIN " & _
                "UPDATE DB_Version SET Version = 'V2.0.6', Revision = '3' END"

            MySqlCommand = New SqlCommand(KeepSQLCmd, SqlConn)
            MySqlCommand.ExecuteNonQuery()
            MySqlCommand.Dispose()

        Catch ex As Exception
            ErrCount += 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - InsertDB_Version() : " & ex.Message)
            Return False
        End Try
        Return True
    End Function

    'Create VW_VisitorAccessibility
    Private Function CreateView_Accessibility(ByVal SqlConn As SqlClient.SqlConnection) As Boolean
        Dim KeepSQLCmd As String = ""
        Dim SqlCmd As String = ""
        Dim MySqlCommand As New SqlCommand

        Try
            ' view_table_usage has one row for each table a view reads, so this finds the view by
            ' name when it references a table; the guard lets a first run skip the drop instead of
            ' failing.
            KeepSQLCmd = "IF EXISTS (SELECT * " & _
                    "FROM information_schema.view_table_usage " & _
                    "WHERE view_name = 'VW_VisitorAccessibility') "
            SqlCmd = KeepSQLCmd & "BEGIN " & _
                   "DROP VIEW VW_VisitorAccessibility END"

            ' The drop and the create run as separate commands because SQL Server requires CREATE
            ' VIEW to be the first statement in its batch.
            MySqlCommand = New SqlCommand(SqlCmd, SqlConn)
            If Not MySqlCommand.ExecuteNonQuery Then
                MsgBox("Failed to remove VW_VisitorAccessibility view", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
                Return False
            End If
            MySqlCommand.Dispose()

            ' ReaderTimezone links doors to timezones through a nested ON, and a Timer row matches
            ' only when all eight day columns of the timezone name that same TimerTag, so
            ' timezones that use different timers on different days produce no rows; DISTINCT
            ' removes duplicate rows coming from several doors.
            KeepSQLCmd = "CREATE VIEW VW_VisitorAccessibility AS SELECT DISTINCT " & _
                        "Visitor_DoorAccessibility.AccTag, Timer.StartTime01, " & _
                        "Timer.EndTime01, Timer.StartTime02, Timer.EndTime02 " & _
                        "FROM Timezone INNER JOIN Visitor_DoorAccessibility INNER JOIN " & _
                        "Accessibility ON Visitor_DoorAccessibility.AccTag = Accessibility.AccTag " & _
                        "INNER JOIN ReaderTimezone ON Accessibility.DoorTag = " & _
                        "ReaderTimezone.ReaderTag AND Accessibility.SetNo = " & _
                        "ReaderTimezone.SetNo ON Timezone.TZTag = ReaderTimezone.TZTag " & _
                        "INNER JOIN Timer ON Timezone.MonTmr = Timer.TimerTag AND " & _
                        "Timezone.TueTmr = Timer.TimerTag AND Timezone.WedTmr = " & _
                        "Timer.TimerTag AND Timezone.ThuTmr = Timer.TimerTag AND " & _
                        "Timezone.FriTmr = Timer.TimerTag AND Timezone.SatTmr = " & _
                        "Timer.TimerTag AND Timezone.SunTmr = Timer.TimerTag AND " & _
                        "Timezone.HolTmr = Timer.TimerTag"

            MySqlCommand = New SqlCommand(KeepSQLCmd, SqlConn)
            If Not MySqlCommand.ExecuteNonQuery Then
                MsgBox("Failed to create VW_VisitorAccessibility view", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
                Return False
            End If
            MySqlCommand.Dispose()

        Catch ex As Exception
            ErrCount += 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateView_Accessibility() : " & ex.Message)
            Return False
        End Try
        Return True

    End Function

    'Create VW_VisitorLiftAccessibility
    Private Function CreateView_LiftAccessibility(ByVal SqlConn As SqlClient.SqlConnection) As Boolean
        Dim KeepSQLCmd As String = ""
        Dim SqlCmd As String = ""
        Dim MySqlCommand As New SqlCommand

        Try
            ' Uses the same guarded drop as the door view, so the create that follows never
            ' collides with an existing definition.
            KeepSQLCmd = "IF EXISTS (SELECT * " & _
                    "FROM information_schema.view_table_usage " & _
                    "WHERE view_name = 'VW_VisitorLiftAccessibility') "
            SqlCmd = KeepSQLCmd & "BEGIN " & _
                   "DROP VIEW VW_VisitorLiftAccessibility END"

            MySqlCommand = New SqlCommand(SqlCmd, SqlConn)
            If Not MySqlCommand.ExecuteNonQuery Then
                MsgBox("Failed to remove VW_VisitorLiftAccessibility view", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
                Return False
            End If
            MySqlCommand.Dispose()

            KeepSQLCmd = "CREATE VIEW VW_VisitorLiftAccessibility AS SELECT DISTINCT " & _
                        "Visitor_LiftAccessibility.LiftAccTag, "
            ' The text is split over two variables but sent as one statement; a FlrSelection row
            ' appears only when all eight day columns of the floor zone name that FlrSelTag, and
            ' only the first four floor columns are exposed.
            SqlCmd = KeepSQLCmd & "FlrSelection.Flr01, FlrSelection.Flr02, " & _
                        "FlrSelection.Flr03, FlrSelection.Flr04 " & _
                        "FROM FlrSelection INNER JOIN Visitor_LiftAccessibility INNER JOIN " & _
                        "LiftAccessibility ON Visitor_LiftAccessibility.LiftAccTag = " & _
                        "LiftAccessibility.LiftAccTag INNER JOIN " & _
                        "LiftFlrZone ON LiftAccessibility.LiftTag = " & _
                        "LiftFlrZone.LiftTag AND LiftAccessibility.LiftZoneSetNo = " & _
                        "LiftFlrZone.LiftZoneSetNo INNER JOIN " & _
                        "FlrZone ON LiftFlrZone.FlrZoneTag = FlrZone.FlrZoneTag ON " & _
                        "FlrSelection.FlrSelTag = FlrZone.MonFlrZone AND " & _
                        "FlrSelection.FlrSelTag = FlrZone.TueFlrZone AND " & _
                        "FlrSelection.FlrSelTag = FlrZone.WedFlrZone AND " & _
                        "FlrSelection.FlrSelTag = FlrZone.ThuFlrZone AND " & _
                        "FlrSelection.FlrSelTag = FlrZone.FriFlrZone AND " & _
                        "FlrSelection.FlrSelTag = FlrZone.SatFlrZone AND " & _
                        "FlrSelection.FlrSelTag = FlrZone.SunFlrZone AND " & _
                        "FlrSelection.FlrSelTag = FlrZone.HolFlrZone"

            MySqlCommand = New SqlCommand(SqlCmd, SqlConn)
            If Not MySqlCommand.ExecuteNonQuery Then
                MsgBox("Failed to create VW_VisitorLiftAccessibility view", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
                Return False
            End If
            MySqlCommand.Dispose()

        Catch ex As Exception
            ErrCount += 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateView_LiftAccessibility() : " & ex.Message)
            Return False
        End Try
        Return True
    End Function

    'Grant Select Access to View for LORVAREN_Guest
    Private Function GrantViewAccess(ByVal SqlConn As SqlClient.SqlConnection) As Boolean
        Dim KeepSQLCmd As String = ""
        Dim SqlCmd As String = ""
        Dim MySqlCommand As New SqlCommand

        Try
            ' Both views must already exist and LORVAREN_Guest must exist as a database principal,
            ' or GRANT raises an error. So this runs after the view helpers.
            SqlCmd = "GRANT SELECT ON VW_VisitorAccessibility TO LORVAREN_Guest"

            MySqlCommand = New SqlCommand(SqlCmd, SqlConn)
            If Not MySqlCommand.ExecuteNonQuery Then
                MsgBox("Failed to grant view VW_VisitorAccessibility to LORVAREN_Guest", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
                Return False
            End If

            ' The second grant runs on a new command, so if it fails the method returns False
            ' after the first grant has already taken effect.
            SqlCmd = "GRANT SELECT ON VW_VisitorLiftAccessibility TO LORVAREN_Guest"

            MySqlCommand = New SqlCommand(SqlCmd, SqlConn)
            If Not MySqlCommand.ExecuteNonQuery Then
                MsgBox("Failed to grant view VW_VisitorLiftAccessibility to LORVAREN_Guest", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
                Return False
            End If
            MySqlCommand.Dispose()

        Catch ex As Exception
            ErrCount += 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - GrantViewAccess() : " & ex.Message)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Disables all three buttons and shows the message panel; DoEvents lets the panel paint before
    ''' GetSQLSvrList runs on the UI thread, and the controls are restored afterwards.
    ''' </summary>
    Private Sub btnSearchServer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchServer.Click
        btnSearchServer.Enabled = False
        btn_Close.Enabled = False
        btn_Connect.Enabled = False
        pnl_Message.Visible = True
        System.Windows.Forms.Application.DoEvents()
        GetSQLSvrList()
        pnl_Message.Visible = False
        btn_Connect.Enabled = True
        btn_Close.Enabled = True
        btnSearchServer.Enabled = True
    End Sub

    'Create Floor Release
    Private Function CreateFloorReleaseTable(ByVal SqlConn As SqlClient.SqlConnection) As Boolean
        Dim KeepSQLCmd As String = ""
        Dim SqlCmd As String = ""
        Dim MySqlCommand As New SqlCommand

        Try
            'Create Table
            KeepSQLCmd = "IF NOT EXISTS(SELECT * FROM information_schema.columns " & _
            "WHERE table_name ='FloorRelease') "
            ' information_schema.columns has rows for the table once it exists, so CREATE TABLE
            ' runs only on the first call, and the table starts with ReaderTag alone before
            ' gaining its floor columns below.
            SqlCmd = KeepSQLCmd & "BEGIN " & _
                "CREATE TABLE FloorRelease " & _
                "(ReaderTag nvarchar(50) NOT NULL) END"
            MySqlCommand = New SqlCommand(SqlCmd, SqlConn)
            If Not MySqlCommand.ExecuteNonQuery Then
                MsgBox("Failed to create Floor Release Table ", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
                Return False
            End If
            MySqlCommand.Dispose()

            'Alter Table - Add Column
            'FloorRelease
            KeepSQLCmd = "IF NOT EXISTS(SELECT * FROM information_schema.columns " & _
                "WHERE table_name ='FloorRelease' AND column_name = "
            ' Each Floor column is added only if that name is missing, so reruns skip existing
            ' columns; adding a NOT NULL column with no default succeeds only while FloorRelease
            ' has no rows, and otherwise SQL Server raises and the outer Catch returns False.
            SqlCmd = KeepSQLCmd & "'Floor01') " & _
                "BEGIN " & "ALTER TABLE FloorRelease ADD " & _
                "Floor01 nvarchar(32) NOT NULL " & _
                "END"

            MySqlCommand = New SqlCommand(SqlCmd, SqlConn)
            ' A failed column step only adds to ErrCount and moves on, whereas the table step
            ' returns False.
            If Not MySqlCommand.ExecuteNonQuery Then
                MsgBox("Failed to alter Floor Release table add SecurityStatus column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            MySqlCommand.Dispose()

            KeepSQLCmd = "IF NOT EXISTS(SELECT * FROM information_schema.columns " & _
                "WHERE table_name ='FloorRelease' AND column_name = "
            SqlCmd = KeepSQLCmd & "'Floor02') " & _
            "BEGIN " & "ALTER TABLE FloorRelease ADD " & _
            "Floor02 nvarchar(32) NOT NULL " & _
            "END"

            MySqlCommand = New SqlCommand(SqlCmd, SqlConn)
            If Not MySqlCommand.ExecuteNonQuery Then
                MsgBox("Failed to alter Floor Release table add SecurityStatus column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            MySqlCommand.Dispose()

            KeepSQLCmd = "IF NOT EXISTS(SELECT * FROM information_schema.columns " & _
                 "WHERE table_name ='FloorRelease' AND column_name = "
            SqlCmd = KeepSQLCmd & "'Floor03') " & _
            "BEGIN " & "ALTER TABLE FloorRelease ADD " & _
            "Floor03 nvarchar(32) NOT NULL " & _
            "END"

            MySqlCommand = New SqlCommand(SqlCmd, SqlConn)
            If Not MySqlCommand.ExecuteNonQuery Then
                MsgBox("Failed to alter Floor Release table add SecurityStatus column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            MySqlCommand.Dispose()

            KeepSQLCmd = "IF NOT EXISTS(SELECT * FROM information_schema.columns " & _
                 "WHERE table_name ='FloorRelease' AND column_name = "
            SqlCmd = KeepSQLCmd & "'Floor04') " & _
            "BEGIN " & "ALTER TABLE FloorRelease ADD " & _
            "Floor04 nvarchar(32) NOT NULL " & _
            "END"

            MySqlCommand = New SqlCommand(SqlCmd, SqlConn)
            If Not MySqlCommand.ExecuteNonQuery Then
                MsgBox("Failed to alter Floor Release table add SecurityStatus column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            MySqlCommand.Dispose()

            ' Reached after all four column steps, so the result is True whenever no exception
            ' occurred, even if a column step added to ErrCount.
            Return True

        Catch ex As Exception
            ErrCount += 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateFloorReleaseTable() : " & ex.Message)
            Return False
        End Try
    End Function

End Class
