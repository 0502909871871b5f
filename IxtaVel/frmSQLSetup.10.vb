' Creates or upgrades the SQL Server tables for car park cards, car park summaries, floor
' selections, floor zones and the two lift mappings, each in its own private method that takes an
' already open SqlConnection. Every method follows one pattern: build a guarded T-SQL batch that
' checks information_schema.columns, run it with ExecuteNonQuery, dispose the command and go on to
' the next column, so a second run against an up-to-date database changes nothing. A failed table
' creation ends the method with False, a failed column step only adds to ErrCount and carries on,
' and any exception is logged under ErrCode.DATABASE and returns False. None of the SQL declares a
' foreign key, so the methods can run in any order.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Security.AccessControl

Partial Public Class frmSQLSetup
    Inherits System.Windows.Forms.Form

#Region "Program Variables"

#End Region

    ''' <summary>
    ''' Brings CP_Card up to its current layout: the table keyed on a 12-character CardNo, then
    ''' StartDate, ExpiryDate, Car1 to Car3, ParkingLotNo, SendBit, Description, SkipAPB and
    ''' Blocked, each added only if missing. The connection must already be open, because
    ''' ExecuteNonQuery on a closed connection throws and lands in the Catch. True means every step
    ''' ran without an exception; column steps that reported failure only show up in ErrCount, so a
    ''' caller needs both values.
    ''' </summary>
    Private Function CreateCP_CardTable(ByVal SqlConn As SqlConnection) As Boolean

        '************************************************************************************************
        '*                     SQL Car Park Card Table Creation & Modification Routine                  *
        '************************************************************************************************

        Dim sSQL As String = ""
        Dim sSQL1 As String = ""
        ' This first instance is replaced by each New SqlCommand below; every later command is
        ' bound to SqlConn and owns only its own batch.
        Dim TableCmd As New SqlCommand

        Try

            '-----------------------------------------------------------------------------------------------------------------------------------------------------------------
            ' Leave Empty line as it is need for spliting later
            '-----------------------------------------------------------------------------------------------------------------------------------------------------------------
            ' CHANGES TO CP_CRD TABLE

            ' CREATE Car Park Card TABLE

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='CP_Card') "
            ' The existence test looks for any column row whose table_name is CP_Card, so a table
            ' of that name in any schema counts as present and stops the CREATE.
            sSQL1 = sSQL + "BEGIN CREATE TABLE CP_Card (CardNo nvarchar(12) NOT NULL PRIMARY KEY) END"

            TableCmd = New SqlCommand(sSQL1, SqlConn)

            ' ExecuteNonQuery returns an Integer and Not takes its bitwise complement, so this
            ' branch runs for any result other than -1. SQL Server reports -1 for DDL and for an
            ' IF whose body is skipped, so both "created" and "already there" pass.
            If Not TableCmd.ExecuteNonQuery() Then
                MsgBox("Failed to create Car Park Card table", vbOKOnly, "SQL Setup")
                ErrCount = ErrCount + 1
                ' Only the table-creation step returns early; there is no point adding columns to
                ' a table that may not exist. This path leaves TableCmd undisposed.
                Return False
            End If

            ' Each command is disposed before the variable is pointed at the next one, so only one
            ' command object is live at a time.
            TableCmd.Dispose()

            'CHECK AND CREATE START DATE COLUMN

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='CP_Card' AND column_name = "
            ' StartDate is NOT NULL with no default. On an empty or new table this is fine, but on
            ' a table that already holds rows SQL Server rejects the ALTER, which throws into the
            ' Catch and skips all later columns.
            sSQL1 = sSQL + "'StartDate') BEGIN ALTER TABLE CP_Card ADD StartDate nvarchar(8) NOT NULL END"

            TableCmd = New SqlCommand(sSQL1, SqlConn)

            If Not TableCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Car Park Card table add Start Date column", vbOKOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If

            TableCmd.Dispose()

            ' CHECK AND CREATE EXPIRY DATE COLUMN

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='CP_Card' AND column_name = "
            sSQL1 = sSQL + "'ExpiryDate') BEGIN ALTER TABLE CP_Card ADD ExpiryDate nvarchar(8) NOT NULL END"

            TableCmd = New SqlCommand(sSQL1, SqlConn)

            If Not TableCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Car Park Card table add Expiry Date column", vbOKOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If

            TableCmd.Dispose()

            ' CHECK AND CREATE CARS COLUMNS

            For i As Integer = 1 To 3

                sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='CP_Card' AND column_name = "
                ' The loop builds one batch per car slot; for i = 2 the text becomes
                ' "...column_name = 'Car2') BEGIN ALTER TABLE CP_Card ADD Car2 nvarchar(25) END".
                ' The three car columns are nullable, so adding them to a populated table
                ' succeeds.
                sSQL1 = sSQL & "'Car" & i & "') BEGIN ALTER TABLE CP_Card ADD Car" & i & " nvarchar(25) END"

                TableCmd = New SqlCommand(sSQL1, SqlConn)

                If Not TableCmd.ExecuteNonQuery() Then
                    MsgBox("Failed to alter  Car Park Card table add Car " & i & " column", vbOKOnly, "SQL Setup")
                    ErrCount = ErrCount + 1
                End If

                TableCmd.Dispose()

            Next

            ' CHECK AND CREATE PARKING LOT COLUMN

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='CP_Card' AND column_name = "
            ' ParkingLotNo is nullable and limited to 6 characters; longer values are rejected by
            ' SQL Server on insert or update.
            sSQL1 = sSQL + "'ParkingLotNo') BEGIN ALTER TABLE CP_Card ADD ParkingLotNo nvarchar(6) END"

            TableCmd = New SqlCommand(sSQL1, SqlConn)

            If Not TableCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Car Park Card table add Parking Lot No. column", vbOKOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If

            TableCmd.Dispose()

            ' CHECK AND CREATE SEND BIT COLUMN

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='CP_Card' AND column_name = "
            ' SendBit is nullable with a default of '0', which SQL Server converts to the integer
            ' 0. The default applies only to later inserts that omit the column; rows already in
            ' the table get NULL because the column allows it.
            sSQL1 = sSQL + "'SendBit') BEGIN ALTER TABLE CP_Card ADD SendBit int DEFAULT '0' END"

            TableCmd = New SqlCommand(sSQL1, SqlConn)

            If Not TableCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Car Park Card table add Send Bit column", vbOKOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If

            TableCmd.Dispose()

            ' CHECK AND CREATE DESCRIPTION COLUMN

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='CP_Card' AND column_name = "
            sSQL1 = sSQL + "'Description') BEGIN ALTER TABLE CP_Card ADD Description nvarchar(50) END"

            TableCmd = New SqlCommand(sSQL1, SqlConn)

            If Not TableCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Car Park Card table add Description column", vbOKOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If

            TableCmd.Dispose()

            ' CHECK AND CREATE SKIP APB COLUMN

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='CP_Card' AND column_name = "
            ' SkipAPB holds a single character and is nullable with no default.
            sSQL1 = sSQL + "'SkipAPB') BEGIN ALTER TABLE CP_Card ADD SkipAPB nvarchar(1) END"

            TableCmd = New SqlCommand(sSQL1, SqlConn)

            If Not TableCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Car Park Card table add Description column", vbOKOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If

            TableCmd.Dispose()

            ' CHECK AND CREATE BLOCKED COLUMN

            sSQL = "IF NOT EXISTS (SELECT * FROM information_schema.columns WHERE table_name = 'CP_Card' AND column_name = "
            ' Because Blocked is NOT NULL with a default, SQL Server fills every existing row with
            ' '0' when the column is added, so this step succeeds even on a populated table.
            sSQL1 = sSQL + "'Blocked') BEGIN ALTER TABLE CP_Card ADD Blocked nvarchar(1) NOT NULL DEFAULT '0' END"

            TableCmd = New SqlCommand(sSQL1, SqlConn)

            If Not TableCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Car Park Card table add Card Blocked column", vbOKOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If

            TableCmd.Dispose()


            '-----------------------------------------------------------------------------------------------------------------------------------------------------------------

            ' SUCCESSFUL EXIT

            Return True

        Catch ex As Exception

            ' Any exception, from a closed connection to a rejected ALTER, is counted and logged
            ' with the method name so the log shows which table setup stopped; steps after the
            ' failing one are not run.
            ErrCount = ErrCount + 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateCP_CardTable() : " & ex.Message)
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Prepares CP_Summary, which has no primary key, so the schema allows several rows for the
    ''' same CardNo. Besides adding SDate, TotalIn, TotalOut and Remarks, it moves an older Date
    ''' column to the name SDate so that existing data is kept rather than duplicated.
    ''' </summary>
    Private Function CreateCP_SummaryTable(ByVal SqlConn As SqlConnection) As Boolean

        '************************************************************************************************
        '*                     SQL CAR PARK SUMMARY TABLE Creation & Modification Routine               *
        '************************************************************************************************

        Dim sSQL As String = ""
        Dim sSQL1 As String = ""
        Dim sSQL2 As String = ""
        Dim TableCmd As New SqlCommand

        Try

            ' CREATE Car Park Summary TABLE

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='CP_Summary') "
            ' Unlike CP_Card, no PRIMARY KEY is declared here, so uniqueness of CardNo is not
            ' enforced by the database.
            sSQL1 = sSQL + "BEGIN CREATE TABLE CP_Summary (CardNo nvarchar(12) NOT NULL) END"

            TableCmd = New SqlCommand(sSQL1, SqlConn)

            If Not TableCmd.ExecuteNonQuery() Then
                MsgBox("Failed to create Car Park Summary table", vbOKOnly, "SQL Setup")
                ErrCount = ErrCount + 1
                Return False
            End If

            TableCmd.Dispose()

            '-----------------------------------------------------------------------------------------------------------------------------------------------------------------
            ' Leave Empty line as it is need for spliting later
            '-----------------------------------------------------------------------------------------------------------------------------------------------------------------
            ' CHANGES TO CP_SUMMARY TABLE

            'CHECK AND RENAME DATE COLUMN TO SDATE

            sSQL2 = "IF EXISTS (SELECT * FROM information_schema.columns WHERE table_name ='CP_Summary' AND column_name = 'Date') " & _
                    "BEGIN EXEC sp_rename 'CP_Summary.Date', 'SDate', 'COLUMN' END "
            sSQL = "ELSE BEGIN IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='CP_Summary' AND column_name = "
            ' The two strings join into one batch, IF EXISTS Date BEGIN sp_rename END ELSE BEGIN
            ' IF NOT EXISTS SDate BEGIN ADD SDate END END. With only Date present, it is renamed
            ' and keeps its type and data; with neither present, SDate is added; with SDate alone,
            ' nothing happens. If both Date and SDate exist, sp_rename raises an error that ends
            ' in the Catch.
            sSQL1 = sSQL2 + sSQL + "'SDate') BEGIN ALTER TABLE CP_Summary ADD SDate nvarchar(8) NOT NULL END END"

            TableCmd = New SqlCommand(sSQL1, SqlConn)

            ' sp_rename and the ALTER both leave ExecuteNonQuery at -1 unless the server reports
            ' row counts, so this check trips only for a non-negative count.
            If Not TableCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Car Park Summary table add Date column", vbOKOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If

            TableCmd.Dispose()

            ' CHECK AND CREATE TOTALIN COLUMN

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='CP_Summary' AND column_name = "
            ' TotalIn and TotalOut are stored as 4-character strings, not numbers, so a value such
            ' as 10000 does not fit and sorting or summing them needs a conversion in SQL.
            sSQL1 = sSQL + "'TotalIn') BEGIN ALTER TABLE CP_Summary ADD TotalIn nvarchar(4) NOT NULL END"

            TableCmd = New SqlCommand(sSQL1, SqlConn)

            If Not TableCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Car Park Summary table add Total In column", vbOKOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If

            TableCmd.Dispose()

            ' CHECK AND CREATE TOTALOUT COLUMN

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='CP_Summary' AND column_name = "
            sSQL1 = sSQL + "'TotalOut') BEGIN ALTER TABLE CP_Summary ADD TotalOut nvarchar(4) NOT NULL END"

            TableCmd = New SqlCommand(sSQL1, SqlConn)

            If Not TableCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Car Park Summary table add Total Out column", vbOKOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If

            TableCmd.Dispose()

            'CHECK AND CREATE REMARKS COLUMN

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='CP_Summary' AND column_name = "
            ' Remarks is the only nullable column in CP_Summary apart from none on creation, and
            ' the longest at 255 characters.
            sSQL1 = sSQL + "'Remarks') BEGIN ALTER TABLE CP_Summary ADD Remarks nvarchar(255) END"

            TableCmd = New SqlCommand(sSQL1, SqlConn)

            If Not TableCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Car Park Summary table add Remarks column", vbOKOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If

            TableCmd.Dispose()

            '-----------------------------------------------------------------------------------------------------------------------------------------------------------------

            ' SUCCESSFUL EXIT

            Return True

        Catch ex As Exception

            ErrCount = ErrCount + 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateCP_SummaryTable() : " & ex.Message)
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Sets up FlrSelection, keyed on a 25-character FlrSelTag, with Flr01 to Flr04 at 32
    ''' characters each. Flr01 is NOT NULL while Flr02 to Flr04 are nullable, so a row needs at
    ''' least the first floor value.
    ''' </summary>
    Private Function CreateFlrSelectionTable(ByVal SqlConn As SqlConnection) As Boolean

        '************************************************************************************************
        '*                         SQL Floor Selection Table Creation Routine                           *
        '************************************************************************************************

        Dim sSQL As String = ""
        Dim sSQL1 As String = ""
        Dim TableCmd As New SqlCommand

        Try

            '-----------------------------------------------------------------------------------------------------------------------------------------------------------------
            ' Leave Empty line as it is need for spliting later
            '-----------------------------------------------------------------------------------------------------------------------------------------------------------------

            ' CREATE Floor Selection Set TABLE

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='FlrSelection') "
            ' FlrSelTag is the primary key, so two selection sets cannot share a tag.
            sSQL1 = sSQL + "BEGIN CREATE TABLE FlrSelection (FlrSelTag nvarchar(25) NOT NULL PRIMARY KEY) END"

            TableCmd = New SqlCommand(sSQL1, SqlConn)

            If Not TableCmd.ExecuteNonQuery() Then
                MsgBox("Failed to create Floor Selection table", vbOKOnly, "SQL Setup")
                ErrCount = ErrCount + 1
                Return False
            End If

            TableCmd.Dispose()

            ' CHECK AND CREATE FLOOR COLUMNS

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='FlrSelection' AND column_name = "
            ' Flr01 is built outside the loop because it alone is NOT NULL; adding it to a table
            ' that already has rows would be refused and raise an exception into the Catch.
            sSQL1 = sSQL + "'Flr01') BEGIN ALTER TABLE FlrSelection ADD Flr01 nvarchar(32) NOT NULL END"

            TableCmd = New SqlCommand(sSQL1, SqlConn)

            If Not TableCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Floor Selection table add Floor 1 column", vbOKOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If

            TableCmd.Dispose()

            ' The loop starts at 2 because Flr01 was handled above; changing the upper bound here
            ' is how more floor columns would be added.
            For i As Integer = 2 To 4

                sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='FlrSelection' AND column_name = "
                ' String.Format with "{0:00}" pads to two digits, so i = 3 yields the column name
                ' Flr03 in both the existence check and the ALTER, matching the zero-padded Flr01.
                ' The message text below uses the unpadded i, reading "Floor 3".
                sSQL1 = sSQL + "'Flr" & String.Format("{0:00}", i) & "') BEGIN ALTER TABLE FlrSelection ADD Flr" & String.Format("{0:00}", i) & " nvarchar(32) END"

                TableCmd = New SqlCommand(sSQL1, SqlConn)

                If Not TableCmd.ExecuteNonQuery() Then
                    MsgBox("Failed to alter Floor Selection table add Floor " & i & " column", vbOKOnly, "SQL Setup")
                    ErrCount = ErrCount + 1
                End If

                TableCmd.Dispose()

            Next

            '-----------------------------------------------------------------------------------------------------------------------------------------------------------------

            ' SUCCESSFUL EXIT

            Return True

        Catch ex As Exception

            ErrCount = ErrCount + 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateFlrSelectionTable() : " & ex.Message)
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Sets up FlrZone, keyed on FlrZoneTag, with one 25-character zone column for each weekday
    ''' from Monday to Sunday plus a holiday column. All eight day columns are NOT NULL without
    ''' defaults, so they can only be added while the table is empty; on a populated table the first
    ''' missing one throws and the rest are skipped.
    ''' </summary>
    Private Function CreateFlrZoneTable(ByVal SqlConn As SqlConnection) As Boolean

        '************************************************************************************************
        '*                     SQL Floor Zone Table Creation & Modification Routine                     *
        '************************************************************************************************

        Dim sSQL As String = ""
        Dim sSQL1 As String = ""
        Dim TableCmd As New SqlCommand

        Try

            '-----------------------------------------------------------------------------------------------------------------------------------------------------------------
            ' Leave Empty line as it is need for spliting later
            '-----------------------------------------------------------------------------------------------------------------------------------------------------------------

            'CREATE FLOOR ZONE TABLE

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='FlrZone') "
            ' FlrZoneTag is the primary key, so each zone tag appears at most once.
            sSQL1 = sSQL + "BEGIN CREATE TABLE FlrZone (FlrZoneTag nvarchar(25) NOT NULL PRIMARY KEY) END"

            TableCmd = New SqlCommand(sSQL1, SqlConn)

            If Not TableCmd.ExecuteNonQuery() Then
                MsgBox("Failed to create Floor Zone table", vbOKOnly, "SQL Setup")
                ErrCount = ErrCount + 1
                Return False
            End If

            TableCmd.Dispose()

            ' CHECK AND CREATE MONDAY FLOOR ZONE COLUMN

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='FlrZone' AND column_name = "
            ' Each day column uses the same three-letter prefix pattern, Mon through Sun, so code
            ' that looks up the zone for a given day can build the name from the day abbreviation
            ' plus FlrZone.
            sSQL1 = sSQL + "'MonFlrZone') BEGIN ALTER TABLE FlrZone ADD MonFlrZone nvarchar(25) NOT NULL END"

            TableCmd = New SqlCommand(sSQL1, SqlConn)

            If Not TableCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Floor Zone table add Monday Floor Zone column", vbOKOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If

            TableCmd.Dispose()

            ' CHECK AND CREATE TUESDAY FLOOR ZONE COLUMN

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='FlrZone' AND column_name = "
            sSQL1 = sSQL + "'TueFlrZone') BEGIN ALTER TABLE FlrZone ADD TueFlrZone nvarchar(25) NOT NULL END"

            TableCmd = New SqlCommand(sSQL1, SqlConn)

            If Not TableCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Floor Zone table add Tuesday Floor Zone column", vbOKOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If

            TableCmd.Dispose()

            ' CHECK AND CREATE WEDNESDAY FLOOR ZONE COLUMN

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='FlrZone' AND column_name = "
            sSQL1 = sSQL + "'WedFlrZone') BEGIN ALTER TABLE FlrZone ADD WedFlrZone nvarchar(25) NOT NULL END"

            TableCmd = New SqlCommand(sSQL1, SqlConn)

            If Not TableCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Floor Zone table add Wednesday Floor Zone column", vbOKOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If

            TableCmd.Dispose()

            ' CHECK AND CREATE THURSDAY FLOOR ZONE COLUMN

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='FlrZone' AND column_name = "
            sSQL1 = sSQL + "'ThuFlrZone') BEGIN ALTER TABLE FlrZone ADD ThuFlrZone nvarchar(25) NOT NULL END"

            TableCmd = New SqlCommand(sSQL1, SqlConn)

            If Not TableCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Floor Zone table add Thursday Floor Zone column", vbOKOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If

            TableCmd.Dispose()

            ' CHECK AND CREATE FRIDAY FLOOR ZONE COLUMN

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='FlrZone' AND column_name = "
            sSQL1 = sSQL + "'FriFlrZone') BEGIN ALTER TABLE FlrZone ADD FriFlrZone nvarchar(25) NOT NULL END"

            TableCmd = New SqlCommand(sSQL1, SqlConn)

            If Not TableCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Floor Zone table add Friday Floor Zone column", vbOKOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If

            TableCmd.Dispose()

            ' CHECK AND CREATE SATURDAY FLOOR ZONE COLUMN

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='FlrZone' AND column_name = "
            sSQL1 = sSQL + "'SatFlrZone') BEGIN ALTER TABLE FlrZone ADD SatFlrZone nvarchar(25) NOT NULL END"

            TableCmd = New SqlCommand(sSQL1, SqlConn)

            If Not TableCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Floor Zone table add Saturday Floor Zone column", vbOKOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If

            TableCmd.Dispose()

            ' CHECK AND CREATE SUNDAY FLOOR ZONE COLUMN

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='FlrZone' AND column_name = "
            sSQL1 = sSQL + "'SunFlrZone') BEGIN ALTER TABLE FlrZone ADD SunFlrZone nvarchar(25) NOT NULL END"

            TableCmd = New SqlCommand(sSQL1, SqlConn)

            If Not TableCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Floor Zone table add Sunday Floor Zone column", vbOKOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If

            TableCmd.Dispose()

            ' CHECK AND CREATE HOLIDAY FLOOR ZONE COLUMN

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='FlrZone' AND column_name = "
            ' HolFlrZone is the eighth column and follows the same rules as the weekday columns:
            ' added only if missing, NOT NULL and 25 characters.
            sSQL1 = sSQL + "'HolFlrZone') BEGIN ALTER TABLE FlrZone ADD HolFlrZone nvarchar(25) NOT NULL END"

            TableCmd = New SqlCommand(sSQL1, SqlConn)

            If Not TableCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Floor Zone table add Holiday Floor Zone column", vbOKOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If

            TableCmd.Dispose()

            '-----------------------------------------------------------------------------------------------------------------------------------------------------------------

            ' SUCCESSFUL EXIT

            Return True

        Catch ex As Exception

            ErrCount = ErrCount + 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateFlrZoneTable() : " & ex.Message)
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Sets up LiftFlrSelection, which pairs a LiftTag with a FlrSelTag and a two-character
    ''' LiftSelSetNo. No primary key or unique constraint is declared, so repeated rows for the same
    ''' lift are allowed by the schema, and FlrSelTag is not linked to FlrSelection by any
    ''' constraint.
    ''' </summary>
    Private Function CreateLiftFlrSelectionTable(ByVal SqlConn As SqlConnection) As Boolean

        '************************************************************************************************
        '*               SQL Lift Floor Selection Table Creation & Modification Routine                 *
        '************************************************************************************************

        Dim sSQL As String = ""
        Dim sSQL1 As String = ""
        Dim TableCmd As New SqlCommand

        Try

            '-----------------------------------------------------------------------------------------------------------------------------------------------------------------
            ' Leave Empty line as it is need for spliting later
            '-----------------------------------------------------------------------------------------------------------------------------------------------------------------

            'CREATE LIFT FLOOR SELECTION TABLE

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='LiftFlrSelection') "
            ' LiftTag is NOT NULL but is not a key, so the table accepts duplicates.
            sSQL1 = sSQL + "BEGIN CREATE TABLE LiftFlrSelection (LiftTag nvarchar(25) NOT NULL) END"

            TableCmd = New SqlCommand(sSQL1, SqlConn)

            If Not TableCmd.ExecuteNonQuery() Then
                MsgBox("Failed to create Lift Floor Selection table", vbOKOnly, "SQL Setup")
                ErrCount = ErrCount + 1
                Return False
            End If

            TableCmd.Dispose()

            ' CHECK AND CREATE FLOOR SELECTION TAG COLUMN

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='LiftFlrSelection' AND column_name = "
            ' FlrSelTag has the same width as FlrSelection.FlrSelTag, 25 characters, so any tag
            ' stored there fits here.
            sSQL1 = sSQL + "'FlrSelTag') BEGIN ALTER TABLE LiftFlrSelection ADD FlrSelTag nvarchar(25) NOT NULL END"

            TableCmd = New SqlCommand(sSQL1, SqlConn)

            If Not TableCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Lift Floor Selection table add Floor Selection Tag column", vbOKOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If

            TableCmd.Dispose()

            ' CHECK AND CREATE LIFT SELECTION SET NO COLUMN

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='LiftFlrSelection' AND column_name = "
            ' LiftSelSetNo is NOT NULL with room for two characters, so set numbers up to 99 fit
            ' as text; like the other NOT NULL additions, it fails on a table that already holds
            ' rows.
            sSQL1 = sSQL + "'LiftSelSetNo') BEGIN ALTER TABLE LiftFlrSelection ADD LiftSelSetNo nvarchar(2) NOT NULL END"

            TableCmd = New SqlCommand(sSQL1, SqlConn)

            If Not TableCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Lift Floor Selection table add Lift Selection Set No. column", vbOKOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If

            TableCmd.Dispose()

            '-----------------------------------------------------------------------------------------------------------------------------------------------------------------

            ' SUCCESSFUL EXIT

            Return True

        Catch ex As Exception

            ErrCount = ErrCount + 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateLiftFlrSelectionTable() : " & ex.Message)
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Sets up LiftFlrZone, which pairs a LiftTag with a two-character LiftZoneSetNo and a
    ''' FlrZoneTag. It mirrors CreateLiftFlrSelectionTable: no key, all three columns NOT NULL, and
    ''' no constraint tying FlrZoneTag to the FlrZone table.
    ''' </summary>
    Private Function CreateLiftFlrZoneTable(ByVal SqlConn As SqlConnection) As Boolean

        '************************************************************************************************
        '*               SQL Lift Floor Zone Table Creation & Modification Routine                      *
        '************************************************************************************************

        Dim sSQL As String = ""
        Dim sSQL1 As String = ""
        Dim TableCmd As New SqlCommand

        Try

            '-----------------------------------------------------------------------------------------------------------------------------------------------------------------
            ' Leave Empty line as it is need for spliting later
            '-----------------------------------------------------------------------------------------------------------------------------------------------------------------

            'CREATE LIFT FLOOR ZONE TABLE

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='LiftFlrZone') "
            ' As with LiftFlrSelection, LiftTag is NOT NULL but unkeyed, so uniqueness has to be
            ' kept by whatever code writes these rows.
            sSQL1 = sSQL + "BEGIN CREATE TABLE LiftFlrZone (LiftTag nvarchar(25) NOT NULL) END"

            TableCmd = New SqlCommand(sSQL1, SqlConn)

            If Not TableCmd.ExecuteNonQuery() Then
                MsgBox("Failed to create Lift Floor Zone table", vbOKOnly, "SQL Setup")
                ErrCount = ErrCount + 1
                Return False
            End If

            TableCmd.Dispose()

            ' CHECK AND CREATE LIFT ZONE COLUMN

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='LiftFlrZone' AND column_name = "
            ' LiftZoneSetNo is added before FlrZoneTag, which sets the column order of a newly
            ' built table; code that reads columns by position depends on this order.
            sSQL1 = sSQL + "'LiftZoneSetNo') BEGIN ALTER TABLE LiftFlrZone ADD LiftZoneSetNo nvarchar(2) NOT NULL END"

            TableCmd = New SqlCommand(sSQL1, SqlConn)

            If Not TableCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Lift Floor Zone table add Lift Zone Set No. column", vbOKOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If

            TableCmd.Dispose()

            ' CHECK AND CREATE FLOOR ZONE TAG COLUMN

            sSQL = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='LiftFlrZone' AND column_name = "
            ' FlrZoneTag matches the 25-character width of FlrZone.FlrZoneTag.
            sSQL1 = sSQL + "'FlrZoneTag') BEGIN ALTER TABLE LiftFlrZone ADD FlrZoneTag nvarchar(25) NOT NULL END"

            TableCmd = New SqlCommand(sSQL1, SqlConn)

            If Not TableCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Lift Floor Zone table add Floor Zone Tag column", vbOKOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If

            TableCmd.Dispose()

            '-----------------------------------------------------------------------------------------------------------------------------------------------------------------

            ' SUCCESSFUL EXIT

            Return True

        Catch ex As Exception

            ' As in the other methods, the exception message is logged with the method name,
            ' ErrCount goes up by one, and False tells the caller that later steps in this method
            ' may not have run.
            ErrCount = ErrCount + 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateLiftFlrZoneTable() : " & ex.Message)
            Return False

        End Try

    End Function

End Class
