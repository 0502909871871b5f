' Builds the SQL Server schema for four time attendance tables and a standalone Timer table, one
' Private function per table, each taking an already open SqlConnection. Every function first
' sends an IF NOT EXISTS ... CREATE TABLE batch that makes the table with a single starting
' column. All but the remarks function then send one IF NOT EXISTS ... ALTER TABLE ADD batch per
' further column, so setup can be rerun and only adds what is absent. The CREATE must run before
' the ALTER steps, because each ALTER needs the table to exist. Every failure path and every
' caught exception adds one to the shared ErrCount, so a caller running several of these functions
' can check the total afterward.
Imports System.Data.SqlClient

Partial Public Class frmSQLSetup
    Inherits System.Windows.Forms.Form

#Region "Variable Declaration"
#End Region

#Region "Time Attendance tables"
    ''' <summary>
    ''' Creates TimeAttd_WorkSchd if absent with WorkSchd_Set, then adds WorkSchd_Day, WorkSchd_Type
    ''' and six more columns, in that order. It returns False only when the CREATE check fails or an
    ''' exception is thrown; a failed column add still ends in True, so a caller that needs to know
    ''' about those must look at ErrCount.
    ''' </summary>
    Private Function CreateTimeAttd_WorkSchdTable(ByVal SqlConn As SqlClient.SqlConnection) As Boolean
        Dim SQL As String = ""
        Dim SQLcmd As String = ""
        Dim sqlComm As SqlCommand = New SqlCommand
        Dim iResult As Integer
        Dim blnFailed As Boolean

        Try

            'CREATE TABLE
            SQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_WorkSchd') "
            ' The table counts as present when information_schema.columns lists any column under
            ' this table_name. The lookup matches the name alone, so a table or view of that name
            ' in any schema also makes the CREATE be skipped.
            SQLcmd = SQL & "BEGIN " & _
                   "CREATE TABLE TimeAttd_WorkSchd " & _
                   "(" & _
                   "WorkSchd_Set nvarchar(2) NOT NULL" & _
                   ") " & _
                   "END"
            sqlComm = New SqlCommand(SQLcmd, SqlConn)
            ' ExecuteNonQuery throws if SqlConn is not open or the server rejects the batch, and
            ' those cases go to the Catch block rather than to the message box below. For DDL
            ' wrapped in IF it returns -1 whether or not the CREATE runs, since no rows are
            ' inserted, updated or deleted.
            iResult = sqlComm.ExecuteNonQuery()
            ' Not is bitwise on Integer: -1 gives 0, which CBool turns into False, so the step
            ' passes. 0 gives -1 and 1 gives -2, both of which read as True. Only a result of -1
            ' counts as success.
            blnFailed = CBool(Not iResult)
            If blnFailed = True Then
                MsgBox("Failed to create Time Attendance Work Schedule table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
                ' Without the table every ALTER below would fail, so the function stops here
                ' instead of trying the columns.
                Return False
            End If
            sqlComm.Dispose()

            'Add column WorkSchd_Day
            SQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_WorkSchd' AND column_name = "
            ' Each column is added by its own batch that first checks this table and column name.
            ' A rerun therefore leaves existing columns untouched, including their type and
            ' nullability. Because this column is NOT NULL with no default, SQL Server accepts the
            ' ALTER only while the table has no rows. With rows present, the server raises an
            ' error that the Catch block turns into False, and the remaining columns are skipped.
            SQLcmd = SQL & "'WorkSchd_Day') BEGIN " & _
                  "ALTER TABLE TimeAttd_WorkSchd ADD " & _
                  "WorkSchd_Day nvarchar(10) NOT NULL " & _
                  "END"
            sqlComm = New SqlCommand(SQLcmd, SqlConn)
            iResult = sqlComm.ExecuteNonQuery()
            blnFailed = CBool(Not iResult)
            ' Unlike the CREATE step, a failed column add is only reported and counted. The
            ' function goes on to the next column and can still return True.
            If blnFailed = True Then
                MsgBox("Failed to alter Time Attendance Work Schedule table add Work Schedule Day column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            sqlComm.Dispose()

            'Add column WorkSchd_Type
            SQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_WorkSchd' AND column_name = "
            ' WorkSchd_Type is the only int column in this table; every other column here is
            ' nvarchar.
            SQLcmd = SQL & "'WorkSchd_Type') BEGIN " & _
                  "ALTER TABLE TimeAttd_WorkSchd ADD " & _
                  "WorkSchd_Type int NOT NULL " & _
                  "END"
            sqlComm = New SqlCommand(SQLcmd, SqlConn)
            iResult = sqlComm.ExecuteNonQuery()
            blnFailed = CBool(Not iResult)
            If blnFailed = True Then
                MsgBox("Failed to alter Time Attendance Work Schedule table add Work Schedule Type column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            sqlComm.Dispose()

            'Add column WorkSchd_WorkIN
            SQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_WorkSchd' AND column_name = "
            ' The remaining six columns share one shape, nvarchar(4) NOT NULL, so each holds at
            ' most four characters. Once they all exist, every insert must supply a value for each
            ' of them.
            SQLcmd = SQL & "'WorkSchd_WorkIN') BEGIN " & _
                  "ALTER TABLE TimeAttd_WorkSchd ADD " & _
                  "WorkSchd_WorkIN nvarchar(4) NOT NULL " & _
                  "END"
            sqlComm = New SqlCommand(SQLcmd, SqlConn)
            iResult = sqlComm.ExecuteNonQuery()
            blnFailed = CBool(Not iResult)
            If blnFailed = True Then
                MsgBox("Failed to alter Time Attendance Work Schedule table add Work Schedule Work IN column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            sqlComm.Dispose()

            'Add column WorkSchd_LunchOUT
            SQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_WorkSchd' AND column_name = "
            SQLcmd = SQL & "'WorkSchd_LunchOUT') BEGIN " & _
                  "ALTER TABLE TimeAttd_WorkSchd ADD " & _
                  "WorkSchd_LunchOUT nvarchar(4) NOT NULL " & _
                  "END"
            sqlComm = New SqlCommand(SQLcmd, SqlConn)
            iResult = sqlComm.ExecuteNonQuery()
            blnFailed = CBool(Not iResult)
            If blnFailed = True Then
                MsgBox("Failed to alter Time Attendance Work Schedule table add Work Schedule Lunch OUT column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            sqlComm.Dispose()

            'Add column WorkSchd_LunchIN
            SQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_WorkSchd' AND column_name = "
            SQLcmd = SQL & "'WorkSchd_LunchIN') BEGIN " & _
                  "ALTER TABLE TimeAttd_WorkSchd ADD " & _
                  "WorkSchd_LunchIN nvarchar(4) NOT NULL " & _
                  "END"
            sqlComm = New SqlCommand(SQLcmd, SqlConn)
            iResult = sqlComm.ExecuteNonQuery()
            blnFailed = CBool(Not iResult)
            If blnFailed = True Then
                MsgBox("Failed to alter Time Attendance Work Schedule table add Work Schedule Lunch IN column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            sqlComm.Dispose()

            'Add column WorkSchd_WorkOUT
            SQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_WorkSchd' AND column_name = "
            SQLcmd = SQL & "'WorkSchd_WorkOUT') BEGIN " & _
                  "ALTER TABLE TimeAttd_WorkSchd ADD " & _
                  "WorkSchd_WorkOUT nvarchar(4) NOT NULL " & _
                  "END"
            sqlComm = New SqlCommand(SQLcmd, SqlConn)
            iResult = sqlComm.ExecuteNonQuery()
            blnFailed = CBool(Not iResult)
            If blnFailed = True Then
                MsgBox("Failed to alter Time Attendance Work Schedule table add Work Schedule Work OUT column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            sqlComm.Dispose()

            'Add column WorkSchd_OTStart
            SQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_WorkSchd' AND column_name = "
            SQLcmd = SQL & "'WorkSchd_OTStart') BEGIN " & _
                  "ALTER TABLE TimeAttd_WorkSchd ADD " & _
                  "WorkSchd_OTStart nvarchar(4) NOT NULL " & _
                  "END"
            sqlComm = New SqlCommand(SQLcmd, SqlConn)
            iResult = sqlComm.ExecuteNonQuery()
            blnFailed = CBool(Not iResult)
            If blnFailed = True Then
                MsgBox("Failed to alter Time Attendance Work Schedule table add Work Schedule OT Start column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            sqlComm.Dispose()

            'Add column WorkSchd_OTEnd
            SQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_WorkSchd' AND column_name = "
            SQLcmd = SQL & "'WorkSchd_OTEnd') BEGIN " & _
                  "ALTER TABLE TimeAttd_WorkSchd ADD " & _
                  "WorkSchd_OTEnd nvarchar(4) NOT NULL " & _
                  "END"
            sqlComm = New SqlCommand(SQLcmd, SqlConn)
            iResult = sqlComm.ExecuteNonQuery()
            blnFailed = CBool(Not iResult)
            If blnFailed = True Then
                MsgBox("Failed to alter Time Attendance Work Schedule table add Work Schedule OT End column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            sqlComm.Dispose()

            ' True here means the table exists and no exception occurred. It does not mean every
            ' column was added, because ALTER failures above only raise ErrCount.
            Return True

        Catch ex As Exception
            ' Any exception lands here, whether from a closed connection or a rejected ALTER. It
            ' adds one to ErrCount, passes the message tagged with the method name to
            ' LOG.WriteErrLog under ErrCode.DATABASE, and returns False without a message box.
            ' Columns already added by earlier batches are not removed.
            ErrCount = ErrCount + 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateTimeAttd_WorkSchdTable() : " & ex.Message)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Creates TimeAttd_Remarks if absent, with a single Description column and no ALTER steps. The
    ''' only outcomes are True, False after the CREATE message box, or False after a logged
    ''' exception.
    ''' </summary>
    Private Function CreateTimeAttd_RemarksTable(ByVal SqlConn As SqlClient.SqlConnection) As Boolean
        Dim SQL As String = ""
        Dim SQLcmd As String = ""
        Dim sqlComm As SqlCommand = New SqlCommand
        Dim iResult As Integer
        Dim blnFailed As Boolean

        Try

            'CREATE TABLE
            SQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_Remarks') "
            ' Description has no NOT NULL, so it accepts nulls. The table has no key or unique
            ' constraint, so the same description may appear in many rows.
            SQLcmd = SQL & "BEGIN " & _
                   "CREATE TABLE TimeAttd_Remarks " & _
                   "(" & _
                   "Description nvarchar(50)" & _
                   ") " & _
                   "END"
            sqlComm = New SqlCommand(SQLcmd, SqlConn)
            iResult = sqlComm.ExecuteNonQuery()
            blnFailed = CBool(Not iResult)
            If blnFailed = True Then
                MsgBox("Failed to create Time Attendance Remarks table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
                Return False
            End If
            sqlComm.Dispose()

            Return True

        Catch ex As Exception
            ErrCount = ErrCount + 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateTimeAttd_RemarksTable() : " & ex.Message)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Creates TimeAttd_Schedule if absent with WorkSchd_Set, then adds Type and two int grace
    ''' columns that carry defaults. It follows the same return rules as the work schedule method:
    ''' False only for a failed CREATE check or an exception.
    ''' </summary>
    Private Function CreateTimeAttd_ScheduleTable(ByVal SqlConn As SqlClient.SqlConnection) As Boolean
        Dim SQL As String = ""
        Dim SQLcmd As String = ""
        Dim sqlComm As SqlCommand = New SqlCommand
        Dim iResult As Integer
        Dim blnFailed As Boolean

        Try

            'CREATE TABLE
            SQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_Schedule') "
            SQLcmd = SQL & "BEGIN " & _
                   "CREATE TABLE TimeAttd_Schedule " & _
                   "(" & _
                   "WorkSchd_Set nvarchar(2) NOT NULL" & _
                   ") " & _
                   "END"
            sqlComm = New SqlCommand(SQLcmd, SqlConn)
            iResult = sqlComm.ExecuteNonQuery()
            blnFailed = CBool(Not iResult)
            If blnFailed = True Then
                MsgBox("Failed to create Time Attendance Schedule table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
                Return False
            End If
            sqlComm.Dispose()

            'Add column Type
            SQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_Schedule' AND column_name = "
            ' Type has no NOT NULL, so this ALTER also succeeds on a table that already holds
            ' rows. Those existing rows get null in Type.
            SQLcmd = SQL & "'Type') BEGIN " & _
                  "ALTER TABLE TimeAttd_Schedule ADD " & _
                  "Type nvarchar(4) " & _
                  "END"
            sqlComm = New SqlCommand(SQLcmd, SqlConn)
            iResult = sqlComm.ExecuteNonQuery()
            blnFailed = CBool(Not iResult)
            If blnFailed = True Then
                MsgBox("Failed to alter Time Attendance Schedule table add Type column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            sqlComm.Dispose()

            'Add column GracePWorkLunchIn
            SQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_Schedule' AND column_name = "
            ' The default lets this NOT NULL column be added even when the table holds rows: each
            ' existing row receives 5, and an insert that leaves the column out also stores 5. The
            ' server converts the quoted '5' to the int 5 and gives the default constraint a
            ' generated name.
            SQLcmd = SQL & "'GracePWorkLunchIn') BEGIN " & _
                  "ALTER TABLE TimeAttd_Schedule ADD " & _
                  "GracePWorkLunchIn int NOT NULL Default '5' " & _
                  "END"
            sqlComm = New SqlCommand(SQLcmd, SqlConn)
            iResult = sqlComm.ExecuteNonQuery()
            blnFailed = CBool(Not iResult)
            If blnFailed = True Then
                MsgBox("Failed to alter Time Attendance Schedule table add Grace Period for Work In and Lunch In column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            sqlComm.Dispose()

            'Add column GracePOTValid
            SQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_Schedule' AND column_name = "
            ' This column follows the pattern of the grace column above, with a default of 30. An
            ' existing row, or a new row that omits the column, gets 30.
            SQLcmd = SQL & "'GracePOTValid') BEGIN " & _
                  "ALTER TABLE TimeAttd_Schedule ADD " & _
                  "GracePOTValid int NOT NULL Default '30' " & _
                  "END"
            sqlComm = New SqlCommand(SQLcmd, SqlConn)
            iResult = sqlComm.ExecuteNonQuery()
            blnFailed = CBool(Not iResult)
            If blnFailed = True Then
                MsgBox("Failed to alter Time Attendance Schedule table add Grace Period for OT to be Validated column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            sqlComm.Dispose()

            ' Reached even after failed ALTER checks; ErrCount is the only record of them.
            Return True

        Catch ex As Exception
            ErrCount = ErrCount + 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateTimeAttd_ScheduleTable() : " & ex.Message)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Creates TimeAttd_FlexWorkSchd if absent with WorkSchd_Set, then adds eight columns in order.
    ''' Apart from WorkSchd_Set, every column here is nullable nvarchar. Each ALTER can therefore
    ''' succeed on a table that already has rows, which then hold null in the new column.
    ''' </summary>
    Private Function CreateTimeAttd_FlexWorkSchdTable(ByVal SqlConn As SqlClient.SqlConnection) As Boolean
        Dim SQL As String = ""
        Dim SQLcmd As String = ""
        Dim sqlComm As SqlCommand = New SqlCommand
        Dim iResult As Integer
        Dim blnFailed As Boolean

        Try

            'CREATE TABLE
            SQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_FlexWorkSchd') "
            SQLcmd = SQL & "BEGIN " & _
                   "CREATE TABLE TimeAttd_FlexWorkSchd " & _
                   "(" & _
                   "WorkSchd_Set nvarchar(2) NOT NULL" & _
                   ") " & _
                   "END"
            sqlComm = New SqlCommand(SQLcmd, SqlConn)
            iResult = sqlComm.ExecuteNonQuery()
            blnFailed = CBool(Not iResult)
            If blnFailed = True Then
                MsgBox("Failed to create Time Attendance Flexible Schedule table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
                Return False
            End If
            sqlComm.Dispose()

            'Add column TotalWork_Hour
            SQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_FlexWorkSchd' AND column_name = "
            ' The two TotalWork columns are nvarchar(2), so each holds at most two characters,
            ' while the six later columns allow four. The server stores all of them as text, with
            ' no range check on their contents.
            SQLcmd = SQL & "'TotalWork_Hour') BEGIN " & _
                  "ALTER TABLE TimeAttd_FlexWorkSchd ADD " & _
                  "TotalWork_Hour nvarchar(2) " & _
                  "END"
            sqlComm = New SqlCommand(SQLcmd, SqlConn)
            iResult = sqlComm.ExecuteNonQuery()
            blnFailed = CBool(Not iResult)
            If blnFailed = True Then
                MsgBox("Failed to alter Time Attendance Flexible Schedule table add Total Work Hour column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            sqlComm.Dispose()

            'Add column TotalWork_Min
            SQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_FlexWorkSchd' AND column_name = "
            SQLcmd = SQL & "'TotalWork_Min') BEGIN " & _
                  "ALTER TABLE TimeAttd_FlexWorkSchd ADD " & _
                  "TotalWork_Min nvarchar(2) " & _
                  "END"
            sqlComm = New SqlCommand(SQLcmd, SqlConn)
            iResult = sqlComm.ExecuteNonQuery()
            blnFailed = CBool(Not iResult)
            If blnFailed = True Then
                MsgBox("Failed to alter Time Attendance Flexible Schedule table add Total Work Min column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            sqlComm.Dispose()

            'Add column StartWorkTime
            SQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_FlexWorkSchd' AND column_name = "
            SQLcmd = SQL & "'StartWorkTime') BEGIN " & _
                  "ALTER TABLE TimeAttd_FlexWorkSchd ADD " & _
                  "StartWorkTime nvarchar(4) " & _
                  "END"
            sqlComm = New SqlCommand(SQLcmd, SqlConn)
            iResult = sqlComm.ExecuteNonQuery()
            blnFailed = CBool(Not iResult)
            If blnFailed = True Then
                MsgBox("Failed to alter Time Attendance Flexible Schedule table add Start Work Time column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            sqlComm.Dispose()

            'Add column GraceBeforeStart
            SQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_FlexWorkSchd' AND column_name = "
            SQLcmd = SQL & "'GraceBeforeStart') BEGIN " & _
                  "ALTER TABLE TimeAttd_FlexWorkSchd ADD " & _
                  "GraceBeforeStart nvarchar(4) " & _
                  "END"
            sqlComm = New SqlCommand(SQLcmd, SqlConn)
            iResult = sqlComm.ExecuteNonQuery()
            blnFailed = CBool(Not iResult)
            If blnFailed = True Then
                MsgBox("Failed to alter Time Attendance Flexible Schedule table add Grace Before Start column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            sqlComm.Dispose()

            'Add column GraceAfterStart
            SQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_FlexWorkSchd' AND column_name = "
            SQLcmd = SQL & "'GraceAfterStart') BEGIN " & _
                  "ALTER TABLE TimeAttd_FlexWorkSchd ADD " & _
                  "GraceAfterStart nvarchar(4) " & _
                  "END"
            sqlComm = New SqlCommand(SQLcmd, SqlConn)
            iResult = sqlComm.ExecuteNonQuery()
            blnFailed = CBool(Not iResult)
            If blnFailed = True Then
                MsgBox("Failed to alter Time Attendance Flexible Schedule table add Grace After Start column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            sqlComm.Dispose()

            'Add column BreakDur
            SQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_FlexWorkSchd' AND column_name = "
            SQLcmd = SQL & "'BreakDur') BEGIN " & _
                  "ALTER TABLE TimeAttd_FlexWorkSchd ADD " & _
                  "BreakDur nvarchar(4) " & _
                  "END"
            sqlComm = New SqlCommand(SQLcmd, SqlConn)
            iResult = sqlComm.ExecuteNonQuery()
            blnFailed = CBool(Not iResult)
            If blnFailed = True Then
                MsgBox("Failed to alter Time Attendance Flexible Schedule table add Break Duration column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            sqlComm.Dispose()

            'Add column MaxOTDur
            SQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_FlexWorkSchd' AND column_name = "
            SQLcmd = SQL & "'MaxOTDur') BEGIN " & _
                  "ALTER TABLE TimeAttd_FlexWorkSchd ADD " & _
                  "MaxOTDur nvarchar(4) " & _
                  "END"
            sqlComm = New SqlCommand(SQLcmd, SqlConn)
            iResult = sqlComm.ExecuteNonQuery()
            blnFailed = CBool(Not iResult)
            ' A failed check here is counted but still lets MinOTStartDur be tried next. The
            ' columns that end up present may therefore have a gap in the middle of this list.
            If blnFailed = True Then
                MsgBox("Failed to alter Time Attendance Flexible Schedule table add Max OT Duration column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            sqlComm.Dispose()

            'Add column MinOTStartDur
            SQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_FlexWorkSchd' AND column_name = "
            SQLcmd = SQL & "'MinOTStartDur') BEGIN " & _
                  "ALTER TABLE TimeAttd_FlexWorkSchd ADD " & _
                  "MinOTStartDur nvarchar(4) " & _
                  "END"
            sqlComm = New SqlCommand(SQLcmd, SqlConn)
            iResult = sqlComm.ExecuteNonQuery()
            blnFailed = CBool(Not iResult)
            If blnFailed = True Then
                MsgBox("Failed to alter Time Attendance Flexible Schedule table add Min OT Start Duration column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            sqlComm.Dispose()

            ' Returns True once the table exists, no matter how many of the eight column adds were
            ' reported as failed.
            Return True

        Catch ex As Exception
            ErrCount = ErrCount + 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateTimeAttd_FlexWorkSchdTable() : " & ex.Message)
            Return False
        End Try

    End Function
#End Region

#Region "Standalone Timer"
    ''' <summary>
    ''' Creates the Timer table if absent, keyed by TimerTag, then adds four StartTimeNN/EndTimeNN
    ''' pairs numbered 01 to 04, all nvarchar(4) NOT NULL. Error handling matches the time
    ''' attendance methods: the CREATE check stops the function, while a failed ALTER check is only
    ''' counted.
    ''' </summary>
    Private Function CreateTimerTable(ByVal SqlConn As SqlClient.SqlConnection) As Boolean
        Dim SQL As String = ""
        Dim SQLcmd As String = ""
        Dim sqlComm As SqlCommand = New SqlCommand
        Dim iResult As Integer
        Dim blnFailed As Boolean

        Try

            'CREATE TABLE
            SQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Timer') "
            ' TimerTag is the primary key, so each tag appears at most once and can never be null.
            ' The server names the key constraint itself.
            SQLcmd = SQL & "BEGIN " & _
                   "CREATE TABLE Timer " & _
                   "(" & _
                   "TimerTag nvarchar(25) NOT NULL PRIMARY KEY" & _
                   ") " & _
                   "END"
            sqlComm = New SqlCommand(SQLcmd, SqlConn)
            iResult = sqlComm.ExecuteNonQuery()
            blnFailed = CBool(Not iResult)
            If blnFailed = True Then
                MsgBox("Failed to create Timer table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
                Return False
            End If
            sqlComm.Dispose()

            'Add column StartTime01
            SQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Timer' AND column_name = "
            ' These eight columns are NOT NULL without defaults, so they can be added only while
            ' Timer has no rows. An ALTER against a populated Timer raises an error that the Catch
            ' block turns into False, and the remaining pairs are not added. Once all eight exist,
            ' a row giving only TimerTag and StartTime01 is refused.
            SQLcmd = SQL & "'StartTime01') BEGIN " & _
                  "ALTER TABLE Timer ADD " & _
                  "StartTime01 nvarchar(4) NOT NULL " & _
                  "END"
            sqlComm = New SqlCommand(SQLcmd, SqlConn)
            iResult = sqlComm.ExecuteNonQuery()
            blnFailed = CBool(Not iResult)
            If blnFailed = True Then
                MsgBox("Failed to alter Timer add Start Time 1 column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            sqlComm.Dispose()

            'Add column EndTime01
            SQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Timer' AND column_name = "
            SQLcmd = SQL & "'EndTime01') BEGIN " & _
                  "ALTER TABLE Timer ADD " & _
                  "EndTime01 nvarchar(4) NOT NULL " & _
                  "END"
            sqlComm = New SqlCommand(SQLcmd, SqlConn)
            iResult = sqlComm.ExecuteNonQuery()
            blnFailed = CBool(Not iResult)
            If blnFailed = True Then
                MsgBox("Failed to alter Timer add End Time 1 column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            sqlComm.Dispose()

            'Add column StartTime02
            SQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Timer' AND column_name = "
            SQLcmd = SQL & "'StartTime02') BEGIN " & _
                  "ALTER TABLE Timer ADD " & _
                  "StartTime02 nvarchar(4) NOT NULL " & _
                  "END"
            sqlComm = New SqlCommand(SQLcmd, SqlConn)
            iResult = sqlComm.ExecuteNonQuery()
            blnFailed = CBool(Not iResult)
            If blnFailed = True Then
                MsgBox("Failed to alter Timer add Start Time 2 column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            sqlComm.Dispose()

            'Add column EndTime02
            SQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Timer' AND column_name = "
            SQLcmd = SQL & "'EndTime02') BEGIN " & _
                  "ALTER TABLE Timer ADD " & _
                  "EndTime02 nvarchar(4) NOT NULL " & _
                  "END"
            sqlComm = New SqlCommand(SQLcmd, SqlConn)
            iResult = sqlComm.ExecuteNonQuery()
            blnFailed = CBool(Not iResult)
            If blnFailed = True Then
                MsgBox("Failed to alter Timer add End Time 2 column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            sqlComm.Dispose()

            'Add column StartTime03
            SQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Timer' AND column_name = "
            SQLcmd = SQL & "'StartTime03') BEGIN " & _
                  "ALTER TABLE Timer ADD " & _
                  "StartTime03 nvarchar(4) NOT NULL " & _
                  "END"
            sqlComm = New SqlCommand(SQLcmd, SqlConn)
            iResult = sqlComm.ExecuteNonQuery()
            blnFailed = CBool(Not iResult)
            If blnFailed = True Then
                MsgBox("Failed to alter Timer add Start Time 3 column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            sqlComm.Dispose()

            'Add column EndTime03
            SQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Timer' AND column_name = "
            ' Pairs go in number order, start before end. If this EndTime03 step throws, Timer
            ' keeps pairs 01 and 02 plus StartTime03, while EndTime03 and pair 04 stay absent
            ' until a later run adds them.
            SQLcmd = SQL & "'EndTime03') BEGIN " & _
                  "ALTER TABLE Timer ADD " & _
                  "EndTime03 nvarchar(4) NOT NULL " & _
                  "END"
            sqlComm = New SqlCommand(SQLcmd, SqlConn)
            iResult = sqlComm.ExecuteNonQuery()
            blnFailed = CBool(Not iResult)
            If blnFailed = True Then
                MsgBox("Failed to alter Timer add End Time 3 column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            sqlComm.Dispose()

            'Add column StartTime04
            SQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Timer' AND column_name = "
            SQLcmd = SQL & "'StartTime04') BEGIN " & _
                  "ALTER TABLE Timer ADD " & _
                  "StartTime04 nvarchar(4) NOT NULL " & _
                  "END"
            sqlComm = New SqlCommand(SQLcmd, SqlConn)
            iResult = sqlComm.ExecuteNonQuery()
            blnFailed = CBool(Not iResult)
            If blnFailed = True Then
                MsgBox("Failed to alter Timer add Start Time 4 column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            sqlComm.Dispose()

            'Add column EndTime04
            SQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Timer' AND column_name = "
            SQLcmd = SQL & "'EndTime04') BEGIN " & _
                  "ALTER TABLE Timer ADD " & _
                  "EndTime04 nvarchar(4) NOT NULL " & _
                  "END"
            sqlComm = New SqlCommand(SQLcmd, SqlConn)
            iResult = sqlComm.ExecuteNonQuery()
            blnFailed = CBool(Not iResult)
            If blnFailed = True Then
                MsgBox("Failed to alter Timer add End Time 4 column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            sqlComm.Dispose()

            ' As in the other methods, True reports only that the CREATE check passed and no
            ' exception occurred.
            Return True

        Catch ex As Exception
            ' The method name goes into the log text, so the entry shows which table's setup
            ' threw. ErrCount rises by one for the exception, on top of any ALTER failures already
            ' counted in this call.
            ErrCount = ErrCount + 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateTimerTable() : " & ex.Message)
            Return False
        End Try

    End Function
#End Region

End Class
