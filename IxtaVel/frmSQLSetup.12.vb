' Builds or upgrades the SQL Server schema for seven tables: visitor registration, door and lift
' accessibility, the database version, card expiry extension history, APB transactions and IMX
' cards. Each table has its own private function, which takes a SqlConnection the caller has
' already opened. Each function first creates its table with one seed column when
' information_schema.columns lists no column for that table name. It then adds each later column
' only if that column is missing, so a rerun skips what already exists. Every failure raises the
' shared ErrCount counter. A failed create or any exception also makes the function return False,
' and exceptions are written to LOG under ErrCode.DATABASE.
Imports System.Data.SqlClient

Partial Public Class frmSQLSetup
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Form-level connection. Each Create function below declares its own connection parameter,
    ''' named SQLConn or SqlConn, which VB treats as the same name. That parameter shadows this
    ''' field, so the functions work only on the connection the caller passes in.
    ''' </summary>
    Private SQLConn As SqlConnection

#Region "Create Database Tables"

    '----------------------------------------------------------------------------
    'Add Table
    ' - Adding of Visitor_Registered
    '----------------------------------------------------------------------------
    Private Function CreateVisitor_Registered(ByVal SQLConn As SqlConnection) As Boolean

        ' Creates Visitor_Registered with CardNo as its seed column, then adds Name, ExpDate and
        ' CheckedExp in that order. Only a failed create returns early. A failed column step shows
        ' a message, counts one error and goes on to the next column, so the function can still
        ' return True with ErrCount raised.
        Dim cmd As SqlCommand
        Dim sSQL As String = ""
        Dim sSQL_cmd As String = ""

        cmd = New SqlCommand

        Try
            'Create new table
            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name = 'Visitor_Registered') "
            ' Any column row for the table shows that it exists, because every table here starts
            ' with one column. The check matches the table name in any schema, so a same-named
            ' table in another schema also prevents the create.
            sSQL_cmd = sSQL & "BEGIN CREATE TABLE Visitor_Registered (CardNo nvarchar(12) NOT NULL) END"
            cmd = New SqlCommand(sSQL_cmd, SQLConn)
            ' Not is VB's bitwise Not applied to the Integer count from ExecuteNonQuery, and the
            ' result is converted to Boolean for the If. These batches hold only DDL, for which
            ' ExecuteNonQuery returns -1. Not -1 is 0, so this branch is not taken whether or not
            ' the IF body ran. Server-side errors arrive as a SqlException in the Catch instead.
            If Not cmd.ExecuteNonQuery Then
                MsgBox("Failed to create Visitor_Registered table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
                ' Returning here skips the ALTER steps, which would all target a table that is not
                ' there.
                Return False
            End If
            cmd.Dispose()

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Visitor_Registered' AND column_name = "
            ' Adds a NOT NULL column with no DEFAULT. SQL Server accepts this only while the table
            ' has no rows. On a populated table without the column it raises an error, which goes
            ' to the Catch and ends the function before the later columns.
            sSQL_cmd = sSQL & "'Name') BEGIN ALTER TABLE Visitor_Registered ADD Name nvarchar(255) NOT NULL END"
            cmd = New SqlCommand(sSQL_cmd, SQLConn)
            If Not cmd.ExecuteNonQuery Then
                MsgBox("Failed to alter Visitor Registered table add Name column", MsgBoxStyle.OkOnly, "SQL Setup")
                ' A column failure is counted but does not end the function; the remaining columns
                ' are still tried.
                ErrCount = ErrCount + 1
            End If
            cmd.Dispose()

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Visitor_Registered' AND column_name = "
            ' ExpDate is held as text of at most eight characters, also NOT NULL with no DEFAULT,
            ' so the empty-table rule above applies again.
            sSQL_cmd = sSQL & "'ExpDate') BEGIN ALTER TABLE Visitor_Registered ADD ExpDate nvarchar(8) NOT NULL END"
            cmd = New SqlCommand(sSQL_cmd, SQLConn)
            If Not cmd.ExecuteNonQuery Then
                MsgBox("Failed to alter Visitor Records table add ExpDate column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            cmd.Dispose()

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Visitor_Registered' AND column_name = "
            ' CheckedExp holds a single character and follows the same NOT NULL, no-DEFAULT rule
            ' as Name and ExpDate.
            sSQL_cmd = sSQL & "'CheckedExp') BEGIN ALTER TABLE Visitor_Registered ADD CheckedExp nvarchar(1) NOT NULL END"
            cmd = New SqlCommand(sSQL_cmd, SQLConn)
            If Not cmd.ExecuteNonQuery Then
                MsgBox("Failed to alter Visitor Records table add CheckedExp column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            cmd.Dispose()

        Catch ex As Exception
            ' Any exception from any step ends the function here. It counts one error, logs the
            ' message and skips all later columns. Because every step checks for existence first,
            ' running the function again resumes at the first column still missing.
            ErrCount = ErrCount + 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateVisitor_Registered() : " & ex.Message)
            Return False
        End Try

        ' True means the create step passed and no exception occurred. Failed columns show up only
        ' through ErrCount and the messages already displayed.
        Return True

    End Function

    '----------------------------------------------------------------------------
    'Add Table
    ' - Adding of Visitor_DoorAccessibility
    '----------------------------------------------------------------------------
    Private Function CreateVisitor_DoorAccessibility(ByVal SQLConn As SqlConnection) As Boolean

        ' Creates Visitor_DoorAccessibility with its single AccTag column. No columns are added
        ' afterwards, so the result depends only on the create step.
        Dim cmd As SqlCommand
        Dim sSQL As String = ""
        Dim sSQL_cmd As String = ""

        cmd = New SqlCommand

        Try
            'Create new table
            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name = 'Visitor_DoorAccessibility') "
            ' Same existence check on information_schema.columns as the other tables; when the
            ' table already exists the batch does nothing.
            sSQL_cmd = sSQL & "BEGIN CREATE TABLE Visitor_DoorAccessibility (AccTag nvarchar(25) NOT NULL) END"
            cmd = New SqlCommand(sSQL_cmd, SQLConn)
            If Not cmd.ExecuteNonQuery Then
                MsgBox("Failed to create Visitor_DoorAccessibility table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
                Return False
            End If
            cmd.Dispose()

        Catch ex As Exception
            ' Counts and logs the exception, then reports False to the caller.
            ErrCount = ErrCount + 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - Visitor_DoorAccessibility() : " & ex.Message)
            Return False
        End Try

        Return True

    End Function

    '----------------------------------------------------------------------------
    'Add Table
    ' - Adding of Visitor_LiftAccessibility
    '----------------------------------------------------------------------------
    Private Function CreateVisitor_LiftAccessibility(ByVal SQLConn As SqlConnection) As Boolean

        ' Creates Visitor_LiftAccessibility with its single LiftAccTag column. It mirrors the door
        ' table, so the result again depends only on the create step.
        Dim cmd As SqlCommand
        Dim sSQL As String = ""
        Dim sSQL_cmd As String = ""

        cmd = New SqlCommand

        Try
            'Create new table
            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name = 'Visitor_LiftAccessibility') "
            ' LiftAccTag has the same nvarchar(25) NOT NULL definition as AccTag in the door
            ' table.
            sSQL_cmd = sSQL & "BEGIN CREATE TABLE Visitor_LiftAccessibility (LiftAccTag nvarchar(25) NOT NULL) END"
            cmd = New SqlCommand(sSQL_cmd, SQLConn)
            If Not cmd.ExecuteNonQuery Then
                MsgBox("Failed to create Visitor_LiftAccessibility table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
                Return False
            End If
            cmd.Dispose()

        Catch ex As Exception
            ' Counts and logs the exception, then reports False.
            ErrCount = ErrCount + 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateVisitor_LiftAccessibility() : " & ex.Message)
            Return False
        End Try

        Return True

    End Function

    '----------------------------------------------------------------------------
    'Add Table
    ' - Adding of DB_Version
    '----------------------------------------------------------------------------
    Private Function CreateDB_Version(ByVal SQLConn As SqlConnection) As Boolean

        ' Makes sure DB_Version exists with a Version column of nvarchar(15), then adds Revision.
        ' Unlike the other tables, the first batch also acts when the table already exists, so it
        ' resizes Version on every run.
        Dim cmd As SqlCommand
        Dim sSQL As String = ""
        Dim sSQL_cmd As String = ""

        cmd = New SqlCommand
        Dim sSQL_1 As String = ""

        Try
            'Create new table
            sSQL_1 = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'DB_Version') BEGIN CREATE TABLE DB_Version (Version nvarchar(15) NOT NULL) END "
            ' The ELSE branch runs only when DB_Version already has columns. If Version is among
            ' them, the ALTER COLUMN sets its type to nvarchar(15) whatever its length was before.
            sSQL = "ELSE BEGIN IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'DB_Version' AND COLUMN_NAME = 'Version') "
            ' Example: on a fresh database the first IF creates DB_Version(Version nvarchar(15))
            ' and the ELSE is skipped. On a database whose DB_Version already has Version, the
            ' ELSE re-alters it each time this function runs. A DB_Version without a Version
            ' column is left unchanged.
            sSQL_cmd = sSQL_1 & sSQL & "ALTER TABLE db_version ALTER COLUMN Version nvarchar(15) END"
            cmd = New SqlCommand(sSQL_cmd, SQLConn)
            ' A failure here returns before Revision is added, because Revision belongs to the
            ' same table.
            If Not cmd.ExecuteNonQuery Then
                MsgBox("Failed to create DB_Version table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
                Return False
            End If
            cmd.Dispose()


            'Add new field
            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='DB_Version' AND column_name = "
            ' The DEFAULT '0' lets this NOT NULL column be added to a DB_Version that already holds
            ' its version row; InsertDB_Version then sets the revision.
            sSQL_cmd = sSQL & "'Revision') BEGIN ALTER TABLE DB_Version ADD Revision nvarchar(3) NOT NULL DEFAULT '0' END"
            cmd = New SqlCommand(sSQL_cmd, SQLConn)

            ' A failure to add Revision is counted but not returned as failure, so the function
            ' can still end with True.
            If Not cmd.ExecuteNonQuery Then
                MsgBox("Failed to alter DB_Version table add Revision column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            cmd.Dispose()

        Catch ex As Exception
            ' Any exception counts one error, is logged and makes the function return False.
            ErrCount = ErrCount + 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateVisitor_LiftAccessibility() : " & ex.Message)
            Return False
        End Try

        Return True

    End Function

    '----------------------------------------------------------------------------
    'Add Table
    ' - Adding of ExtCardExpDateHist
    '----------------------------------------------------------------------------
    Private Function CreateExtCardExpDateHist(ByVal SqlConn As SqlConnection) As Boolean

        ' Builds ExtCardExpDateHist from CardNo, then adds StaffNo, CurExpDate, ExtExpDate,
        ' CardType and Remark. None of these columns is declared NOT NULL, so each ALTER also
        ' succeeds against a table that already holds rows.
        Dim cmd As SqlCommand
        Dim sSQL As String = ""
        Dim sSQL_cmd As String = ""

        cmd = New SqlCommand

        Try
            'Create new table
            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name = 'ExtCardExpDateHist') "
            ' CardNo is nullable here, unlike the CardNo seed columns of Visitor_Registered and
            ' APBTransaction.
            sSQL_cmd = sSQL & "BEGIN CREATE TABLE ExtCardExpDateHist (CardNo nvarchar(12)) END"
            cmd = New SqlCommand(sSQL_cmd, SqlConn)
            If Not cmd.ExecuteNonQuery Then
                MsgBox("Failed to create Extend Card Expiry Date History table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
                Return False
            End If
            cmd.Dispose()

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='ExtCardExpDateHist' AND column_name = "
            ' StaffNo has room for 20 characters, the same width as Staff_ID in IMX_Cards.
            sSQL_cmd = sSQL & "'StaffNo') BEGIN ALTER TABLE ExtCardExpDateHist ADD StaffNo nvarchar(20) END"
            cmd = New SqlCommand(sSQL_cmd, SqlConn)
            If Not cmd.ExecuteNonQuery Then
                MsgBox("Failed to alter Extend Card Expiry Date History table add Staff No. column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            cmd.Dispose()

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='ExtCardExpDateHist' AND column_name = "
            ' CurExpDate and ExtExpDate below are both eight-character text, the same width as
            ' ExpDate in Visitor_Registered.
            sSQL_cmd = sSQL & "'CurExpDate') BEGIN ALTER TABLE ExtCardExpDateHist ADD CurExpDate nvarchar(8) END"
            cmd = New SqlCommand(sSQL_cmd, SqlConn)
            If Not cmd.ExecuteNonQuery Then
                MsgBox("Failed to alter Extend Card Expiry Date History table add Current Expriy Date column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            cmd.Dispose()

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='ExtCardExpDateHist' AND column_name = "
            sSQL_cmd = sSQL & "'ExtExpDate') BEGIN ALTER TABLE ExtCardExpDateHist ADD ExtExpDate nvarchar(8) END"
            cmd = New SqlCommand(sSQL_cmd, SqlConn)
            If Not cmd.ExecuteNonQuery Then
                MsgBox("Failed to alter Extend Card Expiry Date History table add Extend Expriy Date column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            cmd.Dispose()

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='ExtCardExpDateHist' AND column_name = "
            sSQL_cmd = sSQL & "'CardType') BEGIN ALTER TABLE ExtCardExpDateHist ADD CardType nvarchar(25) END"
            cmd = New SqlCommand(sSQL_cmd, SqlConn)
            If Not cmd.ExecuteNonQuery Then
                MsgBox("Failed to alter Extend Card Expiry Date History table add Card Type column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            cmd.Dispose()

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='ExtCardExpDateHist' AND column_name = "
            ' Remark is the widest column here at 255 characters, and the last one added.
            sSQL_cmd = sSQL & "'Remark') BEGIN ALTER TABLE ExtCardExpDateHist ADD Remark nvarchar(255) END"
            cmd = New SqlCommand(sSQL_cmd, SqlConn)
            If Not cmd.ExecuteNonQuery Then
                MsgBox("Failed to alter Extend Card Expiry Date History table add Remark column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            cmd.Dispose()

        Catch ex As Exception
            ' An exception skips every column not yet added. Because of the existence checks, a
            ' rerun adds only what is still missing.
            ErrCount = ErrCount + 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateDeviceEventConfiguration() : " & ex.Message)
            Return False
        End Try

        Return True

    End Function

    '----------------------------------------------------------------------------
    'Add Table
    ' - Adding of APBTransaction
    '----------------------------------------------------------------------------
    Private Function CreateAPBTransaction(ByVal SqlConn As SqlConnection) As Boolean

        ' Builds APBTransaction from sDate, then adds sTime, CardNo and DevTag as NOT NULL
        ' columns. After those it adds APBTransCode, CardSkipAPB and DevDateTime as nullable
        ' columns.
        Dim cmd As SqlCommand
        Dim sSQL As String = ""
        Dim sSQL_cmd As String = ""

        cmd = New SqlCommand

        Try
            'Create new table
            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name = 'APBTransaction') "
            ' sDate holds at most eight characters and sTime at most six.
            sSQL_cmd = sSQL & "BEGIN CREATE TABLE APBTransaction (sDate nvarchar(8) NOT NULL) END"
            cmd = New SqlCommand(sSQL_cmd, SqlConn)
            If Not cmd.ExecuteNonQuery Then
                MsgBox("Failed to create APB Transaction table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
                Return False
            End If
            cmd.Dispose()

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='APBTransaction' AND column_name = "
            ' sTime, CardNo and DevTag are NOT NULL with no DEFAULT. They can be added only while
            ' APBTransaction is empty; on a populated table the error ends the function in the
            ' Catch.
            sSQL_cmd = sSQL & "'sTime') BEGIN ALTER TABLE APBTransaction ADD sTime nvarchar(6) NOT NULL END"
            cmd = New SqlCommand(sSQL_cmd, SqlConn)
            If Not cmd.ExecuteNonQuery Then
                MsgBox("Failed to alter APB Transaction table add Time column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            cmd.Dispose()

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='APBTransaction' AND column_name = "
            sSQL_cmd = sSQL & "'CardNo') BEGIN ALTER TABLE APBTransaction ADD CardNo nvarchar(12) NOT NULL END"
            cmd = New SqlCommand(sSQL_cmd, SqlConn)
            If Not cmd.ExecuteNonQuery Then
                MsgBox("Failed to alter APB Transaction table add Card No. column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            cmd.Dispose()

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='APBTransaction' AND column_name = "
            sSQL_cmd = sSQL & "'DevTag') BEGIN ALTER TABLE APBTransaction ADD DevTag nvarchar(25) NOT NULL END"
            cmd = New SqlCommand(sSQL_cmd, SqlConn)
            If Not cmd.ExecuteNonQuery Then
                MsgBox("Failed to alter APB Transaction table add Device Tag column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            cmd.Dispose()

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='APBTransaction' AND column_name = "
            ' From here on the columns are nullable, so they can be added even after transactions
            ' have been recorded.
            sSQL_cmd = sSQL & "'APBTransCode') BEGIN ALTER TABLE APBTransaction ADD APBTransCode nvarchar(2) END"
            cmd = New SqlCommand(sSQL_cmd, SqlConn)
            If Not cmd.ExecuteNonQuery Then
                MsgBox("Failed to alter APB Transaction table add Remark column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            cmd.Dispose()

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='APBTransaction' AND column_name = "
            sSQL_cmd = sSQL & "'CardSkipAPB') BEGIN ALTER TABLE APBTransaction ADD CardSkipAPB nvarchar(1) END"
            cmd = New SqlCommand(sSQL_cmd, SqlConn)
            If Not cmd.ExecuteNonQuery Then
                MsgBox("Failed to alter APB Transaction table add Remark column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            cmd.Dispose()

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='APBTransaction' AND column_name = "
            ' DevDateTime is declared as a single character, the same width as CardSkipAPB.
            sSQL_cmd = sSQL & "'DevDateTime') BEGIN ALTER TABLE APBTransaction ADD DevDateTime nvarchar(1) END"
            cmd = New SqlCommand(sSQL_cmd, SqlConn)
            If Not cmd.ExecuteNonQuery Then
                MsgBox("Failed to alter APB Transaction table add Remark column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            cmd.Dispose()


        Catch ex As Exception
            ' One error is counted and logged, and False is returned; the remaining columns wait
            ' for the next run.
            ErrCount = ErrCount + 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateAPBTransaction() : " & ex.Message)
            Return False
        End Try

        Return True

    End Function

    '----------------------------------------------------------------------------
    'Add Table
    ' - Adding of IMX_Cards
    '----------------------------------------------------------------------------
    Private Function CreateIMX_Cards(ByVal SqlConn As SqlConnection) As Boolean
        ' Builds IMX_Cards from Issued_Date, then adds Issued_Time, Card_Type, CardNo, Staff_ID,
        ' Managed_CardNo and Issued_By, one existence-checked ALTER each.
        Dim cmd As SqlCommand
        Dim sSQL As String = ""
        Dim sSQL_cmd As String = ""

        cmd = New SqlCommand

        Try

            'Create new table
            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name = 'IMX_Cards') "
            ' Issued_Date holds at most eight characters, matching the date columns in the other
            ' tables.
            sSQL_cmd = sSQL & "BEGIN CREATE TABLE IMX_Cards (Issued_Date nvarchar(8) NOT NULL) END"
            cmd = New SqlCommand(sSQL_cmd, SqlConn)
            If Not cmd.ExecuteNonQuery Then
                MsgBox("Failed to Create IMX Cards table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
                Return False
            End If
            cmd.Dispose()

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='IMX_Cards' AND column_name = "
            sSQL_cmd = sSQL & "'Issued_Time') BEGIN ALTER TABLE IMX_Cards ADD Issued_Time nvarchar(6) NOT NULL END"
            cmd = New SqlCommand(sSQL_cmd, SqlConn)
            If Not cmd.ExecuteNonQuery Then
                MsgBox("Failed to alter IMX Cards table add Issued Time column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            cmd.Dispose()

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='IMX_Cards' AND column_name = "
            ' Card_Type holds two characters and, like Issued_Time and CardNo, is NOT NULL with no
            ' DEFAULT, so it can be added only while the table is empty.
            sSQL_cmd = sSQL & "'Card_Type') BEGIN ALTER TABLE IMX_Cards ADD Card_Type nvarchar(2) NOT NULL END"
            cmd = New SqlCommand(sSQL_cmd, SqlConn)
            If Not cmd.ExecuteNonQuery Then
                MsgBox("Failed to alter IMX Cards table add Card Type column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            cmd.Dispose()

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='IMX_Cards' AND column_name = "
            sSQL_cmd = sSQL & "'CardNo') BEGIN ALTER TABLE IMX_Cards ADD CardNo nvarchar(12) NOT NULL END"
            cmd = New SqlCommand(sSQL_cmd, SqlConn)
            If Not cmd.ExecuteNonQuery Then
                MsgBox("Failed to alter IMX Cards table add Card No. column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            cmd.Dispose()

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='IMX_Cards' AND column_name = "
            ' Staff_ID and Managed_CardNo are the only nullable columns in IMX_Cards.
            sSQL_cmd = sSQL & "'Staff_ID') BEGIN ALTER TABLE IMX_Cards ADD Staff_ID nvarchar(20) END"
            cmd = New SqlCommand(sSQL_cmd, SqlConn)
            If Not cmd.ExecuteNonQuery Then
                MsgBox("Failed to alter IMX Cards table add Staff ID column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            cmd.Dispose()

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='IMX_Cards' AND column_name = "
            sSQL_cmd = sSQL & "'Managed_CardNo') BEGIN ALTER TABLE IMX_Cards ADD Managed_CardNo nvarchar(12) END"
            cmd = New SqlCommand(sSQL_cmd, SqlConn)
            If Not cmd.ExecuteNonQuery Then
                MsgBox("Failed to alter IMX Cards table add Managed Card No. column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            cmd.Dispose()

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='IMX_Cards' AND column_name = "
            ' Issued_By comes last but is NOT NULL with no DEFAULT. If the table already has rows
            ' and lacks this column, this step raises an error after the nullable columns have
            ' been added.
            sSQL_cmd = sSQL & "'Issued_By') BEGIN ALTER TABLE IMX_Cards ADD Issued_By nvarchar(25) NOT NULL END"
            cmd = New SqlCommand(sSQL_cmd, SqlConn)
            If Not cmd.ExecuteNonQuery Then
                MsgBox("Failed to alter IMX Cards table add Issued By column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            cmd.Dispose()

        Catch ex As Exception
            ' Counts and logs the exception, then reports False.
            ErrCount = ErrCount + 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateIMX_Cards() : " & ex.Message)
            Return False
        End Try

        ' True means IMX_Cards exists and no step threw; per-column failures are reflected only in
        ' ErrCount.
        Return True
    End Function

#End Region

End Class
