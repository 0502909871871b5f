' Creates and extends SQL Server tables (New_TimeAttd_Daily, New_TimeAttd_DailyWork,
' FireEvacGroup, its two config tables and Cards_Unregistered) and seeds lookup rows in CardType,
' TransColor and Timer. Each function takes a connection the caller has already opened and never
' closes it. It sends one T-SQL batch at a time through ExecuteNonQuery, and each batch is guarded
' by IF NOT EXISTS or a COUNT(*) = 0 test, so the whole set can be rerun on a partly prepared
' database. Tables are created with one column and then widened one column per batch, so each
' CREATE must run before its ALTERs. Failures add to the shared ErrCount counter, through a
' message box or through LOG.WriteErrLog when an exception is caught.
Imports System.Data.SqlClient

Partial Public Class frmSQLSetup
    Inherits System.Windows.Forms.Form

#Region "Create New Time Attendance Table"
    ''' <summary>
    ''' Creates New_TimeAttd_Daily with StaffNo, then adds thirteen columns in separate batches;
    ''' each batch is skipped when information_schema.columns already lists that column. Returns
    ''' False only when the table step is flagged or an exception is thrown. A flagged column step
    ''' shows a message, adds one to ErrCount and moves on, so True can come back with errors
    ''' counted.
    ''' </summary>
    Private Function CreateNewTimeAttdDailyTable(ByVal SqlConn As SqlConnection) As Boolean
        ' Str holds the guard prefix and StrSql the complete batch sent to the server.
        Dim Str As String = ""
        Dim StrSql As String = ""
        Dim Sqlcmd As New SqlCommand
        Try
            ' Filtering information_schema.columns by table name alone works as an existence test,
            ' because a SQL Server table always has at least one column and so appears there. No
            ' schema is named, so a same-named table in any schema also counts as existing.
            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name = 'New_TimeAttd_Daily') "
            StrSql = Str & "BEGIN CREATE TABLE New_TimeAttd_Daily (StaffNo nvarchar(20) NOT NULL) END"
            Sqlcmd = New SqlCommand(StrSql, SqlConn)
            ' ExecuteNonQuery returns an Integer, and a CREATE, an ALTER or a batch whose IF
            ' skipped everything yields -1. Not -1 is 0, which reads as False, so this branch runs
            ' only for a return other than -1; for example, 0 gives Not 0 = -1, which is True.
            If Not Sqlcmd.ExecuteNonQuery() Then
                MsgBox("Failed to Create New Time Attdendance Daily table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
                ' Returning here skips every ALTER below, since they all target the table this
                ' step reported as not created.
                Return False
            End If
            ' Each command is disposed before Sqlcmd is reassigned; disposing a command does not
            ' close SqlConn, which every following batch reuses.
            Sqlcmd.Dispose()

            ' This guard filters by both table_name and column_name, so a rerun adds only the
            ' columns still missing. SDate is an eight-character string, not a SQL date type.
            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='New_TimeAttd_Daily' AND column_name = "
            StrSql = Str & "'SDate') BEGIN ALTER TABLE New_TimeAttd_Daily ADD SDate nvarchar(8) END"
            Sqlcmd = New SqlCommand(StrSql, SqlConn)
            If Not Sqlcmd.ExecuteNonQuery Then
                ' Column failures do not return: ErrCount grows by one and the remaining columns
                ' are still attempted.
                MsgBox("Failed to alter New Time Attdendance Daily table add Date column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            Sqlcmd.Dispose()

            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='New_TimeAttd_Daily' AND column_name = "
            StrSql = Str & "'SDay') BEGIN ALTER TABLE New_TimeAttd_Daily ADD SDay nvarchar(10) END"
            Sqlcmd = New SqlCommand(StrSql, SqlConn)
            If Not Sqlcmd.ExecuteNonQuery Then
                MsgBox("Failed to alter New Time Attdendance Daily table add Date column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            Sqlcmd.Dispose()

            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='New_TimeAttd_Daily' AND column_name = "
            ' WorkHours, WorkOT and WorkShort are float, while every column from Valid through
            ' UsrModified is int.
            StrSql = Str & "'WorkHours') BEGIN ALTER TABLE New_TimeAttd_Daily ADD WorkHours float END"
            Sqlcmd = New SqlCommand(StrSql, SqlConn)
            If Not Sqlcmd.ExecuteNonQuery Then
                MsgBox("Failed to alter New Time Attdendance Daily table add Work Hours column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            Sqlcmd.Dispose()

            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='New_TimeAttd_Daily' AND column_name = "
            StrSql = Str & "'WorkOT') BEGIN ALTER TABLE New_TimeAttd_Daily ADD WorkOT float END"
            Sqlcmd = New SqlCommand(StrSql, SqlConn)
            If Not Sqlcmd.ExecuteNonQuery Then
                MsgBox("Failed to alter New Time Attdendance Daily table add Work OT column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            Sqlcmd.Dispose()

            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='New_TimeAttd_Daily' AND column_name = "
            StrSql = Str & "'WorkShort') BEGIN ALTER TABLE New_TimeAttd_Daily ADD WorkShort float END"
            Sqlcmd = New SqlCommand(StrSql, SqlConn)
            If Not Sqlcmd.ExecuteNonQuery Then
                MsgBox("Failed to alter New Time Attdendance Daily table add Work Short column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            Sqlcmd.Dispose()

            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='New_TimeAttd_Daily' AND column_name = "
            StrSql = Str & "'Valid') BEGIN ALTER TABLE New_TimeAttd_Daily ADD Valid int END"
            Sqlcmd = New SqlCommand(StrSql, SqlConn)
            If Not Sqlcmd.ExecuteNonQuery Then
                MsgBox("Failed to alter New Time Attdendance Daily table add Valid column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            Sqlcmd.Dispose()

            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='New_TimeAttd_Daily' AND column_name = "
            StrSql = Str & "'Absent') BEGIN ALTER TABLE New_TimeAttd_Daily ADD Absent int END"
            Sqlcmd = New SqlCommand(StrSql, SqlConn)
            If Not Sqlcmd.ExecuteNonQuery Then
                MsgBox("Failed to alter New Time Attdendance Daily table add Absent column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            Sqlcmd.Dispose()

            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='New_TimeAttd_Daily' AND column_name = "
            StrSql = Str & "'EarlyOut') BEGIN ALTER TABLE New_TimeAttd_Daily ADD EarlyOut int END"
            Sqlcmd = New SqlCommand(StrSql, SqlConn)
            If Not Sqlcmd.ExecuteNonQuery Then
                MsgBox("Failed to alter New Time Attdendance Daily table add Early Out column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            Sqlcmd.Dispose()

            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='New_TimeAttd_Daily' AND column_name = "
            StrSql = Str & "'LateIn') BEGIN ALTER TABLE New_TimeAttd_Daily ADD LateIn int END"
            Sqlcmd = New SqlCommand(StrSql, SqlConn)
            If Not Sqlcmd.ExecuteNonQuery Then
                MsgBox("Failed to alter New Time Attdendance Daily table add Late In column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            Sqlcmd.Dispose()

            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='New_TimeAttd_Daily' AND column_name = "
            StrSql = Str & "'EarlyOut_LateIn') BEGIN ALTER TABLE New_TimeAttd_Daily ADD EarlyOut_LateIn int END"
            Sqlcmd = New SqlCommand(StrSql, SqlConn)
            If Not Sqlcmd.ExecuteNonQuery Then
                MsgBox("Failed to alter New Time Attdendance Daily table add Early Out & Late In column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            Sqlcmd.Dispose()

            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='New_TimeAttd_Daily' AND column_name = "
            StrSql = Str & "'Incomplete') BEGIN ALTER TABLE New_TimeAttd_Daily ADD Incomplete int END"
            Sqlcmd = New SqlCommand(StrSql, SqlConn)
            If Not Sqlcmd.ExecuteNonQuery Then
                MsgBox("Failed to alter New Time Attdendance Daily table add Incomplete column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            Sqlcmd.Dispose()

            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='New_TimeAttd_Daily' AND column_name = "
            StrSql = Str & "'OffDay') BEGIN ALTER TABLE New_TimeAttd_Daily ADD OffDay int END"
            Sqlcmd = New SqlCommand(StrSql, SqlConn)
            If Not Sqlcmd.ExecuteNonQuery Then
                MsgBox("Failed to alter New Time Attdendance Daily table add Off Day column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            Sqlcmd.Dispose()

            ' UsrModified is the last column; a new column fits between this block and the Catch,
            ' using the same guard-then-ALTER pattern so a rerun skips it once it exists.
            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='New_TimeAttd_Daily' AND column_name = "
            StrSql = Str & "'UsrModified') BEGIN ALTER TABLE New_TimeAttd_Daily ADD UsrModified int END"
            Sqlcmd = New SqlCommand(StrSql, SqlConn)
            If Not Sqlcmd.ExecuteNonQuery Then
                MsgBox("Failed to alter New Time Attdendance Daily table add User Modified column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            Sqlcmd.Dispose()

        Catch ex As Exception
            ' Any exception lands here, for example a closed connection or a SQL error in one
            ' batch, and the batches after it are abandoned. Batches that already ran stay
            ' applied, because no transaction wraps them.
            ErrCount += 1
            ' The logged text names the method so the entry can be traced to this step.
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateNewTimeAttdDailyTable() : " & ex.Message)
            Return False
        End Try
        ' Reached after all column steps, whether or not any of them was flagged.
        Return True
    End Function
#End Region

#Region "Create New Time Attendance Work Table"
    ''' <summary>
    ''' Runs the same create-then-widen sequence as CreateNewTimeAttdDailyTable on
    ''' New_TimeAttd_DailyWork, adding seven columns: SDate, WorkIn, WorkOut, WorkHours, WorkOT,
    ''' Remarks and UsrModified. The return rules match that method.
    ''' </summary>
    Private Function CreateNewTimeAttdDailyWorkTable(ByVal SqlConn As SqlConnection) As Boolean
        Dim Str As String = ""
        Dim StrSql As String = ""
        Dim Sqlcmd As New SqlCommand
        Try
            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name = 'New_TimeAttd_DailyWork') "
            StrSql = Str & "BEGIN CREATE TABLE New_TimeAttd_DailyWork (StaffNo nvarchar(20) NOT NULL) END"
            Sqlcmd = New SqlCommand(StrSql, SqlConn)
            If Not Sqlcmd.ExecuteNonQuery() Then
                MsgBox("Failed to Create New Time Attdendance Daily Work table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
                Return False
            End If
            Sqlcmd.Dispose()

            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='New_TimeAttd_DailyWork' AND column_name = "
            StrSql = Str & "'SDate') BEGIN ALTER TABLE New_TimeAttd_DailyWork ADD SDate nvarchar(8) END"
            Sqlcmd = New SqlCommand(StrSql, SqlConn)
            If Not Sqlcmd.ExecuteNonQuery Then
                MsgBox("Failed to alter New Time Attdendance Daily Work table add Date column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            Sqlcmd.Dispose()

            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='New_TimeAttd_DailyWork' AND column_name = "
            ' WorkIn and WorkOut are nvarchar(4) and SDate is nvarchar(8), so code reading these
            ' rows gets strings to parse rather than SQL date or time values.
            StrSql = Str & "'WorkIn') BEGIN ALTER TABLE New_TimeAttd_DailyWork ADD WorkIn nvarchar(4) END"
            Sqlcmd = New SqlCommand(StrSql, SqlConn)
            If Not Sqlcmd.ExecuteNonQuery Then
                MsgBox("Failed to alter New Time Attdendance Daily Work table add Work In column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            Sqlcmd.Dispose()

            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='New_TimeAttd_DailyWork' AND column_name = "
            StrSql = Str & "'WorkOut') BEGIN ALTER TABLE New_TimeAttd_DailyWork ADD WorkOut nvarchar(4) END"
            Sqlcmd = New SqlCommand(StrSql, SqlConn)
            If Not Sqlcmd.ExecuteNonQuery Then
                MsgBox("Failed to alter New Time Attdendance Daily Work table add Work Out column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            Sqlcmd.Dispose()

            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='New_TimeAttd_DailyWork' AND column_name = "
            StrSql = Str & "'WorkHours') BEGIN ALTER TABLE New_TimeAttd_DailyWork ADD WorkHours float END"
            Sqlcmd = New SqlCommand(StrSql, SqlConn)
            If Not Sqlcmd.ExecuteNonQuery Then
                MsgBox("Failed to alter New Time Attdendance Daily Work table add Work Hours column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            Sqlcmd.Dispose()

            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='New_TimeAttd_DailyWork' AND column_name = "
            StrSql = Str & "'WorkOT') BEGIN ALTER TABLE New_TimeAttd_DailyWork ADD WorkOT float END"
            Sqlcmd = New SqlCommand(StrSql, SqlConn)
            If Not Sqlcmd.ExecuteNonQuery Then
                MsgBox("Failed to alter New Time Attdendance Daily Work table add Work OT column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            Sqlcmd.Dispose()

            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='New_TimeAttd_DailyWork' AND column_name = "
            ' Remarks is capped at 255 characters, the widest column in either time table.
            StrSql = Str & "'Remarks') BEGIN ALTER TABLE New_TimeAttd_DailyWork ADD Remarks nvarchar(255) END"
            Sqlcmd = New SqlCommand(StrSql, SqlConn)
            If Not Sqlcmd.ExecuteNonQuery Then
                MsgBox("Failed to alter New Time Attdendance Daily Work table add Remarks column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            Sqlcmd.Dispose()

            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='New_TimeAttd_DailyWork' AND column_name = "
            StrSql = Str & "'UsrModified') BEGIN ALTER TABLE New_TimeAttd_DailyWork ADD UsrModified int END"
            Sqlcmd = New SqlCommand(StrSql, SqlConn)
            If Not Sqlcmd.ExecuteNonQuery Then
                MsgBox("Failed to alter New Time Attdendance Daily Work table add User Modified column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            Sqlcmd.Dispose()

        Catch ex As Exception
            ' As in the daily table method, an exception abandons the remaining columns and the
            ' caller gets False.
            ErrCount += 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateNewTimeAttdDailyWorkTable() : " & ex.Message)
            Return False
        End Try
        Return True
    End Function
#End Region

#Region "Create Fire Evacuation Group"
    ''' <summary>
    ''' Creates FireEvacGroup keyed by an nvarchar(25) FireEvacGroupTag and adds FireEvacGroupDesc.
    ''' The tag width matches the FireEvacGroupTag column of both config tables below, so any tag
    ''' stored here fits there.
    ''' </summary>
    Private Function CreateFireEvacGroup(ByVal SqlConn As SqlConnection) As Boolean
        Dim Str As String = ""
        Dim StrSql As String = ""
        Dim Sqlcmd As New SqlCommand
        Try
            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name = 'FireEvacGroup') "
            StrSql = Str & "BEGIN CREATE TABLE FireEvacGroup (FireEvacGroupTag nvarchar(25) NOT NULL) END"
            Sqlcmd = New SqlCommand(StrSql, SqlConn)
            ' Same -1 return test as the time tables: the message appears only when
            ' ExecuteNonQuery reports a count other than -1.
            If Not Sqlcmd.ExecuteNonQuery() Then
                MsgBox("Failed to Create FireEvacGroup table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
                Return False
            End If
            Sqlcmd.Dispose()

            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name = 'FireEvacGroup' AND column_name = "
            StrSql = Str & "'FireEvacGroupDesc') BEGIN ALTER TABLE FireEvacGroup ADD FireEvacGroupDesc nvarchar(255) END"
            Sqlcmd = New SqlCommand(StrSql, SqlConn)
            If Not Sqlcmd.ExecuteNonQuery Then
                MsgBox("Failed to alter Fire Evac Group table add FireEvacGroupDesc column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            Sqlcmd.Dispose()


        Catch ex As Exception
            ErrCount += 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateFireEvacGroup() : " & ex.Message)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Creates FireEvacGroupConfig_Input with FireEvacGroupTag, then adds DevInput_UnitNo, so each
    ''' row pairs a group tag with a four-character unit number. No key or unique constraint is
    ''' declared, so the table itself does not reject duplicate pairs.
    ''' </summary>
    Private Function CreateFireEvacGroupConfig_Input(ByVal SqlConn As SqlConnection) As Boolean
        Dim Str As String = ""
        Dim StrSql As String = ""
        Dim Sqlcmd As New SqlCommand
        Try
            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name = 'FireEvacGroupConfig_Input') "
            StrSql = Str & "BEGIN CREATE TABLE FireEvacGroupConfig_Input (FireEvacGroupTag nvarchar(25) NOT NULL) END"
            Sqlcmd = New SqlCommand(StrSql, SqlConn)
            If Not Sqlcmd.ExecuteNonQuery() Then
                MsgBox("Failed to Create FireEvacGroupConfig_Input table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
                Return False
            End If
            Sqlcmd.Dispose()

            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name = 'FireEvacGroupConfig_Input' AND column_name = "
            ' SQL Server accepts a NOT NULL column with no default only while the table holds no
            ' rows. On a filled table that lacks this column, the ALTER raises an error that the
            ' Catch logs, and the method returns False.
            StrSql = Str & "'DevInput_UnitNo') BEGIN ALTER TABLE FireEvacGroupConfig_Input ADD DevInput_UnitNo nvarchar(4) NOT NULL END"
            Sqlcmd = New SqlCommand(StrSql, SqlConn)
            If Not Sqlcmd.ExecuteNonQuery Then
                MsgBox("Failed to alter Fire Evac Group Config Input table add DevInput_UnitNo column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            Sqlcmd.Dispose()


        Catch ex As Exception
            ErrCount += 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateFireEvacGroupConfig_Input() : " & ex.Message)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Does for FireEvacGroupConfig_Output what the Input method does for its table, adding
    ''' DevOutput_UnitNo as nvarchar(4) NOT NULL, with the same empty-table requirement for that
    ''' ALTER.
    ''' </summary>
    Private Function CreateFireEvacGroupConfig_Output(ByVal SqlConn As SqlConnection) As Boolean
        Dim Str As String = ""
        Dim StrSql As String = ""
        Dim Sqlcmd As New SqlCommand
        Try
            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name = 'FireEvacGroupConfig_Output') "
            StrSql = Str & "BEGIN CREATE TABLE FireEvacGroupConfig_Output (FireEvacGroupTag nvarchar(25) NOT NULL) END"
            Sqlcmd = New SqlCommand(StrSql, SqlConn)
            If Not Sqlcmd.ExecuteNonQuery() Then
                MsgBox("Failed to Create FireEvacGroupConfig_Output table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
                Return False
            End If
            Sqlcmd.Dispose()

            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name = 'FireEvacGroupConfig_Output' AND column_name = "
            StrSql = Str & "'DevOutput_UnitNo') BEGIN ALTER TABLE FireEvacGroupConfig_Output ADD DevOutput_UnitNo nvarchar(4) NOT NULL END"
            Sqlcmd = New SqlCommand(StrSql, SqlConn)
            If Not Sqlcmd.ExecuteNonQuery Then
                MsgBox("Failed to alter Fire Evac Group Config Input table add DevInput_UnitNo column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            Sqlcmd.Dispose()


        Catch ex As Exception
            ErrCount += 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateFireEvacGroupConfig_Output() : " & ex.Message)
            Return False
        End Try
        Return True
    End Function
#End Region

#Region "Create Cards Unregistered"
    ''' <summary>
    ''' Creates Cards_Unregistered with a single CardNo column of up to 12 characters and nothing
    ''' else; a rerun finds the table listed and leaves it unchanged.
    ''' </summary>
    Private Function CreateCards_Unregistered(ByVal SqlConn As SqlConnection) As Boolean
        Dim Str As String = ""
        Dim StrSql As String = ""
        Dim Sqlcmd As New SqlCommand
        Try
            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name = 'Cards_Unregistered') "
            StrSql = Str & "BEGIN CREATE TABLE Cards_Unregistered (CardNo nvarchar(12) NOT NULL) END"
            Sqlcmd = New SqlCommand(StrSql, SqlConn)
            If Not Sqlcmd.ExecuteNonQuery() Then
                MsgBox("Failed to Create Cards_Unregistered table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
                Return False
            End If
            Sqlcmd.Dispose()

        Catch ex As Exception
            ErrCount += 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateCards_Unregistered() : " & ex.Message)
            Return False
        End Try
        Return True
    End Function
#End Region

#Region "Insert Cardtype"
    ''' <summary>
    ''' Seeds CardType with four codes, USR, TMP, VST and GRD, each inserted only when COUNT(*) for
    ''' that code is 0, so reruns add no duplicates. CardType must already exist, or the first
    ''' SELECT fails into the Catch. The INSERT names no columns, so the table must have exactly
    ''' three columns in the order of the values; otherwise SQL Server rejects the statement.
    ''' </summary>
    Private Function InsertCardType(ByVal SqlConn As SqlConnection) As Boolean
        Dim Str As String = ""
        ' Here StrSql holds the shared guard prefix and Str the finished batch, the reverse of the
        ' create functions above.
        Dim StrSql As String = "IF (SELECT COUNT(*) FROM CardType WHERE CardType = "
        Dim Sqlcmd As New SqlCommand
        Try
            Str = StrSql & "'USR') = 0 BEGIN INSERT INTO CardType VALUES ('USR', 'User Card', 'White') END"
            Sqlcmd = New SqlCommand(Str, SqlConn)
            ' The result of ExecuteNonQuery is ignored in all seed functions: a guard that skips
            ' the INSERT and one that runs it both count as success.
            Sqlcmd.ExecuteNonQuery()
            Sqlcmd.Dispose()

            Str = StrSql & "'TMP') = 0 BEGIN INSERT INTO CardType VALUES ('TMP', 'Temporary Card', 'White') END"
            Sqlcmd = New SqlCommand(Str, SqlConn)
            Sqlcmd.ExecuteNonQuery()
            Sqlcmd.Dispose()

            Str = StrSql & "'VST') = 0 BEGIN INSERT INTO CardType VALUES ('VST', 'Visitor Card', 'White') END"
            Sqlcmd = New SqlCommand(Str, SqlConn)
            Sqlcmd.ExecuteNonQuery()
            Sqlcmd.Dispose()

            Str = StrSql & "'GRD') = 0 BEGIN INSERT INTO CardType VALUES ('GRD', 'Guard Card', 'White') END"
            Sqlcmd = New SqlCommand(Str, SqlConn)
            Sqlcmd.ExecuteNonQuery()
            Sqlcmd.Dispose()

        Catch ex As Exception
            ErrCount += 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - InsertCardType() : " & ex.Message)
            ' Return Nothing in a Boolean function yields False, so the caller sees the same
            ' result as an explicit False.
            Return Nothing
        End Try
        Return True
    End Function
#End Region

#Region "Insert Transaction Color"
    ''' <summary>
    ''' Seeds TransColor with four TransType rows, each under its own COUNT(*) guard: Alert paired
    ''' with Red, and Device, System and Card paired with White. The two-value INSERT assumes
    ''' TransColor has exactly two columns in that order.
    ''' </summary>
    Private Function InsertTransactionColor(ByVal SqlConn As SqlConnection) As Boolean
        Dim Str As String = ""
        Dim StrSql As String = "IF (SELECT COUNT(*) FROM TransColor WHERE TransType = "
        Dim Sqlcmd As New SqlCommand
        Try
            Str = StrSql & "'Alert') = 0 BEGIN INSERT INTO TransColor VALUES ('Alert', 'Red') END"
            Sqlcmd = New SqlCommand(Str, SqlConn)
            Sqlcmd.ExecuteNonQuery()
            Sqlcmd.Dispose()

            Str = StrSql & "'Device') = 0 BEGIN INSERT INTO TransColor VALUES ('Device', 'White') END"
            Sqlcmd = New SqlCommand(Str, SqlConn)
            Sqlcmd.ExecuteNonQuery()
            Sqlcmd.Dispose()

            Str = StrSql & "'System') = 0 BEGIN INSERT INTO TransColor VALUES ('System', 'White') END"
            Sqlcmd = New SqlCommand(Str, SqlConn)
            Sqlcmd.ExecuteNonQuery()
            Sqlcmd.Dispose()

            Str = StrSql & "'Card') = 0 BEGIN INSERT INTO TransColor VALUES ('Card', 'White') END"
            Sqlcmd = New SqlCommand(Str, SqlConn)
            Sqlcmd.ExecuteNonQuery()
            Sqlcmd.Dispose()

        Catch ex As Exception
            ErrCount += 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - InsertTransactionColor() : " & ex.Message)
            ' Rows inserted before the failing statement remain, so a rerun inserts only the types
            ' still missing.
            Return Nothing
        End Try
        Return True
    End Function
#End Region

#Region "Insert Timer"
    ''' <summary>
    ''' Seeds Timer with FreeAccTimer and NoAccTimer rows of nine values each: the tag followed by
    ''' eight four-character strings. The rows differ only in the second of those eight, '2359'
    ''' against '0000'; all the other values are '0000'. A row whose tag already exists is left as
    ''' it is, so edited timer rows survive a rerun.
    ''' </summary>
    Private Function InsertTimer(ByVal SqlConn As SqlConnection) As Boolean
        Dim Str As String = ""
        Dim StrSql As String = "IF (SELECT COUNT(*) FROM Timer WHERE TimerTag = "
        Dim Sqlcmd As New SqlCommand
        Try
            ' The & _ continuation only splits the VB source line; the server receives one INSERT
            ' with all nine values.
            Str = StrSql & "'FreeAccTimer') = 0 BEGIN INSERT INTO Timer VALUES ('FreeAccTimer', '0000', '2359', " & _
                "'0000', '0000', '0000', '0000', '0000', '0000') END"
            Sqlcmd = New SqlCommand(Str, SqlConn)
            Sqlcmd.ExecuteNonQuery()
            Sqlcmd.Dispose()

            Str = StrSql & "'NoAccTimer') = 0 BEGIN INSERT INTO Timer VALUES ('NoAccTimer', '0000', '0000', " & _
                "'0000', '0000', '0000', '0000', '0000', '0000') END"
            Sqlcmd = New SqlCommand(Str, SqlConn)
            Sqlcmd.ExecuteNonQuery()
            Sqlcmd.Dispose()

        Catch ex As Exception
            ' An exception in the second INSERT leaves FreeAccTimer in place, and the caller still
            ' gets False.
            ErrCount += 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - InsertTimer() : " & ex.Message)
            Return Nothing
        End Try
        Return True
    End Function
#End Region

End Class
