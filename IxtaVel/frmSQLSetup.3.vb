' Brings a SQL Server database up to the schema this form expects for the CardLocation, Cards,
' CardType, Department, FloorDeviceMap, FloorPlan and Holiday tables, and can be run again on a
' database that already has them. Each Create*Table function takes an already open connection and
' sends a series of separate batches on it. The first batch creates the table with only its first
' column. Every later batch checks information_schema.columns and adds one column only when it is
' missing, or renames an older column. Failures raise the form-level ErrCount counter, show a
' modal message or write to LOG.WriteErrLog, and turn the Boolean result to False.
Partial Public Class frmSQLSetup
    Inherits System.Windows.Forms.Form

#Region "Declaration"

#End Region

#Region "Create Table"

    ''' <summary>
    ''' Builds or upgrades CardLocation on the given connection, which must already be open; on a
    ''' closed connection ExecuteNonQuery throws and the Catch returns False. It returns False only
    ''' when the create batch reports failure or any batch throws. A column batch that reports
    ''' failure still lets the function go on and return True.
    ''' </summary>
    Private Function CreateCardLocationTable(ByVal SqlConn As SqlClient.SqlConnection) As Boolean

        Dim Str1 As String = ""
        Dim Str2 As String = ""
        ' Str3 holds the rename half of the Date/Time batches, so it can be glued in front of the
        ' add-if-missing half kept in Str1.
        Dim Str3 As String = ""

        ' This first instance is never executed, because each step assigns a fresh SqlCommand
        ' before calling ExecuteNonQuery.
        Dim SQLCmd As SqlClient.SqlCommand = New SqlClient.SqlCommand

        Try

            '------------------------------------------------------------------------------------------------------
            ' Create Card Location Table
            '------------------------------------------------------------------------------------------------------

            Str1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE " & _
                                "table_name ='CardLocation') "

            ' Table existence is tested through information_schema.columns, and a table always has
            ' at least one column, so any row with this table_name means the table is there. On a
            ' second run the IF is false and nothing is created. Only CardNo is created here;
            ' every other column comes from the batches that follow, so old and new databases end
            ' up with the same columns.
            Str2 = Str1 & "BEGIN CREATE TABLE CardLocation (" & _
                      "CardNo nvarchar(12)) " & _
                      "END"

            ' Each batch is its own command on the caller's connection, with no transaction around
            ' them. Under SQL Server's default autocommit, a table or column added by an earlier
            ' batch stays in place even if a later batch fails.
            SQLCmd = New SqlClient.SqlCommand(Str2, SqlConn)
            ' ExecuteNonQuery returns an Integer, and VB's Not on an Integer is a bitwise
            ' complement that is then read as a Boolean. For CREATE/ALTER batches SqlClient
            ' reports -1, and Not -1 = 0 = False, so no message appears. Any other count, such as
            ' 0 (Not 0 = -1 = True), shows the message. Errors raised by SQL Server throw instead
            ' and go to the Catch.
            If Not SQLCmd.ExecuteNonQuery() Then
                MsgBox("Failed to create Card Location table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
                ' Without the table, none of the column batches below can succeed, so the function
                ' stops here instead of running them.
                Return False
            End If
            SQLCmd.Dispose()

            '------------------------------------------------------------------------------------------------------
            ' Alter Date field to SDate
            '------------------------------------------------------------------------------------------------------

            Str3 = "IF EXISTS " & _
                            "(SELECT * FROM information_schema.columns WHERE table_name ='CardLocation' " & _
                                "AND column_name = 'Date') " & _
                            "BEGIN EXEC sp_rename 'CardLocation.Date', 'SDate', 'COLUMN' END "

            ' The ELSE binds to the IF EXISTS in Str3, so the add-if-missing check runs only when
            ' there is no old Date column to rename.
            Str1 = "ELSE " & _
                            "BEGIN IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='CardLocation' " & _
                                "AND column_name = "

            ' The full batch reads IF EXISTS(Date) BEGIN rename Date to SDate END ELSE BEGIN IF
            ' NOT EXISTS(SDate) BEGIN ADD SDate END END. With Date present, the column is renamed
            ' and keeps its old type. With neither column present, a nullable nvarchar(8) SDate is
            ' added. With SDate already present, nothing changes.
            Str2 = Str3 & Str1 & "'SDate') " & _
                            "BEGIN ALTER TABLE CardLocation ADD SDate nvarchar(8) END END"

            SQLCmd = New SqlClient.SqlCommand(Str2, SqlConn)
            ' A failure on one column batch is counted and shown, but the remaining column batches
            ' still run.
            If Not SQLCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Card Location table add Date column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SQLCmd.Dispose()

            '------------------------------------------------------------------------------------------------------
            ' Alter Time field to STime
            '------------------------------------------------------------------------------------------------------

            Str3 = "IF EXISTS " & _
                            "(SELECT * FROM information_schema.columns WHERE table_name ='CardLocation' " & _
                                "AND column_name = 'Time') " & _
                            "BEGIN EXEC sp_rename 'CardLocation.Time', 'STime', 'COLUMN' END "

            Str1 = "ELSE " & _
                            "BEGIN IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='CardLocation' " & _
                                "AND column_name = "

            ' Same pattern as SDate: an old Time column is renamed to STime and keeps its existing
            ' type; otherwise a nullable nvarchar(6) STime is added if it is missing.
            Str2 = Str3 & Str1 & "'STime') " & _
                            "BEGIN ALTER TABLE CardLocation ADD STime nvarchar(6) END END"

            SQLCmd = New SqlClient.SqlCommand(Str2, SqlConn)
            If Not SQLCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Card Location table add Time column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SQLCmd.Dispose()

            '------------------------------------------------------------------------------------------------------
            ' Alter Area Tag field
            '------------------------------------------------------------------------------------------------------

            Str1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='CardLocation' " & _
                        "AND column_name = "

            ' AreaTag is nullable and has no default, so rows already in the table get NULL in it
            ' when the column is added.
            Str2 = Str1 & "'AreaTag') " & _
                    "BEGIN ALTER TABLE CardLocation ADD AreaTag nvarchar(25) END"

            SQLCmd = New SqlClient.SqlCommand(Str2, SqlConn)
            If Not SQLCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Card Location table add Area Tag column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SQLCmd.Dispose()

            ' True here does not mean every column was added, because the column batches above
            ' only raise ErrCount on a reported failure. A caller that needs the full picture has
            ' to look at ErrCount as well.
            Return True

        Catch ex As Exception
            ' Any exception lands here, including a SqlException from a batch partway through. The
            ' batches after the one that threw are then skipped, while the ones before it have
            ' already taken effect.
            ErrCount += 1
            ' The log text names the form and function before the exception message, so the
            ' failing table can be found from the log alone.
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateCardLocationTable() : " & ex.Message)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Builds or upgrades the Cards table the same way as CreateCardLocationTable: one create
    ''' batch, then one guarded ALTER TABLE ADD per column, in a fixed order. A reported failure on
    ''' the create returns False at once. Column failures are counted and skipped, and an exception
    ''' returns False and leaves the later columns unadded.
    ''' </summary>
    Private Function CreateCardsTable(ByVal SqlConn As SqlClient.SqlConnection) As Boolean

        Dim Str1 As String = ""
        Dim Str2 As String = ""

        Dim SQLCmd As SqlClient.SqlCommand = New SqlClient.SqlCommand

        Try

            '------------------------------------------------------------------------------------------------------
            ' Create Card Table
            '------------------------------------------------------------------------------------------------------

            Str1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE " & _
                                "table_name ='Cards') "

            ' CardNo is the NOT NULL primary key, so SQL Server rejects any second row with the
            ' same card number. It is the same nvarchar(12) width as CardNo in CardLocation.
            Str2 = Str1 & "BEGIN CREATE TABLE Cards (" & _
                      "CardNo nvarchar(12) NOT NULL PRIMARY KEY) " & _
                      "END"

            SQLCmd = New SqlClient.SqlCommand(Str2, SqlConn)
            If Not SQLCmd.ExecuteNonQuery() Then
                MsgBox("Failed to create Cards Location table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
                Return False
            End If
            SQLCmd.Dispose()

            '------------------------------------------------------------------------------------------------------
            ' Alter Staff No field
            '------------------------------------------------------------------------------------------------------

            Str1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Cards' AND column_name = "

            ' StaffNo is NOT NULL with no default. SQL Server accepts that only while Cards has no
            ' rows, as on a freshly created table. If the table already holds rows, the ALTER
            ' throws, the Catch returns False, and none of the columns after this one are added on
            ' that run. The same rule applies to PIN, Start_Date, Expiry_Date, AccTag and CardType
            ' below.
            Str2 = Str1 & "'StaffNo') " & _
                    "BEGIN ALTER TABLE Cards ADD StaffNo nvarchar(20) NOT NULL END"

            SQLCmd = New SqlClient.SqlCommand(Str2, SqlConn)
            ' As in the other functions, a reported failure here is counted and shown, and the
            ' next column is still attempted.
            If Not SQLCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Cards table add Staff No. column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SQLCmd.Dispose()

            '------------------------------------------------------------------------------------------------------
            ' Alter PIN field
            '------------------------------------------------------------------------------------------------------

            Str1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Cards' AND column_name = "

            Str2 = Str1 & "'PIN') " & _
                    "BEGIN ALTER TABLE Cards ADD PIN nvarchar(10) NOT NULL END"

            SQLCmd = New SqlClient.SqlCommand(Str2, SqlConn)
            If Not SQLCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Cards table add PIN column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SQLCmd.Dispose()

            '------------------------------------------------------------------------------------------------------
            ' Alter Start Date field
            '------------------------------------------------------------------------------------------------------

            Str1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Cards' AND column_name = "

            ' Start_Date and Expiry_Date are stored as nvarchar(8) text, not as a SQL date type,
            ' so SQL Server does no date checking or date ordering on them.
            Str2 = Str1 & "'Start_Date') " & _
                    "BEGIN ALTER TABLE Cards ADD Start_Date nvarchar(8) NOT NULL END"

            SQLCmd = New SqlClient.SqlCommand(Str2, SqlConn)
            If Not SQLCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Cards table add Start Date column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SQLCmd.Dispose()

            '------------------------------------------------------------------------------------------------------
            ' Alter Expiry Date field
            '------------------------------------------------------------------------------------------------------

            Str1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Cards' AND column_name = "

            Str2 = Str1 & "'Expiry_Date') " & _
                    "BEGIN ALTER TABLE Cards ADD Expiry_Date nvarchar(8) NOT NULL END"

            SQLCmd = New SqlClient.SqlCommand(Str2, SqlConn)
            If Not SQLCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Cards table add Expiry Date column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SQLCmd.Dispose()

            '------------------------------------------------------------------------------------------------------
            ' Alter Acc Tag field
            '------------------------------------------------------------------------------------------------------

            Str1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Cards' AND column_name = "

            ' AccTag is NOT NULL while LiftAccTag below is nullable, so every card row must carry
            ' an AccTag but may leave LiftAccTag empty.
            Str2 = Str1 & "'AccTag') " & _
                    "BEGIN ALTER TABLE Cards ADD AccTag nvarchar(25) NOT NULL END"

            SQLCmd = New SqlClient.SqlCommand(Str2, SqlConn)
            If Not SQLCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Cards table add Accessibility Tag column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SQLCmd.Dispose()

            '------------------------------------------------------------------------------------------------------
            ' Alter Lift Acc Tag field
            '------------------------------------------------------------------------------------------------------

            Str1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Cards' AND column_name = "

            Str2 = Str1 & "'LiftAccTag') " & _
                    "BEGIN ALTER TABLE Cards ADD LiftAccTag nvarchar(25) END"

            SQLCmd = New SqlClient.SqlCommand(Str2, SqlConn)
            If Not SQLCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Cards table add Lift Accessibility Tag column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SQLCmd.Dispose()

            '------------------------------------------------------------------------------------------------------
            ' Alter Card Type field
            '------------------------------------------------------------------------------------------------------

            Str1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Cards' AND column_name = "

            Str2 = Str1 & "'CardType') " & _
                    "BEGIN ALTER TABLE Cards ADD CardType nvarchar(25) NOT NULL END"

            SQLCmd = New SqlClient.SqlCommand(Str2, SqlConn)
            If Not SQLCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Cards table add Card Type column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SQLCmd.Dispose()

            '------------------------------------------------------------------------------------------------------
            ' Alter Tmp Card No field
            '------------------------------------------------------------------------------------------------------

            Str1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Cards' AND column_name = "

            ' TmpCardNo uses the same nvarchar(12) width as CardNo, so any card number fits in it.
            ' It is nullable, so cards without one hold NULL.
            Str2 = Str1 & "'TmpCardNo') " & _
                    "BEGIN ALTER TABLE Cards ADD TmpCardNo nvarchar(12) END"

            SQLCmd = New SqlClient.SqlCommand(Str2, SqlConn)
            If Not SQLCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Cards table add Temporary Card No. column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SQLCmd.Dispose()

            '------------------------------------------------------------------------------------------------------
            ' Alter Skip Anti Passback field
            '------------------------------------------------------------------------------------------------------

            Str1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Cards' AND column_name = "

            ' SkipAPB is nullable with a default. Under SQL Server's rule, rows that exist when
            ' the column is added get NULL, not '0', because WITH VALUES is not given. Only rows
            ' inserted later without a value get '0'. SendBit and ExpiryCheckBit below behave the
            ' same way.
            Str2 = Str1 & "'SkipAPB') " & _
                    "BEGIN ALTER TABLE Cards ADD SkipAPB nvarchar(1) DEFAULT '0' END"

            SQLCmd = New SqlClient.SqlCommand(Str2, SqlConn)
            If Not SQLCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Cards table add Skip Anti Passback column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SQLCmd.Dispose()

            '------------------------------------------------------------------------------------------------------
            ' Alter Send Bit field
            '------------------------------------------------------------------------------------------------------

            Str1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Cards' AND column_name = "

            ' The default is written as the string '0' on an int column, and SQL Server converts
            ' it to the integer 0.
            Str2 = Str1 & "'SendBit') " & _
                    "BEGIN ALTER TABLE Cards ADD SendBit int DEFAULT '0' END"

            SQLCmd = New SqlClient.SqlCommand(Str2, SqlConn)
            If Not SQLCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Cards table add Send Bit column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SQLCmd.Dispose()

            '------------------------------------------------------------------------------------------------------
            ' Alter Expiry Check Bit field
            '------------------------------------------------------------------------------------------------------

            Str1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Cards' AND column_name = "

            Str2 = Str1 & "'ExpiryCheckBit') " & _
                    "BEGIN ALTER TABLE Cards ADD ExpiryCheckBit int DEFAULT '0' END"

            SQLCmd = New SqlClient.SqlCommand(Str2, SqlConn)
            If Not SQLCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Cards table add Expiry Check Bit column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SQLCmd.Dispose()

            '------------------------------------------------------------------------------------------------------
            ' Alter IMXcess Management field
            '------------------------------------------------------------------------------------------------------

            Str1 = "IF NOT EXISTS (SELECT * FROM information_schema.columns WHERE table_name = " & _
                    "'Cards' AND column_name = "

            ' Because IMX_Mgmt is NOT NULL with a default, SQL Server fills every existing row
            ' with '0' when the column is added. This ALTER therefore succeeds even on a populated
            ' table, unlike the NOT NULL columns without a default above.
            Str2 = Str1 & _
                        "'IMX_Mgmt') " & _
                        "BEGIN  " & _
                        "ALTER TABLE Cards ADD IMX_Mgmt nvarchar(1) NOT NULL DEFAULT '0' " & _
                        "END"

            SQLCmd = New SqlClient.SqlCommand(Str2, SqlConn)
            If Not SQLCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Cards table add IMXcess Management column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SQLCmd.Dispose()

            '------------------------------------------------------------------------------------------------------
            ' Alter Blocked field
            '------------------------------------------------------------------------------------------------------

            Str1 = "IF NOT EXISTS (SELECT * FROM information_schema.columns WHERE table_name = " & _
                   "'Cards' AND column_name = "

            ' Blocked follows the same NOT NULL DEFAULT '0' rule as IMX_Mgmt, so existing cards
            ' start as '0' and the ALTER works whether or not Cards has rows.
            Str2 = Str1 & _
                    "'Blocked') " & _
                    "BEGIN ALTER TABLE Cards ADD Blocked nvarchar(1) NOT NULL DEFAULT '0' END"

            SQLCmd = New SqlClient.SqlCommand(Str2, SqlConn)
            If Not SQLCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Cards table add Card Blocked column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SQLCmd.Dispose()

            ' Reached after all fourteen column batches, whether or not any of them reported
            ' failure through the Not check.
            Return True

        Catch ex As Exception
            ' Same handling as the other Create functions: count, log with the function name, and
            ' return False.
            ErrCount += 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateCardsTable() : " & ex.Message)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Builds or upgrades CardType with one create batch followed by guarded ALTER batches for
    ''' Description and TransColor, using the same return and ErrCount rules as the other Create
    ''' functions.
    ''' </summary>
    Private Function CreateCardTypeTable(ByVal SqlConn As SqlClient.SqlConnection) As Boolean

        Dim Str1 As String = ""
        Dim Str2 As String = ""

        Dim SQLCmd As SqlClient.SqlCommand = New SqlClient.SqlCommand

        Try

            '------------------------------------------------------------------------------------------------------
            ' Create Card Type Table
            '------------------------------------------------------------------------------------------------------

            Str1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE " & _
                                "table_name ='CardType') "

            ' CardType is NOT NULL but has no primary key or unique constraint, so the table
            ' itself does not stop two rows from having the same CardType.
            Str2 = Str1 & "BEGIN CREATE TABLE CardType (" & _
                      "CardType nvarchar(25) NOT NULL) " & _
                      "END"

            SQLCmd = New SqlClient.SqlCommand(Str2, SqlConn)
            If Not SQLCmd.ExecuteNonQuery() Then
                MsgBox("Failed to create Card Type table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
                Return False
            End If
            SQLCmd.Dispose()

            '------------------------------------------------------------------------------------------------------
            ' Alter Description field
            '------------------------------------------------------------------------------------------------------

            Str1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='CardType' AND column_name = "

            ' Description is nullable, so existing rows get NULL and inserts may leave it out.
            Str2 = Str1 & "'Description') " & _
                    "BEGIN ALTER TABLE CardType ADD Description nvarchar(255) END"

            SQLCmd = New SqlClient.SqlCommand(Str2, SqlConn)
            If Not SQLCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Card Type table add Description column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SQLCmd.Dispose()

            '------------------------------------------------------------------------------------------------------
            ' Alter Transaction Color
            '------------------------------------------------------------------------------------------------------

            Str1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='CardType' AND column_name = "

            ' TransColor is NOT NULL without a default, so this ALTER succeeds only while CardType
            ' has no rows; on a populated table it throws into the Catch.
            Str2 = Str1 & "'TransColor') " & _
                    "BEGIN ALTER TABLE CardType ADD TransColor nvarchar(50) NOT NULL END"

            SQLCmd = New SqlClient.SqlCommand(Str2, SqlConn)
            If Not SQLCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Card Type table add Transaction Color column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SQLCmd.Dispose()

            ' True also covers the case where one of the two column batches reported failure and
            ' only raised ErrCount.
            Return True

        Catch ex As Exception
            ErrCount += 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateCardTypeTable() : " & ex.Message)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Builds or upgrades Department: the table is created keyed on DeptTag, then DeptDesc is added
    ''' if it is missing. It follows the same failure rules as the other Create functions.
    ''' </summary>
    Private Function CreateDepartmentTable(ByVal SqlConn As SqlClient.SqlConnection) As Boolean

        Dim Str1 As String = ""
        Dim Str2 As String = ""

        Dim SQLCmd As SqlClient.SqlCommand = New SqlClient.SqlCommand

        Try

            '------------------------------------------------------------------------------------------------------
            ' Create Department Table
            '------------------------------------------------------------------------------------------------------

            Str1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE " & _
                                "table_name ='Department') "

            ' DeptTag is the NOT NULL primary key, so each department tag can appear only once.
            Str2 = Str1 & "BEGIN CREATE TABLE Department (" & _
                      "DeptTag nvarchar(25) NOT NULL PRIMARY KEY) " & _
                      "END"

            SQLCmd = New SqlClient.SqlCommand(Str2, SqlConn)
            If Not SQLCmd.ExecuteNonQuery() Then
                MsgBox("Failed to create Department table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
                Return False
            End If
            SQLCmd.Dispose()

            '------------------------------------------------------------------------------------------------------
            ' Alter Department Description field
            '------------------------------------------------------------------------------------------------------

            Str1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Department' AND column_name = "

            ' DeptDesc is NOT NULL with no default, so adding it to a Department table that
            ' already has rows throws. The exception is logged in the Catch and the function
            ' returns False.
            Str2 = Str1 & "'DeptDesc') " & _
                    "BEGIN ALTER TABLE Department ADD DeptDesc nvarchar(255) NOT NULL END"

            SQLCmd = New SqlClient.SqlCommand(Str2, SqlConn)
            If Not SQLCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Department table add Department Description column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SQLCmd.Dispose()

            Return True

        Catch ex As Exception
            ErrCount += 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateDepartmentTable() : " & ex.Message)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Builds or upgrades FloorDeviceMap, one row per device placed on a floor plan. The table
    ''' starts with FlrPlanTag, then gets the device type, device tag, X/Y position and enable flag
    ''' in that order. Each column is added only when it is missing.
    ''' </summary>
    Private Function CreateFloorDeviceMapTable(ByVal SqlConn As SqlClient.SqlConnection) As Boolean

        Dim Str1 As String = ""
        Dim Str2 As String = ""

        Dim SQLCmd As SqlClient.SqlCommand = New SqlClient.SqlCommand

        Try

            '------------------------------------------------------------------------------------------------------
            ' Create Floor Device Map Table
            '------------------------------------------------------------------------------------------------------

            Str1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE " & _
                                "table_name ='FloorDeviceMap') "

            ' FlrPlanTag has no key constraint here, so the same floor plan tag can appear on many
            ' rows, one for each device on it.
            Str2 = Str1 & "BEGIN CREATE TABLE FloorDeviceMap (" & _
                      "FlrPlanTag nvarchar(25) NOT NULL) " & _
                      "END"

            SQLCmd = New SqlClient.SqlCommand(Str2, SqlConn)
            If Not SQLCmd.ExecuteNonQuery() Then
                MsgBox("Failed to create Floor Device Map table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
                Return False
            End If
            SQLCmd.Dispose()

            '------------------------------------------------------------------------------------------------------
            ' Alter Device Type field
            '------------------------------------------------------------------------------------------------------

            Str1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='FloorDeviceMap' AND column_name = "

            ' DeviceType is NOT NULL with no default, like DeviceTag, FlrCoX and FlrCoY after it.
            ' Each of these ALTERs works only on an empty FloorDeviceMap; on a populated table the
            ' first one throws and the rest are skipped.
            Str2 = Str1 & "'DeviceType') " & _
                    "BEGIN ALTER TABLE FloorDeviceMap ADD DeviceType nvarchar(2) NOT NULL END"

            SQLCmd = New SqlClient.SqlCommand(Str2, SqlConn)
            If Not SQLCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Floor Device Map table add Device Type column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SQLCmd.Dispose()

            '------------------------------------------------------------------------------------------------------
            ' Alter Device Tag field
            '------------------------------------------------------------------------------------------------------

            Str1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='FloorDeviceMap' AND column_name = "

            Str2 = Str1 & "'DeviceTag') " & _
                    "BEGIN ALTER TABLE FloorDeviceMap ADD DeviceTag nvarchar(25) NOT NULL END"

            SQLCmd = New SqlClient.SqlCommand(Str2, SqlConn)
            If Not SQLCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Floor Device Map table add Device Tag column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SQLCmd.Dispose()

            '------------------------------------------------------------------------------------------------------
            ' Alter Floor Coordinate X field
            '------------------------------------------------------------------------------------------------------

            Str1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='FloorDeviceMap' AND column_name = "

            ' Coordinates are stored as int, so a position is recorded in whole units only.
            Str2 = Str1 & "'FlrCoX') " & _
                    "BEGIN ALTER TABLE FloorDeviceMap ADD FlrCoX int NOT NULL END"

            SQLCmd = New SqlClient.SqlCommand(Str2, SqlConn)
            If Not SQLCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Floor Device Map table add Floor Coordinate X column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SQLCmd.Dispose()

            '------------------------------------------------------------------------------------------------------
            ' Alter Floor Coordinate Y field
            '------------------------------------------------------------------------------------------------------

            Str1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='FloorDeviceMap' AND column_name = "

            Str2 = Str1 & "'FlrCoY') " & _
                    "BEGIN ALTER TABLE FloorDeviceMap ADD FlrCoY int NOT NULL END"

            SQLCmd = New SqlClient.SqlCommand(Str2, SqlConn)
            If Not SQLCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Floor Device Map table add Floor Coordinate Y column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SQLCmd.Dispose()

            '------------------------------------------------------------------------------------------------------
            ' Alter Device Enable field
            '------------------------------------------------------------------------------------------------------

            Str1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='FloorDeviceMap' AND column_name = "

            ' DevEnable is NOT NULL DEFAULT '1'. Existing rows are filled with '1' when it is
            ' added, and new rows that omit it are enabled, the opposite default to the '0' flags
            ' in Cards.
            Str2 = Str1 & "'DevEnable') " & _
                    "BEGIN ALTER TABLE FloorDeviceMap ADD DevEnable nvarchar(1) NOT NULL DEFAULT '1' END"

            SQLCmd = New SqlClient.SqlCommand(Str2, SqlConn)
            If Not SQLCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Floor Device Map table add Device Enable column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SQLCmd.Dispose()

            Return True

        Catch ex As Exception
            ErrCount += 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateFloorDeviceMapTable() : " & ex.Message)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Builds or upgrades FloorPlan: the table is keyed on FlrPlanTag, then gets a description and
    ''' the map image. It uses the same create-then-alter sequence and failure rules as the other
    ''' Create functions.
    ''' </summary>
    Private Function CreateFloorPlanTable(ByVal SqlConn As SqlClient.SqlConnection) As Boolean

        Dim Str1 As String = ""
        Dim Str2 As String = ""

        Dim SQLCmd As SqlClient.SqlCommand = New SqlClient.SqlCommand

        Try

            '------------------------------------------------------------------------------------------------------
            ' Create Floor Plan Table
            '------------------------------------------------------------------------------------------------------

            Str1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE " & _
                                "table_name ='FloorPlan') "

            ' FlrPlanTag is the NOT NULL primary key here, and it is the same nvarchar(25) width
            ' as FlrPlanTag in FloorDeviceMap.
            Str2 = Str1 & "BEGIN CREATE TABLE FloorPlan (" & _
                      "FlrPlanTag nvarchar(25) NOT NULL PRIMARY KEY) " & _
                      "END"

            SQLCmd = New SqlClient.SqlCommand(Str2, SqlConn)
            If Not SQLCmd.ExecuteNonQuery() Then
                MsgBox("Failed to create Floor Plan table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
                Return False
            End If
            SQLCmd.Dispose()

            '------------------------------------------------------------------------------------------------------
            ' Alter Floor Plan Description field
            '------------------------------------------------------------------------------------------------------

            Str1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='FloorPlan' AND column_name = "

            ' FlrPlanDesc is nullable, so a plan can be stored without a description.
            Str2 = Str1 & "'FlrPlanDesc') " & _
                    "BEGIN ALTER TABLE FloorPlan ADD FlrPlanDesc nvarchar(255) END"

            SQLCmd = New SqlClient.SqlCommand(Str2, SqlConn)
            If Not SQLCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Floor Plan table add Floor Plan Description column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SQLCmd.Dispose()

            '------------------------------------------------------------------------------------------------------
            ' Alter Floor Plan Map field
            '------------------------------------------------------------------------------------------------------

            Str1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='FloorPlan' AND column_name = "

            ' FlrPlanMap uses SQL Server's image type for binary data and is NOT NULL without a
            ' default. Like the other such columns, this ALTER can only succeed while FloorPlan is
            ' empty.
            Str2 = Str1 & "'FlrPlanMap') " & _
                    "BEGIN ALTER TABLE FloorPlan ADD FlrPlanMap image NOT NULL END"

            SQLCmd = New SqlClient.SqlCommand(Str2, SqlConn)
            If Not SQLCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Floor Plan table add image column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SQLCmd.Dispose()

            Return True

        Catch ex As Exception
            ErrCount += 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateFloorPlanTable() : " & ex.Message)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Builds or upgrades Holiday: the table is keyed on HolidayTag, then an old Date column is
    ''' renamed to SDate or a new SDate is added, then Description is added if it is missing.
    ''' </summary>
    Private Function CreateHolidayTable(ByVal SqlConn As SqlClient.SqlConnection) As Boolean

        Dim Str1 As String = ""
        Dim Str2 As String = ""
        Dim Str3 As String = ""

        Dim SQLCmd As SqlClient.SqlCommand = New SqlClient.SqlCommand

        Try

            '------------------------------------------------------------------------------------------------------
            ' Create Holiday Table
            '------------------------------------------------------------------------------------------------------

            Str1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE " & _
                                "table_name ='Holiday') "

            ' HolidayTag is the NOT NULL primary key, so each holiday tag is stored once.
            Str2 = Str1 & "BEGIN CREATE TABLE Holiday (" & _
                      "HolidayTag nvarchar(25) NOT NULL PRIMARY KEY) " & _
                      "END"

            SQLCmd = New SqlClient.SqlCommand(Str2, SqlConn)
            If Not SQLCmd.ExecuteNonQuery() Then
                MsgBox("Failed to create Holiday table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
                Return False
            End If
            SQLCmd.Dispose()

            '------------------------------------------------------------------------------------------------------
            ' Alter Date field to SDate
            '------------------------------------------------------------------------------------------------------

            Str3 = "IF EXISTS " & _
                            "(SELECT * FROM information_schema.columns WHERE table_name ='Holiday' " & _
                                "AND column_name = 'Date') " & _
                            "BEGIN EXEC sp_rename 'Holiday.Date', 'SDate', 'COLUMN' END "

            ' As in CardLocation, this ELSE belongs to the IF EXISTS in Str3, so the add branch
            ' runs only when no Date column is there to rename.
            Str1 = "ELSE " & _
                            "BEGIN IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Holiday' " & _
                                "AND column_name = "

            ' Here the newly added SDate is NOT NULL, unlike the nullable SDate in CardLocation. A
            ' renamed Date column keeps whatever type and nullability it already had, because
            ' sp_rename changes only the name. Adding SDate as NOT NULL without a default works
            ' only while Holiday has no rows.
            Str2 = Str3 & Str1 & "'SDate') " & _
                            "BEGIN ALTER TABLE Holiday ADD SDate nvarchar(8) NOT NULL END END"

            SQLCmd = New SqlClient.SqlCommand(Str2, SqlConn)
            If Not SQLCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Holiday table add Date column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SQLCmd.Dispose()

            '------------------------------------------------------------------------------------------------------
            ' Alter Description field
            '------------------------------------------------------------------------------------------------------

            Str1 = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Holiday' AND column_name = "

            ' Description is nullable, so existing holidays get NULL when it is added.
            Str2 = Str1 & "'Description') " & _
                    "BEGIN ALTER TABLE Holiday ADD Description nvarchar(255) END"

            SQLCmd = New SqlClient.SqlCommand(Str2, SqlConn)
            If Not SQLCmd.ExecuteNonQuery() Then
                MsgBox("Failed to alter Holiday table add Description column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SQLCmd.Dispose()

            ' As in the other Create functions, True can still follow a column batch that only
            ' raised ErrCount.
            Return True

        Catch ex As Exception
            ErrCount += 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateHolidayTable() : " & ex.Message)
            Return False
        End Try

    End Function

#End Region

End Class
