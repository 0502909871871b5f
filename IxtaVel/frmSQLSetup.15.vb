' Seeds default rows into an access-control database: two timezones, ten weekly work schedules,
' the Administrator group's function codes, floor selection masks and two floor zones. Each method
' takes an already open SqlConnection and builds T-SQL of the form "IF (SELECT COUNT(*) FROM table
' WHERE key = ...) = 0 BEGIN INSERT ... END", so running setup again skips rows whose key already
' exists. Statements run one by one, each on a fresh SqlCommand that is disposed afterwards. No
' transaction is used, so a failure keeps the rows written before it; the method then bumps
' ErrCount, logs through LOG and returns False. The FlrZone rows name the 'AllFloors' and
' 'NoFloors' tags that InsertFlrSelection writes.
Imports System.Data.SqlClient
Imports System.Math
Imports clsLogs

Partial Public Class frmSQLSetup
    Inherits System.Windows.Forms.Form



    ' Insert Values into 'Timezone' table
    Private Function InsertTimezone(ByVal SqlConn As SqlClient.SqlConnection) As Boolean
        Dim strSQL As String = ""
        ' Shared guard prefix; each statement appends a quoted key value and ") = 0" so the INSERT
        ' runs only when the count of matching rows is zero.
        Dim strInsertFront As String = "IF (SELECT COUNT(*) FROM Timezone WHERE TZTag = "
        ' This initial command is never executed; every statement below replaces it with a new
        ' command bound to SqlConn, which the caller must have opened.
        Dim Command As New SqlClient.SqlCommand
        Try
            ' The INSERT has no column list, so the nine values must match the Timezone column
            ' order: the tag, then eight copies of 'FreeAccTimer'.
            strSQL = strInsertFront & ("'FreeAccTZ'") & ") = 0 " & _
            "BEGIN INSERT INTO Timezone VALUES ('FreeAccTZ', 'FreeAccTimer', " & _
            "'FreeAccTimer', 'FreeAccTimer', 'FreeAccTimer', 'FreeAccTimer', " & _
            "'FreeAccTimer', 'FreeAccTimer', 'FreeAccTimer') END"
            Command = New SqlClient.SqlCommand(strSQL, SqlConn)
            ' If ExecuteNonQuery throws, the Dispose below is skipped and control jumps straight
            ' to the Catch block, so the second timezone is not attempted.
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Same layout as above, with 'NoAccTimer' in all eight value columns under the tag
            ' 'NoAccTZ'.
            strSQL = strInsertFront & ("'NoAccTZ'") & ") = 0 " & _
             "BEGIN INSERT INTO Timezone VALUES ('NoAccTZ', 'NoAccTimer', " & _
             "'NoAccTimer', 'NoAccTimer', 'NoAccTimer', 'NoAccTimer', " & _
             "'NoAccTimer', 'NoAccTimer', 'NoAccTimer') END"
            Command = New SqlClient.SqlCommand(strSQL, SqlConn)
            Command.ExecuteNonQuery()
            Command.Dispose()
        Catch ex As Exception
            ' ErrCount is declared outside these methods, so it keeps counting failures across
            ' every setup step, not just this one.
            ErrCount += 1
            LOG.WriteErrLog(LogType.ErrorLog, "frmSQLSetup - InsertTimezone() : " & ex.Message)
            Return False
        End Try
        ' True means both statements ran without error, not that rows were added; an existing tag
        ' makes the guarded INSERT a no-op.
        Return True
    End Function

    ' Insert Values into 'TimeAttd_WorkSchd' table
    Private Function InsertTimeAttdWorkSchd(ByVal SqlConn As SqlClient.SqlConnection) As Boolean
        Dim strSQL As String = ""
        ' A schedule row is identified by the pair WorkSchd_Set and WorkSchd_Day, so each guard
        ' below appends a day condition after the set value.
        Dim strInsertFront As String = "IF (SELECT COUNT(*) FROM TimeAttd_WorkSchd WHERE WorkSchd_Set = "
        Dim Command As New SqlClient.SqlCommand
        Try
            ' Work Schedule 1 (Normal 8.30 - 12.30, 13.30 - 18.00, Sat 8.30 - 12.30)
            strSQL = strInsertFront & ("'1' AND WorkSchd_Day = 'Monday'") & ") = 0 " & _
            "BEGIN INSERT INTO TimeAttd_WorkSchd VALUES ('1', 'Monday', " & _
            "'0', '0830', '1230', '1330', '1800', '0000', '0000') END"
            ' Value order is set, day, a '0'/'1' field, then six HHMM strings; Monday to Friday of
            ' set 1 get 0830-1230 and 1330-1800, with '0000' in the last pair.
            Command = New SqlClient.SqlCommand(strSQL, SqlConn)
            Command.ExecuteNonQuery()
            Command.Dispose()

            strSQL = strInsertFront & ("'1' AND WorkSchd_Day = 'Tuesday'") & ") = 0 " & _
            "BEGIN INSERT INTO TimeAttd_WorkSchd VALUES ('1', 'Tuesday', " & _
            "'0', '0830', '1230', '1330', '1800', '0000', '0000') END"
            Command = New SqlClient.SqlCommand(strSQL, SqlConn)
            Command.ExecuteNonQuery()
            Command.Dispose()

            strSQL = strInsertFront & ("'1' AND WorkSchd_Day = 'Wednesday'") & ") = 0 " & _
            "BEGIN INSERT INTO TimeAttd_WorkSchd VALUES ('1', 'Wednesday', " & _
            "'0', '0830', '1230', '1330', '1800', '0000', '0000') END"
            Command = New SqlClient.SqlCommand(strSQL, SqlConn)
            Command.ExecuteNonQuery()
            Command.Dispose()

            strSQL = strInsertFront & ("'1' AND WorkSchd_Day = 'Thursday'") & ") = 0 " & _
            "BEGIN INSERT INTO TimeAttd_WorkSchd VALUES ('1', 'Thursday', " & _
            "'0', '0830', '1230', '1330', '1800', '0000', '0000') END"
            Command = New SqlClient.SqlCommand(strSQL, SqlConn)
            Command.ExecuteNonQuery()
            Command.Dispose()

            strSQL = strInsertFront & ("'1' AND WorkSchd_Day = 'Friday'") & ") = 0 " & _
            "BEGIN INSERT INTO TimeAttd_WorkSchd VALUES ('1', 'Friday', " & _
            "'0', '0830', '1230', '1330', '1800', '0000', '0000') END"
            Command = New SqlClient.SqlCommand(strSQL, SqlConn)
            Command.ExecuteNonQuery()
            Command.Dispose()

            strSQL = strInsertFront & ("'1' AND WorkSchd_Day = 'Saturday'") & ") = 0 " & _
            "BEGIN INSERT INTO TimeAttd_WorkSchd VALUES ('1', 'Saturday', " & _
            "'0', '0830', '1230', '0000', '0000', '0000', '0000') END"
            ' Saturday of set 1 keeps only the first time pair (0830-1230); the other four times
            ' are '0000'.
            Command = New SqlClient.SqlCommand(strSQL, SqlConn)
            Command.ExecuteNonQuery()
            Command.Dispose()

            strSQL = strInsertFront & ("'1' AND WorkSchd_Day = 'Sunday'") & ") = 0 " & _
            "BEGIN INSERT INTO TimeAttd_WorkSchd VALUES ('1', 'Sunday', " & _
            "'1', '0000', '0000', '0000', '0000', '0000', '0000') END"
            ' Sunday and Holiday are the only set 1 rows whose third value is '1', and all six of
            ' their times are '0000'.
            Command = New SqlClient.SqlCommand(strSQL, SqlConn)
            Command.ExecuteNonQuery()
            Command.Dispose()

            strSQL = strInsertFront & ("'1' AND WorkSchd_Day = 'Holiday'") & ") = 0 " & _
            "BEGIN INSERT INTO TimeAttd_WorkSchd VALUES ('1', 'Holiday', " & _
            "'1', '0000', '0000', '0000', '0000', '0000', '0000') END"
            Command = New SqlClient.SqlCommand(strSQL, SqlConn)
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Work Schedule 2 to 10 (Normal 0000 - 0000)
            For intWkCntr As Integer = 2 To 10

                ' The integer is concatenated into quotes, so intWkCntr = 2 yields the guard
                ' "WorkSchd_Set = '2' AND WorkSchd_Day = 'Monday'" and an INSERT starting with
                ' ('2', 'Monday', ...).
                strSQL = strInsertFront & ("'" & intWkCntr & "'" & " AND WorkSchd_Day = 'Monday'") & ") = 0 " & _
                "BEGIN INSERT INTO TimeAttd_WorkSchd VALUES ('" & intWkCntr & "', 'Monday', " & _
                "'0', '0000', '0000', '0000', '0000', '0000', '0000') END"
                Command = New SqlClient.SqlCommand(strSQL, SqlConn)
                Command.ExecuteNonQuery()
                Command.Dispose()

                strSQL = strInsertFront & ("'" & intWkCntr & "'" & " AND WorkSchd_Day = 'Tuesday'") & ") = 0 " & _
                "BEGIN INSERT INTO TimeAttd_WorkSchd VALUES ('" & intWkCntr & "', 'Tuesday', " & _
                "'0', '0000', '0000', '0000', '0000', '0000', '0000') END"
                Command = New SqlClient.SqlCommand(strSQL, SqlConn)
                Command.ExecuteNonQuery()
                Command.Dispose()

                strSQL = strInsertFront & ("'" & intWkCntr & "'" & " AND WorkSchd_Day = 'Wednesday'") & ") = 0 " & _
                "BEGIN INSERT INTO TimeAttd_WorkSchd VALUES ('" & intWkCntr & "', 'Wednesday', " & _
                "'0', '0000', '0000', '0000', '0000', '0000', '0000') END"
                Command = New SqlClient.SqlCommand(strSQL, SqlConn)
                Command.ExecuteNonQuery()
                Command.Dispose()

                strSQL = strInsertFront & ("'" & intWkCntr & "'" & " AND WorkSchd_Day = 'Thursday'") & ") = 0 " & _
                "BEGIN INSERT INTO TimeAttd_WorkSchd VALUES ('" & intWkCntr & "', 'Thursday', " & _
                "'0', '0000', '0000', '0000', '0000', '0000', '0000') END"
                Command = New SqlClient.SqlCommand(strSQL, SqlConn)
                Command.ExecuteNonQuery()
                Command.Dispose()

                strSQL = strInsertFront & ("'" & intWkCntr & "'" & " AND WorkSchd_Day = 'Friday'") & ") = 0 " & _
                "BEGIN INSERT INTO TimeAttd_WorkSchd VALUES ('" & intWkCntr & "', 'Friday', " & _
                "'0', '0000', '0000', '0000', '0000', '0000', '0000') END"
                Command = New SqlClient.SqlCommand(strSQL, SqlConn)
                Command.ExecuteNonQuery()
                Command.Dispose()

                strSQL = strInsertFront & ("'" & intWkCntr & "'" & " AND WorkSchd_Day = 'Saturday'") & ") = 0 " & _
                "BEGIN INSERT INTO TimeAttd_WorkSchd VALUES ('" & intWkCntr & "', 'Saturday', " & _
                "'0', '0000', '0000', '0000', '0000', '0000', '0000') END"
                Command = New SqlClient.SqlCommand(strSQL, SqlConn)
                Command.ExecuteNonQuery()
                Command.Dispose()

                ' As in set 1, only Sunday and Holiday carry '1' in the third value; every time
                ' field in sets 2 to 10 is '0000'.
                strSQL = strInsertFront & ("'" & intWkCntr & "'" & " AND WorkSchd_Day = 'Sunday'") & ") = 0 " & _
                "BEGIN INSERT INTO TimeAttd_WorkSchd VALUES ('" & intWkCntr & "', 'Sunday', " & _
                "'1', '0000', '0000', '0000', '0000', '0000', '0000') END"
                Command = New SqlClient.SqlCommand(strSQL, SqlConn)
                Command.ExecuteNonQuery()
                Command.Dispose()

                strSQL = strInsertFront & ("'" & intWkCntr & "'" & " AND WorkSchd_Day = 'Holiday'") & ") = 0 " & _
                "BEGIN INSERT INTO TimeAttd_WorkSchd VALUES ('" & intWkCntr & "', 'Holiday', " & _
                "'1', '0000', '0000', '0000', '0000', '0000', '0000') END"
                Command = New SqlClient.SqlCommand(strSQL, SqlConn)
                Command.ExecuteNonQuery()
                Command.Dispose()

            Next

        Catch ex As Exception
            ' A failure part way through the loop leaves the earlier sets in the table; a later
            ' rerun skips them through the guards and resumes at the missing rows.
            ErrCount += 1
            LOG.WriteErrLog(LogType.ErrorLog, "frmSQLSetup - InsertTimeAttdWorkSchd() : " & ex.Message)
            Return False
        End Try
        Return True
    End Function

    ' Insert Values into 'SystemGroup' table
    Private Function InsertSystemGroup(ByVal SqlConn As SqlClient.SqlConnection) As Boolean
        Dim strSQL As String = ""
        ' Rows are keyed by SysGroupTag plus GroupFunction, and every row written here belongs to
        ' 'Administrator'; the code is a prefix followed by two digits.
        Dim strInsertFront As String = "IF (SELECT COUNT(*) FROM SystemGroup WHERE SysGroupTag = "
        Dim Command As New SqlClient.SqlCommand
        Try
            ' CARD DATABASE FUNCTIONS
            ' ----------------------------
            ' 1. CARD HOLDER MAINTENANCE
            ' ----------------------------
            For intXCntr As Integer = 1 To 6
                ' Writes CRD11 to CRD16, where the first digit is fixed at 1 and the loop supplies
                ' the second.
                strSQL = strInsertFront & ("'Administrator' AND GroupFunction = 'CRD1" & intXCntr & "'") & ") = 0 " & _
                "BEGIN INSERT INTO SystemGroup VALUES ('Administrator', 'CRD1" & intXCntr & "') END"
                Command = New SqlClient.SqlCommand(strSQL, SqlConn)
                Command.ExecuteNonQuery()
                Command.Dispose()
            Next

            ' ----------------------------
            ' 2. STAFF PRIVILEGE SETTING
            ' ----------------------------
            For intXCntr As Integer = 2 To 5
                For intYCntr As Integer = 1 To 3
                    ' Both digits come from the loops, e.g. intXCntr = 3 and intYCntr = 2 give
                    ' 'CRD32'; this block yields 12 codes, CRD21 to CRD53.
                    strSQL = strInsertFront & ("'Administrator' AND GroupFunction = 'CRD" & intXCntr & intYCntr & "'") & ") = 0 " & _
                    "BEGIN INSERT INTO SystemGroup VALUES ('Administrator', 'CRD" & intXCntr & intYCntr & "') END"
                    Command = New SqlClient.SqlCommand(strSQL, SqlConn)
                    Command.ExecuteNonQuery()
                    Command.Dispose()
                Next
            Next

            For intXCntr As Integer = 6 To 7
                ' Second digit fixed at 0, giving CRD60 and CRD70.
                strSQL = strInsertFront & ("'Administrator' AND GroupFunction = 'CRD" & intXCntr & "0'") & ") = 0 " & _
                "BEGIN INSERT INTO SystemGroup VALUES ('Administrator', 'CRD" & intXCntr & "0') END"
                Command = New SqlClient.SqlCommand(strSQL, SqlConn)
                Command.ExecuteNonQuery()
                Command.Dispose()
            Next

            ' ----------------------------
            ' 3. MACHINES PRIVILEGE SETTING
            ' ----------------------------
            For intXCntr As Integer = 1 To 2
                ' Produces MAP10 and MAP20.
                strSQL = strInsertFront & ("'Administrator' AND GroupFunction = 'MAP" & intXCntr & "0'") & ") = 0 " & _
                "BEGIN INSERT INTO SystemGroup VALUES ('Administrator', 'MAP" & intXCntr & "0') END"
                Command = New SqlClient.SqlCommand(strSQL, SqlConn)
                Command.ExecuteNonQuery()
                Command.Dispose()
            Next

            ' ----------------------------
            ' 4. SYSTEM PRIVILEGES SETTING
            ' ----------------------------
            For intXCntr As Integer = 1 To 2
                For intYCntr As Integer = 1 To 3
                    ' Produces SYS11 to SYS13 and SYS21 to SYS23, six codes in all.
                    strSQL = strInsertFront & ("'Administrator' AND GroupFunction = 'SYS" & intXCntr & intYCntr & "'") & ") = 0 " & _
                    "BEGIN INSERT INTO SystemGroup VALUES ('Administrator', 'SYS" & intXCntr & intYCntr & "') END"
                    Command = New SqlClient.SqlCommand(strSQL, SqlConn)
                    Command.ExecuteNonQuery()
                    Command.Dispose()
                Next
            Next

            ' -------------------
            ' 5. DEVICE ROUTING
            ' -------------------
            For intXCntr As Integer = 1 To 2
                ' Produces DEV11 and DEV12; DEV21 follows as a single statement.
                strSQL = strInsertFront & ("'Administrator' AND GroupFunction = 'DEV1" & intXCntr & "'") & ") = 0 " & _
                "BEGIN INSERT INTO SystemGroup VALUES ('Administrator', 'DEV1" & intXCntr & "') END"
                Command = New SqlClient.SqlCommand(strSQL, SqlConn)
                Command.ExecuteNonQuery()
                Command.Dispose()
            Next

            strSQL = strInsertFront & ("'Administrator' AND GroupFunction = 'DEV21'") & ") = 0 " & _
            "BEGIN INSERT INTO SystemGroup VALUES ('Administrator', 'DEV21') END"
            Command = New SqlClient.SqlCommand(strSQL, SqlConn)
            Command.ExecuteNonQuery()
            Command.Dispose()

            For intXCntr As Integer = 1 To 6
                ' Produces DEV31 to DEV36.
                strSQL = strInsertFront & ("'Administrator' AND GroupFunction = 'DEV3" & intXCntr & "'") & ") = 0 " & _
                "BEGIN INSERT INTO SystemGroup VALUES ('Administrator', 'DEV3" & intXCntr & "') END"
                Command = New SqlClient.SqlCommand(strSQL, SqlConn)
                Command.ExecuteNonQuery()
                Command.Dispose()
            Next

            For intXCntr As Integer = 1 To 3
                ' Produces DEV51 to DEV53, followed by the single code DEV60.
                strSQL = strInsertFront & ("'Administrator' AND GroupFunction = 'DEV5" & intXCntr & "'") & ") = 0 " & _
                "BEGIN INSERT INTO SystemGroup VALUES ('Administrator', 'DEV5" & intXCntr & "') END"
                Command = New SqlClient.SqlCommand(strSQL, SqlConn)
                Command.ExecuteNonQuery()
                Command.Dispose()
            Next

            strSQL = strInsertFront & ("'Administrator' AND GroupFunction = 'DEV60'") & ") = 0 " & _
            "BEGIN INSERT INTO SystemGroup VALUES ('Administrator', 'DEV60') END"
            Command = New SqlClient.SqlCommand(strSQL, SqlConn)
            Command.ExecuteNonQuery()
            Command.Dispose()

            For intXCntr As Integer = 7 To 9
                For intYCntr As Integer = 1 To 3
                    ' Nested loops give nine codes, DEV71 through DEV93, e.g. intXCntr = 8 and
                    ' intYCntr = 3 give 'DEV83'.
                    strSQL = strInsertFront & ("'Administrator' AND GroupFunction = 'DEV" & intXCntr & intYCntr & "'") & ") = 0 " & _
                    "BEGIN INSERT INTO SystemGroup VALUES ('Administrator', 'DEV" & intXCntr & intYCntr & "') END"
                    Command = New SqlClient.SqlCommand(strSQL, SqlConn)
                    Command.ExecuteNonQuery()
                    Command.Dispose()
                Next
            Next

            For intXCntr As Integer = 1 To 5
                ' Produces ATD10 to ATD50 in steps of ten; the single codes TMR00, TMZ00 and RPT00
                ' follow.
                strSQL = strInsertFront & ("'Administrator' AND GroupFunction = 'ATD" & intXCntr & "0'") & ") = 0 " & _
                "BEGIN INSERT INTO SystemGroup VALUES ('Administrator', 'ATD" & intXCntr & "0') END"
                Command = New SqlClient.SqlCommand(strSQL, SqlConn)
                Command.ExecuteNonQuery()
                Command.Dispose()
            Next

            ' ------------------------
            ' 6. TIMER MAINTENANCE
            ' ------------------------
            strSQL = strInsertFront & ("'Administrator' AND GroupFunction = 'TMR00'") & ") = 0 " & _
            "BEGIN INSERT INTO SystemGroup VALUES ('Administrator', 'TMR00') END"
            Command = New SqlClient.SqlCommand(strSQL, SqlConn)
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' ------------------------
            ' 7. HOLIDAY MAINTENANCE
            ' ------------------------
            strSQL = strInsertFront & ("'Administrator' AND GroupFunction = 'TMZ00'") & ") = 0 " & _
            "BEGIN INSERT INTO SystemGroup VALUES ('Administrator', 'TMZ00') END"
            Command = New SqlClient.SqlCommand(strSQL, SqlConn)
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' ------------------------
            ' 8. REPORTS
            ' ------------------------
            strSQL = strInsertFront & ("'Administrator' AND GroupFunction = 'RPT00'") & ") = 0 " & _
            "BEGIN INSERT INTO SystemGroup VALUES ('Administrator', 'RPT00') END"
            Command = New SqlClient.SqlCommand(strSQL, SqlConn)
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' ------------------------
            ' 9. CPU KEEPS
            ' ------------------------
            For intXCntr As Integer = 1 To 5
                ' Produces CPK10 to CPK50.
                strSQL = strInsertFront & ("'Administrator' AND GroupFunction = 'CPK" & intXCntr & "0'") & ") = 0 " & _
                "BEGIN INSERT INTO SystemGroup VALUES ('Administrator', 'CPK" & intXCntr & "0') END"
                Command = New SqlClient.SqlCommand(strSQL, SqlConn)
                Command.ExecuteNonQuery()
                Command.Dispose()
            Next

            ' ------------------------
            ' 10. LIFT FLOOR MAP
            ' ------------------------
            For intXCntr As Integer = 1 To 4
                ' Produces LFT11 to LFT14, then the nested loop adds LFT21 to LFT23 and LFT31 to
                ' LFT33.
                strSQL = strInsertFront & ("'Administrator' AND GroupFunction = 'LFT1" & intXCntr & "'") & ") = 0 " & _
                "BEGIN INSERT INTO SystemGroup VALUES ('Administrator', 'LFT1" & intXCntr & "') END"
                Command = New SqlClient.SqlCommand(strSQL, SqlConn)
                Command.ExecuteNonQuery()
                Command.Dispose()
            Next

            For intXCntr As Integer = 2 To 3
                For intYCntr As Integer = 1 To 3
                    strSQL = strInsertFront & ("'Administrator' AND GroupFunction = 'LFT" & intXCntr & intYCntr & "'") & ") = 0 " & _
                    "BEGIN INSERT INTO SystemGroup VALUES ('Administrator', 'LFT" & intXCntr & intYCntr & "') END"
                    Command = New SqlClient.SqlCommand(strSQL, SqlConn)
                    Command.ExecuteNonQuery()
                    Command.Dispose()
                Next
            Next

            ' ------------------------
            ' 11. CAMERA
            ' ------------------------
            For intXCntr As Integer = 1 To 3
                ' Produces GAP10, GAP20 and GAP30.
                strSQL = strInsertFront & ("'Administrator' AND GroupFunction = 'GAP" & intXCntr & "0'") & ") = 0 " & _
                "BEGIN INSERT INTO SystemGroup VALUES ('Administrator', 'GAP" & intXCntr & "0') END"
                Command = New SqlClient.SqlCommand(strSQL, SqlConn)
                Command.ExecuteNonQuery()
                Command.Dispose()
            Next

            ' ------------------------
            ' 12. VISITOR CARD
            ' ------------------------
            For intXCntr As Integer = 0 To 4
                ' This loop starts at 0, so the first code is VST00 and the last is VST40.
                strSQL = strInsertFront & ("'Administrator' AND GroupFunction = 'VST" & intXCntr & "0'") & ") = 0 " & _
                "BEGIN INSERT INTO SystemGroup VALUES ('Administrator', 'VST" & intXCntr & "0') END"
                Command = New SqlClient.SqlCommand(strSQL, SqlConn)
                Command.ExecuteNonQuery()
                Command.Dispose()
            Next

        Catch ex As Exception
            ErrCount += 1
            LOG.WriteErrLog(LogType.ErrorLog, "frmSQLSetup - InsertSystemGroup() : " & ex.Message)
            Return False
        End Try
        ' With every guard passing, the method writes 81 Administrator rows; True only says no
        ' statement threw.
        Return True
    End Function

    ' Insert Values into 'FlrSelection' table
    Private Function InsertFlrSelection(ByVal SqlConn As SqlClient.SqlConnection) As Boolean
        Dim strSQL As String = ""
        ' FlrSelection is keyed by FlrSelTag; rows hold a tag, two 32-character '0'/'1' strings
        ' and two empty strings.
        Dim strInsertFront As String = "IF (SELECT COUNT(*) FROM FlrSelection WHERE FlrSelTag = "
        Dim Command As New SqlClient.SqlCommand
        ' Rebuilt from empty for each level, so one level's mask never leaks into the next.
        Dim strFlrPrivSetting As String
        Try
            ' 'AllFloors' sets all 32 positions of both masks to '1'; 'NoFloors' below sets them
            ' all to '0'.
            strSQL = strInsertFront & ("'AllFloors'") & ") = 0 " & _
            "BEGIN INSERT INTO FlrSelection VALUES ('AllFloors', " & _
            "'11111111111111111111111111111111', '11111111111111111111111111111111', '', '') END"
            Command = New SqlClient.SqlCommand(strSQL, SqlConn)
            Command.ExecuteNonQuery()
            Command.Dispose()

            strSQL = strInsertFront & ("'NoFloors'") & ") = 0 " & _
            "BEGIN INSERT INTO FlrSelection VALUES ('NoFloors', " & _
            "'00000000000000000000000000000000', '00000000000000000000000000000000', '', '') END"
            Command = New SqlClient.SqlCommand(strSQL, SqlConn)
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' One row per level from 1 to 30; positions 31 and 32 of the first mask stay '0' in
            ' every level row.
            For intFLoopCntr As Integer = 1 To 30
                strFlrPrivSetting = ""
                For intXCntr As Integer = 1 To 32
                    ' Only the position equal to the level number gets a '1', e.g. level 3 builds
                    ' "001" followed by 29 zeros.
                    If (intFLoopCntr = intXCntr) Then
                        strFlrPrivSetting += "1"
                    Else
                        strFlrPrivSetting += "0"
                    End If
                Next

                ' The {0:00} format pads to two digits, so level 3 gives tag 'FS_Level03' and
                ' level 12 gives 'FS_Level12', which keeps the tags the same length.
                strSQL = strInsertFront & ("'FS_Level" & String.Format("{0:00}", intFLoopCntr) & "'") & ") = 0 " & _
                "BEGIN INSERT INTO FlrSelection VALUES ('FS_Level" & String.Format("{0:00}", intFLoopCntr) & "', " & _
                "'" & strFlrPrivSetting & "', '00000000000000000000000000000000', '', '') END"
                Command = New SqlClient.SqlCommand(strSQL, SqlConn)
                Command.ExecuteNonQuery()
                Command.Dispose()
                ' Lets the form handle pending window messages between inserts so the UI keeps
                ' repainting during the 30-row loop.
                Application.DoEvents()
            Next
            'Record count will be 32 including 'NoFloors' and 'AllFloors'

        Catch ex As Exception
            ' Failure stops at the current level; rows already written, including AllFloors and
            ' NoFloors, stay in the table.
            ErrCount += 1
            LOG.WriteErrLog(LogType.ErrorLog, "frmSQLSetup - InsertFlrSelection() : " & ex.Message)
            Return False
        End Try
        Return True
    End Function

    ' Insert Values into 'FlrZone' table
    Private Function InsertFlrZone(ByVal SqlConn As SqlClient.SqlConnection) As Boolean
        Dim strSQL As String = ""
        ' FlrZone is keyed by FlrZoneTag; each row holds the tag and eight FlrSelection tag names.
        Dim strInsertFront As String = "IF (SELECT COUNT(*) FROM FlrZone WHERE FlrZoneTag = "
        Dim Command As New SqlClient.SqlCommand
        Try
            ' 'AllFloorZone' points all eight slots at 'AllFloors', a tag InsertFlrSelection
            ' writes, so running that method first makes these names match existing rows.
            strSQL = strInsertFront & ("'AllFloorZone'") & ") = 0 " & _
            "BEGIN INSERT INTO FlrZone VALUES ('AllFloorZone', " & _
            "'AllFloors', 'AllFloors', 'AllFloors', 'AllFloors', " & _
            "'AllFloors', 'AllFloors', 'AllFloors', 'AllFloors') END"
            Command = New SqlClient.SqlCommand(strSQL, SqlConn)
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' 'NoFloorZone' mirrors the row above with 'NoFloors' in all eight slots.
            strSQL = strInsertFront & ("'NoFloorZone'") & ") = 0 " & _
             "BEGIN INSERT INTO FlrZone VALUES ('NoFloorZone', " & _
             "'NoFloors', 'NoFloors', 'NoFloors', 'NoFloors', " & _
             "'NoFloors', 'NoFloors', 'NoFloors', 'NoFloors') END"
            Command = New SqlClient.SqlCommand(strSQL, SqlConn)
            Command.ExecuteNonQuery()
            Command.Dispose()

        Catch ex As Exception
            ErrCount += 1
            LOG.WriteErrLog(LogType.ErrorLog, "frmSQLSetup - InsertFlrZone() : " & ex.Message)
            Return False
        End Try
        ' True means both guarded statements ran; it does not say whether either row was newly
        ' inserted.
        Return True
    End Function

End Class
