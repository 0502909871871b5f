''' <summary>
''' Adds a car park incomplete processed data table to a SQL Server database and brings its columns
''' up to a fixed set, skipping any part that already exists. The public entry hands the caller's
''' connection and error counter to one worker function. That function runs a guarded CREATE TABLE
''' and then six guarded ALTER TABLE statements in order. ErrCount is passed by reference and is the
''' only way failures reach the caller. Running it again changes nothing already in place, because
''' every statement first checks information_schema.columns.
''' </summary>
Module mCustomisationTables
    Public Sub CreateCustomizedTables(ByVal SqlConn As SqlClient.SqlConnection, _
                                      ByRef ErrCount As Integer)

        ' The Boolean result is dropped, so the caller learns of failures only from ErrCount
        ' rising. If the connection is not open, the first command throws, and the catch counts
        ' that as one error.
        SDB_MSICT_APB_Incomplete_Table(SqlConn, ErrCount) 'BMS > 4.9.5.1
    End Sub
    Private Function SDB_MSICT_APB_Incomplete_Table(ByVal SqlConn As SqlClient.SqlConnection, _
                                                    ByRef ErrCount As Integer) As Boolean
        'SQL version: BMS 4.9.5.1 & Below 
        'Setup: 
        '-Create CP_IncompProcData 
        Try
            Dim Str As String
            Dim StrSql As String
            Str = ""
            StrSql = ""

            Dim SqlCmd As New SqlClient.SqlCommand

            '===========================================
            '---CP_IncompProcData
            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name = 'CP_IncompProcData') "
            ' The existence test looks at information_schema.columns, so the table counts as
            ' present once it has any column. A new table starts with only SDate nvarchar(8), and
            ' the steps below add the other columns.
            StrSql = Str & "BEGIN CREATE TABLE CP_IncompProcData (SDate nvarchar(8)) END"

            SqlCmd = New SqlClient.SqlCommand(StrSql, SqlConn)
            ' ExecuteNonQuery returns an Integer and Not acts on it bitwise. For statements other
            ' than INSERT, UPDATE or DELETE, ADO.NET returns -1, which Not turns into 0, so the
            ' step counts as success. A result of 0 would become -1 and take the failure branch.
            ' This step returns at once on failure because every column step needs the table.
            If Not SqlCmd.ExecuteNonQuery Then
                MsgBox("Failed to create Car Park Incomplete Processed Data table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
                Return False
            End If
            SqlCmd.Dispose()

            '0
            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name = 'CP_IncompProcData' AND column_name = "
            ' Each column has its own existence check, so a database that already has some columns
            ' only gets the missing ones. A failing column is counted and the next one is still
            ' tried.
            StrSql = Str & "'StaffNo') BEGIN ALTER TABLE CP_IncompProcData ADD StaffNo nvarchar(25) END"
            SqlCmd = New SqlClient.SqlCommand(StrSql, SqlConn)
            If Not SqlCmd.ExecuteNonQuery Then
                MsgBox("Failed to alter Car Park Incomplete Processed Data table add Staff No. column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlCmd.Dispose()

            '1
            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name = 'CP_IncompProcData' AND column_name = "
            StrSql = Str & "'CardNo') BEGIN ALTER TABLE CP_IncompProcData ADD CardNo nvarchar(12) END"
            SqlCmd = New SqlClient.SqlCommand(StrSql, SqlConn)
            If Not SqlCmd.ExecuteNonQuery Then
                MsgBox("Failed to alter Car Park Incomplete Processed Data table add Card No. column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlCmd.Dispose()

            '2
            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name = 'CP_IncompProcData' AND column_name = "
            StrSql = Str & "'VInTime') BEGIN ALTER TABLE CP_IncompProcData ADD VInTime nvarchar(8) END"
            SqlCmd = New SqlClient.SqlCommand(StrSql, SqlConn)
            If Not SqlCmd.ExecuteNonQuery Then
                MsgBox("Failed to alter Car Park Incomplete Processed Data table add Valid In Time column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlCmd.Dispose()

            '3
            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name = 'CP_IncompProcData' AND column_name = "
            StrSql = Str & "'VOutTime') BEGIN ALTER TABLE CP_IncompProcData ADD VOutTime nvarchar(8) END"
            SqlCmd = New SqlClient.SqlCommand(StrSql, SqlConn)
            If Not SqlCmd.ExecuteNonQuery Then
                MsgBox("Failed to alter Car Park Incomplete Processed Data table add Valid Out Time column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlCmd.Dispose()

            '4
            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name = 'CP_IncompProcData' AND column_name = "
            StrSql = Str & "'Status') BEGIN ALTER TABLE CP_IncompProcData ADD Status nvarchar(1) END"
            SqlCmd = New SqlClient.SqlCommand(StrSql, SqlConn)
            If Not SqlCmd.ExecuteNonQuery Then
                MsgBox("Failed to alter Car Park Incomplete Processed Data table add Status column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlCmd.Dispose()

            '5
            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name = 'CP_IncompProcData' AND column_name = "
            StrSql = Str & "'Remarks') BEGIN ALTER TABLE CP_IncompProcData ADD Remarks nvarchar(50) END"
            SqlCmd = New SqlClient.SqlCommand(StrSql, SqlConn)
            If Not SqlCmd.ExecuteNonQuery Then
                MsgBox("Failed to alter Car Park Incomplete Processed Data table add remark column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            SqlCmd.Dispose()
            ' True comes back even when column steps raised ErrCount, so only ErrCount tells
            ' whether every column was added.
            Return True

        Catch ex As Exception
            ' An exception from any step lands here. It is counted in ErrCount but not shown, and
            ' the columns after the failing step are not tried.
            ErrCount = ErrCount + 1
            Return False
        End Try
    End Function
End Module
