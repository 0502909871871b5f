' Creates or extends the SQL Server tables for blocked cards, card history, floor selection, card
' serial numbers and anti-passback exclusions, with one method per table, each working on a
' connection passed in by the caller. Every method follows the same fixed sequence. It first
' issues a CREATE TABLE with a single column, guarded so that it runs only when
' information_schema.columns lists no column for that table name. It then issues one guarded ALTER
' TABLE ADD per remaining column, so a second run on an existing database adds only what is
' missing. Failures are counted in ErrCount, shown in a message box or written through LOG, and
' within a method the table statement must come before its column statements.
Imports System.Data.SqlClient

Partial Public Class frmSQLSetup
    Inherits System.Windows.Forms.Form

#Region "IMX Tables"

    ''' <summary>
    ''' Builds IMX_BlockCards with Blocked_Date as its only column at creation, then adds the other
    ''' eight columns one by one. Returns False only when the create step reports failure or any
    ''' statement throws. The connection must already be open: ExecuteNonQuery on a closed
    ''' connection throws, which lands in the Catch below and returns False.
    ''' </summary>
    Private Function CreateIMX_BlockCards(ByVal SqlConn As SqlConnection) As Boolean

        Dim ExistsCheck As String = ""
        Dim QRY As String = ""
        Dim blnFail As Boolean

        ' This empty command is never executed; it is replaced by a new command before the first
        ' ExecuteNonQuery.
        Dim SqlComm As New SqlCommand()

        Try
            ' ******************************************************************************
            ' * IMX_BLOCKCARDS TABLE
            ' ******************************************************************************
            ExistsCheck = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name = 'IMX_BlockCards') "
            ' The table check matches on table_name alone, so a table of that name in any schema
            ' of the current database counts as existing and the CREATE is skipped. The full text
            ' sent here is "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE
            ' table_name = 'IMX_BlockCards') BEGIN CREATE TABLE IMX_BlockCards (Blocked_Date
            ' nvarchar(8) NOT NULL) END".
            QRY = ExistsCheck + "BEGIN CREATE TABLE IMX_BlockCards " + _
                "(Blocked_Date nvarchar(8) NOT NULL) END"

            SqlComm = New SqlCommand(QRY, SqlConn)
            ' ExecuteNonQuery returns an Integer and VB's Not on it is bitwise before the result
            ' is turned into a Boolean. For a statement that is not INSERT, UPDATE or DELETE,
            ' SqlClient returns -1, and Not -1 = 0 gives False. Any other count, such as 0, gives
            ' a non-zero value and so True.
            blnFail = Not SqlComm.ExecuteNonQuery
            ' A failed create ends the method at once with False, since none of the ALTER
            ' statements below can succeed without the table.
            If blnFail = True Then
                MsgBox("Failed to Create IMX Block Cards table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
                Return False
            End If
            SqlComm.Dispose()

            ' ExistsCheck stops right after "column_name = " so that the next line can supply the
            ' quoted column name and close the parenthesis. For this step the result reads "...AND
            ' column_name = 'Blocked_Time') BEGIN ALTER TABLE IMX_BlockCards ADD Blocked_Time
            ' nvarchar(6) NOT NULL END".
            ExistsCheck = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='IMX_BlockCards' AND column_name = "
            ' A NOT NULL column with no default can be added by SQL Server only while the table
            ' has no rows. On a freshly created table this succeeds, but on an existing table that
            ' already holds data and lacks this column, the server raises an error. The error is
            ' caught below and every column after it is skipped.
            QRY = ExistsCheck + "'Blocked_Time') BEGIN ALTER TABLE IMX_BlockCards " + _
                "ADD Blocked_Time nvarchar(6) NOT NULL END"

            SqlComm = New SqlCommand(QRY, SqlConn)
            blnFail = Not SqlComm.ExecuteNonQuery
            ' Unlike the create step, a failed column step only shows a message and counts the
            ' error; execution continues with the next column.
            If blnFail = True Then
                MsgBox("Failed to alter IMX Block Cards table add Blocked Time column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlComm.Dispose()

            ' Issued_Date keeps the same nvarchar(8) width as Blocked_Date, and the time columns
            ' below are nvarchar(6), so every date and time in this table is held as text of those
            ' fixed maximum lengths.
            ExistsCheck = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='IMX_BlockCards' AND column_name = "
            QRY = ExistsCheck + "'Issued_Date') BEGIN ALTER TABLE IMX_BlockCards " + _
                "ADD Issued_Date nvarchar(8) NOT NULL END"

            SqlComm = New SqlCommand(QRY, SqlConn)
            blnFail = Not SqlComm.ExecuteNonQuery
            If blnFail = True Then
                MsgBox("Failed to alter IMX Block Cards table add Issued Date column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlComm.Dispose()

            ExistsCheck = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='IMX_BlockCards' AND column_name = "
            QRY = ExistsCheck + "'Issued_Time') BEGIN ALTER TABLE IMX_BlockCards " + _
                "ADD Issued_Time nvarchar(6) NOT NULL END"

            SqlComm = New SqlCommand(QRY, SqlConn)
            blnFail = Not SqlComm.ExecuteNonQuery
            If blnFail = True Then
                MsgBox("Failed to alter IMX Block Cards table add Issued Time column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlComm.Dispose()

            ExistsCheck = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='IMX_BlockCards' AND column_name = "
            QRY = ExistsCheck + "'Card_Type') BEGIN ALTER TABLE IMX_BlockCards " + _
                "ADD Card_Type nvarchar(2) NOT NULL END"

            SqlComm = New SqlCommand(QRY, SqlConn)
            blnFail = Not SqlComm.ExecuteNonQuery
            If blnFail = True Then
                MsgBox("Failed to alter IMX Block Cards table add Card Type column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlComm.Dispose()

            ExistsCheck = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='IMX_BlockCards' AND column_name = "
            ' CardNo is nvarchar(12) here and in the other IMX tables in this file, so card
            ' numbers longer than 12 characters cannot be stored in them.
            QRY = ExistsCheck + "'CardNo') BEGIN ALTER TABLE IMX_BlockCards " + _
                "ADD CardNo nvarchar(12) NOT NULL END"

            SqlComm = New SqlCommand(QRY, SqlConn)
            blnFail = Not SqlComm.ExecuteNonQuery
            If blnFail = True Then
                MsgBox("Failed to alter IMX Block Cards table add Card No. column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlComm.Dispose()

            ExistsCheck = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='IMX_BlockCards' AND column_name = "
            ' Staff_ID is the only column added to this table without NOT NULL, so rows may be
            ' written without a staff value.
            QRY = ExistsCheck + "'Staff_ID') BEGIN ALTER TABLE IMX_BlockCards " + _
                "ADD Staff_ID nvarchar(20) END"

            SqlComm = New SqlCommand(QRY, SqlConn)
            blnFail = Not SqlComm.ExecuteNonQuery
            If blnFail = True Then
                MsgBox("Failed to alter IMX Block Cards table add Staff ID column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlComm.Dispose()

            ExistsCheck = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='IMX_BlockCards' AND column_name = "
            QRY = ExistsCheck + "'Issued_By') BEGIN ALTER TABLE IMX_BlockCards " + _
                "ADD Issued_By nvarchar(25) NOT NULL END"

            SqlComm = New SqlCommand(QRY, SqlConn)
            blnFail = Not SqlComm.ExecuteNonQuery
            If blnFail = True Then
                MsgBox("Failed to alter IMX Block Cards table add Issued By column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlComm.Dispose()

            ExistsCheck = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='IMX_BlockCards' AND column_name = "
            ' Blocked_By is the last column step. If any step before it threw, this step and the
            ' rest are skipped, leaving the table with only the columns added so far; a later run
            ' adds the remainder because each step is guarded.
            QRY = ExistsCheck + "'Blocked_By') BEGIN ALTER TABLE IMX_BlockCards " + _
                "ADD Blocked_By nvarchar(25) NOT NULL END"

            SqlComm = New SqlCommand(QRY, SqlConn)
            blnFail = Not SqlComm.ExecuteNonQuery
            If blnFail = True Then
                MsgBox("Failed to alter IMX Block Cards table add Blocked By column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlComm.Dispose()

        Catch ex As Exception
            ' Any exception from building or executing a statement counts as one error, is written
            ' to the database error log with the method name, and turns the result into False.
            ErrCount += 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateIMX_BlockCards() : " & ex.Message)
            Return False
        Finally
        End Try
        ' True is returned even when one or more column steps failed, because those only increment
        ' ErrCount. A caller that needs to know whether every column was added must look at
        ' ErrCount, not just at this result.
        Return True

    End Function

    ''' <summary>
    ''' Builds IMX_CardsHistory, starting from Issued_Date and then adding fourteen more columns
    ''' with the same guarded pattern and failure handling as the block-cards table. The NOT NULL
    ''' columns are created first and the nullable ones after them.
    ''' </summary>
    Private Function CreateIMX_CardsHistory(ByVal SqlConn As SqlConnection) As Boolean

        Dim ExistsCheck As String = ""
        Dim QRY As String = ""
        Dim blnFail As Boolean

        Dim SqlComm As New SqlCommand()

        Try
            ' ******************************************************************************
            ' * IMX_CARDSHISTORY TABLE
            ' ******************************************************************************
            ExistsCheck = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name = 'IMX_CardsHistory') "
            ' Issued_Date is the one column given at creation, so the issue fields lead the table;
            ' the recycle, block and unblock fields further down are added afterwards.
            QRY = ExistsCheck + "BEGIN CREATE TABLE IMX_CardsHistory " + _
                "(Issued_Date nvarchar(8) NOT NULL) END"

            SqlComm = New SqlCommand(QRY, SqlConn)
            blnFail = Not SqlComm.ExecuteNonQuery
            If blnFail = True Then
                MsgBox("Failed to Create IMX Cards History table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
                Return False
            End If
            SqlComm.Dispose()

            ExistsCheck = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='IMX_CardsHistory' AND column_name = "
            ' The issue fields Issued_Time, Card_Type, CardNo and Issued_By are NOT NULL with no
            ' default, so like the block-cards table they can be added only while the history
            ' table is still empty.
            QRY = ExistsCheck + "'Issued_Time') BEGIN ALTER TABLE IMX_CardsHistory " + _
                "ADD Issued_Time nvarchar(6) NOT NULL END"

            SqlComm = New SqlCommand(QRY, SqlConn)
            blnFail = Not SqlComm.ExecuteNonQuery
            If blnFail = True Then
                MsgBox("Failed to alter IMX Cards History table add Issued Time column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlComm.Dispose()

            ExistsCheck = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='IMX_CardsHistory' AND column_name = "
            QRY = ExistsCheck + "'Card_Type') BEGIN ALTER TABLE IMX_CardsHistory " + _
                "ADD Card_Type nvarchar(2) NOT NULL END"

            SqlComm = New SqlCommand(QRY, SqlConn)
            blnFail = Not SqlComm.ExecuteNonQuery
            If blnFail = True Then
                MsgBox("Failed to alter IMX Cards History table add Card Type column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlComm.Dispose()

            ExistsCheck = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='IMX_CardsHistory' AND column_name = "
            QRY = ExistsCheck + "'CardNo') BEGIN ALTER TABLE IMX_CardsHistory " + _
                "ADD CardNo nvarchar(12) NOT NULL END"

            SqlComm = New SqlCommand(QRY, SqlConn)
            blnFail = Not SqlComm.ExecuteNonQuery
            If blnFail = True Then
                MsgBox("Failed to alter IMX Cards History table add Card No. column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlComm.Dispose()

            ExistsCheck = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='IMX_CardsHistory' AND column_name = "
            QRY = ExistsCheck + "'Staff_ID') BEGIN ALTER TABLE IMX_CardsHistory " + _
                "ADD Staff_ID nvarchar(20) END"

            SqlComm = New SqlCommand(QRY, SqlConn)
            blnFail = Not SqlComm.ExecuteNonQuery
            If blnFail = True Then
                MsgBox("Failed to alter IMX Cards History table add Staff ID column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlComm.Dispose()

            ExistsCheck = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='IMX_CardsHistory' AND column_name = "
            QRY = ExistsCheck + "'Issued_By') BEGIN ALTER TABLE IMX_CardsHistory " + _
                "ADD Issued_By nvarchar(25) NOT NULL END"

            SqlComm = New SqlCommand(QRY, SqlConn)
            blnFail = Not SqlComm.ExecuteNonQuery
            If blnFail = True Then
                MsgBox("Failed to alter IMX Cards History table add Issued By column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlComm.Dispose()

            ExistsCheck = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='IMX_CardsHistory' AND column_name = "
            ' From here on every column is nullable: the recycle, block and unblock date, time and
            ' user fields plus Remarks. An inserted row therefore needs only the issue fields, and
            ' these can stay empty.
            QRY = ExistsCheck + "'Recycled_Date') BEGIN ALTER TABLE IMX_CardsHistory " + _
                "ADD Recycled_Date nvarchar(8) END"

            SqlComm = New SqlCommand(QRY, SqlConn)
            blnFail = Not SqlComm.ExecuteNonQuery
            If blnFail = True Then
                MsgBox("Failed to alter IMX Cards History table add Recycled Date column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlComm.Dispose()

            ExistsCheck = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='IMX_CardsHistory' AND column_name = "
            QRY = ExistsCheck + "'Recycled_Time') BEGIN ALTER TABLE IMX_CardsHistory " + _
                "ADD Recycled_Time nvarchar(6) END"

            SqlComm = New SqlCommand(QRY, SqlConn)
            blnFail = Not SqlComm.ExecuteNonQuery
            If blnFail = True Then
                MsgBox("Failed to alter IMX Cards History table add Recycled Time column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlComm.Dispose()

            ExistsCheck = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='IMX_CardsHistory' AND column_name = "
            QRY = ExistsCheck + "'Recycled_By') BEGIN ALTER TABLE IMX_CardsHistory " + _
                "ADD Recycled_By nvarchar(25) END"

            SqlComm = New SqlCommand(QRY, SqlConn)
            blnFail = Not SqlComm.ExecuteNonQuery
            If blnFail = True Then
                MsgBox("Failed to alter IMX Cards History table add Recycled By column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlComm.Dispose()

            ExistsCheck = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='IMX_CardsHistory' AND column_name = "
            ' The blocked date, time and user columns mirror the widths of Blocked_Date,
            ' Blocked_Time and Blocked_By in IMX_BlockCards (8, 6 and 25 characters), so values
            ' copied between the two tables fit.
            QRY = ExistsCheck + "'Blocked_Date') BEGIN ALTER TABLE IMX_CardsHistory " + _
                "ADD Blocked_Date nvarchar(8) END"

            SqlComm = New SqlCommand(QRY, SqlConn)
            blnFail = Not SqlComm.ExecuteNonQuery
            If blnFail = True Then
                MsgBox("Failed to alter IMX Cards History table add Blocked Date column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlComm.Dispose()

            ExistsCheck = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='IMX_CardsHistory' AND column_name = "
            QRY = ExistsCheck + "'Blocked_Time') BEGIN ALTER TABLE IMX_CardsHistory " + _
                "ADD Blocked_Time nvarchar(6) END"

            SqlComm = New SqlCommand(QRY, SqlConn)
            blnFail = Not SqlComm.ExecuteNonQuery
            If blnFail = True Then
                MsgBox("Failed to alter IMX Cards History table add Blocked Time column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlComm.Dispose()

            ExistsCheck = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='IMX_CardsHistory' AND column_name = "
            QRY = ExistsCheck + "'Blocked_By') BEGIN ALTER TABLE IMX_CardsHistory " + _
                "ADD Blocked_By nvarchar(25) END"

            SqlComm = New SqlCommand(QRY, SqlConn)
            blnFail = Not SqlComm.ExecuteNonQuery
            If blnFail = True Then
                MsgBox("Failed to alter IMX Cards History table add Blocked By column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlComm.Dispose()

            ExistsCheck = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='IMX_CardsHistory' AND column_name = "
            QRY = ExistsCheck + "'Unblocked_Date') BEGIN ALTER TABLE IMX_CardsHistory " + _
                "ADD Unblocked_Date nvarchar(8) END"

            SqlComm = New SqlCommand(QRY, SqlConn)
            blnFail = Not SqlComm.ExecuteNonQuery
            If blnFail = True Then
                MsgBox("Failed to alter IMX Cards History table add Unblocked By column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlComm.Dispose()

            ExistsCheck = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='IMX_CardsHistory' AND column_name = "
            QRY = ExistsCheck + "'Unblocked_Time') BEGIN ALTER TABLE IMX_CardsHistory " + _
                "ADD Unblocked_Time nvarchar(6) END"

            SqlComm = New SqlCommand(QRY, SqlConn)
            blnFail = Not SqlComm.ExecuteNonQuery
            If blnFail = True Then
                MsgBox("Failed to alter IMX Cards History table add Unblocked Time column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlComm.Dispose()

            ExistsCheck = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='IMX_CardsHistory' AND column_name = "
            QRY = ExistsCheck + "'Unblocked_By') BEGIN ALTER TABLE IMX_CardsHistory " + _
                "ADD Unblocked_By nvarchar(25) END"

            SqlComm = New SqlCommand(QRY, SqlConn)
            blnFail = Not SqlComm.ExecuteNonQuery
            If blnFail = True Then
                MsgBox("Failed to alter IMX Cards History table add Unblocked By column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlComm.Dispose()

            ExistsCheck = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='IMX_CardsHistory' AND column_name = "
            ' Remarks is the widest column in the file at 255 characters and is nullable like the
            ' other optional history fields.
            QRY = ExistsCheck + "'Remarks') BEGIN ALTER TABLE IMX_CardsHistory " + _
                "ADD Remarks nvarchar(255) END"

            SqlComm = New SqlCommand(QRY, SqlConn)
            blnFail = Not SqlComm.ExecuteNonQuery
            If blnFail = True Then
                MsgBox("Failed to alter IMX Cards History table add Unblocked By column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlComm.Dispose()

        Catch ex As Exception
            ErrCount += 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateIMX_CardsHistory() : " & ex.Message)
            Return False
        Finally
        End Try
        ' As in the block-cards method, column failures before this point leave the result True
        ' and are visible only through ErrCount.
        Return True

    End Function

    ''' <summary>
    ''' Builds IMX_FlrSelection as a two-column table, CardNo from the create step and FlrSelTag
    ''' added after. It uses the same guarded pattern as the other methods: the create failure
    ''' returns False, while the column failure is only counted.
    ''' </summary>
    Private Function CreateIMX_FlrSelection(ByVal SqlConn As SqlConnection) As Boolean

        Dim ExistsCheck As String = ""
        Dim QRY As String = ""
        Dim blnFail As Boolean

        Dim SqlComm As New SqlCommand()

        Try
            ' ******************************************************************************
            ' * IMX_FLRSELECTION TABLE
            ' ******************************************************************************
            ExistsCheck = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name = 'IMX_FlrSelection') "
            QRY = ExistsCheck + "BEGIN CREATE TABLE IMX_FlrSelection " + _
                "(CardNo nvarchar(12) NOT NULL) END"

            SqlComm = New SqlCommand(QRY, SqlConn)
            blnFail = Not SqlComm.ExecuteNonQuery
            If blnFail = True Then
                MsgBox("Failed to Create IMX Floor Selection table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
                Return False
            End If
            SqlComm.Dispose()

            ExistsCheck = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='IMX_FlrSelection' AND column_name = "
            ' FlrSelTag is NOT NULL with no default, so adding it to an existing IMX_FlrSelection
            ' that already has rows raises an error. That error is logged and returns False.
            QRY = ExistsCheck + "'FlrSelTag') BEGIN ALTER TABLE IMX_FlrSelection " + _
                "ADD FlrSelTag nvarchar(25) NOT NULL END"

            SqlComm = New SqlCommand(QRY, SqlConn)
            blnFail = Not SqlComm.ExecuteNonQuery
            If blnFail = True Then
                MsgBox("Failed to alter IMX Floor Selection table add floor selection column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlComm.Dispose()

        Catch ex As Exception
            ErrCount += 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateIMX_FlrSelection() : " & ex.Message)
            Return False
        Finally
        End Try
        Return True

    End Function

    ''' <summary>
    ''' Builds IMX_CardSerial from CardNo at creation plus one nullable CardSerialNo column. It uses
    ''' the same guarded create-then-alter sequence and error counting as the other methods.
    ''' </summary>
    Private Function CreateIMX_CardSerial(ByVal SqlConn As SqlConnection) As Boolean

        Dim ExistsCheck As String = ""
        Dim QRY As String = ""
        Dim blnFail As Boolean

        Dim SqlComm As New SqlCommand()

        Try
            ' ******************************************************************************
            ' * IMX_CARDSERIAL TABLE
            ' ******************************************************************************
            ExistsCheck = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name = 'IMX_CardSerial') "
            QRY = ExistsCheck + "BEGIN CREATE TABLE IMX_CardSerial " + _
                "(CardNo nvarchar(12) NOT NULL) END"

            SqlComm = New SqlCommand(QRY, SqlConn)
            blnFail = Not SqlComm.ExecuteNonQuery
            If blnFail = True Then
                MsgBox("Failed to Create IMX Card Serial table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
                Return False
            End If
            SqlComm.Dispose()

            ExistsCheck = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='IMX_CardSerial' AND column_name = "
            ' CardSerialNo is nvarchar(16), four characters wider than the nvarchar(12) CardNo it
            ' sits beside, and is nullable, so a card number can be stored before its serial is
            ' known.
            QRY = ExistsCheck + "'CardSerialNo') BEGIN ALTER TABLE IMX_CardSerial " + _
                "ADD CardSerialNo nvarchar(16) END"

            SqlComm = New SqlCommand(QRY, SqlConn)
            blnFail = Not SqlComm.ExecuteNonQuery
            If blnFail = True Then
                MsgBox("Failed to alter IMX Card Serial table add Card Serial No column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlComm.Dispose()

        Catch ex As Exception
            ErrCount += 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateIMX_CardSerial() : " & ex.Message)
            ' The log text names this method so that entries from the five table builders can be
            ' told apart.
            Return False
        Finally
        End Try
        Return True

    End Function

#End Region

    ''' <summary>
    ''' Builds AntiPassback_ExcludeCard, outside the IMX region, with AntiPassbackTag at creation
    ''' and a nullable CardNo added afterwards. It uses the same guarded steps, message boxes,
    ''' ErrCount increments and logging as the IMX methods.
    ''' </summary>
    Private Function CreateAntiPassback_ExcludeCard(ByVal SqlConn As SqlConnection) As Boolean

        Dim ExistsCheck As String = ""
        Dim QRY As String = ""
        Dim blnFail As Boolean

        Dim SqlComm As New SqlCommand()

        Try
            ' *************************************************
            ' * ANTIPASSBACK_EXCLUDECARD TABLE
            ' *************************************************
            ExistsCheck = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name = 'AntiPassback_ExcludeCard') "
            ' AntiPassbackTag is the NOT NULL column given in the create step; since it exists
            ' from the start it never goes through an ALTER, so the empty-table rule for NOT NULL
            ' additions does not apply here.
            QRY = ExistsCheck + "BEGIN CREATE TABLE AntiPassback_ExcludeCard " + _
                "(AntiPassbackTag nvarchar(25) NOT NULL) END"

            SqlComm = New SqlCommand(QRY, SqlConn)
            blnFail = Not SqlComm.ExecuteNonQuery
            If blnFail = True Then
                MsgBox("Failed to Create Anti-Passback Exclude Cards table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
                Return False
            End If
            SqlComm.Dispose()

            ExistsCheck = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='AntiPassback_ExcludeCard' AND column_name = "
            ' CardNo in this table is nvarchar(16), wider than the nvarchar(12) CardNo of the IMX
            ' tables above, so values from here may not fit there.
            QRY = ExistsCheck + "'CardNo') BEGIN ALTER TABLE AntiPassback_ExcludeCard " + _
                "ADD CardNo nvarchar(16) END"

            SqlComm = New SqlCommand(QRY, SqlConn)
            blnFail = Not SqlComm.ExecuteNonQuery
            If blnFail = True Then
                MsgBox("Failed to alter Anti-Passback Exclude Cards table add Card No column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount += 1
            End If
            SqlComm.Dispose()

        Catch ex As Exception
            ErrCount += 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateAntiPassback_ExcludeCard() : " & ex.Message)
            Return False
        Finally
        End Try
        ' Reaching this line means the create step reported success and nothing threw; a failed
        ' CardNo step is reflected only in ErrCount.
        Return True

    End Function

End Class
