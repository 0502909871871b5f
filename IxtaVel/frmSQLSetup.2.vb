' Builds or upgrades the SQL Server tables for alarm acknowledgements, alarm instructions,
' triggered alarms, anti-passback, areas and the audit trail, with one function per table, each
' using a connection the caller has already opened. Each function first creates its table with a
' single key or date column, and only if no column under that table name exists. It then adds each
' remaining column in its own guarded batch, so running it again against an existing database only
' supplies what is absent. Older Date and Time columns are renamed to SDate and STime before the
' new names are tested, so the data they hold is kept. Failures raise the shared ErrCount counter,
' and exceptions are also written to the error log and end the function with False.
Imports System.Data.SqlClient
Imports clsLogs.clsLogs

Partial Public Class frmSQLSetup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Ensures AlarmAcknowledgeList exists with SDate, STime, DevTag, AlmType, AlmAckUser,
    ''' AlmActionDesc, AlmFdbackDesc and FeedbackDone. It returns False only when the create step
    ''' takes its failure branch or an exception occurs. A failing column step shows a message and
    ''' counts an error, but the remaining columns are still attempted.
    ''' </summary>
    Private Function CreateAlarmAcknowledgeListTable(ByVal SqlConn As SqlClient.SqlConnection) As Boolean

        Dim QueryString As String = ""
        ' This empty command is replaced at every step by a new SqlCommand that binds that step's
        ' query text to the caller's connection.
        Dim cmd As New SqlClient.SqlCommand
        Dim addColumnString As String
        Dim renameDateCmdString As String = ""

        Try

            ' This tail is appended after the CREATE block as its ELSE branch, so the rename runs
            ' only when the table already existed; it turns a legacy Date column into SDate in
            ' place, keeping its values.
            renameDateCmdString = "ELSE BEGIN " _
                                & "IF EXISTS" _
                                & "(" & "SELECT * FROM information_schema.columns WHERE table_name ='AlarmAcknowledgeList' AND column_name = 'Date') BEGIN " _
                                & "EXEC sp_rename 'AlarmAcknowledgeList.Date', 'SDate', 'COLUMN' " _
                                & "END " _
                                & "END"

            ' Tests for the whole table: any row in information_schema.columns with this table
            ' name counts as existing, and there is no schema filter.
            addColumnString = "IF NOT EXISTS(" & "SELECT * FROM information_schema.columns WHERE table_name ='AlarmAcknowledgeList')" & " "

            ' The joined batch reads IF NOT EXISTS(...) BEGIN CREATE TABLE ... END ELSE BEGIN IF
            ' EXISTS(Date) BEGIN sp_rename END END; the trailing spaces inside the literals keep
            ' the keywords apart once concatenated.
            QueryString = addColumnString _
                + "BEGIN " + "CREATE TABLE AlarmAcknowledgeList " _
                            + "(SDate nvarchar(8) NOT NULL)" _
                + " END " _
                + renameDateCmdString

            cmd = New SqlClient.SqlCommand(QueryString, SqlConn)
            ' Only the create step returns early, since none of the later ALTER statements can
            ' succeed without the table.
            If Not cmd.ExecuteNonQuery() Then
                MsgBox("Failed to create Alarm Acknowledge List table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
                Return False
            End If
            cmd.Dispose()



            ' Time is tested before STime: on a table holding Time the rename fires and the ELSE
            ' branch that would add an empty STime is skipped, so old values survive and no second
            ' time column appears.
            renameDateCmdString = "IF EXISTS (" & "SELECT * FROM information_schema.columns WHERE table_name ='AlarmAcknowledgeList' AND column_name = 'Time') BEGIN " _
                                & "EXEC sp_rename 'AlarmAcknowledgeList.Time', 'STime', 'COLUMN' " _
                                & "END "

            addColumnString = "ELSE BEGIN " _
                            + "IF NOT EXISTS (" _
                            + "SELECT * FROM information_schema.columns WHERE table_name ='AlarmAcknowledgeList' AND column_name = "

            ' Combined as IF EXISTS(Time) rename ELSE BEGIN IF NOT EXISTS(STime) ADD STime END, so
            ' a table already carrying STime is left untouched.
            QueryString = renameDateCmdString + addColumnString _
                        + "'STime') BEGIN " _
                            + "ALTER TABLE AlarmAcknowledgeList " _
                            + "ADD STime nvarchar(6) NOT NULL" _
                            + " END" _
                        + " END"

            cmd = New SqlClient.SqlCommand(QueryString, SqlConn)
            If Not cmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Alarm Acknowledge List table add Time column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            cmd.Dispose()

            ' Every remaining column uses the same guard: the ADD runs only if information_schema
            ' shows no column of that name in this table, which makes repeated runs harmless.
            addColumnString = "IF NOT EXISTS(" _
                            + "SELECT * FROM information_schema.columns WHERE table_name ='AlarmAcknowledgeList' AND column_name = "

            QueryString = addColumnString _
                        + "'DevTag') BEGIN " _
                            + "ALTER TABLE AlarmAcknowledgeList " _
                            + "ADD DevTag nvarchar(25) NOT NULL" _
                        + " END"

            ' A failure here is counted but does not stop the method, so the columns after it are
            ' still attempted.
            cmd = New SqlClient.SqlCommand(QueryString, SqlConn)
            If Not cmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Alarm Acknowledge List table add Device Tag column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            cmd.Dispose()

            addColumnString = "IF NOT EXISTS(" _
                            + "SELECT * FROM information_schema.columns WHERE table_name ='AlarmAcknowledgeList' AND column_name = "

            QueryString = addColumnString _
                        + "'AlmType') BEGIN " _
                            + "ALTER TABLE AlarmAcknowledgeList " _
                            + "ADD AlmType nvarchar(2) NOT NULL" _
                        + " END"

            cmd = New SqlClient.SqlCommand(QueryString, SqlConn)
            If Not cmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Alarm Acknowledge List table add Alarm Type column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            cmd.Dispose()

            addColumnString = "IF NOT EXISTS(" _
                            + "SELECT * FROM information_schema.columns WHERE table_name ='AlarmAcknowledgeList' AND column_name = "

            QueryString = addColumnString _
                        + "'AlmAckUser') BEGIN " _
                            + "ALTER TABLE AlarmAcknowledgeList " _
                            + "ADD AlmAckUser nvarchar(50) NOT NULL" _
                        + " END"

            cmd = New SqlClient.SqlCommand(QueryString, SqlConn)
            If Not cmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Alarm Acknowledge List table add Alarm Acknowledged User column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            cmd.Dispose()

            addColumnString = "IF NOT EXISTS(" _
                            + "SELECT * FROM information_schema.columns WHERE table_name ='AlarmAcknowledgeList' AND column_name = "

            QueryString = addColumnString _
                        + "'AlmActionDesc') BEGIN " _
                            + "ALTER TABLE AlarmAcknowledgeList " _
                            + "ADD AlmActionDesc nvarchar(50) NOT NULL" _
                        + " END"

            cmd = New SqlClient.SqlCommand(QueryString, SqlConn)
            If Not cmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Alarm Acknowledge List table add Alarm Acknowledged Description column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            cmd.Dispose()

            addColumnString = "IF NOT EXISTS(" _
                            + "SELECT * FROM information_schema.columns WHERE table_name ='AlarmAcknowledgeList' AND column_name = "

            QueryString = addColumnString _
                        + "'AlmFdbackDesc') BEGIN " _
                            + "ALTER TABLE AlarmAcknowledgeList " _
                            + "ADD AlmFdbackDesc nvarchar(50) NOT NULL" _
                        + " END"

            cmd = New SqlClient.SqlCommand(QueryString, SqlConn)
            If Not cmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Alarm Acknowledge List table add Alarm Acknowledged Feed Back Description column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            cmd.Dispose()

            addColumnString = "IF NOT EXISTS(" _
                            + "SELECT * FROM information_schema.columns WHERE table_name ='AlarmAcknowledgeList' AND column_name = "

            ' FeedbackDone holds a single character, nvarchar(1), and like the other columns here
            ' it is declared NOT NULL.
            QueryString = addColumnString _
                        + "'FeedbackDone') BEGIN " _
                            + "ALTER TABLE AlarmAcknowledgeList " _
                            + "ADD FeedbackDone nvarchar(1) NOT NULL" _
                        + " END"

            cmd = New SqlClient.SqlCommand(QueryString, SqlConn)
            If Not cmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Alarm Acknowledge List table add Alarm Acknowledged Feed Back Done column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            cmd.Dispose()

            ' True here means the run reached the end without an exception; column steps that took
            ' the failure branch are visible to the caller only through ErrCount.
            Return True

        Catch Ex As Exception

            ' Any exception from building or executing a batch lands here, so the remaining steps
            ' are skipped, the error is counted, the method name is logged with the message, and
            ' False is returned.
            ErrCount += 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateAlarmAcknowledgeListTable() : " & Ex.Message)
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Ensures AlarmInstruction exists keyed by AlmInstrucTag, a primary key so tags are unique,
    ''' with a required AlmInstrucDesc of up to 255 characters. Only the create step or an exception
    ''' yields False, as in the other builders.
    ''' </summary>
    Private Function CreateAlarmInstructionTable(ByVal SqlConn As SqlClient.SqlConnection) As Boolean

        Dim QueryString As String = ""
        Dim cmd As New SqlClient.SqlCommand
        Dim addColumnString As String = ""

        Try

            addColumnString = "IF NOT EXISTS(" _
                            + "SELECT * FROM information_schema.columns WHERE table_name ='AlarmInstruction')" _
                        + " "

            ' The table is created with only the key column, and the description is added in a
            ' separate guarded step so an older table that lacks it is brought up to date as well.
            QueryString = addColumnString _
                        + "BEGIN " _
                                + "CREATE TABLE AlarmInstruction " _
                                + "(AlmInstrucTag nvarchar(25) NOT NULL PRIMARY KEY)" _
                        + " END"

            cmd = New SqlClient.SqlCommand(QueryString, SqlConn)
            If Not cmd.ExecuteNonQuery() Then
                MsgBox("Failed to create Alarm Instruction table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
                Return False
            End If
            cmd.Dispose()

            addColumnString = "IF NOT EXISTS(" _
                            + "SELECT * FROM information_schema.columns WHERE table_name ='AlarmInstruction' AND column_name = "

            QueryString = addColumnString _
                        + "'AlmInstrucDesc') BEGIN " _
                            + "ALTER TABLE AlarmInstruction " _
                            + "ADD AlmInstrucDesc nvarchar(255) NOT NULL" _
                        + " END"

            cmd = New SqlClient.SqlCommand(QueryString, SqlConn)
            If Not cmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Alarm Instruction table add Alarm Intrustion Description column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            cmd.Dispose()

            Return True

        Catch Ex As Exception

            ' Same handling as the other builders: count, log with the method name, return False.
            ErrCount += 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateAlarmInstructionTable() : " & Ex.Message)
            Return False

        End Try

    End Function


    ''' <summary>
    ''' Ensures AlarmTriggeredList exists with AT_Index, SDate, STime, DeviceTag, AlmType and Flag.
    ''' Unlike the acknowledgement list, the table is created with AT_Index alone, so SDate goes
    ''' through the same rename-or-add batch as STime. No primary key is declared here.
    ''' </summary>
    Private Function CreateAlarmTriggeredListTable(ByVal SqlConn As SqlClient.SqlConnection) As Boolean

        Dim QueryString As String = ""
        Dim cmd As New SqlClient.SqlCommand
        Dim RenameDateCmdString As String
        Dim addColumnString As String = ""

        Try

            addColumnString = "IF NOT EXISTS(" _
                            + "SELECT * FROM information_schema.columns WHERE table_name ='AlarmTriggeredList')" _
                        + " "

            ' AT_Index is declared as text, nvarchar(8), and it is the only column present right
            ' after creation.
            QueryString = addColumnString _
                        + "BEGIN " _
                                + "CREATE TABLE AlarmTriggeredList " _
                                + "(AT_Index nvarchar(8) NOT NULL)" _
                        + " END"

            cmd = New SqlClient.SqlCommand(QueryString, SqlConn)
            If Not cmd.ExecuteNonQuery() Then
                MsgBox("Failed to create Alarm Triggered List table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
                Return False
            End If
            cmd.Dispose()

            ' Rename-or-add for the date: a table with Date has it renamed to SDate, and otherwise
            ' SDate is added if missing. For a table just created above neither Date nor SDate
            ' exists, so the ADD branch runs.
            RenameDateCmdString = "IF EXISTS (" & "SELECT * FROM information_schema.columns WHERE table_name ='AlarmTriggeredList' AND column_name = 'Date') BEGIN " _
                                & "EXEC sp_rename 'AlarmTriggeredList.Date', 'SDate', 'COLUMN' " _
                            & "END "

            addColumnString = "ELSE BEGIN " _
                            + "IF NOT EXISTS(" _
                            + "SELECT * FROM information_schema.columns WHERE table_name ='AlarmTriggeredList' AND column_name = "

            QueryString = RenameDateCmdString + addColumnString _
                        + "'SDate') BEGIN " _
                                + "ALTER TABLE AlarmTriggeredList " _
                                + "ADD SDate nvarchar(8) NOT NULL" _
                            + " END" _
                        + " END"

            cmd = New SqlClient.SqlCommand(QueryString, SqlConn)
            If Not cmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Alarm Triggered List table add Date column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            cmd.Dispose()

            ' Time to STime follows the same pattern. sp_rename with the 'COLUMN' type takes the
            ' table-qualified old name and the bare new name.
            RenameDateCmdString = "IF EXISTS (" & "SELECT * FROM information_schema.columns WHERE table_name ='AlarmTriggeredList' AND column_name = 'Time') BEGIN " _
                                & "EXEC sp_rename 'AlarmTriggeredList.Time', 'STime', 'COLUMN' " _
                            & "END "

            addColumnString = "ELSE BEGIN " _
                            + "IF NOT EXISTS(" _
                            + "SELECT * FROM information_schema.columns WHERE table_name ='AlarmTriggeredList' AND column_name = "

            QueryString = RenameDateCmdString + addColumnString _
                        + "'STime') BEGIN " _
                                + "ALTER TABLE AlarmTriggeredList " _
                                + "ADD STime nvarchar(6) NOT NULL" _
                            + " END" _
                        + " END"

            cmd = New SqlClient.SqlCommand(QueryString, SqlConn)
            If Not cmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Alarm Triggered List table add Time column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            cmd.Dispose()

            addColumnString = "IF NOT EXISTS(" _
                            + "SELECT * FROM information_schema.columns WHERE table_name ='AlarmTriggeredList' AND column_name = "

            QueryString = addColumnString _
                        + "'DeviceTag') BEGIN " _
                            + "ALTER TABLE AlarmTriggeredList " _
                            + "ADD DeviceTag nvarchar(25) NOT NULL" _
                        + " END"

            cmd = New SqlClient.SqlCommand(QueryString, SqlConn)
            If Not cmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Alarm Triggered List table add Device Tag column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            cmd.Dispose()

            addColumnString = "IF NOT EXISTS(" _
                            + "SELECT * FROM information_schema.columns WHERE table_name ='AlarmTriggeredList' AND column_name = "

            QueryString = addColumnString _
                        + "'AlmType') BEGIN " _
                            + "ALTER TABLE AlarmTriggeredList " _
                            + "ADD AlmType nvarchar(2) NOT NULL" _
                        + " END"

            cmd = New SqlClient.SqlCommand(QueryString, SqlConn)
            If Not cmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Alarm Triggered List table add Alarm Type column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            cmd.Dispose()

            addColumnString = "IF NOT EXISTS(" _
                            + "SELECT * FROM information_schema.columns WHERE table_name ='AlarmTriggeredList' AND column_name = "

            ' Flag is the only column in this table added without NOT NULL, so rows may leave it
            ' NULL.
            QueryString = addColumnString _
                        + "'Flag') BEGIN " _
                            + "ALTER TABLE AlarmTriggeredList " _
                            + "ADD Flag nvarchar(1)" _
                        + " END"

            cmd = New SqlClient.SqlCommand(QueryString, SqlConn)
            If Not cmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Alarm Triggered List table add Flag column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            cmd.Dispose()

            Return True

        Catch Ex As Exception

            ' Same catch handling; any step after the one that threw, such as Flag, is not
            ' attempted.
            ErrCount += 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateAlarmTriggeredListTable() : " & Ex.Message)
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Ensures AntiPassback exists keyed by AntiPassbackTag, then adds 24 nullable nvarchar(25)
    ''' columns in three loops: Door01 to Door08, InType01 to InType08 and OutType01 to OutType08.
    ''' Each loop issues one guarded ALTER per column, so a table missing only some of them gets
    ''' just those.
    ''' </summary>
    Private Function CreateAntiPassbackTable(ByVal SqlConn As SqlClient.SqlConnection) As Boolean

        Dim QueryString As String = ""
        Dim cmd As New SqlClient.SqlCommand
        Dim Cntr As Integer
        Dim addDoorColumnString As String = ""
        Dim addInTypeColumnString As String = "", addOutTypeColumnString As String = ""

        Try

            addDoorColumnString = "IF NOT EXISTS(" _
                            + "SELECT * FROM information_schema.columns WHERE table_name ='AntiPassback')" _
                        + " "

            QueryString = addDoorColumnString _
                        + "BEGIN " _
                                + "CREATE TABLE AntiPassback " _
                                + "(AntiPassbackTag nvarchar(25) NOT NULL PRIMARY KEY)" _
                        + " END"

            cmd = New SqlClient.SqlCommand(QueryString, SqlConn)
            If Not cmd.ExecuteNonQuery() Then
                MsgBox("Failed to create Anti Passback table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
                Return False
            End If
            cmd.Dispose()

            ' Cntr runs from 1 to 8 inclusive, and String.Format with "{0:00}" pads it to two
            ' digits. For Cntr = 3 the column name is Door03 in both the existence check and the
            ' ADD, while the failure message shows the unpadded "Door 3".
            For Cntr = 1 To 8
                addDoorColumnString = "IF NOT EXISTS(" _
                + "SELECT * FROM information_schema.columns WHERE table_name ='AntiPassback' AND column_name = "

                QueryString = addDoorColumnString _
                            + "'Door" & String.Format("{0:00}", Cntr) & "') BEGIN " _
                                + "ALTER TABLE AntiPassback " _
                                + "ADD Door" & String.Format("{0:00}", Cntr) & " nvarchar(25)" _
                            + " END"

                cmd = New SqlClient.SqlCommand(QueryString, SqlConn)
                If Not cmd.ExecuteNonQuery() Then
                    MsgBox("Failed to alter Anti Passback table add Door " & Cntr & " column", MsgBoxStyle.OkOnly, "SQL Setup")
                    ErrCount += 1
                End If
                cmd.Dispose()
            Next Cntr

            ' InType columns are built the same way; the name in the check and the name in the ADD
            ' must match exactly, or the guard would miss an existing column and the ADD would
            ' collide with it.
            For Cntr = 1 To 8
                addInTypeColumnString = "IF NOT EXISTS(" _
                            + "SELECT * FROM information_schema.columns WHERE table_name ='AntiPassback' AND column_name = "

                QueryString = addInTypeColumnString _
                            + "'InType" & String.Format("{0:00}", Cntr) & "') BEGIN " _
                                + "ALTER TABLE AntiPassback " _
                                + "ADD InType" & String.Format("{0:00}", Cntr) & " nvarchar(25)" _
                            + " END"

                cmd = New SqlClient.SqlCommand(QueryString, SqlConn)
                If Not cmd.ExecuteNonQuery() Then
                    MsgBox("Failed to alter Anti Passback table add In Type " & Cntr & " column", MsgBoxStyle.OkOnly, "SQL Setup")
                    ErrCount += 1
                End If
                cmd.Dispose()
            Next Cntr

            ' OutType01 to OutType08 follow; a failing column counts an error and the loop moves
            ' on to the next number.
            For Cntr = 1 To 8
                addOutTypeColumnString = "IF NOT EXISTS(" _
                            + "SELECT * FROM information_schema.columns WHERE table_name ='AntiPassback' AND column_name = "

                QueryString = addOutTypeColumnString _
                            + "'OutType" & String.Format("{0:00}", Cntr) & "') BEGIN " _
                                + "ALTER TABLE AntiPassback " _
                                + "ADD OutType" & String.Format("{0:00}", Cntr) & " nvarchar(25)" _
                            + " END"

                cmd = New SqlClient.SqlCommand(QueryString, SqlConn)
                If Not cmd.ExecuteNonQuery() Then
                    MsgBox("Failed to alter Anti Passback table add OutType " & Cntr & " column", MsgBoxStyle.OkOnly, "SQL Setup")
                    ErrCount += 1
                End If
                cmd.Dispose()
            Next Cntr

            ' Reached after all 24 column attempts, whether or not any of them took the failure
            ' branch.
            Return True

        Catch Ex As Exception

            ErrCount += 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateAntiPassbackTable() : " & Ex.Message)
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Ensures Area exists keyed by AreaTag, with AreaDesc and FlrPlanTag added afterwards in
    ''' separate guarded steps.
    ''' </summary>
    Private Function CreateAreaTable(ByVal SqlConn As SqlClient.SqlConnection) As Boolean

        Dim QueryString As String = ""
        Dim cmd As New SqlClient.SqlCommand
        Dim addColumnString As String = ""

        Try

            addColumnString = "IF NOT EXISTS(" _
                            + "SELECT * FROM information_schema.columns WHERE table_name ='Area')" _
                        + " "

            QueryString = addColumnString _
                        + "BEGIN " _
                                + "CREATE TABLE Area " _
                                + "(AreaTag nvarchar(25) NOT NULL PRIMARY KEY)" _
                        + " END"

            cmd = New SqlClient.SqlCommand(QueryString, SqlConn)
            If Not cmd.ExecuteNonQuery() Then
                MsgBox("Failed to create Area table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
                Return False
            End If
            cmd.Dispose()

            addColumnString = "IF NOT EXISTS(" _
                            + "SELECT * FROM information_schema.columns WHERE table_name ='Area' AND column_name = "

            ' AreaDesc is added without NOT NULL, so it is optional, while FlrPlanTag below is
            ' declared NOT NULL.
            QueryString = addColumnString _
                        + "'AreaDesc') BEGIN " _
                            + "ALTER TABLE Area " _
                            + "ADD AreaDesc nvarchar(255)" _
                        + " END"

            cmd = New SqlClient.SqlCommand(QueryString, SqlConn)
            If Not cmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Area table add Area Description column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            cmd.Dispose()

            addColumnString = "IF NOT EXISTS(" _
                            + "SELECT * FROM information_schema.columns WHERE table_name ='Area' AND column_name = "

            QueryString = addColumnString _
                        + "'FlrPlanTag') BEGIN " _
                            + "ALTER TABLE Area " _
                            + "ADD FlrPlanTag nvarchar(25) NOT NULL" _
                        + " END"

            cmd = New SqlClient.SqlCommand(QueryString, SqlConn)
            If Not cmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Area table add Floor Plan Tag column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            cmd.Dispose()

            Return True

        Catch Ex As Exception

            ErrCount += 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateAreaTable() : " & Ex.Message)
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Ensures AuditTrail exists with SDate, STime, SystemUser, Description, WorkStation, FormName
    ''' and Actions, renaming legacy Date and Time columns. It follows the same flow as
    ''' CreateAlarmAcknowledgeListTable: only the create step can end the method with False, and
    ''' later column steps only count errors.
    ''' </summary>
    Private Function CreateAuditTrailTable(ByVal SqlConn As SqlClient.SqlConnection) As Boolean

        Dim QueryString As String = ""
        Dim cmd As New SqlClient.SqlCommand
        Dim addColumnString As String = ""
        Dim renameDateCmdString As String = ""

        Try

            ' ELSE branch attached to the CREATE test, run only when AuditTrail already exists; it
            ' renames Date to SDate if that column is present.
            renameDateCmdString = "ELSE BEGIN " _
                                & "IF EXISTS" _
                                & "(" & "SELECT * FROM information_schema.columns WHERE table_name ='AuditTrail' AND column_name = 'Date') BEGIN " _
                                & "EXEC sp_rename 'AuditTrail.Date', 'SDate', 'COLUMN' " _
                                & "END " _
                                & "END"

            addColumnString = "IF NOT EXISTS(" _
                            + "SELECT * FROM information_schema.columns WHERE table_name ='AuditTrail')" _
                        + " "

            QueryString = addColumnString _
                        + "BEGIN " _
                        + "CREATE TABLE AuditTrail " _
                            + "(SDate nvarchar(8) NOT NULL)" _
                        + " END " _
                        + renameDateCmdString

            cmd = New SqlClient.SqlCommand(QueryString, SqlConn)
            If Not cmd.ExecuteNonQuery() Then
                MsgBox("Failed to create Audit Trail table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
                Return False
            End If
            cmd.Dispose()

            ' Same Time-to-STime rename-or-add batch as for the acknowledgement list, so existing
            ' time values move to STime.
            renameDateCmdString = "IF EXISTS (" & "SELECT * FROM information_schema.columns WHERE table_name ='AuditTrail' AND column_name = 'Time') BEGIN " _
                                & "EXEC sp_rename 'AuditTrail.Time', 'STime', 'COLUMN' " _
                                & "END "

            addColumnString = "ELSE BEGIN " _
                            + "IF NOT EXISTS(" _
                            + "SELECT * FROM information_schema.columns WHERE table_name ='AuditTrail' AND column_name = "

            QueryString = renameDateCmdString + addColumnString _
                        + "'STime') BEGIN " _
                                + "ALTER TABLE AuditTrail " _
                                + "ADD STime nvarchar(6) NOT NULL" _
                            + " END" _
                        + " END"

            cmd = New SqlClient.SqlCommand(QueryString, SqlConn)
            If Not cmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Audit Trail table add Time column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            cmd.Dispose()

            addColumnString = "IF NOT EXISTS(" _
                            + "SELECT * FROM information_schema.columns WHERE table_name ='AuditTrail' AND column_name = "

            QueryString = addColumnString _
                        + "'SystemUser') BEGIN " _
                            + "ALTER TABLE AuditTrail " _
                            + "ADD SystemUser nvarchar(25) NOT NULL" _
                        + " END"

            cmd = New SqlClient.SqlCommand(QueryString, SqlConn)
            If Not cmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Audit Trail table add System User column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            cmd.Dispose()

            addColumnString = "IF NOT EXISTS(" _
                            + "SELECT * FROM information_schema.columns WHERE table_name ='AuditTrail' AND column_name = "

            QueryString = addColumnString _
                        + "'Description') BEGIN " _
                            + "ALTER TABLE AuditTrail " _
                            + "ADD Description nvarchar(255) NOT NULL" _
                        + " END"

            cmd = New SqlClient.SqlCommand(QueryString, SqlConn)
            If Not cmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Audit Trail table add Description column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            cmd.Dispose()

            addColumnString = "IF NOT EXISTS(" _
                            + "SELECT * FROM information_schema.columns WHERE table_name ='AuditTrail' AND column_name = "

            ' WorkStation, FormName and Actions carry a DEFAULT, so SQL Server fills the new NOT
            ' NULL column for rows already in the table, and inserts that omit it receive the
            ' default.
            QueryString = addColumnString _
                        + "'WorkStation') BEGIN " _
                            + "ALTER TABLE AuditTrail " _
                            + "ADD WorkStation nvarchar(50) NOT NULL DEFAULT ''" _
                        + " END"

            cmd = New SqlClient.SqlCommand(QueryString, SqlConn)
            If Not cmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Audit Trail table add WorkStation column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            cmd.Dispose()

            addColumnString = "IF NOT EXISTS(" _
                            + "SELECT * FROM information_schema.columns WHERE table_name ='AuditTrail' AND column_name = "

            QueryString = addColumnString _
                        + "'FormName') BEGIN " _
                            + "ALTER TABLE AuditTrail " _
                            + "ADD FormName nvarchar(50) NOT NULL DEFAULT ''" _
                        + " END"

            cmd = New SqlClient.SqlCommand(QueryString, SqlConn)
            If Not cmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Audit Trail table add FormName column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            cmd.Dispose()

            addColumnString = "IF NOT EXISTS(" _
                            + "SELECT * FROM information_schema.columns WHERE table_name ='AuditTrail' AND column_name = "

            QueryString = addColumnString _
                        + "'Actions') BEGIN " _
                            + "ALTER TABLE AuditTrail " _
                            + "ADD Actions nvarchar(255) NOT NULL DEFAULT ''" _
                        + " END"

            cmd = New SqlClient.SqlCommand(QueryString, SqlConn)
            If Not cmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Audit Trail table add Actions column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            cmd.Dispose()

            Return True

        Catch Ex As Exception

            ErrCount += 1
            ' Logs under the DATABASE error code with the method name prefixed, so the failing
            ' table can be identified from the log.
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateAuditTrailTable() : " & Ex.Message)
            Return False

        End Try

    End Function

End Class
