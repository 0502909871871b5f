' Creates or extends the SQL Server tables Timezone, TransColor, TransRecord, UserDefinedFields,
' UserDefinedTitle, UserDevice and CP_Info through an already opened connection that the caller
' passes in. Each working function first runs an IF NOT EXISTS batch that creates its table with
' one starting column, then runs one guarded ALTER TABLE ADD batch for each further column, so
' running it again leaves existing tables and columns as they are and adds only what is missing.
' The create step has to pass before any column step runs, because the ALTERs need the table to
' exist. Every function shares the form's ErrCount counter and its LOG error log: a reported
' failure shows a message box and adds one to ErrCount, and an exception adds one, is logged under
' the function's name and makes the function return False.
#Region "Imports"
Imports System.Data.SqlClient
Imports System.ComponentModel


#End Region

Partial Public Class frmSQLSetup
    Inherits System.Windows.Forms.Form

#Region "Class Global Variables"

#End Region
#Region "Table Creation Functions"

    '========================================================================================================
    '-CreateTimezoneTable
    '
    '   Purpose : Handles the Database creation process of Timezone table
    '
    '    Inputs : SqlConn - Sql server connection
    '
    '   Outputs : a Boolean, TRUE - Success, FALSE - Failed
    '
    '     Calls : None
    '
    '========================================================================================================
    Private Function CreateTimezoneTable(ByVal SqlConn As SqlClient.SqlConnection) As Boolean
        ' sqlStr1 holds the existence test and sqlStr2 the full batch built from it; both are
        ' rebuilt before each command runs.
        Dim sqlStr1 As String
        Dim sqlStr2 As String
        sqlStr1 = ""
        sqlStr2 = ""
        Dim sqlcmd As SqlClient.SqlCommand
        sqlcmd = New SqlClient.SqlCommand

        ' Any exception from the batches below, such as a closed connection or a rejected ALTER,
        ' goes to the Catch, and the column steps after it are not tried.
        Try
            'Check to see if the Timezone table has already exists
            'Create Timezone table if not found
            sqlStr1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Timezone') "
            ' The test reads information_schema.columns, so the table counts as present as soon as
            ' it has any column at all. On a new database the table is created with only TZTag,
            ' and the steps below add the timer columns. Because TZTag is the primary key, an
            ' insert with a tag that already exists is rejected.
            sqlStr2 = sqlStr1 & "BEGIN CREATE TABLE Timezone (TZTag nvarchar(25) NOT NULL PRIMARY KEY) END"
            sqlcmd = New SqlClient.SqlCommand(sqlStr2, SqlConn)
            ' ExecuteNonQuery returns an Integer, and Not inverts it bit by bit before it is read
            ' as a Boolean. A CREATE or ALTER batch, and a batch whose IF skipped its body, both
            ' report -1, and Not -1 is 0, so the message branch is not entered in those cases.
            If Not sqlcmd.ExecuteNonQuery Then
                'Notice Errors
                MsgBox("Failed to create Timezone table", MsgBoxStyle.OkOnly, "SQL Setup")
                ' ErrCount is shared by every function here, so it adds up failures across a whole
                ' run of them, not just within this call.
                ErrCount += 1
                ' Returning here skips every ALTER, because they would all fail against a table
                ' that does not exist.
                Return False
            End If
            'dispose
            sqlcmd.Dispose()

            ' Each column gets its own batch and its own guard, so a database that already has
            ' some timer columns only receives the missing ones. Example: the guard matches
            ' table_name 'Timezone' with column_name 'MonTmr', and if that row exists the ALTER
            ' inside BEGIN...END never runs.
            sqlStr1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Timezone' AND column_name = "
            ' The column is NOT NULL with no default. SQL Server refuses to add such a column to a
            ' table that already holds rows, which throws into the Catch and leaves the later day
            ' columns unadded.
            sqlStr2 = sqlStr1 & "'MonTmr') BEGIN ALTER TABLE Timezone ADD MonTmr nvarchar(25) NOT NULL END"
            sqlcmd = New SqlClient.SqlCommand(sqlStr2, SqlConn)
            If Not sqlcmd.ExecuteNonQuery Then
                'Notice Errors
                MsgBox("Failed to alter Timezone table add Monday Timer column", MsgBoxStyle.OkOnly, "SQL Setup")
                ' A failed column step is counted but does not end the function, so the remaining
                ' columns are still tried and the function can still return True.
                ErrCount += 1
            End If
            'dispose
            sqlcmd.Dispose()

            ' Tuesday through Sunday and the holiday column follow the same guarded pattern. Each
            ' is nvarchar(25), the same width as TZTag, and each is NOT NULL with the same
            ' empty-table condition as MonTmr.
            sqlStr1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Timezone' AND column_name = "
            sqlStr2 = sqlStr1 & "'TueTmr') BEGIN ALTER TABLE Timezone ADD TueTmr nvarchar(25) NOT NULL END"
            sqlcmd = New SqlClient.SqlCommand(sqlStr2, SqlConn)
            If Not sqlcmd.ExecuteNonQuery Then
                'Notice Errors
                MsgBox("Failed to alter Timezone table add Tuesday Timer column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            'dispose
            sqlcmd.Dispose()


            sqlStr1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Timezone' AND column_name = "
            sqlStr2 = sqlStr1 & "'WedTmr') BEGIN ALTER TABLE Timezone ADD WedTmr nvarchar(25) NOT NULL END"
            sqlcmd = New SqlClient.SqlCommand(sqlStr2, SqlConn)
            If Not sqlcmd.ExecuteNonQuery Then
                'Notice Errors
                MsgBox("Failed to alter Timezone table add Wednesday Timer column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            'dispose
            sqlcmd.Dispose()


            sqlStr1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Timezone' AND column_name = "
            sqlStr2 = sqlStr1 & "'ThuTmr') BEGIN ALTER TABLE Timezone ADD ThuTmr nvarchar(25) NOT NULL END"
            sqlcmd = New SqlClient.SqlCommand(sqlStr2, SqlConn)
            If Not sqlcmd.ExecuteNonQuery Then
                'Notice Errors
                MsgBox("Failed to alter Timezone table add Thursday Timer column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            'dispose
            sqlcmd.Dispose()


            sqlStr1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Timezone' AND column_name = "
            sqlStr2 = sqlStr1 & "'FriTmr') BEGIN ALTER TABLE Timezone ADD FriTmr nvarchar(25) NOT NULL END"
            sqlcmd = New SqlClient.SqlCommand(sqlStr2, SqlConn)
            If Not sqlcmd.ExecuteNonQuery Then
                'Notice Errors
                MsgBox("Failed to alter Timezone table add Friday Timer column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            'dispose
            sqlcmd.Dispose()


            sqlStr1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Timezone' AND column_name = "
            sqlStr2 = sqlStr1 & "'SatTmr') BEGIN ALTER TABLE Timezone ADD SatTmr nvarchar(25) NOT NULL END"
            sqlcmd = New SqlClient.SqlCommand(sqlStr2, SqlConn)
            If Not sqlcmd.ExecuteNonQuery Then
                'Notice Errors
                MsgBox("Failed to alter Timezone table add Saturday Timer column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            'dispose
            sqlcmd.Dispose()


            sqlStr1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Timezone' AND column_name = "
            sqlStr2 = sqlStr1 & "'SunTmr') BEGIN ALTER TABLE Timezone ADD SunTmr nvarchar(25) NOT NULL END"
            sqlcmd = New SqlClient.SqlCommand(sqlStr2, SqlConn)
            If Not sqlcmd.ExecuteNonQuery Then
                'Notice Errors
                MsgBox("Failed to alter Timezone table add Sunday Timer column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            'dispose
            sqlcmd.Dispose()


            sqlStr1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Timezone' AND column_name = "
            ' HolTmr is added last, so on a new database it ends up as the final column of
            ' Timezone.
            sqlStr2 = sqlStr1 & "'HolTmr') BEGIN ALTER TABLE Timezone ADD HolTmr nvarchar(25) NOT NULL END"
            sqlcmd = New SqlClient.SqlCommand(sqlStr2, SqlConn)
            If Not sqlcmd.ExecuteNonQuery Then
                'Notice Errors
                MsgBox("Failed to alter Timezone table add Holiday Timer column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If

            'dispose
            sqlcmd.Dispose()

            ' True means the create step was not reported as failed and nothing threw; a failed
            ' column step shows up only in ErrCount and in its message box.
            Return True
        Catch Ex As Exception
            ' The Catch counts one failure however far the steps had got, on top of any counts
            ' already added for earlier column steps.
            ErrCount += 1
            ' The function name is put in front of Ex.Message so the log entry shows which table's
            ' setup threw.
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateTimezoneTable() : " + Ex.Message)
            Return False
        End Try
    End Function

    '========================================================================================================
    '-CreateTransColorTable
    '
    '   Purpose : Handles the Database creation process of Transaction Color table
    '
    '    Inputs : SqlConn - Sql server connection
    '
    '   Outputs : a Boolean, TRUE - Success, FALSE - Failed
    '
    '     Calls : None
    '
    '========================================================================================================
    Private Function CreateTransColorTable(ByVal SqlConn As SqlClient.SqlConnection) As Boolean
        ' Follows the same create-then-alter pattern as CreateTimezoneTable, with one extra
        ' column.
        Dim sqlStr1 As String
        Dim sqlStr2 As String
        sqlStr1 = ""
        sqlStr2 = ""
        Dim sqlcmd As SqlClient.SqlCommand
        sqlcmd = New SqlClient.SqlCommand

        Try
            'Check to see if the Transaction Color table has already exists
            'Create Transaction Color table if not found
            sqlStr1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TransColor') "
            ' TransColor is created without a primary key, so more than one row may carry the same
            ' TransType.
            sqlStr2 = sqlStr1 & "BEGIN CREATE TABLE TransColor (TransType nvarchar(25) NOT NULL) END"
            sqlcmd = New SqlClient.SqlCommand(sqlStr2, SqlConn)
            If Not sqlcmd.ExecuteNonQuery Then
                'Notice Errors
                MsgBox("Failed to create Transaction Color table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
                Return False
            End If

            'dispose
            sqlcmd.Dispose()


            sqlStr1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TransColor' AND column_name = "
            ' The column has the same name as its table. Because the guard matches both table_name
            ' and column_name, it skips the ALTER only when TransColor.TransColor exists. Being
            ' NOT NULL without a default, it can only be added while the table has no rows.
            sqlStr2 = sqlStr1 & "'TransColor') BEGIN ALTER TABLE TransColor ADD TransColor nvarchar(50) NOT NULL END"
            sqlcmd = New SqlClient.SqlCommand(sqlStr2, SqlConn)
            If Not sqlcmd.ExecuteNonQuery Then
                'Notice Errors
                MsgBox("Failed to alter Transaction Color table add Transaction Color column", MsgBoxStyle.OkOnly, "SQL Setup")
                ' Failing here still lets the function return True below, with the failure
                ' recorded only in ErrCount.
                ErrCount += 1
            End If

            'dispose
            sqlcmd.Dispose()



            ' Returns True after the single column step, whether or not that step was reported as
            ' failed.
            Return True
        Catch Ex As Exception
            ErrCount += 1
            ' The log text names CreateTransColorTable so the entry can be told apart from the
            ' other table functions.
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateTransColorTable() : " + Ex.Message)
            Return False
        End Try
    End Function

    '========================================================================================================
    '-CreateTransIndexTable
    '
    '   Purpose : Creates nothing for the Transaction Index table
    '
    '    Inputs : SqlConn - Sql server connection
    '
    '   Outputs : a Boolean, always FALSE
    '
    '     Calls : None
    '
    '========================================================================================================
    Private Function CreateTransIndexTable(ByVal SqlConn As SqlClient.SqlConnection) As Boolean
    End Function
    '========================================================================================================
    '-CreateTransRecordTable
    '
    '   Purpose : Handles the Database creation process of Transaction Record table
    '
    '    Inputs : SqlConn - Sql server connection
    '
    '   Outputs : a Boolean, TRUE - Success, FALSE - Failed
    '
    '     Calls : None
    '
    '========================================================================================================
    Private Function CreateTransRecordTable(ByVal SqlConn As SqlClient.SqlConnection) As Boolean
        ' Builds TransRecord one column at a time. The order of the ALTERs below sets the column
        ' order on a new database: TransDate, TransTime, DevType, DevTag, TransCode, TransData,
        ' TransPrio, TransUser, TransTSecond.
        Dim sqlStr1 As String
        Dim sqlStr2 As String
        sqlStr1 = ""
        sqlStr2 = ""
        Dim sqlcmd As SqlClient.SqlCommand
        sqlcmd = New SqlClient.SqlCommand

        Try
            'Check to see if the Transaction Record table has already exists
            'Create Transaction Record table if not found
            sqlStr1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TransRecord') "
            ' TransDate is the only column at creation and the table has no key, so rows with the
            ' same date, or any identical rows, are allowed.
            sqlStr2 = sqlStr1 & "BEGIN CREATE TABLE TransRecord (TransDate nvarchar(8) NOT NULL) END"
            sqlcmd = New SqlClient.SqlCommand(sqlStr2, SqlConn)
            If Not sqlcmd.ExecuteNonQuery Then
                'Notice Errors
                MsgBox("Failed to create Transaction Records table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
                ' Stops before the column steps, since none of them can succeed without the table.
                Return False
            End If
            sqlcmd.Dispose()

            sqlStr1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TransRecord' AND column_name = "
            ' TransTime through TransData are NOT NULL with no default, so they can only be added
            ' while TransRecord is still empty. On a populated table the first of these ALTERs
            ' throws, and the function ends in the Catch with the rest unadded.
            sqlStr2 = sqlStr1 & "'TransTime') BEGIN ALTER TABLE TransRecord ADD TransTime nvarchar(6) NOT NULL END"
            sqlcmd = New SqlClient.SqlCommand(sqlStr2, SqlConn)
            If Not sqlcmd.ExecuteNonQuery Then
                'Notice Errors
                MsgBox("Failed to alter Transaction Records table add Transaction Time column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            sqlcmd.Dispose()


            sqlStr1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TransRecord' AND column_name = "
            ' DevType and TransCode are nvarchar(2), so anything stored in them is limited to two
            ' characters.
            sqlStr2 = sqlStr1 & "'DevType') BEGIN ALTER TABLE TransRecord ADD DevType nvarchar(2) NOT NULL END"
            sqlcmd = New SqlClient.SqlCommand(sqlStr2, SqlConn)
            If Not sqlcmd.ExecuteNonQuery Then
                'Notice Errors
                MsgBox("Failed to alter Transaction Records table add Device Type column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            sqlcmd.Dispose()


            sqlStr1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TransRecord' AND column_name = "
            ' DevTag uses the same nvarchar(25) width as the tag columns of Timezone and
            ' UserDevice.
            sqlStr2 = sqlStr1 & "'DevTag') BEGIN ALTER TABLE TransRecord ADD DevTag nvarchar(25) NOT NULL END"
            sqlcmd = New SqlClient.SqlCommand(sqlStr2, SqlConn)
            If Not sqlcmd.ExecuteNonQuery Then
                'Notice Errors
                MsgBox("Failed to alter Transaction Records table add Device Tag column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            sqlcmd.Dispose()


            sqlStr1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TransRecord' AND column_name = "
            sqlStr2 = sqlStr1 & "'TransCode') BEGIN ALTER TABLE TransRecord ADD TransCode nvarchar(2) NOT NULL END"
            sqlcmd = New SqlClient.SqlCommand(sqlStr2, SqlConn)
            If Not sqlcmd.ExecuteNonQuery Then
                'Notice Errors
                MsgBox("Failed to alter Transaction Records table add Transaction Code column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            sqlcmd.Dispose()


            sqlStr1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TransRecord' AND column_name = "
            ' TransData is limited to twelve characters, the same width as CardNo in
            ' UserDefinedFields.
            sqlStr2 = sqlStr1 & "'TransData') BEGIN ALTER TABLE TransRecord ADD TransData nvarchar(12) NOT NULL END"
            sqlcmd = New SqlClient.SqlCommand(sqlStr2, SqlConn)
            If Not sqlcmd.ExecuteNonQuery Then
                'Notice Errors
                MsgBox("Failed to alter Transaction Records table add Transaction Data column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            sqlcmd.Dispose()


            sqlStr1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TransRecord' AND column_name = "
            ' From TransPrio on, the columns are nullable, so they can be added to a TransRecord
            ' that already has rows; the rows already there get NULL in them.
            sqlStr2 = sqlStr1 & "'TransPrio') BEGIN ALTER TABLE TransRecord ADD TransPrio nvarchar(2) END"
            sqlcmd = New SqlClient.SqlCommand(sqlStr2, SqlConn)
            If Not sqlcmd.ExecuteNonQuery Then
                'Notice Errors
                MsgBox("Failed to alter Transaction Records table add Transaction Priority column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            sqlcmd.Dispose()

            sqlStr1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TransRecord' AND column_name = "
            ' TransUser allows up to 25 characters and is nullable like TransPrio.
            sqlStr2 = sqlStr1 & "'TransUser') BEGIN ALTER TABLE TransRecord ADD TransUser nvarchar(25) END"
            sqlcmd = New SqlClient.SqlCommand(sqlStr2, SqlConn)
            If Not sqlcmd.ExecuteNonQuery Then
                'Notice Errors
                MsgBox("Failed to alter Transaction Records table add Transaction User column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            sqlcmd.Dispose()

            sqlStr1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name = 'TransRecord' AND column_name = "
            ' TransTSecond is nvarchar(2) and nullable, so it can be added after the table holds
            ' data.
            sqlStr2 = sqlStr1 & "'TransTSecond') BEGIN ALTER TABLE TransRecord ADD TransTSecond nvarchar(2) END"
            sqlcmd = New SqlClient.SqlCommand(sqlStr2, SqlConn)
            If Not sqlcmd.ExecuteNonQuery Then
                'Notice Errors
                MsgBox("Failed to alter Transaction Records table add Transaction User column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            sqlcmd.Dispose()

            ' Reaching this line means the create step and all eight column steps ran without
            ' throwing, though some may still have been counted as failed.
            Return True
        Catch Ex As Exception
            ErrCount += 1
            ' Each row-level failure before this point has already been counted, so ErrCount may
            ' rise by more than one during a single call.
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateTransRecordTable() : " + Ex.Message)
            Return False
        End Try
    End Function

    '========================================================================================================
    '-CreateUserDefinedFieldsTable
    '
    '   Purpose : Handles the Database creation process of User Defined Fields table
    '
    '    Inputs : SqlConn - Sql server connection
    '
    '   Outputs : a Boolean, TRUE - Success, FALSE - Failed
    '
    '     Calls : None
    '
    '========================================================================================================
    Private Function CreateUserDefinedFieldsTable(ByVal SqlConn As SqlClient.SqlConnection) As Boolean
        ' Creates UserDefinedFields and then adds four numbered text columns in a loop, not in
        ' separate blocks.
        Dim sqlStr1 As String
        Dim sqlStr2 As String
        sqlStr1 = ""
        sqlStr2 = ""
        Dim sqlcmd As SqlClient.SqlCommand
        sqlcmd = New SqlClient.SqlCommand

        Try
            'Check to see if the User Defined Fields table has already exists
            'Create User Defined Fields table if not found
            sqlStr1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='UserDefinedFields') "
            ' CardNo is NOT NULL but not a key, so several rows may share one card number.
            sqlStr2 = sqlStr1 & "BEGIN CREATE TABLE UserDefinedFields (CardNo nvarchar(12) NOT NULL) END"
            sqlcmd = New SqlClient.SqlCommand(sqlStr2, SqlConn)
            If Not sqlcmd.ExecuteNonQuery Then
                'Notice Errors
                MsgBox("Failed to create User Defined Fields table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
                ' Returns before the loop, so none of the UserDefined columns are attempted when
                ' the create step is reported as failed.
                Return False
            End If
            sqlcmd.Dispose()

            'Add User Defined Fields Column
            For i As Integer = 1 To 4
                ' The loop builds the column name from i; & turns i into its decimal text. For i =
                ' 3 the batch becomes "... column_name = 'UserDefined3') BEGIN ALTER TABLE
                ' UserDefinedFields ADD UserDefined3 nvarchar(50) END", and the four passes give
                ' UserDefined1 to UserDefined4.
                sqlStr1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='UserDefinedFields' AND column_name = "
                sqlStr2 = sqlStr1 & "'UserDefined" & i & "') BEGIN ALTER TABLE UserDefinedFields ADD UserDefined" & i & " nvarchar(50) END"
                sqlcmd = New SqlClient.SqlCommand(sqlStr2, SqlConn)
                ' A failed pass is counted and the loop moves on to the next number, so a gap such
                ' as a missing UserDefined2 can coexist with UserDefined3 and UserDefined4.
                If Not sqlcmd.ExecuteNonQuery Then
                    'Notice Errors
                    MsgBox("Failed to alter User Defined Fields table add User Defined " & i & " column", MsgBoxStyle.OkOnly, "SQL Setup")
                    ErrCount += 1
                End If
                'dispose
                sqlcmd.Dispose()
            Next


            ' Returns True even if some passes of the loop were counted as failed.
            Return True
        Catch Ex As Exception
            ErrCount += 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateUserDefinedFieldsTable() : " + Ex.Message)
            Return False
        End Try
    End Function

    '========================================================================================================
    '-CreateUserDefinedTitleTable
    '
    '   Purpose : Handles the Database creation process of User Title table
    '
    '    Inputs : SqlConn - Sql server connection
    '
    '   Outputs : a Boolean, TRUE - Success, FALSE - Failed
    '
    '     Calls : None
    '
    '========================================================================================================
    Private Function CreateUserDefinedTitleTable(ByVal SqlConn As SqlClient.SqlConnection) As Boolean
        ' Creates UserDefinedTitle with its first title column, then adds the rest in a numbered
        ' loop.
        Dim sqlStr1 As String
        Dim sqlStr2 As String
        sqlStr1 = ""
        sqlStr2 = ""
        Dim sqlcmd As SqlClient.SqlCommand
        sqlcmd = New SqlClient.SqlCommand

        Try
            'Check to see if the User Title table has already exists
            'Create User Defined Title table if not found
            sqlStr1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='UserDefinedTitle') "
            ' The table is created with UserDefinedTitle1 already in it, which is why the loop
            ' below starts at 2. Together they give four columns, UserDefinedTitle1 to
            ' UserDefinedTitle4, all nullable nvarchar(50).
            sqlStr2 = sqlStr1 & "BEGIN CREATE TABLE UserDefinedTitle (UserDefinedTitle1 nvarchar(50)) END"
            sqlcmd = New SqlClient.SqlCommand(sqlStr2, SqlConn)
            If Not sqlcmd.ExecuteNonQuery Then
                'Notice Errors
                MsgBox("Failed to create User Defined Title table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
                Return False
            End If
            sqlcmd.Dispose()


            'Add User Defined Title Column
            For i As Integer = 2 To 4
                ' Runs three times. For i = 2 the guard checks for 'UserDefinedTitle2' and the
                ' ALTER adds UserDefinedTitle2 nvarchar(50).
                sqlStr1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='UserDefinedTitle' AND column_name = "
                sqlStr2 = sqlStr1 & "'UserDefinedTitle" & i & "') BEGIN ALTER TABLE UserDefinedTitle ADD UserDefinedTitle" & i & " nvarchar(50) END"
                sqlcmd = New SqlClient.SqlCommand(sqlStr2, SqlConn)
                ' As in the fields loop, a failed pass is counted and the next number is still
                ' tried.
                If Not sqlcmd.ExecuteNonQuery Then
                    'Notice Errors
                    MsgBox("Failed to alter User Defined Title table add User Defined Title " & i & " column", MsgBoxStyle.OkOnly, "SQL Setup")
                    ErrCount += 1
                End If
                'dispose
                sqlcmd.Dispose()
            Next

            ' True here does not guarantee that all three added columns exist; ErrCount records
            ' any that failed.
            Return True
        Catch Ex As Exception
            ErrCount += 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateUserDefinedTitleTable() : " + Ex.Message)
            Return False
        End Try
    End Function

    '========================================================================================================
    '-CreateUserDeviceTable
    '
    '   Purpose : Handles the Database creation process of User Device table
    '
    '    Inputs : SqlConn - Sql server connection
    '
    '   Outputs : a Boolean, TRUE - Success, FALSE - Failed
    '
    '     Calls : None
    '
    '========================================================================================================
    Private Function CreateUserDeviceTable(ByVal SqlConn As SqlClient.SqlConnection) As Boolean
        ' Creates UserDevice keyed by its tag, then adds a description, a command and a floor plan
        ' column.
        Dim sqlStr1 As String
        Dim sqlStr2 As String
        sqlStr1 = ""
        sqlStr2 = ""
        Dim sqlcmd As SqlClient.SqlCommand
        sqlcmd = New SqlClient.SqlCommand

        Try
            'Check to see if the User Device table has already exists
            'Create User Device table if not found
            sqlStr1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='UserDevice') "
            ' UserDevTag is the primary key, so each device tag can appear only once and cannot be
            ' NULL.
            sqlStr2 = sqlStr1 & "BEGIN CREATE TABLE UserDevice (UserDevTag nvarchar(25) NOT NULL PRIMARY KEY) END"
            sqlcmd = New SqlClient.SqlCommand(sqlStr2, SqlConn)
            If Not sqlcmd.ExecuteNonQuery Then
                'Notice Errors
                MsgBox("Failed to create User Device table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
                Return False
            End If
            'dispose
            sqlcmd.Dispose()

            sqlStr1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='UserDevice' AND column_name = "
            ' UserDevDesc and UserDevCmd are nullable and can be added to a table that already has
            ' rows.
            sqlStr2 = sqlStr1 & "'UserDevDesc') BEGIN ALTER TABLE UserDevice ADD UserDevDesc nvarchar(255) END"
            sqlcmd = New SqlClient.SqlCommand(sqlStr2, SqlConn)
            If Not sqlcmd.ExecuteNonQuery Then
                'Notice Errors
                MsgBox("Failed to alter User Device table add User Device Description column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            'dispose
            sqlcmd.Dispose()

            sqlStr1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='UserDevice' AND column_name = "
            sqlStr2 = sqlStr1 & "'UserDevCmd') BEGIN ALTER TABLE UserDevice ADD UserDevCmd nvarchar(50) END"
            sqlcmd = New SqlClient.SqlCommand(sqlStr2, SqlConn)
            If Not sqlcmd.ExecuteNonQuery Then
                'Notice Errors
                MsgBox("Failed to alter User Device table add User Device Command column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            'dispose
            sqlcmd.Dispose()

            sqlStr1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='UserDevice' AND column_name = "
            ' Floorplan is NOT NULL with no default, so it can only be added while UserDevice is
            ' empty; on a populated table this ALTER throws into the Catch.
            sqlStr2 = sqlStr1 & "'Floorplan') BEGIN ALTER TABLE UserDevice ADD Floorplan nvarchar(25) NOT NULL END"
            sqlcmd = New SqlClient.SqlCommand(sqlStr2, SqlConn)
            If Not sqlcmd.ExecuteNonQuery Then
                'Notice Errors
                MsgBox("Failed to alter User Device table add Floor plan column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            'dispose
            sqlcmd.Dispose()


            ' Returns True once all three column steps have run without an exception.
            Return True
        Catch Ex As Exception
            ErrCount += 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateUserDeviceTable() : " + Ex.Message)
            Return False
        End Try
    End Function

    '========================================================================================================
    '-CreateCP_InfoTable
    '
    '   Purpose : Handles the Database creation process of Car Park Information table
    '
    '    Inputs : SqlConn - Sql server connection
    '
    '   Outputs : a Boolean, TRUE - Success, FALSE - Failed
    '
    '     Calls : None
    '
    '========================================================================================================
    Private Function CreateCP_InfoTable(ByVal SqlConn As SqlClient.SqlConnection) As Boolean
        ' Creates CP_Info with a group tag column and then four count columns stored as text.
        Dim sqlStr1 As String
        Dim sqlStr2 As String
        sqlStr1 = ""
        sqlStr2 = ""
        Dim sqlcmd As SqlClient.SqlCommand
        sqlcmd = New SqlClient.SqlCommand

        Try
            'Check to see if the Car Park Information table has already exists
            'Create Car Park Information table if not found
            sqlStr1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='CP_Info') "
            ' DevGrpTag is nullable and not a key, so rows with no tag, or with a repeated tag,
            ' are allowed.
            sqlStr2 = sqlStr1 & "BEGIN CREATE TABLE CP_Info (DevGrpTag nvarchar(25)) END"
            sqlcmd = New SqlClient.SqlCommand(sqlStr2, SqlConn)
            If Not sqlcmd.ExecuteNonQuery Then
                'Notice Errors
                MsgBox("Failed to create Car Park Information table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
                Return False
            End If
            sqlcmd.Dispose()

            sqlStr1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='CP_Info' AND column_name = "
            ' Total_CarPark and the columns after it are nvarchar(5), so each holds at most five
            ' characters, for example "99999". Code that does arithmetic on them has to convert
            ' the text first.
            sqlStr2 = sqlStr1 & "'Total_CarPark') BEGIN ALTER TABLE CP_Info ADD Total_CarPark nvarchar(5) END"
            sqlcmd = New SqlClient.SqlCommand(sqlStr2, SqlConn)
            If Not sqlcmd.ExecuteNonQuery Then
                'Notice Errors
                MsgBox("Failed to alter Car Park Information table add Total CarPark column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            'dispose
            sqlcmd.Dispose()

            sqlStr1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='CP_Info' AND column_name = "
            ' Reserved, like the other count columns, is nullable, so it can be added to a CP_Info
            ' that already has rows.
            sqlStr2 = sqlStr1 & "'Reserved') BEGIN ALTER TABLE CP_Info ADD Reserved nvarchar(5) END"
            sqlcmd = New SqlClient.SqlCommand(sqlStr2, SqlConn)
            If Not sqlcmd.ExecuteNonQuery Then
                'Notice Errors
                MsgBox("Failed to alter Car Park Information table add Reserved column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            'dispose
            sqlcmd.Dispose()

            sqlStr1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='CP_Info' AND column_name = "
            sqlStr2 = sqlStr1 & "'CurrentIn') BEGIN ALTER TABLE CP_Info ADD CurrentIn nvarchar(5) END"
            sqlcmd = New SqlClient.SqlCommand(sqlStr2, SqlConn)
            If Not sqlcmd.ExecuteNonQuery Then
                'Notice Errors
                MsgBox("Failed to alter Car Park Information table add Current In column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            'dispose
            sqlcmd.Dispose()

            sqlStr1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='CP_Info' AND column_name = "
            ' Exceeded is the last column added, so it is the final column of CP_Info on a new
            ' database.
            sqlStr2 = sqlStr1 & "'Exceeded') BEGIN ALTER TABLE CP_Info ADD Exceeded nvarchar(5) END"
            sqlcmd = New SqlClient.SqlCommand(sqlStr2, SqlConn)
            If Not sqlcmd.ExecuteNonQuery Then
                'Notice Errors
                MsgBox("Failed to alter Car Park Information table add Exceeded column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            'dispose
            sqlcmd.Dispose()

            ' True means the table step passed and none of the four column batches threw.
            Return True
        Catch Ex As Exception
            ErrCount += 1
            ' The log entry carries this function's name, with the same ErrCode.DATABASE category
            ' as the other table functions.
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateCP_InfoTable() : " + Ex.Message)
            Return False
        End Try
    End Function
#End Region


End Class
