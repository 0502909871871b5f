Imports System.Data.SqlClient
Partial Public Class frmSQLSetup
    Inherits System.Windows.Forms.Form

#Region "Create SystemGroup Table Function"
    ''' <summary>
    ''' Creates SystemGroup if it is absent and adds any missing column. This lets it run again on a
    ''' database that already holds part or all of the schema. Returns False only when the table
    ''' step fails or an exception is raised.
    ''' </summary>
    Private Function CreateSystemGroupTable(ByVal SqlConn As SqlConnection) As Boolean
        ' Str holds the shared IF NOT EXISTS prefix and sqlStr the full batch sent to the server.
        ' Both are reassigned before each command, so no text carries over from one step to the
        ' next.
        Dim Str, sqlStr As String
        Dim Cmd As New SqlCommand

        Str = ""
        sqlStr = ""

        ' One Try wraps every step, so the first exception from any command ends the method and
        ' the steps after it never run.
        Try
            ' The table counts as present when information_schema.columns lists any column under
            ' that name, in any schema.
            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='SystemGroup') "
            ' CREATE TABLE needs at least one column, so only the first one goes here. The rest
            ' are added by ALTER so that tables created earlier also receive them.
            sqlStr = Str & _
                     "BEGIN CREATE TABLE SystemGroup (SysGroupTag nvarchar(25) NOT NULL) END"
            ' SqlConn must already be open. If it is closed, ExecuteNonQuery throws and control
            ' goes to the Catch, which returns False.
            Cmd = New SqlCommand(sqlStr, SqlConn)
            ' ExecuteNonQuery returns an Integer, and Not flips its bits before If tests it. A
            ' batch made only of IF and DDL affects no rows and returns -1, so Not gives 0 (False)
            ' and no message appears. A result of 0 would give -1 (True) and report a failure.
            ' Errors raised by the server never reach this branch; they arrive as exceptions in
            ' the Catch.
            If Not Cmd.ExecuteNonQuery Then
                ' MsgBox is modal, so setup waits at each reported failure until the user presses
                ' OK.
                MsgBox("Failed to create System Group table", MsgBoxStyle.OkOnly, "SQL Setup")
                ' ErrCount is shared by every create method in this class. A failure counted here
                ' is still counted after the method returns, even in methods that go on to return
                ' True.
                ErrCount += 1
                ' Stops here because every later ALTER depends on the table.
                Return False
            End If
            Cmd.Dispose()
            ' The ALTER is skipped only when both table_name and column_name match. On a second
            ' run GroupFunction is found, so the batch does nothing.
            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='SystemGroup' AND column_name = "
            ' The DEFAULT '' lets this NOT NULL column be added to a SystemGroup that already has
            ' rows, and each of those rows gets an empty string.
            sqlStr = Str & _
                     "'GroupFunction') BEGIN ALTER TABLE SystemGroup ADD GroupFunction nvarchar(25) NOT NULL DEFAULT '' END"
            Cmd = New SqlCommand(sqlStr, SqlConn)
            If Not Cmd.ExecuteNonQuery Then
                MsgBox("Failed to alter System Group table add Group Function column", MsgBoxStyle.OkOnly, "SQL Setup")
                ' A failed column is counted but does not stop the steps that follow.
                ErrCount += 1
            End If
            Cmd.Dispose()

            ' True means no exception occurred and the table step passed. A failed GroupFunction
            ' step shows up only through ErrCount and the message box.
            Return True
        Catch ex As Exception
            ' The Catch adds one to ErrCount and logs the exception message with a prefix naming
            ' this method. Unlike the checks after ExecuteNonQuery, it shows no message box.
            ErrCount += 1
            LOG.WriteErrLog(clsLogs.Priority.High, "frmSQLSetup - CreateSystemGroupTable() : " + ex.Message)
            Return False
        End Try
    End Function
#End Region

#Region "Create SystemInformation Table Function"
    ''' <summary>
    ''' Same pattern for SystemInformation: a one-column table first, then each missing column, each
    ''' in its own command.
    ''' </summary>
    Private Function CreateSystemInformationTable(ByVal SqlConn As SqlConnection) As Boolean
        Dim Str, sqlStr As String
        Dim Cmd As New SqlCommand

        Str = ""
        sqlStr = ""

        Try
            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='SystemInformation') "
            sqlStr = Str & _
                     "BEGIN CREATE TABLE SystemInformation (CompanyName nvarchar(255) NOT NULL) END"
            Cmd = New SqlCommand(sqlStr, SqlConn)
            If Not Cmd.ExecuteNonQuery Then
                MsgBox("Failed to create System Information table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
                Return False
            End If
            Cmd.Dispose()

            ' Adds CustCode01 through CustCode08. "{0:00}" pads to two digits, so i = 8 gives
            ' "CustCode08", while the message below shows the unpadded number.
            For i As Integer = 1 To 8
                ' The prefix is rebuilt on each pass with the same text; only the column name
                ' appended below changes with i.
                Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='SystemInformation' AND column_name = "
                sqlStr = Str & _
                         "'CustCode" & String.Format("{0:00}", i) & "') BEGIN ALTER TABLE SystemInformation ADD CustCode" & String.Format("{0:00}", i) & " nvarchar(4) END"
                Cmd = New SqlCommand(sqlStr, SqlConn)
                ' A failed CustCode step is counted and the loop moves on to the next number. Only
                ' an exception ends the loop early, by jumping to the Catch.
                If Not Cmd.ExecuteNonQuery Then
                    MsgBox("Failed to alter action table add CustCode " & i & " column", MsgBoxStyle.OkOnly, "SQL Setup")
                    ErrCount += 1
                End If
                Cmd.Dispose()
            Next

            ' On a NOT NULL column, the DEFAULT fills the rows already in the table when the
            ' column is added. The same holds for the flag columns that follow.
            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='SystemInformation' AND column_name = "
            sqlStr = Str & _
                     "'CardExpDateCheck') BEGIN ALTER TABLE SystemInformation ADD CardExpDateCheck nvarchar(1) NOT NULL DEFAULT '0' END"
            Cmd = New SqlCommand(sqlStr, SqlConn)
            If Not Cmd.ExecuteNonQuery Then
                MsgBox("Failed to alter System Information table add Card Expiry Date Check column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            Cmd.Dispose()

            ' Rows already in the table get an empty string rather than NULL; the column holds up
            ' to 8 characters.
            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='SystemInformation' AND column_name = "
            sqlStr = Str & _
                     "'CardExpDateLastCheck') BEGIN ALTER TABLE SystemInformation ADD CardExpDateLastCheck nvarchar(8) NOT NULL DEFAULT '' END"
            Cmd = New SqlCommand(sqlStr, SqlConn)
            If Not Cmd.ExecuteNonQuery Then
                MsgBox("Failed to alter System Information table add Card Expiry Date Last Check column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            Cmd.Dispose()

            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='SystemInformation' AND column_name = "
            ' AlmMessageAlrt defaults to '1', while the other one-character flag columns in this
            ' method default to '0'. Rows already in the table therefore get '1' here.
            sqlStr = Str & _
                     "'AlmMessageAlrt') BEGIN ALTER TABLE SystemInformation ADD AlmMessageAlrt nvarchar(1) NOT NULL DEFAULT '1' END"
            Cmd = New SqlCommand(sqlStr, SqlConn)
            If Not Cmd.ExecuteNonQuery Then
                MsgBox("Failed to alter System Information table add Alarm Message Alert column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            Cmd.Dispose()

            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='SystemInformation' AND column_name = "
            sqlStr = Str & _
                     "'GlobalAPB') BEGIN ALTER TABLE SystemInformation ADD GlobalAPB nvarchar(1) NOT NULL DEFAULT '0' END"
            Cmd = New SqlCommand(sqlStr, SqlConn)
            If Not Cmd.ExecuteNonQuery Then
                MsgBox("Failed to alter System Information table add Global Anti Passback column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            Cmd.Dispose()

            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='SystemInformation' AND column_name = "
            sqlStr = Str & _
                     "'EnTransCardColor') BEGIN ALTER TABLE SystemInformation ADD EnTransCardColor nvarchar(1) NOT NULL DEFAULT '0' END"
            Cmd = New SqlCommand(sqlStr, SqlConn)
            If Not Cmd.ExecuteNonQuery Then
                MsgBox("Failed to alter System Information table add Enable Transaction Card Color column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            Cmd.Dispose()

            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='SystemInformation' AND column_name = "
            sqlStr = Str & _
                     "'AutoLogoutEnable') BEGIN ALTER TABLE SystemInformation ADD AutoLogoutEnable nvarchar(1) NOT NULL DEFAULT '0' END"
            Cmd = New SqlCommand(sqlStr, SqlConn)
            If Not Cmd.ExecuteNonQuery Then
                MsgBox("Failed to alter System Information table add Enable Auto Logout column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            Cmd.Dispose()

            ' Holds at most two characters; rows already in the table get '15'.
            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='SystemInformation' AND column_name = "
            sqlStr = Str & _
                     "'AutoLogoutTime') BEGIN ALTER TABLE SystemInformation ADD AutoLogoutTime nvarchar(2) NOT NULL DEFAULT '15' END"
            ' AutoLogoutTime is a text column, so its default is stored as the two characters
            ' '15', not as a number.
            Cmd = New SqlCommand(sqlStr, SqlConn)
            If Not Cmd.ExecuteNonQuery Then
                MsgBox("Failed to alter System Information table add Auto Logout Time column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            Cmd.Dispose()

            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='SystemInformation' AND column_name = "
            sqlStr = Str & _
                     "'EnableCPBayCounter') BEGIN ALTER TABLE SystemInformation ADD EnableCPBayCounter nvarchar(1) NOT NULL DEFAULT '0' END"
            Cmd = New SqlCommand(sqlStr, SqlConn)
            If Not Cmd.ExecuteNonQuery Then
                MsgBox("Failed to alter System Information table add Enable Car Park Bay Counter column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            Cmd.Dispose()

            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='SystemInformation' AND column_name = "
            sqlStr = Str & _
                     "'EnableFireEvac') BEGIN ALTER TABLE SystemInformation ADD EnableFireEvac nvarchar(1) NOT NULL DEFAULT '0' END"
            Cmd = New SqlCommand(sqlStr, SqlConn)
            If Not Cmd.ExecuteNonQuery Then
                MsgBox("Failed to alter System Information table add Enable Fire Evacuation column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            Cmd.Dispose()

            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='SystemInformation' AND column_name = "
            ' CardNumberDigit and EncoderType are two characters wide but default to the single
            ' character '0', the same default as the flag columns.
            sqlStr = Str & _
                     "'CardNumberDigit') BEGIN ALTER TABLE SystemInformation ADD CardNumberDigit nvarchar(2) NOT NULL DEFAULT '0' END"
            Cmd = New SqlCommand(sqlStr, SqlConn)
            If Not Cmd.ExecuteNonQuery Then
                MsgBox("Failed to alter System Information table add Card Number Digit column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            Cmd.Dispose()

            ' The extra space after table_name = does not change the query; this check matches the
            ' same rows as the other steps.
            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name = 'SystemInformation' AND column_name = "
            sqlStr = Str & _
                     "'EncoderType') BEGIN ALTER TABLE SystemInformation ADD EncoderType nvarchar(2) NOT NULL DEFAULT '0' END"
            Cmd = New SqlCommand(sqlStr, SqlConn)
            If Not Cmd.ExecuteNonQuery Then
                MsgBox("Failed to alter System Information table add Encoder Type column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            Cmd.Dispose()

            ' Reached only when no command threw. Any of the nineteen column steps may still have
            ' failed and raised ErrCount.
            Return True
        Catch ex As Exception
            ErrCount += 1
            LOG.WriteErrLog(clsLogs.Priority.High, "frmSQLSetup - CreateSystemInformationTable() : " + ex.Message)
            Return False
        End Try
    End Function
#End Region

#Region "Create SystemUser Table Function"
    ''' <summary>
    ''' Same pattern for SystemUser, keyed by Username.
    ''' </summary>
    Private Function CreateSystemUserTable(ByVal SqlConn As SqlConnection) As Boolean
        Dim Str, sqlStr As String
        Dim Cmd As New SqlCommand

        Str = ""
        sqlStr = ""

        Try
            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='SystemUser') "
            sqlStr = Str & _
                     "BEGIN CREATE TABLE SystemUser (Username nvarchar(25) NOT NULL) END"
            Cmd = New SqlCommand(sqlStr, SqlConn)
            If Not Cmd.ExecuteNonQuery Then
                MsgBox("Failed to create System User table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
                Return False
            End If
            Cmd.Dispose()

            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='SystemUser' AND column_name = "
            ' Name has no default, and SQL Server adds a NOT NULL column without a default only
            ' while the table is empty. On a SystemUser with rows, this step raises an error, the
            ' Catch runs, and Password, SysGroupTag and Description are not added.
            sqlStr = Str & _
                     "'Name') BEGIN ALTER TABLE SystemUser ADD Name nvarchar(255) NOT NULL END"
            Cmd = New SqlCommand(sqlStr, SqlConn)
            If Not Cmd.ExecuteNonQuery Then
                MsgBox("Failed to alter System User table add Name column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            Cmd.Dispose()

            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='SystemUser' AND column_name = "
            ' Password follows the same NOT NULL, no-default rule as Name and holds at most 30
            ' characters.
            sqlStr = Str & _
                     "'Password') BEGIN ALTER TABLE SystemUser ADD Password nvarchar(30) NOT NULL END"
            Cmd = New SqlCommand(sqlStr, SqlConn)
            If Not Cmd.ExecuteNonQuery Then
                MsgBox("Failed to alter System User table add Password column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            Cmd.Dispose()

            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='SystemUser' AND column_name = "
            ' Same width, nvarchar(25), as SystemGroup.SysGroupTag, so a tag that fits one column
            ' fits the other.
            sqlStr = Str & _
                     "'SysGroupTag') BEGIN ALTER TABLE SystemUser ADD SysGroupTag nvarchar(25) NOT NULL DEFAULT '' END"
            ' The DEFAULT '' lets this step succeed on a table with rows. It is reached only when
            ' the Name and Password steps did not throw.
            Cmd = New SqlCommand(sqlStr, SqlConn)
            If Not Cmd.ExecuteNonQuery Then
                MsgBox("Failed to alter System User table add System Group Tag column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            Cmd.Dispose()

            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='SystemUser' AND column_name = "
            ' The only nullable column in this table, so rows already present get NULL.
            sqlStr = Str & _
                     "'Description') BEGIN ALTER TABLE SystemUser ADD Description nvarchar(255) END"
            Cmd = New SqlCommand(sqlStr, SqlConn)
            If Not Cmd.ExecuteNonQuery Then
                MsgBox("Failed to alter System User table add Description column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            Cmd.Dispose()

            Return True
        Catch ex As Exception
            ErrCount += 1
            LOG.WriteErrLog(clsLogs.Priority.High, "frmSQLSetup - CreateSystemUserTable() : " + ex.Message)
            Return False
        End Try
    End Function
#End Region

#Region "Create SystemUserLogin Table Function"
    ''' <summary>
    ''' Same pattern for SystemUserLogin.
    ''' </summary>
    Private Function CreateSystemUserLoginTable(ByVal SqlConn As SqlConnection) As Boolean
        Dim Str, sqlStr As String
        Dim Cmd As New SqlCommand

        Str = ""
        sqlStr = ""

        Try
            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='SystemUserLogin') "
            ' Its first column, SystemUser, has the same width, nvarchar(25), as
            ' SystemUser.Username.
            sqlStr = Str & _
                     "BEGIN CREATE TABLE SystemUserLogin (SystemUser nvarchar(25) NOT NULL) END"
            Cmd = New SqlCommand(sqlStr, SqlConn)
            If Not Cmd.ExecuteNonQuery Then
                MsgBox("Failed to create System User Login table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
                Return False
            End If
            Cmd.Dispose()

            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='SystemUserLogin' AND column_name = "
            ' Workstation is NOT NULL with no default, so it can be added only while
            ' SystemUserLogin has no rows. On a populated table the error goes to the Catch and
            ' the method returns False.
            sqlStr = Str & _
                     "'Workstation') BEGIN ALTER TABLE SystemUserLogin ADD Workstation nvarchar(255) NOT NULL END"
            Cmd = New SqlCommand(sqlStr, SqlConn)
            If Not Cmd.ExecuteNonQuery Then
                MsgBox("Failed to alter System User Login table add Workstation column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            Cmd.Dispose()

            ' With a single ALTER step, True means both commands ran without throwing, though the
            ' Workstation step may still have counted a failure.
            Return True
        Catch ex As Exception
            ErrCount += 1
            LOG.WriteErrLog(clsLogs.Priority.High, "frmSQLSetup - CreateSystemUserLoginTable() : " + ex.Message)
            Return False
        End Try
    End Function
#End Region

#Region "Create TempCard Table Function"
    ''' <summary>
    ''' Same pattern for TempCard, plus renaming an older Date column to SDate.
    ''' </summary>
    Private Function CreateTempCardTable(ByVal SqlConn As SqlConnection) As Boolean
        ' Str2 holds the ELSE branch used when TempCard already exists; Str and sqlStr play the
        ' same roles as in the other methods.
        Dim Str, Str2, sqlStr As String
        Dim Cmd As New SqlCommand

        Str = ""
        Str2 = ""
        sqlStr = ""

        Try
            ' The ELSE branch runs only when TempCard already exists. It renames Date to SDate so
            ' that existing tables match those created below. It is built first and appended to
            ' the create statement, so both run as one batch before any ALTER.
            Str2 = "ELSE BEGIN IF EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TempCard' AND column_name = 'Date') " & _
                   "BEGIN EXEC sp_rename 'TempCard.Date', 'SDate', 'COLUMN' END END"
            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TempCard') "
            ' The space after the first END keeps it apart from ELSE. The joined batch reads IF
            ' NOT EXISTS(...) BEGIN CREATE ... END ELSE BEGIN IF EXISTS(...) BEGIN EXEC sp_rename
            ' ... END END, so a new table starts with SDate and an old one keeps the data of its
            ' Date column.
            sqlStr = Str & _
                     "BEGIN CREATE TABLE TempCard (SDate nvarchar(8) NOT NULL) END " & Str2
            ' If the table already has both Date and SDate, sp_rename raises an error. The Catch
            ' then runs and none of the later columns are added.
            Cmd = New SqlCommand(sqlStr, SqlConn)
            ' When TempCard already has SDate and no Date, neither branch does anything, and the
            ' batch returns the same -1 as when the table is created.
            If Not Cmd.ExecuteNonQuery Then
                MsgBox("Failed to create Temporary Card table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
                Return False
            End If
            Cmd.Dispose()

            ' StaffNo, CardNo and ExpDate are added only after the rename above, so a table that
            ' still had Date ends up with SDate plus these columns.
            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TempCard' AND column_name = "
            ' StaffNo's DEFAULT '' lets it be added to a TempCard that has rows. CardNo and
            ' ExpDate have no default, so on a populated table the CardNo step raises an error and
            ' the Catch skips ExpDate.
            sqlStr = Str & _
                     "'StaffNo') BEGIN ALTER TABLE TempCard ADD StaffNo nvarchar(20) NOT NULL DEFAULT '' END"
            Cmd = New SqlCommand(sqlStr, SqlConn)
            If Not Cmd.ExecuteNonQuery Then
                MsgBox("Failed to alter Temporary Card table add Staff No. column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            Cmd.Dispose()

            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TempCard' AND column_name = "
            sqlStr = Str & _
                     "'CardNo') BEGIN ALTER TABLE TempCard ADD CardNo nvarchar(12) NOT NULL END"
            Cmd = New SqlCommand(sqlStr, SqlConn)
            If Not Cmd.ExecuteNonQuery Then
                MsgBox("Failed to alter Temporary Card table add Card No. column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            Cmd.Dispose()

            Str = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TempCard' AND column_name = "
            sqlStr = Str & _
                     "'ExpDate') BEGIN ALTER TABLE TempCard ADD ExpDate nvarchar(8) NOT NULL END"
            Cmd = New SqlCommand(sqlStr, SqlConn)
            If Not Cmd.ExecuteNonQuery Then
                MsgBox("Failed to alter Temporary Card table add Expiry Date column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            Cmd.Dispose()

            Return True
        Catch ex As Exception
            ' However many steps were left unrun, one exception adds exactly one to ErrCount, and
            ' the method returns False.
            ErrCount += 1
            LOG.WriteErrLog(clsLogs.Priority.High, "frmSQLSetup - CreateTempCardTable() : " + ex.Message)
            Return False
        End Try
    End Function
#End Region

End Class
