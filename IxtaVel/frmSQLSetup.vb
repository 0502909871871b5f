' Builds the application's SQL Server database from the values typed into this setup form.
' CreateDatabase opens one SQL-authenticated connection to master, creates two server logins,
' creates the VelraVik database if it is absent and switches the connection into it. It then hands
' that same connection to a fixed sequence of table, seed-data, view and grant steps, stepping a
' progress bar after each one. The table helpers here guard every statement with IF NOT EXISTS, so
' a run against an existing database creates only what is missing. Failures are counted in the
' shared ErrCount field and reported by message box or through LOG.
Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic
Imports System.io
Imports System

Partial Public Class frmSQLSetup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Running tally of failed setup statements, shared by every helper in the form and never reset
    ''' here, so it accumulates across all steps of one setup run; it is also handed to
    ''' CreateCustomizedTables.
    ''' </summary>
    Dim ErrCount As Integer
    ''' <summary>
    ''' Error logger used by the table helpers' Catch blocks, which record the helper name and the
    ''' exception message under ErrCode.DATABASE.
    ''' </summary>
    Dim LOG As New clsLogs.clsLogs
    ''' <summary>
    ''' Supplies the server name for the connection string; CreateDatabase trims it before use,
    ''' while the login and password boxes are used as typed.
    ''' </summary>
    Friend WithEvents cbo_SvrName As ComboBox
    Friend WithEvents txt_Slogin As TextBox
    Friend WithEvents txt_Spwd As TextBox
    Friend WithEvents pgrSetup As ProgressBar

#Region "Create Database"
    ''' <summary>
    ''' Drives the whole setup over a single connection and returns True only if every step ran
    ''' without an exception escaping to the outer Catch. The order matters: logins must exist
    ''' before database users can be mapped to them, and the USE VelraVik switch must run before the
    ''' table helpers, because they issue unqualified DDL against whatever database the connection
    ''' is currently in.
    ''' </summary>
    Private Function CreateDatabase() As Boolean
        Dim CmdString As String = ""
        Dim oSqlCommand As New SqlCommand
        Dim SqlConn As SqlConnection

        ' SQL Server authentication is forced with Trusted_Connection=False, so the typed login
        ' must have rights to create logins and databases; MARS lets several commands share this
        ' connection.
        SqlConn = New SqlConnection("SERVER=" & cbo_SvrName.Text.Trim & ";DATABASE=Master;USER ID=" & txt_Slogin.Text & ";Password=" & txt_Spwd.Text & ";Trusted_Connection=False;MultipleActiveResultSets=True;")
        Dim ResultCmd As String = ""

        Try
            SqlConn.Open()

            'Create Database
            CmdString = "USE Master"
            oSqlCommand = New SqlCommand(CmdString, SqlConn)
            ' ExecuteNonQuery returns -1 for statements such as USE that affect no rows, and Not
            ' applied to that Integer gives 0, which reads as False. This branch therefore runs
            ' only when some other count comes back.
            If Not oSqlCommand.ExecuteNonQuery Then
                MsgBox("Failed to use master database", MsgBoxStyle.OkOnly, "SQL Setup")
                Return False
            End If
            oSqlCommand.Dispose()

            'CREATE LORVARENSol08 AND LORVAREN_Guest USERS
            Call CreateDatabaseUser(SqlConn)

            ' The guard makes this safe to rerun: if VelraVik already exists, nothing is created
            ' and the statement still completes normally.
            CmdString = "IF NOT EXISTS(SELECT * FROM sys.databases WHERE NAME = 'VelraVik') BEGIN CREATE DATABASE VelraVik END"
            oSqlCommand = New SqlCommand(CmdString, SqlConn)
            ' Any nonzero return counts as True here, including the -1 that SQL Server reports for
            ' this guarded DDL, so this branch is the normal path whether or not the database was
            ' newly created.
            If oSqlCommand.ExecuteNonQuery Then
                'Database Exists
                oSqlCommand.Dispose()
                ' From here on the connection's current database is VelraVik, and every helper
                ' below inherits that context through SqlConn.
                CmdString = "USE VelraVik"
                oSqlCommand = New SqlCommand(CmdString, SqlConn)
                If Not oSqlCommand.ExecuteNonQuery Then
                    MsgBox("Failed to use MAIS database", MsgBoxStyle.OkOnly, "SQL Setup")
                    oSqlCommand.Dispose()
                    Return False
                End If
                oSqlCommand.Dispose()

                ' Maps the server login created in CreateDatabaseUser into this database. Any
                ' exception, for example because the user already exists on a rerun, is swallowed
                ' and the next statement still runs.
                CmdString = "EXEC sp_adduser 'LORVARENSol08'"
                oSqlCommand = New SqlCommand(CmdString, SqlConn)
                Try
                    If Not oSqlCommand.ExecuteNonQuery Then
                        MsgBox("Failed to create user", MsgBoxStyle.OkOnly, "SQL Setup")
                        ErrCount = ErrCount + 1
                    End If
                Catch ex As Exception

                End Try

                'Resource Guest User
                CmdString = "CREATE USER LORVAREN_Guest FOR LOGIN LORVAREN_Guest WITH DEFAULT_SCHEMA = Guest"
                ' Creates the database user for the guest login with a default schema of Guest; as
                ' above, an exception is ignored so a second run does not stop here.
                oSqlCommand = New SqlCommand(CmdString, SqlConn)
                Try
                    If Not oSqlCommand.ExecuteNonQuery Then
                        MsgBox("Failed to create guest", MsgBoxStyle.OkOnly, "SQL Setup")
                        ErrCount = ErrCount + 1
                    End If
                Catch ex As Exception

                End Try
                oSqlCommand.Dispose()


            Else
                ' Reached only if the guarded CREATE DATABASE returned 0; the function stops
                ' before any tables are built.
                MsgBox("Failed to create MAIS database", MsgBoxStyle.OkOnly, "SQL Setup")
                oSqlCommand.Dispose()
                Return False
            End If

            ' The bar starts at 0 and gains one per step below. The Maximum is not set in this
            ' method, so the bar only fills correctly if the Maximum is at least the number of
            ' increments.
            pgrSetup.Visible = True
            pgrSetup.Value = 0
            Call CreateAccessibilityTable(SqlConn)
            pgrSetup.Value += 1
            ' Lets the form repaint and process input between steps, since all of this work runs
            ' on the UI thread.
            Application.DoEvents()

            Call CreateActionTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateAlarmAcknowledgeListTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateAlarmInstructionTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateAlarmTriggeredListTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateAntiPassbackTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateAreaTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateAuditTrailTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateCardLocationTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateCardsTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateCardTypeTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateDepartmentTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateFloorDeviceMapTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateFloorPlanTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateHolidayTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateInputDeviceTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateOutputDeviceTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreatePersonnelTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreatePhotoTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreatePIN_CodesTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreatePositionTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateReactionTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateReaderTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateReaderTimerTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateReaderTimezoneTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateSystemGroupTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateSystemInformationTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateSystemUserTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateSystemUserLoginTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateTempCardTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateTimeAttd_DailyTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateTimeAttd_DeviceTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateTimeAttd_MonthTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateTimeAttd_WorkSchdTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateTimeAttd_RemarksTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateTimeAttd_ScheduleTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateTimeAttd_FlexWorkSchdTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateTimerTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateTimezoneTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateTransColorTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateTransIndexTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateTransRecordTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateUserDefinedFieldsTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateUserDefinedTitleTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateUserDeviceTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateCP_InfoTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateCP_CardTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateCP_SummaryTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateFlrSelectionTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateFlrZoneTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateLiftFlrSelectionTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateLiftFlrZoneTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateLiftAccessibilityTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateTerminalServerTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateAlarmArchiveTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateUpdateDateTimeTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateFireEvacDeviceGroup(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateCP_Bay_Group(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateVisitor_Records(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateVisitor_Registered(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateVisitor_DoorAccessibility(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateVisitor_LiftAccessibility(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            ' Every call in this sequence ignores its helper's Boolean result; a failed helper has
            ' already counted itself in ErrCount, and the sequence simply moves on.
            Call CreateDB_Version(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateExtCardExpDateHist(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateAPBTransaction(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateIMX_Cards(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateIMX_BlockCards(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateIMX_CardsHistory(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateIMX_FlrSelection(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateIMX_CardSerial(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateAntiPassback_ExcludeCard(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            'Create New Time Attendance Table
            Call CreateNewTimeAttdDailyTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            'Create New Time Attendance Daily Work Table
            Call CreateNewTimeAttdDailyWorkTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            'Added on 11 Nov 2007
            Call CreateFireEvacGroup(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateFireEvacGroupConfig_Input(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateFireEvacGroupConfig_Output(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call CreateCards_Unregistered(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            '02/06/2013
            Call CreateFloorReleaseTable(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            'Insert Initial Tables' Data
            Call InsertCardType(SqlConn)
            ' Seed data is inserted only after all tables exist, because these inserts target
            ' tables created above.
            pgrSetup.Value += 1
            Application.DoEvents()

            Call InsertTransactionColor(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call InsertTimer(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call InsertTimezone(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call InsertTimeAttdWorkSchd(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call InsertSystemGroup(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call InsertFlrSelection(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call InsertFlrZone(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call InsertSystemUser(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call InsertSystemInformation(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call InsertPINCode(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call InsertTimeAttdRemarks(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call InsertTimeAttdSchedule(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call InsertTimeAttdFlexWorkSchd(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call InsertMapIntoDB(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call InsertUpdateDateTime(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            Call InsertDB_Version(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            'Create Views
            CreateView_Accessibility(SqlConn)
            ' Views are created after the tables and seed data they read from.
            pgrSetup.Value += 1
            Application.DoEvents()

            CreateView_LiftAccessibility(SqlConn)
            pgrSetup.Value += 1
            Application.DoEvents()

            'Create Customized Tables
            CreateCustomizedTables(SqlConn, ErrCount)

            'Grant View Access to LORVARENSol08 - 'SELECT' access
            GrantViewAccess(SqlConn)
            ' Progress is stepped after the grant but not after CreateCustomizedTables just above,
            ' so that call adds no progress increment.
            pgrSetup.Value += 1
            Application.DoEvents()

            ' Disposing here also closes the connection, but only on the success path; the Catch
            ' below returns False without disposing it.
            SqlConn.Dispose()
            Return True
        Catch ex As Exception
            ' Any exception not handled inside a helper ends setup here with False and no message;
            ' steps already executed are not rolled back.
            Return False
        End Try

    End Function
#End Region

#Region "Create Database User"
    ''' <summary>
    ''' Creates the two server logins the rest of setup depends on: a service login added to the
    ''' sysadmin server role, and a guest login. Each statement's exception is caught and ignored,
    ''' so an existing login does not stop the run. An early False is returned only through the
    ''' ExecuteNonQuery check.
    ''' </summary>
    Private Function CreateDatabaseUser(ByVal SqlConn As SqlConnection) As Boolean
        Dim CmdString = ""
        Dim oSqlCommand As New SqlCommand

        'CREATE ONLINE MAIS USER
        CmdString = "EXEC sp_addLogin 'LORVARENSol08', '<SERVICE_LOGIN_PASSWORD>'"
        ' sp_addLogin creates a SQL-authenticated server login with the given password; the
        ' matching database user is created later in CreateDatabase, after the USE VelraVik
        ' switch.
        oSqlCommand = New SqlCommand(CmdString, SqlConn)
        Try
            If Not oSqlCommand.ExecuteNonQuery Then
                MsgBox("Failed to create user", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
                Return False
            End If
        Catch ex As Exception

        End Try
        oSqlCommand.Dispose()

        ' Grants the service login server-wide sysadmin membership; this runs even if the previous
        ' statement threw, because that exception was swallowed.
        CmdString = "EXEC sp_addsrvrolemember 'LORVARENSol08', 'sysadmin'"
        oSqlCommand = New SqlCommand(CmdString, SqlConn)
        Try
            If Not oSqlCommand.ExecuteNonQuery Then
                MsgBox("Failed to create user", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
                Return False
            End If
        Catch ex As Exception

        End Try
        oSqlCommand.Dispose()

        'CREATE ONLINE GUEST (SELECT) USER
        CmdString = "CREATE LOGIN LORVAREN_Guest WITH PASSWORD = '<GUEST_LOGIN_PASSWORD>'"
        ' Guest login creation is not followed by a Dispose, unlike the two commands before it.
        oSqlCommand = New SqlCommand(CmdString, SqlConn)
        Try
            If Not oSqlCommand.ExecuteNonQuery Then
                MsgBox("Failed to create guest user", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
                Return False
            End If
        Catch ex As Exception

        End Try

        ' True is also returned when any of the three statements threw, since those exceptions
        ' never reach this function's result.
        Return True

    End Function

#End Region

#Region "Create Tables"

    ''' <summary>
    ''' Creates the Accessibility table if it is missing, then adds each column that is absent. A
    ''' table is treated as existing when information_schema.columns has any row with that table
    ''' name. Failure to create the table returns False at once. A failed column add only increments
    ''' ErrCount, so the later column adds still run.
    ''' </summary>
    Private Function CreateAccessibilityTable(ByVal SqlConn As SqlConnection) As Boolean
        Dim CmdString As String = ""
        Dim CommandText As String = ""
        Dim oSqlCommand As New SqlCommand

        Try
            'Create Accessibility Table
            CmdString = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Accessibility') "
            CommandText = CmdString & "BEGIN CREATE TABLE Accessibility (AccTag nvarchar(25) NOT NULL) END"       'Modified 10 Oct 2008
            ' The table starts with just AccTag so the column blocks below can bring both new and
            ' older databases to the same shape.
            oSqlCommand = New SqlCommand(CommandText, SqlConn)
            If Not oSqlCommand.ExecuteNonQuery Then
                MsgBox("Failed to create accessibility table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
                Return False
            End If
            oSqlCommand.Dispose()
            'Add Door Tag Column
            CmdString = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Accessibility' AND column_name = "
            ' Each column block checks information_schema.columns for the exact table and column
            ' pair, so rerunning the helper leaves existing columns untouched.
            CommandText = CmdString & "'DoorTag') BEGIN ALTER TABLE Accessibility ADD DoorTag nvarchar(25) NOT NULL END"        'Modified 10 Oct 2008
            oSqlCommand = New SqlCommand(CommandText, SqlConn)
            If Not oSqlCommand.ExecuteNonQuery Then
                MsgBox("Failed to alter accessibility table add door tag column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            oSqlCommand.Dispose()

            'Add 'SetNo'
            CmdString = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Accessibility' AND column_name = "
            CommandText = CmdString & "'SetNo') BEGIN ALTER TABLE Accessibility ADD SetNo nvarchar(2) NOT NULL END"      'Modified 10 Oct 2008
            oSqlCommand = New SqlCommand(CommandText, SqlConn)
            If Not oSqlCommand.ExecuteNonQuery Then
                MsgBox("Failed to alter accessibility table add Set No. column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            oSqlCommand.Dispose()

            'Add 'Description' Column
            CmdString = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Accessibility' AND column_name = "
            ' Unlike the earlier columns, Description is added without NOT NULL, so it accepts
            ' nulls.
            CommandText = CmdString & "'Description') BEGIN ALTER TABLE Accessibility ADD Description nvarchar(255) END"
            oSqlCommand = New SqlCommand(CommandText, SqlConn)
            If Not oSqlCommand.ExecuteNonQuery Then
                MsgBox("Failed to alter accessibility table add Description column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            oSqlCommand.Dispose()

            Return True
        Catch e As Exception
            ' Any exception in the helper lands here: it counts one error, logs the helper name
            ' with the message, and returns False, skipping the remaining column adds.
            ErrCount = ErrCount + 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateAccessibilityTable() : " & e.Message)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Creates the Action table keyed on OperationTag, then adds DeviceType, ActionTriggered and
    ''' sixteen device columns, each only if it is missing. It follows the same create-then-add
    ''' pattern as the Accessibility helper, so rerunning it fills in only the columns an older
    ''' table lacks.
    ''' </summary>
    Private Function CreateActionTable(ByVal SqlConn As SqlConnection) As Boolean
        Dim CmdString As String = ""
        Dim CommandText As String = ""
        Dim oSqlCommand As New SqlCommand
        Dim Cnt As Integer

        Try
            'Create Action Table
            CmdString = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Action') "
            CommandText = CmdString & "BEGIN CREATE TABLE Action (OperationTag nvarchar(25) NOT NULL PRIMARY KEY) END"
            oSqlCommand = New SqlCommand(CommandText, SqlConn)
            If Not oSqlCommand.ExecuteNonQuery Then
                MsgBox("Failed to create Action table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
                Return False
            End If
            oSqlCommand.Dispose()

            'Add Device Type
            CmdString = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Action' AND column_name = "
            CommandText = CmdString & "'DeviceType') BEGIN ALTER TABLE Action ADD DeviceType nvarchar(2) NOT NULL END"
            oSqlCommand = New SqlCommand(CommandText, SqlConn)
            If Not oSqlCommand.ExecuteNonQuery Then
                MsgBox("Failed to alter action table add Device Type column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            oSqlCommand.Dispose()

            'Add ActionTriggered
            CmdString = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Action' AND column_name = "
            CommandText = CmdString & "'ActionTriggered') BEGIN ALTER TABLE Action ADD ActionTriggered nvarchar(2) NOT NULL END"
            oSqlCommand = New SqlCommand(CommandText, SqlConn)
            If Not oSqlCommand.ExecuteNonQuery Then
                MsgBox("Failed to alter action table add Action Triggered column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            oSqlCommand.Dispose()

            'Add Device1-16
            For Cnt = 1 To 16
                ' The column name is rebuilt on each pass so both the existence check and the
                ' ALTER refer to the same two-digit name.
                CmdString = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Action' AND column_name = "
                ' The format {0:00} pads the counter to two digits: for Cnt = 7 the check looks
                ' for Device07 and the ALTER adds Device07 nvarchar(25), giving Device01 through
                ' Device16 in order.
                CommandText = CmdString & "'Device" & String.Format("{0:00}", Cnt) & "') BEGIN ALTER TABLE Action ADD Device" & String.Format("{0:00}", Cnt) & " nvarchar(25) NOT NULL END"
                oSqlCommand = New SqlCommand(CommandText, SqlConn)
                ' A failed add for one device column is counted and reported with its plain
                ' number, for example "Device 7", and the loop continues with the next column.
                If Not oSqlCommand.ExecuteNonQuery Then
                    MsgBox("Failed to alter action table add Device " & Cnt & " column", MsgBoxStyle.OkOnly, "SQL Setup")
                    ErrCount = ErrCount + 1
                End If
                oSqlCommand.Dispose()
            Next

            ' True here means no exception escaped; individual column failures may still have
            ' raised ErrCount.
            Return True
        Catch e As Exception
            ErrCount = ErrCount + 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateActionTable() : " & e.Message)
            Return False
        End Try

    End Function

#End Region

End Class
