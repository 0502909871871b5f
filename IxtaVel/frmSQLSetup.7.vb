' Creates or upgrades three time attendance tables on SQL Server through a connection the caller
' supplies, which must already be open because none of these functions opens or closes it. Each
' function first creates its table with a single seed column if no table of that name exists, then
' sends one batch per further column, guarded by an information_schema check, so running setup
' again leaves an already complete table unchanged. Column batches run in a fixed order after the
' create, since every ALTER needs the table to exist. Problems are tallied in the form's ErrCount
' counter; a failed create or any exception makes the function return False, while a flagged
' column batch only shows a message and moves on.
Option Strict Off
Option Explicit On

Imports System.Math
Imports System.Data.SqlClient
Partial Public Class frmSQLSetup
    Inherits System.Windows.Forms.Form

#Region "MAIS 2 Tables"
    ''' <summary>
    ''' Builds TimeAttd_Daily: creates it keyed by StaffNo if absent, migrates the old Date and Day
    ''' columns to SDate and SDay, then adds the work time, remark and status columns. Returns True
    ''' once every batch has been sent, even if some column messages were shown; returns False only
    ''' when the create is flagged or a batch throws.
    ''' </summary>
    Private Function CreateTimeAttd_DailyTable(ByVal SqlConn As SqlConnection) As Boolean

        ' The three strings are reused as fragments: sSQL and sSQL3 hold pieces of a batch and
        ' sSQL2 the joined text that is actually executed.
        Dim sSQL As String = ""
        Dim sSQL2 As String = ""
        Dim sSQL3 As String = ""
        ' Each step below replaces this variable with a fresh command bound to the caller's
        ' connection.
        Dim SqlComm As New SqlCommand

        ' A closed connection or any SQL error inside a batch raises an exception that jumps
        ' straight to the Catch, so columns after the failing step are not attempted on that run.
        Try
            '//Create TimeAttd_Daily Table
            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_Daily') "
            ' The existence test looks only at table_name in information_schema.columns, so a
            ' table of this name in any schema of the database counts as present and the create is
            ' skipped.
            sSQL2 = sSQL & "BEGIN CREATE TABLE TimeAttd_Daily (StaffNo nvarchar(20) NOT NULL) END"
            SqlComm = New SqlCommand(sSQL2, SqlConn)
            ' ExecuteNonQuery returns an Integer and, with Option Strict Off, Not acts bitwise on
            ' it: Not -1 is 0, read as False, while Not 0 is -1 and any other value also yields
            ' non-zero, read as True. The message therefore shows whenever the returned count is
            ' anything other than -1, which is what the provider reports for a batch that only
            ' runs DDL.
            If Not SqlComm.ExecuteNonQuery Then
                MsgBox("Failed to create Time Attendance Daily table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
                ' Only the create step stops the method early; without the table, none of the
                ' ALTER batches below could succeed.
                Return False
            End If
            ' Disposed before the variable is pointed at the next command.
            SqlComm.Dispose()

            '//Alter TimeAttd_Daily Table
            sSQL3 = "IF EXISTS (SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_Daily' AND column_name = 'Date') BEGIN EXEC sp_rename 'TimeAttd_Daily.Date', 'SDate', 'COLUMN' END "
            ' The rename and the add form one IF ... ELSE batch: an old Date column is renamed in
            ' place, keeping its data, and only when no Date column exists is SDate added if
            ' missing.
            sSQL = "ELSE BEGIN IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_Daily' AND column_name = "
            ' Joined batch reads IF EXISTS(Date) rename ELSE BEGIN IF NOT EXISTS(SDate) add END.
            ' When Date and SDate both exist, sp_rename raises an error and the Catch ends the
            ' method.
            sSQL2 = sSQL3 & sSQL & "'SDate') BEGIN ALTER TABLE TimeAttd_Daily ADD SDate nvarchar(8) NOT NULL END END"
            ' Must run before any code relies on the SDate name; a database still holding Date is
            ' only reconciled here.
            SqlComm = New SqlCommand(sSQL2, SqlConn)
            If Not SqlComm.ExecuteNonQuery Then
                MsgBox("Failed to alter Time Attendance Daily table add Date column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlComm.Dispose()

            ' Same rename-or-add pattern as for Date, now mapping the old Day column onto SDay.
            sSQL3 = "IF EXISTS (SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_Daily' AND column_name = 'Day') BEGIN EXEC sp_rename 'TimeAttd_Daily.Day', 'SDay', 'COLUMN' END "
            sSQL = "ELSE BEGIN IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_Daily' AND column_name = "
            ' SDay is ten characters wide and, like SDate, NOT NULL with no default.
            sSQL2 = sSQL3 & sSQL & "'SDay') BEGIN ALTER TABLE TimeAttd_Daily ADD SDay nvarchar(10) NOT NULL END END"
            SqlComm = New SqlCommand(sSQL2, SqlConn)
            If Not SqlComm.ExecuteNonQuery Then
                MsgBox("Failed to alter Time Attendance Daily table add Day column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlComm.Dispose()

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_Daily' AND column_name = "
            ' SQL Server adds a NOT NULL column with no default only while the table has no rows.
            ' On a table that holds data such an ALTER raises an error and the Catch skips every
            ' later column; this holds for SDate and SDay. WorkIN, WorkOUT, WorkHours, WorkOT,
            ' WorkShort and Remarks carry a default, so existing rows are filled with it.
            sSQL2 = sSQL & "'WorkIN') BEGIN ALTER TABLE TimeAttd_Daily ADD WorkIN nvarchar(4) NOT NULL Default '' END"
            ' From here on each batch is a plain add-if-missing; the guard makes a second run of
            ' setup a no-op for columns already present.
            SqlComm = New SqlCommand(sSQL2, SqlConn)
            If Not SqlComm.ExecuteNonQuery Then
                MsgBox("Failed to alter Time Attendance Daily table add Work IN column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlComm.Dispose()

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_Daily' AND column_name = "
            sSQL2 = sSQL & "'WorkOUT') BEGIN ALTER TABLE TimeAttd_Daily ADD WorkOUT nvarchar(4) NOT NULL Default '' END"
            SqlComm = New SqlCommand(sSQL2, SqlConn)
            If Not SqlComm.ExecuteNonQuery Then
                MsgBox("Failed to alter Time Attendance Daily table add Work OUT column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlComm.Dispose()

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_Daily' AND column_name = "
            ' WorkHours, WorkOT and WorkShort are float columns defaulting to 0, so rows that
            ' existed before the column was added read 0 rather than NULL.
            sSQL2 = sSQL & "'WorkHours') BEGIN ALTER TABLE TimeAttd_Daily ADD WorkHours float NOT NULL Default 0 END"
            SqlComm = New SqlCommand(sSQL2, SqlConn)
            If Not SqlComm.ExecuteNonQuery Then
                MsgBox("Failed to alter Time Attendance Daily table add Work Hours column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlComm.Dispose()

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_Daily' AND column_name = "
            sSQL2 = sSQL & "'WorkOT') BEGIN ALTER TABLE TimeAttd_Daily ADD WorkOT float NOT NULL Default 0 END"
            SqlComm = New SqlCommand(sSQL2, SqlConn)
            If Not SqlComm.ExecuteNonQuery Then
                MsgBox("Failed to alter Time Attendance Daily table add Work OT column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlComm.Dispose()

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_Daily' AND column_name = "
            sSQL2 = sSQL & "'WorkShort') BEGIN ALTER TABLE TimeAttd_Daily ADD WorkShort float NOT NULL Default 0 END"
            SqlComm = New SqlCommand(sSQL2, SqlConn)
            If Not SqlComm.ExecuteNonQuery Then
                MsgBox("Failed to alter Time Attendance Daily table add Work Short column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlComm.Dispose()

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_Daily' AND column_name = "
            ' Remarks allows up to 255 characters and defaults to an empty string.
            sSQL2 = sSQL & "'Remarks') BEGIN ALTER TABLE TimeAttd_Daily ADD Remarks nvarchar(255) NOT NULL Default '' END"
            SqlComm = New SqlCommand(sSQL2, SqlConn)
            If Not SqlComm.ExecuteNonQuery Then
                MsgBox("Failed to alter Time Attendance Daily table add Remarks column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlComm.Dispose()

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_Daily' AND column_name = "
            ' Valid, Absent, EarlyOut, LateIn, EarlyOut_LateIn, Incomplete and UsrModified are
            ' nullable int columns with no default, so existing rows hold NULL in them after the
            ' add.
            sSQL2 = sSQL & "'Valid') BEGIN ALTER TABLE TimeAttd_Daily ADD Valid int END"
            SqlComm = New SqlCommand(sSQL2, SqlConn)
            If Not SqlComm.ExecuteNonQuery Then
                MsgBox("Failed to alter Time Attendance Daily table add Valid column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlComm.Dispose()

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_Daily' AND column_name = "
            sSQL2 = sSQL & "'Absent') BEGIN ALTER TABLE TimeAttd_Daily ADD Absent int END"
            SqlComm = New SqlCommand(sSQL2, SqlConn)
            If Not SqlComm.ExecuteNonQuery Then
                MsgBox("Failed to alter Time Attendance Daily table add Absent column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlComm.Dispose()

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_Daily' AND column_name = "
            sSQL2 = sSQL & "'EarlyOut') BEGIN ALTER TABLE TimeAttd_Daily ADD EarlyOut int END"
            SqlComm = New SqlCommand(sSQL2, SqlConn)
            If Not SqlComm.ExecuteNonQuery Then
                MsgBox("Failed to alter Time Attendance Daily table add Early Out column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlComm.Dispose()

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_Daily' AND column_name = "
            sSQL2 = sSQL & "'LateIn') BEGIN ALTER TABLE TimeAttd_Daily ADD LateIn int END"
            SqlComm = New SqlCommand(sSQL2, SqlConn)
            If Not SqlComm.ExecuteNonQuery Then
                MsgBox("Failed to alter Time Attendance Daily table add Late In column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlComm.Dispose()

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_Daily' AND column_name = "
            sSQL2 = sSQL & "'EarlyOut_LateIn') BEGIN ALTER TABLE TimeAttd_Daily ADD EarlyOut_LateIn int END"
            SqlComm = New SqlCommand(sSQL2, SqlConn)
            If Not SqlComm.ExecuteNonQuery Then
                MsgBox("Failed to alter Time Attendance Daily table add Early Out & Late In column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlComm.Dispose()

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_Daily' AND column_name = "
            sSQL2 = sSQL & "'Incomplete') BEGIN ALTER TABLE TimeAttd_Daily ADD Incomplete int END"
            SqlComm = New SqlCommand(sSQL2, SqlConn)
            If Not SqlComm.ExecuteNonQuery Then
                MsgBox("Failed to alter Time Attendance Daily table add Incomplete column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlComm.Dispose()

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_Daily' AND column_name = "
            ' Last column batch for this table; UsrModified is the same nullable int shape as the
            ' status columns above it.
            sSQL2 = sSQL & "'UsrModified') BEGIN ALTER TABLE TimeAttd_Daily ADD UsrModified int END"
            SqlComm = New SqlCommand(sSQL2, SqlConn)
            If Not SqlComm.ExecuteNonQuery Then
                MsgBox("Failed to alter Time Attendance Daily table add UsrModified column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlComm.Dispose()

            ' Reached after every batch ran without an exception, whatever the individual
            ' ExecuteNonQuery results were.
            Return True
        Catch ex As Exception
            ' Exceptions are counted once and written to the error log with the function name;
            ' unlike the flagged steps, no message box is shown.
            ErrCount = ErrCount + 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateTimeAttd_DailyTable() : " & ex.Message)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Creates TimeAttd_Device with a single nullable DeviceTag column when the table is absent; no
    ''' further columns are added here.
    ''' </summary>
    Private Function CreateTimeAttd_DeviceTable(ByVal SqlConn As SqlConnection) As Boolean

        Dim sSQL As String = ""
        Dim sSQL2 As String = ""
        Dim SqlComm As New SqlCommand

        Try
            '//Create TimeAttd_Device Table
            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_Device') "
            ' Unlike the other two tables, the seed column allows NULL and is 25 characters wide.
            sSQL2 = sSQL & "BEGIN CREATE TABLE TimeAttd_Device (DeviceTag nvarchar(25)) END"
            SqlComm = New SqlCommand(sSQL2, SqlConn)
            If Not SqlComm.ExecuteNonQuery Then
                MsgBox("Failed to create Time Attendance Device table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
                ' With only one statement, this early return and the True below are the two
                ' ordinary outcomes.
                Return False
            End If
            SqlComm.Dispose()

            ' Returned both when the table was just created and when it already existed, since the
            ' guard makes the batch a no-op in the second case.
            Return True
        Catch ex As Exception
            ErrCount = ErrCount + 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateTimeAttd_DeviceTable() : " & ex.Message)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Builds TimeAttd_Month keyed by StaffNo with month and year text columns, per-staff count
    ''' columns, float totals and an OffDay column, following the same create-then-add sequence as
    ''' the daily table.
    ''' </summary>
    Private Function CreateTimeAttd_MonthTable(ByVal SqlConn As SqlConnection) As Boolean

        Dim sSQL As String = ""
        Dim sSQL2 As String = ""
        Dim SqlComm As New SqlCommand

        Try
            '//Create TimeAttd_Month Table
            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_Month') "
            ' The create must succeed first; a flagged create returns False before any column is
            ' attempted.
            sSQL2 = sSQL & "BEGIN CREATE TABLE TimeAttd_Month (StaffNo nvarchar(20) NOT NULL) END"
            SqlComm = New SqlCommand(sSQL2, SqlConn)
            If Not SqlComm.ExecuteNonQuery Then
                MsgBox("Failed to create Time Attendance Month table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
                Return False
            End If
            SqlComm.Dispose()

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_Month' AND column_name = "
            ' AttdMonth is NOT NULL with no default, so on a table that already has rows this add
            ' raises an error and the Catch skips every later column, including AttdYear.
            sSQL2 = sSQL & "'AttdMonth') BEGIN ALTER TABLE TimeAttd_Month ADD AttdMonth nvarchar(2) NOT NULL END"
            SqlComm = New SqlCommand(sSQL2, SqlConn)
            If Not SqlComm.ExecuteNonQuery Then
                MsgBox("Failed to alter Time Attendance Month table add Attendance Month column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlComm.Dispose()

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_Month' AND column_name = "
            ' AttdYear allows four characters and, like AttdMonth, carries no default, so it adds
            ' cleanly only while the table is empty.
            sSQL2 = sSQL & "'AttdYear') BEGIN ALTER TABLE TimeAttd_Month ADD AttdYear nvarchar(4) NOT NULL END"
            SqlComm = New SqlCommand(sSQL2, SqlConn)
            If Not SqlComm.ExecuteNonQuery Then
                MsgBox("Failed to alter Time Attendance Month table add Attendance Year column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlComm.Dispose()

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_Month' AND column_name = "
            ' The count columns that follow are nullable ints with no default and accept being
            ' added to a populated table.
            sSQL2 = sSQL & "'Valid') BEGIN ALTER TABLE TimeAttd_Month ADD Valid int END"
            SqlComm = New SqlCommand(sSQL2, SqlConn)
            If Not SqlComm.ExecuteNonQuery Then
                MsgBox("Failed to alter Time Attendance Month table add Valid column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlComm.Dispose()

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_Month' AND column_name = "
            sSQL2 = sSQL & "'Absent') BEGIN ALTER TABLE TimeAttd_Month ADD Absent int END"
            SqlComm = New SqlCommand(sSQL2, SqlConn)
            If Not SqlComm.ExecuteNonQuery Then
                MsgBox("Failed to alter Time Attendance Month table add Absent column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlComm.Dispose()

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_Month' AND column_name = "
            sSQL2 = sSQL & "'EarlyOut') BEGIN ALTER TABLE TimeAttd_Month ADD EarlyOut int END"
            SqlComm = New SqlCommand(sSQL2, SqlConn)
            If Not SqlComm.ExecuteNonQuery Then
                MsgBox("Failed to alter Time Attendance Month table add Early Out column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlComm.Dispose()

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_Month' AND column_name = "
            sSQL2 = sSQL & "'LateIn') BEGIN ALTER TABLE TimeAttd_Month ADD LateIn int END"
            SqlComm = New SqlCommand(sSQL2, SqlConn)
            If Not SqlComm.ExecuteNonQuery Then
                MsgBox("Failed to alter Time Attendance Month table add Late In column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlComm.Dispose()

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_Month' AND column_name = "
            sSQL2 = sSQL & "'EarlyOut_LateIn') BEGIN ALTER TABLE TimeAttd_Month ADD EarlyOut_LateIn int END"
            SqlComm = New SqlCommand(sSQL2, SqlConn)
            If Not SqlComm.ExecuteNonQuery Then
                MsgBox("Failed to alter Time Attendance Month table add Early Out & Late In column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlComm.Dispose()

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_Month' AND column_name = "
            sSQL2 = sSQL & "'Incomplete') BEGIN ALTER TABLE TimeAttd_Month ADD Incomplete int END"
            SqlComm = New SqlCommand(sSQL2, SqlConn)
            If Not SqlComm.ExecuteNonQuery Then
                MsgBox("Failed to alter Time Attendance Month table add Incomplete column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlComm.Dispose()

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_Month' AND column_name = "
            ' TotalWorkHours, TotalWorkOT and TotalWorkShort are nullable floats, unlike their NOT
            ' NULL default 0 counterparts in TimeAttd_Daily, so a row may hold NULL totals.
            sSQL2 = sSQL & "'TotalWorkHours') BEGIN ALTER TABLE TimeAttd_Month ADD TotalWorkHours float END"
            SqlComm = New SqlCommand(sSQL2, SqlConn)
            If Not SqlComm.ExecuteNonQuery Then
                MsgBox("Failed to alter Time Attendance Month table add Total Work Hours column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlComm.Dispose()

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_Month' AND column_name = "
            sSQL2 = sSQL & "'TotalWorkOT') BEGIN ALTER TABLE TimeAttd_Month ADD TotalWorkOT float END"
            SqlComm = New SqlCommand(sSQL2, SqlConn)
            If Not SqlComm.ExecuteNonQuery Then
                MsgBox("Failed to alter Time Attendance Month table add Total Work OT column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlComm.Dispose()

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_Month' AND column_name = "
            sSQL2 = sSQL & "'TotalWorkShort') BEGIN ALTER TABLE TimeAttd_Month ADD TotalWorkShort float END"
            SqlComm = New SqlCommand(sSQL2, SqlConn)
            If Not SqlComm.ExecuteNonQuery Then
                MsgBox("Failed to alter Time Attendance Month table add Total Work Short column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlComm.Dispose()

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_Month' AND column_name = "
            sSQL2 = sSQL & "'UsrModified') BEGIN ALTER TABLE TimeAttd_Month ADD UsrModified int END"
            SqlComm = New SqlCommand(sSQL2, SqlConn)
            If Not SqlComm.ExecuteNonQuery Then
                MsgBox("Failed to alter Time Attendance Month table add User Modified column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlComm.Dispose()

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TimeAttd_Month' AND column_name = "
            ' The default is written as the string '0'; SQL Server converts it to the int 0, so
            ' existing rows read 0 for OffDay.
            sSQL2 = sSQL & "'OffDay') BEGIN ALTER TABLE TimeAttd_Month ADD OffDay int NOT NULL Default '0' END"
            SqlComm = New SqlCommand(sSQL2, SqlConn)
            If Not SqlComm.ExecuteNonQuery Then
                MsgBox("Failed to alter Time Attendance Month table add Off Day column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlComm.Dispose()

            ' Returned once all column batches were sent, even if some of them showed a failure
            ' message along the way.
            Return True
        Catch ex As Exception
            ' Same handling as the other two functions: count the error, log it with the function
            ' name, report False to the caller.
            ErrCount = ErrCount + 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateTimeAttd_MonthTable() : " & ex.Message)
            Return False
        End Try

    End Function
#End Region

End Class
