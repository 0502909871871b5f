' Creates or extends four SQL Server tables on an already open connection: Reaction, Reader,
' ReaderTimer and ReaderTimezone. Each step is a guarded batch. The first batch creates the table
' with one starting column when information_schema.columns lists no columns for that name. Each
' further batch runs ALTER TABLE ADD only when the named column is missing, so a repeat run on an
' existing database adds only what is absent. When table creation is reported as failed, the
' method returns False at once. A failed column step shows a message box, increments the form's
' shared ErrCount and moves on. A thrown exception is logged, counted and ends the method with
' False.
Imports System.Data.SqlClient
Imports System.Data.Sql
Imports Microsoft.Win32
Partial Public Class frmSQLSetup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True after attempting the Reaction table and its 37 added columns: DevType1-2,
    ''' DevPointA1-A16, DevPointB1-B16, TimezoneTag and OperationTag1-2. Returns False when table
    ''' creation is reported as failed or when any statement throws. The connection passed in must
    ''' already be open. ExecuteNonQuery on a closed connection throws, and the Catch turns that
    ''' into False.
    ''' </summary>
    Private Function CreateReactionTable(ByVal SqlConn As SqlConnection) As Boolean
        Dim Qry As String = ""
        Dim SqlText As String = ""
        Dim SqlCmd As New SqlClient.SqlCommand

        Try
            ' The table counts as present when information_schema.columns lists any column for
            ' that table name. No schema is tested, so a Reaction table in any schema visible to
            ' the login also suppresses the CREATE.
            Qry = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Reaction') "
            SqlText = Qry & "BEGIN CREATE TABLE Reaction (ReactionTag nvarchar(25) NOT NULL PRIMARY KEY) END"
            SqlCmd = New SqlClient.SqlCommand(SqlText, SqlConn)
            ' Not is applied to the Integer row count, so it is a bitwise complement converted to
            ' Boolean. The result is False only for -1, and ExecuteNonQuery reports -1 for
            ' statements other than INSERT, UPDATE and DELETE. The message branch therefore runs
            ' only for some other count. A real server error arrives as an exception and goes to
            ' the Catch instead.
            If Not (SqlCmd.ExecuteNonQuery()) Then
                MsgBox("Failed to create Reaction table", , "SQL Setup")
                ErrCount = ErrCount + 1
                Return (False)
            End If
            ' Each command is disposed before SqlCmd is pointed at the next one. Disposing a
            ' command leaves the connection open, and the connection remains the caller's to
            ' close.
            SqlCmd.Dispose()

            'create default columns DevType1 - DevType2
            For i As Integer = 1 To 2
                Qry = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Reaction' AND column_name = "
                ' For i = 2 the batch ends with "column_name = 'DevType2') BEGIN ALTER TABLE
                ' Reaction ADD DevType2 nvarchar(2) NOT NULL END". The column is NOT NULL with no
                ' DEFAULT. SQL Server rejects such an ADD when the table already holds rows, and
                ' the exception then skips every remaining column in this method.
                SqlText = Qry & "'DevType" & i & "') BEGIN ALTER TABLE Reaction ADD DevType" & i & " nvarchar(2) NOT NULL END"
                SqlCmd = New SqlClient.SqlCommand(SqlText, SqlConn)

                If Not (SqlCmd.ExecuteNonQuery()) Then
                    MsgBox("Failed to alter Reaction table add Device Type " & i & " column", , "SQL Setup")
                    ErrCount = ErrCount + 1
                End If
                SqlCmd.Dispose()
            Next

            'create default columns DevPointA1 - DevPointB16
            For j As Integer = 1 To 2
                Dim point As String = ""
                ' j picks the letter: 1 gives A and 2 gives B. The nested loops yield 32 names,
                ' DevPointA1 to DevPointA16 and then DevPointB1 to DevPointB16.
                If (j = 1) Then point = "A" Else point = "B"
                For i As Integer = 1 To 16
                    Qry = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Reaction' AND column_name = "
                    ' For j = 2 and i = 7 both the existence check and the ALTER name DevPointB7.
                    ' The two must stay in step, or the guard would test one column and add
                    ' another, and a second run would fail on the duplicate.
                    SqlText = Qry & "'DevPoint" & point & i & "') BEGIN ALTER TABLE Reaction ADD DevPoint" & point & i & " nvarchar(25) NOT NULL END"
                    SqlCmd = New SqlClient.SqlCommand(SqlText, SqlConn)

                    If Not (SqlCmd.ExecuteNonQuery()) Then
                        MsgBox("Failed to alter Reaction table add Device Point " & i & " column", , "SQL Setup")
                        ErrCount = ErrCount + 1
                    End If
                    SqlCmd.Dispose()
                Next
            Next

            'create Timezone Tag column
            Qry = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Reaction' AND column_name = "
            ' Each ADD appends at the end of the table. On a freshly created table, this order
            ' places TimezoneTag after the 32 DevPoint columns and before OperationTag1-2, which
            ' is the order SELECT * returns.
            SqlText = Qry & "'TimezoneTag') BEGIN ALTER TABLE Reaction ADD TimezoneTag nvarchar(25) NOT NULL END"
            SqlCmd = New SqlClient.SqlCommand(SqlText, SqlConn)

            If Not (SqlCmd.ExecuteNonQuery()) Then
                MsgBox("Failed to alter Reaction table addTimezone Tag column", , "SQL Setup")
                ErrCount = ErrCount + 1
            End If

            'create default columns OperationTag1 - OperationTag2
            For i As Integer = 1 To 2
                Qry = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Reaction' AND column_name = "
                ' For i = 1 this adds OperationTag1 nvarchar(25) NOT NULL. Like the other
                ' undefaulted NOT NULL columns, it can only be added while Reaction has no rows.
                SqlText = Qry & "'OperationTag" & i & "') BEGIN ALTER TABLE Reaction ADD OperationTag" & i & " nvarchar(25) NOT NULL END"
                SqlCmd = New SqlClient.SqlCommand(SqlText, SqlConn)

                If Not (SqlCmd.ExecuteNonQuery()) Then
                    MsgBox("Failed to alter Reaction table add Operation Tag" & i & " column", , "SQL Setup")
                    ErrCount = ErrCount + 1
                End If
                SqlCmd.Dispose()
            Next
            ' True is returned even when some column steps showed a failure message. Those steps
            ' are recorded only in ErrCount, so a caller needs ErrCount as well as the return
            ' value to know whether every column was added.
            SqlCmd.Dispose()
            Return (True)

        Catch ex As Exception
            ' Reached for a SqlException from the server, such as an undefaulted NOT NULL ADD on a
            ' populated table, and for other failures such as a closed connection. No message box
            ' is shown here; the count and the log entry are the only record.
            ErrCount = ErrCount + 1
            LOG.WriteErrLog(clsLogs.clsLogs.lType.ErrorLog, "frmSQLSetup - CreateReactionTable() : " & ex.Message)
            Return (False)
        End Try
    End Function

    ''' <summary>
    ''' Ensures the Reader table keyed on ReaderTag plus 25 further columns. Whether each ADD can
    ''' succeed on a table that already has rows depends on its definition. Nullable columns and NOT
    ''' NULL columns with a DEFAULT can be added; NOT NULL columns without a DEFAULT cannot.
    ''' </summary>
    Private Function CreateReaderTable(ByVal SqlConn As SqlConnection) As Boolean
        Dim Qry As String = ""
        Dim SqlText As String = ""
        Dim SqlCmd As New SqlClient.SqlCommand

        Try
            ' Create Reader table if it does not exist
            Qry = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Reader') "
            ' ReaderTag is the primary key, so each reader tag is unique and an insert that
            ' repeats one raises a key violation.
            SqlText = Qry & "BEGIN CREATE TABLE Reader (ReaderTag nvarchar(25) NOT NULL PRIMARY KEY) END"
            SqlCmd = New SqlClient.SqlCommand(SqlText, SqlConn)

            ' Only a failed CREATE ends the method early with False. Every later column step
            ' counts its failure and continues.
            If Not (SqlCmd.ExecuteNonQuery()) Then
                MsgBox("Failed to create Reader table", , "SQL Setup")
                ErrCount = ErrCount + 1
                Return (False)
            End If
            SqlCmd.Dispose()

            ' Create "Unit No" column in Reader table if it does not exist
            Qry = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Reader' AND column_name = "
            ' UnitNo is NOT NULL without a DEFAULT. On a Reader table that already has rows, this
            ' ADD throws, and the Catch then abandons every later column, including the defaulted
            ' ones further down.
            SqlText = Qry & "'UnitNo') BEGIN ALTER TABLE Reader ADD UnitNo nvarchar(4) NOT NULL END"
            SqlCmd = New SqlClient.SqlCommand(SqlText, SqlConn)

            If Not (SqlCmd.ExecuteNonQuery()) Then
                MsgBox("Failed to alter Reader table add Unit No. column", , "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlCmd.Dispose()

            ' Create "Controller Type" column in Reader table if it does not exist
            Qry = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Reader' AND column_name = "
            SqlText = Qry & "'ControllerType') BEGIN ALTER TABLE Reader ADD ControllerType nvarchar(2) NOT NULL END"
            SqlCmd = New SqlClient.SqlCommand(SqlText, SqlConn)

            If Not (SqlCmd.ExecuteNonQuery()) Then
                MsgBox("Failed to alter Reader table add Controller Type column", , "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlCmd.Dispose()

            ' Create "Description" column in Reader table if it does not exist
            Qry = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Reader' AND column_name = "
            ' Description, AreaIn and AreaOut are the only Reader columns that allow NULL.
            ' Existing rows receive NULL in them, so code that reads these fields has to allow for
            ' it.
            SqlText = Qry & "'Description') BEGIN ALTER TABLE Reader ADD Description nvarchar(255) END"
            SqlCmd = New SqlClient.SqlCommand(SqlText, SqlConn)

            If Not (SqlCmd.ExecuteNonQuery()) Then
                MsgBox("Failed to alter Reader table add Controller Type column", , "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlCmd.Dispose()

            ' Create "Area In" column in Reader table if it does not exist
            Qry = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Reader' AND column_name = "
            SqlText = Qry & "'AreaIn') BEGIN ALTER TABLE Reader ADD AreaIn nvarchar(25) END"
            SqlCmd = New SqlClient.SqlCommand(SqlText, SqlConn)

            If Not (SqlCmd.ExecuteNonQuery()) Then
                MsgBox("Failed to alter Reader table add Area In column", , "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlCmd.Dispose()

            ' Create "Area Out" column in Reader table if it does not exist
            Qry = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Reader' AND column_name = "
            SqlText = Qry & "'AreaOut') BEGIN ALTER TABLE Reader ADD AreaOut nvarchar(25) END"
            SqlCmd = New SqlClient.SqlCommand(SqlText, SqlConn)

            If Not (SqlCmd.ExecuteNonQuery()) Then
                MsgBox("Failed to alter Reader table add Area Out column", , "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlCmd.Dispose()

            ' Create "PIN Offset" column in Reader table if it does not exist
            Qry = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Reader' AND column_name = "
            ' PINOffset and LockReleaseTime hold at most two characters and have no DEFAULT. Like
            ' UnitNo, they can only be added while Reader is empty.
            SqlText = Qry & "'PINOffset') BEGIN ALTER TABLE Reader ADD PINOffset nvarchar(2) NOT NULL END"
            SqlCmd = New SqlClient.SqlCommand(SqlText, SqlConn)

            If Not (SqlCmd.ExecuteNonQuery()) Then
                MsgBox("Failed to alter Reader table add PIN Offset column", , "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlCmd.Dispose()

            ' Create "Lock Release Time" column in Reader table if it does not exist
            Qry = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Reader' AND column_name = "
            SqlText = Qry & "'LockReleaseTime') BEGIN ALTER TABLE Reader ADD LockReleaseTime nvarchar(2) NOT NULL END"
            SqlCmd = New SqlClient.SqlCommand(SqlText, SqlConn)

            If Not (SqlCmd.ExecuteNonQuery()) Then
                MsgBox("Failed to alter Reader table add Lock Release Time column", , "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlCmd.Dispose()

            'ATZ LR STARTS
            ' Create "ATZ Lock Release" column in Reader table if it does not exist
            Qry = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Reader' AND column_name = "
            ' A DEFAULT given together with NOT NULL makes SQL Server fill existing rows with that
            ' default. This ADD therefore succeeds on a populated table, unlike the undefaulted
            ' NOT NULL columns above it.
            SqlText = Qry & "'ATZ_LockRelease') BEGIN ALTER TABLE Reader ADD ATZ_LockRelease nvarchar(25) NOT NULL DEFAULT '' END"
            SqlCmd = New SqlClient.SqlCommand(SqlText, SqlConn)

            If Not (SqlCmd.ExecuteNonQuery()) Then
                MsgBox("Failed to alter Reader table add Lock Release Time column", , "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlCmd.Dispose()

            ' Create "Enable ATZ Lock Release" column in Reader table if it does not exist
            Qry = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Reader' AND column_name = "
            ' Existing rows get '0', the value the reader forms store for a disabled lock release.
            SqlText = Qry & "'Enable_ATZLR') BEGIN ALTER TABLE Reader ADD Enable_ATZLR nvarchar(1) NOT NULL DEFAULT '0' END"
            SqlCmd = New SqlClient.SqlCommand(SqlText, SqlConn)

            If Not (SqlCmd.ExecuteNonQuery()) Then
                MsgBox("Failed to alter Reader table add Lock Release Time column", , "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlCmd.Dispose()
            'ATZ LR ENDS

            'ATZ PIN STARTS
            ' Create "ATZ PIN" column in Reader table if it does not exist
            Qry = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Reader' AND column_name = "
            ' ATZ_PIN follows the same pattern as ATZ_LockRelease: nvarchar(25), NOT NULL, with a
            ' DEFAULT that fills existing rows.
            SqlText = Qry & "'ATZ_PIN') BEGIN ALTER TABLE Reader ADD ATZ_PIN nvarchar(25) NOT NULL DEFAULT '' END"
            SqlCmd = New SqlClient.SqlCommand(SqlText, SqlConn)

            If Not (SqlCmd.ExecuteNonQuery()) Then
                MsgBox("Failed to alter Reader table add ATZ PIN column", , "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlCmd.Dispose()

            'ATZ PIN ENDS

            ' Create "Anti Passback" column in Reader table if it does not exist
            Qry = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Reader' AND column_name = "
            ' AntiPassback, InhibitAccess, CardDatabase, CardPIN and DoorSensor are one-character
            ' NOT NULL columns with no DEFAULT. They share UnitNo's rule: they can only be added
            ' while Reader holds no rows.
            SqlText = Qry & "'AntiPassback') BEGIN ALTER TABLE Reader ADD AntiPassback nvarchar(1) NOT NULL END"
            SqlCmd = New SqlClient.SqlCommand(SqlText, SqlConn)

            If Not (SqlCmd.ExecuteNonQuery()) Then
                MsgBox("Failed to alter Reader table add Anti Passback column", , "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlCmd.Dispose()

            ' Create "Inhibit Access" column in Reader table if it does not exist
            Qry = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Reader' AND column_name = "
            SqlText = Qry & "'InhibitAccess') BEGIN ALTER TABLE Reader ADD InhibitAccess nvarchar(1) NOT NULL END"
            SqlCmd = New SqlClient.SqlCommand(SqlText, SqlConn)

            If Not (SqlCmd.ExecuteNonQuery()) Then
                MsgBox("Failed to alter Reader table add Inhibit Access column", , "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlCmd.Dispose()

            ' Create "Card Database" column in Reader table if it does not exist
            Qry = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Reader' AND column_name = "
            SqlText = Qry & "'CardDatabase') BEGIN ALTER TABLE Reader ADD CardDatabase nvarchar(1) NOT NULL END"
            SqlCmd = New SqlClient.SqlCommand(SqlText, SqlConn)

            If Not (SqlCmd.ExecuteNonQuery()) Then
                MsgBox("Failed to alter Reader table add Card Database column", , "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlCmd.Dispose()

            ' Create "Card PIN" column in Reader table if it does not exist
            Qry = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Reader' AND column_name = "
            SqlText = Qry & "'CardPIN') BEGIN ALTER TABLE Reader ADD CardPIN nvarchar(1) NOT NULL END"
            SqlCmd = New SqlClient.SqlCommand(SqlText, SqlConn)

            If Not (SqlCmd.ExecuteNonQuery()) Then
                MsgBox("Failed to alter Reader table add Card PIN column", , "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlCmd.Dispose()

            ' Create "Door Sensor" column in Reader table if it does not exist
            Qry = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Reader' AND column_name = "
            SqlText = Qry & "'DoorSensor') BEGIN ALTER TABLE Reader ADD DoorSensor nvarchar(1) NOT NULL END"
            SqlCmd = New SqlClient.SqlCommand(SqlText, SqlConn)

            If Not (SqlCmd.ExecuteNonQuery()) Then
                MsgBox("Failed to alter Reader table add Door Sensor column", , "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlCmd.Dispose()

            ' Create "Event Type" column in Reader table if it does not exist
            Qry = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Reader' AND column_name = "
            ' EventType, EventDuration and KeypadType default to '00', two characters that fill
            ' the nvarchar(2) width. Existing rows receive that text when each column is added.
            SqlText = Qry & "'EventType') BEGIN ALTER TABLE Reader ADD EventType nvarchar(2) NOT NULL DEFAULT '00' END"
            SqlCmd = New SqlClient.SqlCommand(SqlText, SqlConn)

            If Not (SqlCmd.ExecuteNonQuery()) Then
                MsgBox("Failed to alter Reader table add Event Type column", , "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlCmd.Dispose()

            ' Create "Event Duration" column in Reader table if it does not exist
            Qry = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Reader' AND column_name = "
            SqlText = Qry & "'EventDuration') BEGIN ALTER TABLE Reader ADD EventDuration nvarchar(2) NOT NULL DEFAULT '00' END"
            SqlCmd = New SqlClient.SqlCommand(SqlText, SqlConn)

            If Not (SqlCmd.ExecuteNonQuery()) Then
                MsgBox("Failed to alter Reader table add Event Duration column", , "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlCmd.Dispose()

            'Add keypad type in reader
            Qry = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Reader' AND column_name = "
            SqlText = Qry & "'KeypadType') BEGIN ALTER TABLE Reader ADD KeypadType nvarchar(2) NOT NULL DEFAULT '00' END"
            SqlCmd = New SqlClient.SqlCommand(SqlText, SqlConn)

            If Not (SqlCmd.ExecuteNonQuery()) Then
                MsgBox("Failed to alter Reader table add Keypad Type column", , "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlCmd.Dispose()

            ' Create "Floor Plan" column in Reader table if it does not exist
            Qry = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Reader' AND column_name = "
            ' FloorPlan is nvarchar(25) NOT NULL without a DEFAULT. It sits among defaulted
            ' columns, so a populated Reader table stops here, and the columns that follow are not
            ' attempted.
            SqlText = Qry & "'FloorPlan') BEGIN ALTER TABLE Reader ADD FloorPlan nvarchar(25) NOT NULL END"
            SqlCmd = New SqlClient.SqlCommand(SqlText, SqlConn)

            If Not (SqlCmd.ExecuteNonQuery()) Then
                MsgBox("Failed to alter Reader table add Floor Plan column", , "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlCmd.Dispose()

            ' Create "Door Open Time" column in Reader table if it does not exist
            Qry = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Reader' AND column_name = "
            ' DoorOpenTime defaults to '5' and CommType defaults to '1'. Each is one character in
            ' an nvarchar(2) column. The values are stored as text, so any numeric use of them
            ' requires a conversion.
            SqlText = Qry & "'DoorOpenTime') BEGIN ALTER TABLE Reader ADD DoorOpenTime nvarchar(2) NOT NULL DEFAULT '5' END"
            SqlCmd = New SqlClient.SqlCommand(SqlText, SqlConn)

            If Not (SqlCmd.ExecuteNonQuery()) Then
                MsgBox("Failed to alter Reader table add Door Open Time column", , "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlCmd.Dispose()

            ' Create "Communication Type" column in Reader table if it does not exist
            Qry = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Reader' AND column_name = "
            SqlText = Qry & "'CommType') BEGIN ALTER TABLE Reader ADD CommType nvarchar(2) NOT NULL DEFAULT '1' END"
            SqlCmd = New SqlClient.SqlCommand(SqlText, SqlConn)

            If Not (SqlCmd.ExecuteNonQuery()) Then
                MsgBox("Failed to alter Reader table add Communication Type column", , "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlCmd.Dispose()

            ' Create "Terminal Server Tag" column in Reader table if it does not exist
            Qry = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Reader' AND column_name = "
            ' TermSvrTag has the same nvarchar(25) width as ReaderTag. Its DEFAULT lets the column
            ' be added to a table that already has readers.
            SqlText = Qry & "'TermSvrTag') BEGIN ALTER TABLE Reader ADD TermSvrTag nvarchar(25) NOT NULL DEFAULT '' END"
            SqlCmd = New SqlClient.SqlCommand(SqlText, SqlConn)

            If Not (SqlCmd.ExecuteNonQuery()) Then
                MsgBox("Failed to alter Reader table add Terminal Sever Tag column", , "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlCmd.Dispose()

            ' Create "Security Status" column in Reader table if it does not exist
            Qry = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Reader' AND column_name = "
            ' SecurityStatus is a one-character column that existing rows receive as '0'.
            SqlText = Qry & "'SecurityStatus') BEGIN ALTER TABLE Reader ADD SecurityStatus nvarchar(1) NOT NULL DEFAULT '0' END"
            SqlCmd = New SqlClient.SqlCommand(SqlText, SqlConn)

            If Not (SqlCmd.ExecuteNonQuery()) Then
                MsgBox("Failed to alter Reader table add Security Status column", , "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlCmd.Dispose()

            ' Create "Enable Push Button Timezone" column in Reader table if it does not exist
            Qry = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Reader' AND column_name = "
            ' The two push-button columns differ in shape. EnPBTZ is nvarchar(2) with default
            ' '00', while UnPBTZ below is nvarchar(25) with an empty default, the same width as
            ' the tag columns.
            SqlText = Qry & "'EnPBTZ') BEGIN ALTER TABLE Reader ADD EnPBTZ nvarchar(2) NOT NULL DEFAULT '00' END"
            SqlCmd = New SqlClient.SqlCommand(SqlText, SqlConn)

            If Not (SqlCmd.ExecuteNonQuery()) Then
                MsgBox("Failed to alter Reader table add Enable Push Button Timezone column", , "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlCmd.Dispose()

            ' Create "Unlock Push Button Timezone" column in Reader table if it does not exist
            Qry = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Reader' AND column_name = "
            SqlText = Qry & "'UnPBTZ') BEGIN ALTER TABLE Reader ADD UnPBTZ nvarchar(25) NOT NULL DEFAULT '' END"
            SqlCmd = New SqlClient.SqlCommand(SqlText, SqlConn)

            If Not (SqlCmd.ExecuteNonQuery()) Then
                MsgBox("Failed to alter Reader table add Unlock Push Button Timezone column", , "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlCmd.Dispose()


            ' As in CreateReactionTable, True only means no exception occurred. Column steps that
            ' reported failure are visible only through ErrCount.
            Return (True)

        Catch ex As Exception
            ErrCount = ErrCount + 1
            ' The message is prefixed with the form and method name, so the log shows which table
            ' step threw.
            LOG.WriteErrLog(clsLogs.clsLogs.lType.ErrorLog, "frmSQLSetup - CreateReaderTable() : " & ex.Message)
            Return (False)
        End Try
    End Function

    ''' <summary>
    ''' Ensures ReaderTimer with three NOT NULL text columns: RdrTmrSetNo, ReaderTag and TimerTag.
    ''' No primary key or unique constraint is declared, so the schema does not prevent duplicate
    ''' rows.
    ''' </summary>
    Private Function CreateReaderTimerTable(ByVal SqlConn As SqlConnection) As Boolean
        Dim Qry As String = ""
        Dim SqlText As String = ""
        Dim SqlCmd As New SqlClient.SqlCommand

        Try
            ' Create Reader Timer table if it does not exist
            Qry = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='ReaderTimer') "
            ' The table starts with only RdrTmrSetNo. The two ADDs that follow must run after this
            ' batch. On a freshly created, empty table, their undefaulted NOT NULL columns can be
            ' added; on an older table that already has rows, they would throw.
            SqlText = Qry & "BEGIN CREATE TABLE ReaderTimer (RdrTmrSetNo nvarchar(2) NOT NULL) END"
            SqlCmd = New SqlClient.SqlCommand(SqlText, SqlConn)

            If Not (SqlCmd.ExecuteNonQuery()) Then
                MsgBox("Failed to create Reader Timer table", , "SQL Setup")
                ErrCount = ErrCount + 1
                Return (False)
            End If
            SqlCmd.Dispose()

            ' Create "Reader Tag" column in Reader Timer table if it does not exist
            Qry = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='ReaderTimer' AND column_name = "
            ' ReaderTag here matches Reader.ReaderTag in type, nvarchar(25). No foreign key is
            ' declared, so a ReaderTimer row can name a tag that has no Reader row.
            SqlText = Qry & "'ReaderTag') BEGIN ALTER TABLE ReaderTimer ADD ReaderTag nvarchar(25) NOT NULL END"
            SqlCmd = New SqlClient.SqlCommand(SqlText, SqlConn)

            If Not (SqlCmd.ExecuteNonQuery()) Then
                MsgBox("Failed to alter Reader Timer table add Reader Tag column", , "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlCmd.Dispose()

            ' Create "Timer Tag" column in Reader Timer table if it does not exist
            Qry = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='ReaderTimer' AND column_name = "
            SqlText = Qry & "'TimerTag') BEGIN ALTER TABLE ReaderTimer ADD TimerTag nvarchar(25) NOT NULL END"
            SqlCmd = New SqlClient.SqlCommand(SqlText, SqlConn)

            If Not (SqlCmd.ExecuteNonQuery()) Then
                MsgBox("Failed to alter Reader Timer table add Timer Tag column", , "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlCmd.Dispose()

            ' Reaching this line means no statement threw. Failed column steps, if any, were
            ' counted in ErrCount above.
            Return (True)

        Catch ex As Exception
            ErrCount = ErrCount + 1
            LOG.WriteErrLog(clsLogs.clsLogs.lType.ErrorLog, "frmSQLSetup - CreateReaderTimerTable() : " & ex.Message)
            Return (False)
        End Try
    End Function

    ''' <summary>
    ''' Ensures ReaderTimezone with ReaderTag, SetNo and TZTag, all NOT NULL text columns. No key is
    ''' declared, so the schema allows repeated rows for the same reader and set.
    ''' </summary>
    Private Function CreateReaderTimezoneTable(ByVal SqlConn As SqlConnection) As Boolean
        Dim Qry As String = ""
        Dim SqlText As String = ""
        Dim SqlCmd As New SqlClient.SqlCommand

        Try
            ' Create Reader Timezone table if it does not exist
            Qry = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='ReaderTimezone') "
            ' This table begins with ReaderTag, whereas ReaderTimer begins with its set number. A
            ' fresh ReaderTimezone therefore has the column order ReaderTag, SetNo, TZTag.
            SqlText = Qry & "BEGIN CREATE TABLE ReaderTimezone (ReaderTag nvarchar(25) NOT NULL) END"
            SqlCmd = New SqlClient.SqlCommand(SqlText, SqlConn)

            If Not (SqlCmd.ExecuteNonQuery()) Then
                MsgBox("Failed to create Reader Timezone table", , "SQL Setup")
                ErrCount = ErrCount + 1
                Return (False)
            End If
            SqlCmd.Dispose()

            ' Create "Set No." column in Reader Timezone table if it does not exist
            Qry = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='ReaderTimezone' AND column_name = "
            ' SetNo is nvarchar(2), the same width as RdrTmrSetNo in ReaderTimer.
            SqlText = Qry & "'SetNo') BEGIN ALTER TABLE ReaderTimezone ADD SetNo nvarchar(2) NOT NULL END"
            SqlCmd = New SqlClient.SqlCommand(SqlText, SqlConn)

            If Not (SqlCmd.ExecuteNonQuery()) Then
                MsgBox("Failed to alter Reader Timezone table add Set No. column", , "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlCmd.Dispose()

            ' Create "Timezone Tag" column in Reader Timezone table if it does not exist
            Qry = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='ReaderTimezone' AND column_name = "
            ' TZTag is nvarchar(25), the same width as TimezoneTag in Reaction.
            SqlText = Qry & "'TZTag') BEGIN ALTER TABLE ReaderTimezone ADD TZTag nvarchar(25) NOT NULL END"
            SqlCmd = New SqlClient.SqlCommand(SqlText, SqlConn)

            If Not (SqlCmd.ExecuteNonQuery()) Then
                MsgBox("Failed to alter Reader Timezone table add Timezone Tag column", , "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlCmd.Dispose()

            Return (True)

        Catch ex As Exception
            ' An exception here is counted once, no matter how many column steps had already
            ' counted failures. The method then returns False without attempting the remaining
            ' columns.
            ErrCount = ErrCount + 1
            LOG.WriteErrLog(clsLogs.clsLogs.lType.ErrorLog, "frmSQLSetup - CreateReaderTimezoneTable() : " & ex.Message)
            Return (False)
        End Try
    End Function

End Class
