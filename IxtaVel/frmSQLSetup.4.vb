' Creates, when they are missing, six SQL Server tables for the setup form: InputDevice,
' OutputDevice, Personnel, Photo, PIN_Codes and Position. Each method takes an open SqlConnection
' from its caller and first runs a guarded CREATE TABLE that holds only the primary key. It then
' adds every other column through its own guarded ALTER TABLE, so running setup again on an
' existing database only fills in the columns that are missing. All methods report problems
' through the shared ErrCount field, a message box or the shared LOG object, and none depends on
' another having run first, since no foreign keys link the tables.
Option Strict Off
Option Explicit On

Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports System.IO
Imports VB = Microsoft.VisualBasic

Partial Public Class frmSQLSetup
    Inherits System.Windows.Forms.Form

    '   Version 2 notes:
    '   - Add Input Device table as required by Security Control application
    '   - Add Output Device table as required by Security Control application
	'	- Renamed Security record to Personnel (not backward compatible)
	'	- Add Photo table and Photo image stream as required by Security Control application
	'	- Add PIN_Code table as required by Security Control application

	'   Error log and error count

    Private Function CreateInputDeviceTable(ByVal SqlConn As SqlConnection) As Boolean

        ' Creates the InputDevice table keyed by InputDevTag and then adds its nine data columns
        ' in a fixed sequence. Returns False when the table step fails or any step throws. Returns
        ' True once the sequence completes, even if some column steps showed a failure message.
        ' The connection must already be open, because the commands run directly on it and nothing
        ' here opens it.
        Dim SqlQuery As String
        Dim SearchStr As String
        Dim SqlCmnd As SqlCommand

        ' The locals start empty, and each step below assigns both strings again and builds a
        ' fresh command, so no text carries over between steps.
        SearchStr = ""
        SqlQuery = ""
        SqlCmnd = New SqlCommand()

        Try
            ' The test looks for any column row with this table name in
            ' information_schema.columns. Every table has at least its key column, so a match
            ' means the table exists and the CREATE inside BEGIN...END is skipped.
            SearchStr = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='InputDevice') "
            ' The table is created with the key column alone, so the ALTER steps below are the one
            ' place where the other columns are defined, for both new and existing databases.
            SqlQuery = SearchStr & "BEGIN CREATE TABLE InputDevice (" & _
                    "InputDevTag nvarchar(25) NOT NULL PRIMARY KEY) END"

            SqlCmnd = New SqlCommand(SqlQuery, SqlConn)
            ' Under Option Strict Off, Not is applied bitwise to the Integer that ExecuteNonQuery
            ' returns, and the result is read as a Boolean. SqlClient returns -1 for statements
            ' other than INSERT, UPDATE and DELETE, and Not -1 is 0, so the branch is skipped. Any
            ' other count, such as 0, becomes -1 (True) and shows the message.
            If Not SqlCmnd.ExecuteNonQuery Then
                MsgBox("Failed to create Input Device table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
                ' Returning here skips every ALTER step, because all of them need the table to
                ' exist.
                Return False
            End If
            ' Dispose releases the command before the variable is pointed at the next one. The
            ' connection stays open and remains the caller's to close.
            SqlCmnd.Dispose()

            'Alter existing InputDevice table
            SearchStr = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='InputDevice' AND column_name = "
            ' The column-level test matches table name and column name together, so this ADD runs
            ' only where the table exists without this column. A NOT NULL column with no default
            ' can only be added while the table has no rows. On a table holding data, SQL Server
            ' raises an error, which reaches the Catch block and ends the method with False, so
            ' later columns are not added on that run.
            SqlQuery = SearchStr & "'InputDevice_UNo') BEGIN ALTER TABLE InputDevice ADD " & "InputDevice_UNo nvarchar(4) NOT NULL END"
            SqlCmnd = New SqlCommand(SqlQuery, SqlConn)
            If Not SqlCmnd.ExecuteNonQuery Then
                MsgBox("Failed to alter Input Device table add Input Device Unit No. column", MsgBoxStyle.OkOnly, "SQL Setup")
                ' A failed column step counts an error but does not return, so the remaining
                ' columns are still attempted.
                ErrCount += 1
            End If
            SqlCmnd.Dispose()

            SearchStr = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='InputDevice' AND column_name = "
            ' InputDev_OpType is NOT NULL with no default as well, so the same empty-table rule
            ' applies to it.
            SqlQuery = SearchStr & "'InputDev_OpType') BEGIN ALTER TABLE InputDevice ADD " & "InputDev_OpType nvarchar(10) NOT NULL END"
            SqlCmnd = New SqlCommand(SqlQuery, SqlConn)
            If Not SqlCmnd.ExecuteNonQuery Then
                MsgBox("Failed to alter Input Device table add Input Device Type column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlCmnd.Dispose()

            SearchStr = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='InputDevice' AND column_name = "
            ' Nullable columns like this one can be added to a table that already has rows;
            ' existing rows get NULL in the new column.
            SqlQuery = SearchStr & "'InputDev_Desc') BEGIN ALTER TABLE InputDevice ADD " & "InputDev_Desc nvarchar(255) END"
            SqlCmnd = New SqlCommand(SqlQuery, SqlConn)
            If Not SqlCmnd.ExecuteNonQuery Then
                MsgBox("Failed to alter Input Device table add Input Device Description column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlCmnd.Dispose()

            SearchStr = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='InputDevice' AND column_name = "
            SqlQuery = SearchStr & "'InputDev_Location') BEGIN ALTER TABLE InputDevice ADD " & "InputDev_Location nvarchar(25) END"
            SqlCmnd = New SqlCommand(SqlQuery, SqlConn)
            If Not SqlCmnd.ExecuteNonQuery Then
                MsgBox("Failed to alter Input Device table add Input Device Location column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlCmnd.Dispose()

            SearchStr = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='InputDevice' AND column_name = "
            ' Timezone references are stored as text of up to 25 characters, with no link to any
            ' other table.
            SqlQuery = SearchStr & "'InputDev_DisarmTZ') BEGIN ALTER TABLE InputDevice ADD " & "InputDev_DisarmTZ nvarchar(25) END"
            SqlCmnd = New SqlCommand(SqlQuery, SqlConn)
            If Not SqlCmnd.ExecuteNonQuery Then
                MsgBox("Failed to alter Input Device table add Input Device Disarm Timezone column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlCmnd.Dispose()

            SearchStr = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='InputDevice' AND column_name = "
            ' The delay is stored as text of at most two characters rather than as a number, so
            ' any arithmetic on it needs the text converted first.
            SqlQuery = SearchStr & "'InputDev_ArmDelay') BEGIN ALTER TABLE InputDevice ADD " & "InputDev_ArmDelay nvarchar(2) END"
            SqlCmnd = New SqlCommand(SqlQuery, SqlConn)
            If Not SqlCmnd.ExecuteNonQuery Then
                MsgBox("Failed to alter Input Device table add Input Device Alarm Delay column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlCmnd.Dispose()

            SearchStr = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='InputDevice' AND column_name = "
            SqlQuery = SearchStr & "'InputDev_ArmDesc') BEGIN ALTER TABLE InputDevice ADD " & "InputDev_ArmDesc nvarchar(50) END"
            SqlCmnd = New SqlCommand(SqlQuery, SqlConn)
            If Not SqlCmnd.ExecuteNonQuery Then
                MsgBox("Failed to alter Input Device table add Input Device Alarm Description column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlCmnd.Dispose()

            SearchStr = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='InputDevice' AND column_name = "
            SqlQuery = SearchStr & "'InputDev_DisarmDesc') BEGIN ALTER TABLE InputDevice ADD " & "InputDev_DisarmDesc nvarchar(50) END"
            SqlCmnd = New SqlCommand(SqlQuery, SqlConn)
            If Not SqlCmnd.ExecuteNonQuery Then
                MsgBox("Failed to alter Input Device table add Input Device Disarm Description column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlCmnd.Dispose()

            SearchStr = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='InputDevice' AND column_name = "
            ' InputDev_FlrPlan is the third NOT NULL column in this table. Because it is the last
            ' step, an error here cannot stop any other column from being added.
            SqlQuery = SearchStr & "'InputDev_FlrPlan') BEGIN ALTER TABLE InputDevice ADD " & "InputDev_FlrPlan nvarchar(25) NOT NULL END"
            SqlCmnd = New SqlCommand(SqlQuery, SqlConn)
            If Not SqlCmnd.ExecuteNonQuery Then
                MsgBox("Failed to alter Input Device table add Input Device Floor Plan column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlCmnd.Dispose()

            ' True means the sequence finished, not that every column was added. ErrCount is the
            ' only record of column steps that reported failure.
            Return True
        Catch ex As Exception
            ' Any exception ends the method here, including one from a closed connection or from
            ' an ALTER the server rejects. ErrCount grows by one, however many steps were left.
            ErrCount += 1
            ' The log entry is prefixed with the form and method name, so a message can be traced
            ' to the table being built.
            LOG.WriteErrLog(clsLogs.clsLogs.ErrLogType.error1, "frmSQLSetup - CreateInputDeviceTable() : " & ex.Message)
            Return False
        End Try
    End Function 'CreateInputDeviceTable

    '   Name:       CreateOutputDeviceTable
    '   Purpose:    To perform Create Output Device Table
    '   Inputs:     SqlConn
    '   Returns:    False - Fail
    '               True - Success
    '   Calls:      SqlCommand to create the table and add its columns

    Private Function CreateOutputDeviceTable(ByVal SqlConn As SqlConnection) As Boolean

        ' Creates the OutputDevice table keyed by OutputDevTag and adds five data columns in
        ' order. It follows the same guarded create-then-alter steps and return rules as the
        ' InputDevice method.
        Dim SqlQuery As String
        Dim SearchStr As String
        Dim SqlCmnd As SqlCommand

        SearchStr = ""
        SqlQuery = ""
        SqlCmnd = New SqlCommand()

        Try
            SearchStr = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='OutputDevice') "
            SqlQuery = SearchStr & "BEGIN CREATE TABLE OutputDevice (" & _
                    "OutputDevTag nvarchar(25) NOT NULL PRIMARY KEY) END"

            SqlCmnd = New SqlCommand(SqlQuery, SqlConn)
            If Not SqlCmnd.ExecuteNonQuery Then
                MsgBox("Failed to create Output Device table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
                ' Without the table, none of the ALTER steps could succeed, so the method stops
                ' here.
                Return False
            End If
            SqlCmnd.Dispose()

            'Alter existing OutputDevice table

            SearchStr = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='OutputDevice' AND column_name = "
            ' OutputDev_UNo is NOT NULL with no default, so it can only be added while
            ' OutputDevice is empty. An error from a populated table ends the method through the
            ' Catch block.
            SqlQuery = SearchStr & "'OutputDev_UNo') BEGIN ALTER TABLE OutputDevice ADD " & "OutputDev_UNo nvarchar(4) NOT NULL END"
            SqlCmnd = New SqlCommand(SqlQuery, SqlConn)
            If Not SqlCmnd.ExecuteNonQuery Then
                MsgBox("Failed to alter Output Device table add Output Device Unit No. column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlCmnd.Dispose()

            SearchStr = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='OutputDevice' AND column_name = "
            ' The description allows up to 255 characters and NULL, so it can be added to a table
            ' that already has rows.
            SqlQuery = SearchStr & "'OutputDev_Desc') BEGIN ALTER TABLE OutputDevice ADD " & "OutputDev_Desc nvarchar(255) END"
            SqlCmnd = New SqlCommand(SqlQuery, SqlConn)
            If Not SqlCmnd.ExecuteNonQuery Then
                MsgBox("Failed to alter Output Device table add Output Device Description column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlCmnd.Dispose()

            SearchStr = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='OutputDevice' AND column_name = "
            SqlQuery = SearchStr & "'OutputDev_Location') BEGIN ALTER TABLE OutputDevice ADD " & "OutputDev_Location nvarchar(25) END"
            SqlCmnd = New SqlCommand(SqlQuery, SqlConn)
            If Not SqlCmnd.ExecuteNonQuery Then
                MsgBox("Failed to alter Output Device table add Output Device Location column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlCmnd.Dispose()

            SearchStr = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='OutputDevice' AND column_name = "
            ' The timezone column is nvarchar(25), the same width as the timezone column in
            ' InputDevice, so the same values fit in both tables.
            SqlQuery = SearchStr & "'OutputDev_ArmTZ') BEGIN ALTER TABLE OutputDevice ADD " & "OutputDev_ArmTZ nvarchar(25) END"
            SqlCmnd = New SqlCommand(SqlQuery, SqlConn)
            If Not SqlCmnd.ExecuteNonQuery Then
                MsgBox("Failed to alter Output Device table add Output Device Alarm Timezone column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlCmnd.Dispose()

            SearchStr = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='OutputDevice' AND column_name = "
            ' OutputDev_FlrPlan is NOT NULL and comes last, so an error here loses no other
            ' column.
            SqlQuery = SearchStr & "'OutputDev_FlrPlan') BEGIN ALTER TABLE OutputDevice ADD " & "OutputDev_FlrPlan nvarchar(25) NOT NULL END"
            SqlCmnd = New SqlCommand(SqlQuery, SqlConn)
            If Not SqlCmnd.ExecuteNonQuery Then
                MsgBox("Failed to alter Output Device table add Output Device Floor Plan column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlCmnd.Dispose()

            Return True
        Catch ex As Exception
            ' Any exception adds one to ErrCount and writes a log entry tagged with this method's
            ' name before returning False.
            ErrCount += 1
            LOG.WriteErrLog(clsLogs.clsLogs.ErrLogType.error1, "frmSQLSetup - CreateOutputDeviceTable() : " & ex.Message)
            Return False
        End Try
    End Function 'CreateOutputDeviceTable

    '   Name:       CreatePersonnelTable
    '   Purpose:    To perform Create Personnel Table (formerly Security Table)
    '   Inputs:     SqlConn
    '   Returns:    False - Fail
    '               True - Success
    '   Calls:      SqlCommand to create the table and add its columns

    Private Function CreatePersonnelTable(ByVal SqlConn As SqlConnection) As Boolean

        ' Creates the Personnel table keyed by StaffNo nvarchar(20) and adds twelve data columns.
        ' Four of them (Name, DeptTag, PostTag and WorkSchd_Set) are NOT NULL with no default, so
        ' those four can only be added while the table is empty.
        Dim SqlQuery As String
        Dim SearchStr As String
        Dim SqlCmnd As SqlCommand

        SearchStr = ""
        SqlQuery = ""
        SqlCmnd = New SqlCommand()

        Try
            SearchStr = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Personnel') "
            SqlQuery = SearchStr & "BEGIN CREATE TABLE Personnel (" & _
                    "StaffNo nvarchar(20) NOT NULL PRIMARY KEY) END"

            SqlCmnd = New SqlCommand(SqlQuery, SqlConn)
            If Not SqlCmnd.ExecuteNonQuery Then
                MsgBox("Failed to create Personnel table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
                ' Returning here leaves the table uncreated and skips all twelve column steps.
                Return False
            End If
            SqlCmnd.Dispose()

            'Alter existing Personnel table
            SearchStr = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Personnel' AND column_name = "
            ' Name is the first NOT NULL column. If Personnel already has rows and lacks it, the
            ' server error ends the method, and none of the columns after it are added on that
            ' run.
            SqlQuery = SearchStr & "'Name') BEGIN ALTER TABLE Personnel ADD " & "Name nvarchar(255) NOT NULL END"
            SqlCmnd = New SqlCommand(SqlQuery, SqlConn)
            If Not SqlCmnd.ExecuteNonQuery Then
                MsgBox("Failed to alter Personnel table add Name column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlCmnd.Dispose()

            SearchStr = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Personnel' AND column_name = "
            ' BirthDate holds a date as text of at most eight characters, so it sorts and compares
            ' as text. DateJoined below is nvarchar(20), so the two date columns need not share a
            ' format.
            SqlQuery = SearchStr & "'BirthDate') BEGIN ALTER TABLE Personnel ADD " & "BirthDate nvarchar(8) END"
            SqlCmnd = New SqlCommand(SqlQuery, SqlConn)
            If Not SqlCmnd.ExecuteNonQuery Then
                MsgBox("Failed to alter Personnel table add Birth Date column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlCmnd.Dispose()

            SearchStr = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Personnel' AND column_name = "
            ' Stored as text of up to twelve characters, so any leading zeros are kept as entered.
            SqlQuery = SearchStr & "'ICNo') BEGIN ALTER TABLE Personnel ADD " & "ICNo nvarchar(12) END"
            SqlCmnd = New SqlCommand(SqlQuery, SqlConn)
            If Not SqlCmnd.ExecuteNonQuery Then
                MsgBox("Failed to alter Personnel table add IC No. column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlCmnd.Dispose()

            SearchStr = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Personnel' AND column_name = "
            SqlQuery = SearchStr & "'Address') BEGIN ALTER TABLE Personnel ADD " & "Address nvarchar(255) END"
            SqlCmnd = New SqlCommand(SqlQuery, SqlConn)
            If Not SqlCmnd.ExecuteNonQuery Then
                MsgBox("Failed to alter Personnel table add Address column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlCmnd.Dispose()

            SearchStr = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Personnel' AND column_name = "
            ' Phone numbers are text up to 30 characters, so spaces, plus signs and dashes can be
            ' stored alongside the digits.
            SqlQuery = SearchStr & "'MobileNo') BEGIN ALTER TABLE Personnel ADD " & "MobileNo nvarchar(30) END"
            SqlCmnd = New SqlCommand(SqlQuery, SqlConn)
            If Not SqlCmnd.ExecuteNonQuery Then
                MsgBox("Failed to alter Personnel table add Mobile No. column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlCmnd.Dispose()

            SearchStr = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Personnel' AND column_name = "
            SqlQuery = SearchStr & "'BusinessNo') BEGIN ALTER TABLE Personnel ADD " & "BusinessNo nvarchar(30) END"
            SqlCmnd = New SqlCommand(SqlQuery, SqlConn)
            If Not SqlCmnd.ExecuteNonQuery Then
                MsgBox("Failed to alter Personnel table add Business No. column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlCmnd.Dispose()

            SearchStr = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Personnel' AND column_name = "
            SqlQuery = SearchStr & "'EmailAddr') BEGIN ALTER TABLE Personnel ADD " & "EmailAddr nvarchar(50) END"
            SqlCmnd = New SqlCommand(SqlQuery, SqlConn)
            If Not SqlCmnd.ExecuteNonQuery Then
                MsgBox("Failed to alter Personnel table add Email Address column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlCmnd.Dispose()

            SearchStr = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Personnel' AND column_name = "
            ' DeptTag is NOT NULL with no default, so it is subject to the empty-table rule.
            SqlQuery = SearchStr & "'DeptTag') BEGIN ALTER TABLE Personnel ADD " & "DeptTag nvarchar(25) NOT NULL END"
            SqlCmnd = New SqlCommand(SqlQuery, SqlConn)
            If Not SqlCmnd.ExecuteNonQuery Then
                MsgBox("Failed to alter Personnel table add Department Tag column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlCmnd.Dispose()

            SearchStr = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Personnel' AND column_name = "
            ' PostTag has the same nvarchar(25) width as the Position table's key, so any Position
            ' key fits. No constraint checks that the value exists in Position.
            SqlQuery = SearchStr & "'PostTag') BEGIN ALTER TABLE Personnel ADD " & "PostTag nvarchar(25) NOT NULL END"
            SqlCmnd = New SqlCommand(SqlQuery, SqlConn)
            If Not SqlCmnd.ExecuteNonQuery Then
                MsgBox("Failed to alter Personnel table add Position Tag column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlCmnd.Dispose()

            SearchStr = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Personnel' AND column_name = "
            SqlQuery = SearchStr & "'DateJoined') BEGIN ALTER TABLE Personnel ADD " & "DateJoined nvarchar(20) END"
            SqlCmnd = New SqlCommand(SqlQuery, SqlConn)
            If Not SqlCmnd.ExecuteNonQuery Then
                MsgBox("Failed to alter Personnel table add Date Joined column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlCmnd.Dispose()

            SearchStr = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Personnel' AND column_name = "
            ' PhotoTag matches the nvarchar(25) key of the Photo table and is nullable, so a staff
            ' row can exist without a photo.
            SqlQuery = SearchStr & "'PhotoTag') BEGIN ALTER TABLE Personnel ADD " & "PhotoTag nvarchar(25) END"
            SqlCmnd = New SqlCommand(SqlQuery, SqlConn)
            If Not SqlCmnd.ExecuteNonQuery Then
                MsgBox("Failed to alter Personnel table add Photo Tag column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlCmnd.Dispose()

            SearchStr = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Personnel' AND column_name = "
            ' WorkSchd_Set is NOT NULL text of at most two characters and is the last step, so an
            ' error here affects no other column.
            SqlQuery = SearchStr & "'WorkSchd_Set') BEGIN ALTER TABLE Personnel ADD " & "WorkSchd_Set nvarchar(2) NOT NULL END"
            SqlCmnd = New SqlCommand(SqlQuery, SqlConn)
            If Not SqlCmnd.ExecuteNonQuery Then
                MsgBox("Failed to alter Personnel table add Work Schedule Set No. column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlCmnd.Dispose()

            Return True
        Catch ex As Exception
            ' An exception from any step ends the method here with one added to ErrCount and a log
            ' entry naming CreatePersonnelTable.
            ErrCount += 1
            LOG.WriteErrLog(clsLogs.clsLogs.ErrLogType.error1, "frmSQLSetup - CreatePersonnelTable() : " & ex.Message)
            Return False
        End Try
    End Function 'CreatePersonnelTable

    '   Name:       CreatePhotoTable
    '   Purpose:    To perform Create Photo Table
    '   Inputs:     SqlConn
    '   Returns:    False - Fail
    '               True - Success
    '   Calls:      SqlCommand to create the table and add its columns

    Private Function CreatePhotoTable(ByVal SqlConn As SqlConnection) As Boolean

        ' Creates the Photo table keyed by PhotoTag and adds one image column named Photo, so each
        ' tag maps to at most one stored picture.
        Dim SqlQuery As String
        Dim SearchStr As String
        Dim SqlCmnd As SqlCommand

        SearchStr = ""
        SqlQuery = ""
        SqlCmnd = New SqlCommand()

        Try
            SearchStr = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Photo') "
            SqlQuery = SearchStr & "BEGIN CREATE TABLE Photo (" & _
                    "PhotoTag nvarchar(25) NOT NULL PRIMARY KEY) END"

            SqlCmnd = New SqlCommand(SqlQuery, SqlConn)
            If Not SqlCmnd.ExecuteNonQuery Then
                MsgBox("Failed to create Photo table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
                ' Without the Photo table, the image column has nowhere to go, so the method
                ' returns False here.
                Return False
            End If
            SqlCmnd.Dispose()

            'Alter existing Photo table
            SearchStr = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Photo' AND column_name = "
            ' The column has the same name as its table, so 'Photo' appears as both table_name and
            ' column_name in the test. The SQL Server image type holds variable-length binary
            ' data, and because the column is nullable, a tag row can exist before its picture is
            ' stored.
            SqlQuery = SearchStr & "'Photo') BEGIN ALTER TABLE Photo ADD " & "Photo image END"
            SqlCmnd = New SqlCommand(SqlQuery, SqlConn)
            If Not SqlCmnd.ExecuteNonQuery Then
                MsgBox("Failed to alter Photo table add image column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlCmnd.Dispose()

            Return True
        Catch ex As Exception
            ' An exception ends the method with one added to ErrCount and a log entry naming
            ' CreatePhotoTable.
            ErrCount += 1
            LOG.WriteErrLog(clsLogs.clsLogs.ErrLogType.error1, "frmSQLSetup - CreatePhotoTable() : " & ex.Message)
            Return False
        End Try
    End Function 'CreatePhotoTable

    '   Name:       CreatePIN_CodesTable
    '   Purpose:    To perform Create PIN_Codes Table
    '   Inputs:     SqlConn
    '   Returns:    False - Fail
    '               True - Success
    '   Calls:      SqlCommand to create the table and add its columns

    Private Function CreatePIN_CodesTable(ByVal SqlConn As SqlConnection) As Boolean

        ' Creates the PIN_Codes table keyed by PIN_SetNo, a text key of at most two characters,
        ' and adds the PIN itself and an optional staff number.
        Dim SqlQuery As String
        Dim SearchStr As String
        Dim SqlCmnd As SqlCommand

        SearchStr = ""
        SqlQuery = ""
        SqlCmnd = New SqlCommand()

        Try
            SearchStr = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='PIN_Codes') "
            SqlQuery = SearchStr & "BEGIN CREATE TABLE PIN_Codes (" & _
                    "PIN_SetNo nvarchar(2) NOT NULL PRIMARY KEY) END"

            SqlCmnd = New SqlCommand(SqlQuery, SqlConn)
            If Not SqlCmnd.ExecuteNonQuery Then
                MsgBox("Failed to create PIN Codes table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
                ' When the table step fails, the PIN and staff columns are not attempted.
                Return False
            End If
            SqlCmnd.Dispose()

            'Alter existing PIN_Codes table
            SearchStr = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='PIN_Codes' AND column_name = "
            ' PINCode is NOT NULL text, so leading zeros are kept; for example "0042" is stored as
            ' four characters rather than the number 42. As a NOT NULL column with no default, it
            ' can only be added while the table is empty.
            SqlQuery = SearchStr & "'PINCode') BEGIN ALTER TABLE PIN_Codes ADD " & "PINCode nvarchar(10) NOT NULL END"
            SqlCmnd = New SqlCommand(SqlQuery, SqlConn)
            If Not SqlCmnd.ExecuteNonQuery Then
                MsgBox("Failed to alter PIN Codes table add PIN Code column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlCmnd.Dispose()

            SearchStr = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='PIN_Codes' AND column_name = "
            ' StaffNo has the same nvarchar(20) width as the Personnel key and is nullable, so a
            ' PIN set need not name a staff member. No constraint ties it to Personnel.
            SqlQuery = SearchStr & "'StaffNo') BEGIN ALTER TABLE PIN_Codes ADD " & "StaffNo nvarchar(20) END"
            SqlCmnd = New SqlCommand(SqlQuery, SqlConn)
            If Not SqlCmnd.ExecuteNonQuery Then
                MsgBox("Failed to alter PIN Codes table add Staff No. column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlCmnd.Dispose()

            Return True
        Catch ex As Exception
            ' An exception ends the method with one added to ErrCount and a log entry naming
            ' CreatePIN_CodesTable.
            ErrCount += 1
            LOG.WriteErrLog(clsLogs.clsLogs.ErrLogType.error1, "frmSQLSetup - CreatePIN_CodesTable() : " & ex.Message)
            Return False
        End Try
    End Function 'CreatePIN_CodesTable

    '   Name:       CreatePositionTable
    '   Purpose:    To perform Create Position Table
    '   Inputs:     SqlConn
    '   Returns:    False - Fail
    '               True - Success
    '   Calls:      SqlCommand to create the table and add its columns

    Private Function CreatePositionTable(ByVal SqlConn As SqlConnection) As Boolean

        ' Creates the Position table keyed by PostTag and adds a single optional description
        ' column. Its key width matches Personnel.PostTag, so any Position key fits that column.
        Dim SqlQuery As String
        Dim SearchStr As String
        Dim SqlCmnd As SqlCommand

        SearchStr = ""
        SqlQuery = ""
        SqlCmnd = New SqlCommand()

        Try
            SearchStr = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Position') "
            SqlQuery = SearchStr & "BEGIN CREATE TABLE Position (" & _
                    "PostTag nvarchar(25) NOT NULL PRIMARY KEY) END"

            SqlCmnd = New SqlCommand(SqlQuery, SqlConn)
            If Not SqlCmnd.ExecuteNonQuery Then
                MsgBox("Failed to create Position table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
                ' Returning False here skips the description step, which needs the table to exist.
                Return False
            End If
            SqlCmnd.Dispose()

            SearchStr = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Position' AND column_name = "
            ' The description is nullable, so it can be added whether or not Position already
            ' holds rows. Existing rows get NULL.
            SqlQuery = SearchStr & "'PostDesc') BEGIN ALTER TABLE Position ADD " & "PostDesc nvarchar(255) END"
            SqlCmnd = New SqlCommand(SqlQuery, SqlConn)
            If Not SqlCmnd.ExecuteNonQuery Then
                MsgBox("Failed to alter Position table add Position Description column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlCmnd.Dispose()

            Return True
        Catch ex As Exception
            ' An exception ends the method with one added to ErrCount and a log entry naming
            ' CreatePositionTable.
            ErrCount += 1
            LOG.WriteErrLog(clsLogs.clsLogs.ErrLogType.error1, "frmSQLSetup - CreatePositionTable() : " & ex.Message)
            Return False
        End Try
    End Function 'CreatePositionTable

End Class
