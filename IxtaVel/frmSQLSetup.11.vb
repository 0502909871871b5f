Imports System.Data.SqlClient 
Imports clsLogs.clsLogs

Partial Public Class frmSQLSetup
    Inherits System.Windows.Forms.Form


    ' Notes: Code for creating SQL tables


    '---------------------------------------------------------------------------------------------------
    Private Function CreateLiftAccessibilityTable(ByVal SqlConn As SqlConnection) As Boolean
        ' Makes sure LiftAccessibility exists with LiftTag, LiftZoneSetNo and Description, adding
        ' only what is missing, so running it again on an existing database changes nothing.
        ' SqlConn must already be open; ExecuteNonQuery on a closed connection throws
        ' InvalidOperationException, which the Catch logs.
        Dim SqlString As String = ""
        ' SqlString holds the guard prefix and SqlSubString the full batch built from it. Both are
        ' reassigned before every step, so nothing from one step's text carries into the next.
        Dim SqlSubString As String = ""
        ' Each step below replaces this with a new SqlCommand bound to SqlConn, so every batch
        ' runs as its own command on the same open connection.
        Dim CreateTableCmd As SqlCommand = New SqlCommand
        ' The steps run strictly in order. The create must come first because every later ALTER
        ' names a table that has to exist by then.
        Try
            ' A table counts as present when information_schema.columns lists any column under
            ' that name, and the schema is not checked. A table of the same name in another schema
            ' therefore also stops the create.
            SqlString = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='LiftAccessibility') "
            SqlSubString = SqlString & "BEGIN CREATE TABLE LiftAccessibility (LiftAccTag nvarchar(25) NOT NULL) END"
            ' ExecuteNonQuery returns an Integer, and Not on an Integer in VB is a bitwise
            ' complement. A count of -1 becomes 0 and the failure branch is skipped. A count of 0
            ' becomes -1 and a count of 1 becomes -2, and both are nonzero, so the branch runs.
            CreateTableCmd = New SqlCommand(SqlSubString, SqlConn)
            ' A statement that SQL Server rejects raises SqlException and goes straight to the
            ' Catch, so every step after it in this method is skipped.
            If Not CreateTableCmd.ExecuteNonQuery Then
                ' MsgBox is modal, so setup stops here until the user presses OK. Only then is the
                ' error counted and False returned.
                MsgBox("Failed to create Lift Accessibility table", MsgBoxStyle.OkOnly, "SQL Setup")
                ' ErrCount is not declared in this method and is shared by every Create method
                ' here. Each reported failure adds one to it, and nothing in these methods resets
                ' it.
                ErrCount = ErrCount + 1
                ' Returning here skips every column step, because each of them alters a table that
                ' this step was meant to create.
                Return False
            End If
            ' Disposing the command does not close SqlConn, which stays open for the next step's
            ' command.
            CreateTableCmd.Dispose()

            ' SQL Server accepts ALTER TABLE ADD of a NOT NULL column with no DEFAULT only while
            ' the table has no rows. LiftTag and LiftZoneSetNo both take this form.
            SqlString = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='LiftAccessibility' AND column_name = "
            ' The guard makes the ALTER do nothing when LiftTag already exists, so a rerun leaves
            ' an existing column and its data untouched.
            SqlSubString = SqlString & "'LiftTag') BEGIN ALTER TABLE LiftAccessibility ADD LiftTag nvarchar(25) " & _
                           "NOT NULL END"
            CreateTableCmd = New SqlCommand(SqlSubString, SqlConn)
            ' A failed column step is reported and counted, and then the method goes on to the
            ' next column. One failed column therefore does not stop the others from being
            ' attempted.
            If Not CreateTableCmd.ExecuteNonQuery Then
                MsgBox("Failed to alter Lift Accessibility table add Lift Tag column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            CreateTableCmd.Dispose()

            SqlString = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='LiftAccessibility' AND column_name = "
            ' LiftZoneSetNo is limited to two characters by nvarchar(2). Widening it later means
            ' changing this text, and the guard will skip the ALTER on any database that already
            ' has the column.
            SqlSubString = SqlString & "'LiftZoneSetNo') BEGIN ALTER TABLE LiftAccessibility ADD LiftZoneSetNo nvarchar(2) " & _
                            "NOT NULL END"
            CreateTableCmd = New SqlCommand(SqlSubString, SqlConn)
            If Not CreateTableCmd.ExecuteNonQuery Then
                MsgBox("Failed to alter Lift Accessibility table add Lift Zone Set No. column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            CreateTableCmd.Dispose()

            SqlString = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='LiftAccessibility' AND column_name = "
            ' Description is nullable, so this step succeeds whether or not the table already
            ' holds rows.
            SqlSubString = SqlString & "'Description') BEGIN ALTER TABLE LiftAccessibility ADD Description nvarchar(255) END"
            ' This is the last step for LiftAccessibility. Once it is reached, the table has at
            ' most the four columns named in this method.
            CreateTableCmd = New SqlCommand(SqlSubString, SqlConn)
            If Not CreateTableCmd.ExecuteNonQuery Then
                MsgBox("Failed to alter Lift Accessibility table add Description column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If

            CreateTableCmd.Dispose()
            ' True is returned even when column steps raised ErrCount, so a caller must read
            ' ErrCount, not this result, to learn whether every column was made.
            Return True
        Catch Ex As Exception
            ' The exception is counted once. Column steps that failed earlier in this method stay
            ' counted as well.
            ErrCount = ErrCount + 1
            ' The fixed prefix names the form and method. The exception text is appended and
            ' passed to LOG.WriteErrLog with ErrCode.DATABASE, and no message box is shown on this
            ' path.
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateLiftAccessibilityTable() : " & Ex.Message)
            Return False
        End Try
    End Function
    '------------------------------------------------------------------------------------------------------------
    Private Function CreateTerminalServerTable(ByVal SqlConn As SqlConnection) As Boolean
        ' Makes sure TerminalServer exists with IPAddr and Description, renaming the legacy IPAdd
        ' column instead of adding a new one when IPAdd is found.
        Dim SqlString As String = ""
        Dim SqlSubString As String = ""
        ' RenameCmdString holds the IF EXISTS half of a batch, and the ELSE half is appended to it
        ' later.
        Dim RenameCmdString As String = ""
        Dim CreateTableCmd As SqlCommand = New SqlCommand
        Try
            SqlString = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TerminalServer') "
            ' TermSvrTag is created with the table and is never altered afterwards. Changing its
            ' type or width here affects only new databases, because the guard skips the create
            ' whenever the table exists.
            SqlSubString = SqlString & "BEGIN CREATE TABLE TerminalServer (TermSvrTag nvarchar(25) NOT NULL) END"
            CreateTableCmd = New SqlCommand(SqlSubString, SqlConn)
            If Not CreateTableCmd.ExecuteNonQuery Then
                MsgBox("Failed to create Terminal Server table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
                Return False
            End If
            CreateTableCmd.Dispose()

            ' The rename is tried before the add, so an existing IPAdd keeps its data under the
            ' name IPAddr and no second, empty IPAddr column is created. If both IPAdd and IPAddr
            ' exist, sp_rename fails and the Catch ends the method.
            RenameCmdString = "IF EXISTS (SELECT * FROM information_schema.columns WHERE table_name ='TerminalServer' AND column_name = 'IPAdd') " & _
                           "BEGIN EXEC sp_rename 'TerminalServer.IPAdd', 'IPAddr', 'COLUMN' END "
            ' The batch reads IF EXISTS(IPAdd) rename ELSE BEGIN IF NOT EXISTS(IPAddr) add END. If
            ' only IPAdd exists, it is renamed. If only IPAddr exists, nothing happens. If neither
            ' exists, IPAddr is added as nvarchar(15) NOT NULL, which succeeds only while the
            ' table has no rows.
            SqlString = "ELSE BEGIN IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TerminalServer' AND column_name = "
            ' The two closing END words close the inner IF block first and then the ELSE block.
            ' Dropping either one leaves the batch unbalanced, and SQL Server rejects it before
            ' anything runs.
            SqlSubString = RenameCmdString & SqlString & "'IPAddr') BEGIN ALTER TABLE TerminalServer ADD IPAddr nvarchar(15) " & _
                           "NOT NULL END END"
            CreateTableCmd = New SqlCommand(SqlSubString, SqlConn)
            If Not CreateTableCmd.ExecuteNonQuery Then
                MsgBox("Failed to alter Terminal Server table add IP Address column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            CreateTableCmd.Dispose()

            SqlString = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='TerminalServer' AND column_name = "
            ' Description is nullable, so it can be added to a TerminalServer table that already
            ' holds rows.
            SqlSubString = SqlString & "'Description') BEGIN ALTER TABLE TerminalServer ADD Description nvarchar(255) END"
            CreateTableCmd = New SqlCommand(SqlSubString, SqlConn)
            If Not CreateTableCmd.ExecuteNonQuery Then
                MsgBox("Failed to alter Terminal Server table add Description column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            CreateTableCmd.Dispose()

        Catch Ex As Exception
            ErrCount = ErrCount + 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateTerminalServerTable() : " & Ex.Message)
            Return False
        End Try
        ' Here success is returned after End Try rather than inside it. The Return False
        ' statements in the Try and the Catch leave before this line, so it is reached only when
        ' every step ran without an exception.
        Return True
    End Function
    '-------------------------------------------------------------------------------------------------------
    Private Function CreateAlarmArchiveTable(ByVal SqlConn As SqlConnection) As Boolean
        ' Makes sure AlarmArchive exists with SDate, STime and the alarm detail columns. The
        ' legacy Date and Time columns are renamed rather than duplicated.
        Dim SqlString As String = ""
        Dim SqlSubString As String = ""
        Dim RenameCmdString As String = ""
        ' One command object is reused across all steps, and it is disposed after each step before
        ' being replaced.
        Dim CreateTableCmd As SqlCommand = New SqlCommand
        Try
            ' This ELSE part is appended after the CREATE below, so Date is renamed to SDate only
            ' when the table already existed. A freshly created table starts with SDate and has no
            ' Date column.
            RenameCmdString = "ELSE BEGIN IF EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='AlarmArchive' AND column_name = 'Date') " & _
                           "BEGIN EXEC sp_rename 'AlarmArchive.Date', 'SDate', 'COLUMN' END END"
            ' The first batch is traced for each case. If the table is missing, it is created with
            ' SDate only and the ELSE is skipped. If the table exists with Date, Date becomes
            ' SDate. If the table exists with SDate already, nothing changes.
            SqlString = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='AlarmArchive') "
            ' The whole IF/ELSE runs as one batch in a single ExecuteNonQuery.
            SqlSubString = SqlString & "BEGIN CREATE TABLE AlarmArchive (SDate nvarchar(8) NOT NULL) END " & RenameCmdString
            CreateTableCmd = New SqlCommand(SqlSubString, SqlConn)
            ' A failure here returns before the Time rename and before any other column is added,
            ' so the table keeps whatever columns it had.
            If Not CreateTableCmd.ExecuteNonQuery Then
                MsgBox("Failed to create Alarm Archive table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
                Return False
            End If
            CreateTableCmd.Dispose()

            ' Same rename-or-add order as IPAdd. An existing Time column becomes STime with its
            ' data kept, and STime is added only when neither name is present. If both Time and
            ' STime exist, sp_rename fails and the Catch ends the method.
            RenameCmdString = "IF EXISTS (SELECT * FROM information_schema.columns WHERE table_name ='AlarmArchive' AND column_name = 'Time') " & _
                           "BEGIN EXEC sp_rename 'AlarmArchive.Time', 'STime', 'COLUMN' END "
            ' This ELSE belongs to the IF EXISTS(Time) test. The STime add is considered only when
            ' no Time column is present.
            SqlString = "ELSE BEGIN IF NOT EXISTS (SELECT * FROM information_schema.columns WHERE table_name ='AlarmArchive' AND column_name = "
            SqlSubString = RenameCmdString & SqlString & _
                           "'STime') BEGIN ALTER TABLE AlarmArchive ADD STime nvarchar(6) " & _
                           "NOT NULL END END"
            ' Once this batch runs, the table has at most one of Time and STime, unless both
            ' existed beforehand. That case is covered by the comment above.
            CreateTableCmd = New SqlCommand(SqlSubString, SqlConn)
            If Not CreateTableCmd.ExecuteNonQuery Then
                MsgBox("Failed to alter Alarm Archive table add Time column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            CreateTableCmd.Dispose()

            ' Every column added from here on is NOT NULL with no default. Each add therefore
            ' succeeds only while AlarmArchive has no rows.
            SqlString = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='AlarmArchive' AND column_name = "
            ' DevTag is nvarchar(25), the same width as the tag columns created in the other
            ' methods of this file.
            SqlSubString = SqlString & _
                           "'DevTag') BEGIN ALTER TABLE AlarmArchive ADD DevTag nvarchar(25) " & _
                           "NOT NULL END"
            CreateTableCmd = New SqlCommand(SqlSubString, SqlConn)
            If Not CreateTableCmd.ExecuteNonQuery Then
                MsgBox("Failed to alter Alarm Archive table add Device Tag column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            CreateTableCmd.Dispose()

            SqlString = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='AlarmArchive' AND column_name = "
            ' AlmType is limited to two characters by nvarchar(2).
            SqlSubString = SqlString & _
                           "'AlmType') BEGIN ALTER TABLE AlarmArchive ADD AlmType nvarchar(2) " & _
                           "NOT NULL END"
            CreateTableCmd = New SqlCommand(SqlSubString, SqlConn)
            If Not CreateTableCmd.ExecuteNonQuery Then
                MsgBox("Failed to alter Alarm Archive table add Alarm Type column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            CreateTableCmd.Dispose()

            SqlString = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='AlarmArchive' AND column_name = "
            ' AlmAckUser allows up to 50 characters, twice the width of SystemUser below. A value
            ' copied from one column to the other must fit the narrower one.
            SqlSubString = SqlString & _
                           "'AlmAckUser') BEGIN ALTER TABLE AlarmArchive ADD AlmAckUser nvarchar(50) " & _
                           "NOT NULL END"
            CreateTableCmd = New SqlCommand(SqlSubString, SqlConn)
            If Not CreateTableCmd.ExecuteNonQuery Then
                MsgBox("Failed to alter Alarm Archive table add Alarm Acknowledge User column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            CreateTableCmd.Dispose()

            SqlString = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='AlarmArchive' AND column_name = "
            ' AlmActionDesc and AlmFdbackDesc are both nvarchar(50). Longer descriptions are
            ' rejected by SQL Server on insert or update rather than stored.
            SqlSubString = SqlString & _
                           "'AlmActionDesc') BEGIN ALTER TABLE AlarmArchive ADD AlmActionDesc nvarchar(50) " & _
                           "NOT NULL END"
            CreateTableCmd = New SqlCommand(SqlSubString, SqlConn)
            If Not CreateTableCmd.ExecuteNonQuery Then
                MsgBox("Failed to alter Alarm Archive table add Alarm Action Description column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            CreateTableCmd.Dispose()

            SqlString = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='AlarmArchive' AND column_name = "
            ' This step, like each add after it, runs even if an earlier add failed, so the table
            ' can end up with only some of these columns.
            SqlSubString = SqlString & _
                           "'AlmFdbackDesc') BEGIN ALTER TABLE AlarmArchive ADD AlmFdbackDesc nvarchar(50) " & _
                           "NOT NULL END"
            CreateTableCmd = New SqlCommand(SqlSubString, SqlConn)
            If Not CreateTableCmd.ExecuteNonQuery Then
                MsgBox("Failed to alter Alarm Archive table add Alarm Feedback Description column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            CreateTableCmd.Dispose()

            SqlString = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='AlarmArchive' AND column_name = "
            ' FeedbackDone is nvarchar(1), so it holds exactly one character. Being NOT NULL,
            ' every row must supply it.
            SqlSubString = SqlString & _
                           "'FeedbackDone') BEGIN ALTER TABLE AlarmArchive ADD FeedbackDone nvarchar(1) " & _
                           "NOT NULL END"
            CreateTableCmd = New SqlCommand(SqlSubString, SqlConn)
            If Not CreateTableCmd.ExecuteNonQuery Then
                MsgBox("Failed to alter Alarm Archive table add Feedback Done column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            CreateTableCmd.Dispose()

            SqlString = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='AlarmArchive' AND column_name = "
            ' SystemUser is the last column added. Columns added later on an existing table appear
            ' after it, since ALTER TABLE ADD appends columns at the end.
            SqlSubString = SqlString & _
                           "'SystemUser') BEGIN ALTER TABLE AlarmArchive ADD SystemUser nvarchar(25) " & _
                           "NOT NULL END"
            CreateTableCmd = New SqlCommand(SqlSubString, SqlConn)
            If Not CreateTableCmd.ExecuteNonQuery Then
                MsgBox("Failed to alter Alarm Archive table add System User column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            CreateTableCmd.Dispose()

            ' As in the other methods, True means no exception reached the Catch. Reported column
            ' failures show only in ErrCount.
            Return True
        Catch Ex As Exception
            ErrCount = ErrCount + 1
            ' The same logging pattern applies: the exception counts once more on top of any
            ' column failures already counted in this call.
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateAlarmArchiveTable() : " & Ex.Message)
            Return False
        End Try
    End Function
    '------------------------------------------------------------------------------------------------------------
    Private Function CreateUpdateDateTimeTable(ByVal SqlConn As SqlConnection) As Boolean
        ' Makes sure UpdateDateTime exists with AutoUpdateEnable, Duration and LastUpdate.
        Dim SqlString As String = ""
        Dim SqlSubString As String = ""
        Dim CreateTableCmd As SqlCommand = New SqlCommand
        Try
            ' AutoUpdateEnable is the only column created with the table. Duration and LastUpdate
            ' are added by the guarded steps below, so older databases gain them on rerun.
            SqlString = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name = 'UpdateDateTime') "
            ' DEFAULT '0' stores '0' for any inserted row that omits AutoUpdateEnable.
            SqlSubString = SqlString & "BEGIN CREATE TABLE UpdateDateTime (AutoUpdateEnable nvarchar(1) NOT NULL DEFAULT '0') END"
            ' A failure here returns False before Duration or LastUpdate is attempted.
            CreateTableCmd = New SqlCommand(SqlSubString, SqlConn)
            If Not CreateTableCmd.ExecuteNonQuery Then
                MsgBox("Failed to create Update Date Time table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
                Return False
            End If
            CreateTableCmd.Dispose()

            SqlString = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='UpdateDateTime' AND column_name = "
            ' Because Duration has DEFAULT '1', SQL Server fills '1' into every existing row when
            ' it adds the column. This step works on a populated table, unlike the NOT NULL adds
            ' without a default elsewhere in this form.
            SqlSubString = SqlString & _
                           "'Duration') BEGIN ALTER TABLE UpdateDateTime ADD Duration nvarchar(3) " & _
                           "NOT NULL DEFAULT '1' END"
            ' Duration is nvarchar(3), so the stored text is at most three characters. The default
            ' '1' fits within that.
            CreateTableCmd = New SqlCommand(SqlSubString, SqlConn)
            If Not CreateTableCmd.ExecuteNonQuery Then
                MsgBox("Failed to alter Update Date Time table add Duration column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            CreateTableCmd.Dispose()

            SqlString = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='UpdateDateTime' AND column_name = "
            ' LastUpdate is nullable, so existing rows get NULL.
            SqlSubString = SqlString & _
                           "'LastUpdate') BEGIN ALTER TABLE UpdateDateTime ADD LastUpdate nvarchar(10) END"
            ' LastUpdate is nvarchar(10) and may stay NULL. Code reading it must handle DBNull for
            ' rows that existed before the column was added.
            CreateTableCmd = New SqlCommand(SqlSubString, SqlConn)
            If Not CreateTableCmd.ExecuteNonQuery Then
                MsgBox("Failed to alter Update Date Time table add Last Update column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            CreateTableCmd.Dispose()
            ' This method returns True once all three steps have run without an exception, even if
            ' some of them were counted as failures.
            Return True

        Catch Ex As Exception
            ErrCount = ErrCount + 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateUpdateDateTimeTable() : " & Ex.Message)
            Return False
        End Try
    End Function
    '------------------------------------------------------------------------------------------------------------
    Private Function CreateFireEvacDeviceGroup(ByVal SqlConn As SqlConnection) As Boolean

        ' Makes sure FireEvacDeviceGroup exists with DevGrpTag and UnitNo. Both columns are
        ' nullable, so both steps also work on a table that already has rows.
        Dim SqlString As String = ""
        Dim SqlSubString As String = ""
        Dim CreateTableCmd As SqlCommand = New SqlCommand
        Try
            SqlString = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name = 'FireEvacDeviceGroup') "
            ' DevGrpTag is created without NOT NULL, so the table accepts rows with no group tag.
            ' Nothing here adds a key or uniqueness, so duplicate tags are also accepted.
            SqlSubString = SqlString & "BEGIN CREATE TABLE FireEvacDeviceGroup (DevGrpTag nvarchar(25)) END"
            CreateTableCmd = New SqlCommand(SqlSubString, SqlConn)
            If Not CreateTableCmd.ExecuteNonQuery Then
                MsgBox("Failed to create Fire Evacuation Device Group table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
                Return False
            End If
            CreateTableCmd.Dispose()

            SqlString = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='FireEvacDeviceGroup' AND column_name = "
            ' UnitNo is nvarchar(2), limited to two characters. The matching column in
            ' CP_Bay_Group is wider.
            SqlSubString = SqlString & _
                           "'UnitNo') BEGIN ALTER TABLE FireEvacDeviceGroup ADD UnitNo nvarchar(2) END"
            CreateTableCmd = New SqlCommand(SqlSubString, SqlConn)
            If Not CreateTableCmd.ExecuteNonQuery Then
                MsgBox("Failed to alter Fire Evacuation Device Group table add Unit No. column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            CreateTableCmd.Dispose()
            ' True returns after both steps. A failed UnitNo add shows only through ErrCount and
            ' the message box.
            Return True

        Catch Ex As Exception
            ErrCount = ErrCount + 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateDeviceEventConfiguration() : " & Ex.Message)
            Return False
        End Try
    End Function
    '------------------------------------------------------------------------------------------------------------
    Private Function CreateCP_Bay_Group(ByVal SqlConn As SqlConnection) As Boolean

        ' Makes sure CP_Bay_Group exists with DevGrpTag and DevUnitNo. It has the same shape as
        ' FireEvacDeviceGroup, but the unit number column is nvarchar(3) here, against nvarchar(2)
        ' there.
        Dim SqlString As String = ""
        Dim SqlSubString As String = ""
        Dim CreateTableCmd As SqlCommand = New SqlCommand
        Try
            SqlString = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name = 'CP_Bay_Group') "
            ' The create and add here follow FireEvacDeviceGroup step for step. Only the table
            ' name, the messages and the unit column's name and width differ.
            SqlSubString = SqlString & "BEGIN CREATE TABLE CP_Bay_Group (DevGrpTag nvarchar(25)) END"
            CreateTableCmd = New SqlCommand(SqlSubString, SqlConn)
            If Not CreateTableCmd.ExecuteNonQuery Then
                MsgBox("Failed to create Car Park Bay Group table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
                Return False
            End If
            CreateTableCmd.Dispose()

            SqlString = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='CP_Bay_Group' AND column_name = "
            ' DevUnitNo is nullable, so it can be added to a CP_Bay_Group table that already holds
            ' rows, and existing rows get NULL.
            SqlSubString = SqlString & _
                           "'DevUnitNo') BEGIN ALTER TABLE CP_Bay_Group ADD DevUnitNo nvarchar(3) END"
            CreateTableCmd = New SqlCommand(SqlSubString, SqlConn)
            If Not CreateTableCmd.ExecuteNonQuery Then
                MsgBox("Failed to alter Car Park Bay Group table add Device Unit No. column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            CreateTableCmd.Dispose()
            ' As above, True here means no exception occurred, not that both columns were made.
            Return True

        Catch Ex As Exception
            ErrCount = ErrCount + 1
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateCP_Bay_Group() : " & Ex.Message)
            Return False
        End Try
    End Function
    '------------------------------------------------------------------------------------------------------------
    Private Function CreateVisitor_Records(ByVal SqlConn As SqlConnection) As Boolean

        ' Makes sure Visitor_Records exists with its registration, card, access and return
        ' columns.
        Dim SqlString As String = ""
        Dim SqlSubString As String = ""
        Dim CreateTableCmd As SqlCommand = New SqlCommand
        Try
            SqlString = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name = 'Visitor_Records') "
            ' Every column in this table is NOT NULL with no default. Each ALTER below succeeds
            ' only while Visitor_Records has no rows.
            SqlSubString = SqlString & "BEGIN CREATE TABLE Visitor_Records (RegisterDate nvarchar(8) NOT NULL) END"
            ' RegisterDate is the only column created with the table. A fresh database therefore
            ' gets the other eight columns only through the ALTER steps below, in the order
            ' written.
            CreateTableCmd = New SqlCommand(SqlSubString, SqlConn)
            If Not CreateTableCmd.ExecuteNonQuery Then
                MsgBox("Failed to create Visitor Records table", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
                Return False
            End If
            CreateTableCmd.Dispose()

            SqlString = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Visitor_Records' AND column_name = "
            ' RegisterTime is nvarchar(4), half the width of RegisterDate, and ReturnTime below
            ' uses the same width.
            SqlSubString = SqlString & "'RegisterTime') BEGIN ALTER TABLE Visitor_Records ADD RegisterTime nvarchar(4) NOT NULL END"
            CreateTableCmd = New SqlCommand(SqlSubString, SqlConn)
            If Not CreateTableCmd.ExecuteNonQuery Then
                MsgBox("Failed to alter Visitor Records table add Time column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            CreateTableCmd.Dispose()

            SqlString = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Visitor_Records' AND column_name = "
            ' CardNo is limited to 12 characters. A longer card number is rejected on insert, not
            ' truncated.
            SqlSubString = SqlString & "'CardNo') BEGIN ALTER TABLE Visitor_Records ADD CardNo nvarchar(12) NOT NULL END"
            CreateTableCmd = New SqlCommand(SqlSubString, SqlConn)
            If Not CreateTableCmd.ExecuteNonQuery Then
                MsgBox("Failed to alter Visitor Records table add Card Number column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            CreateTableCmd.Dispose()

            SqlString = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Visitor_Records' AND column_name = "
            ' Name allows up to 255 characters, the widest column in this table.
            SqlSubString = SqlString & "'Name') BEGIN ALTER TABLE Visitor_Records ADD Name nvarchar(255) NOT NULL END"
            CreateTableCmd = New SqlCommand(SqlSubString, SqlConn)
            If Not CreateTableCmd.ExecuteNonQuery Then
                MsgBox("Failed to alter Visitor Records table add Name column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            CreateTableCmd.Dispose()

            SqlString = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Visitor_Records' AND column_name = "
            ' LiftAccTag is nvarchar(25), the same width as LiftAccessibility.LiftAccTag. Keep the
            ' two equal so any tag stored there also fits here.
            SqlSubString = SqlString & _
                           "'LiftAccTag') BEGIN ALTER TABLE Visitor_Records ADD LiftAccTag nvarchar(25) NOT NULL END"
            CreateTableCmd = New SqlCommand(SqlSubString, SqlConn)
            If Not CreateTableCmd.ExecuteNonQuery Then
                MsgBox("Failed to alter Visitor Records table add Lift Accessibility column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            CreateTableCmd.Dispose()

            SqlString = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Visitor_Records' AND column_name = "
            SqlSubString = SqlString & _
                           "'DoorAccTag') BEGIN ALTER TABLE Visitor_Records ADD DoorAccTag nvarchar(25) NOT NULL END"
            CreateTableCmd = New SqlCommand(SqlSubString, SqlConn)
            If Not CreateTableCmd.ExecuteNonQuery Then
                MsgBox("Failed to alter Visitor Records table add DoorAccTag column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            CreateTableCmd.Dispose()

            SqlString = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Visitor_Records' AND column_name = "
            SqlSubString = SqlString & _
                           "'ExpDate') BEGIN ALTER TABLE Visitor_Records ADD ExpDate nvarchar(8) NOT NULL END"
            CreateTableCmd = New SqlCommand(SqlSubString, SqlConn)
            If Not CreateTableCmd.ExecuteNonQuery Then
                MsgBox("Failed to alter Visitor Records table add Expiry Date column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            CreateTableCmd.Dispose()

            SqlString = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Visitor_Records' AND column_name = "
            SqlSubString = SqlString & _
                           "'ReturnDate') BEGIN ALTER TABLE Visitor_Records ADD ReturnDate nvarchar(8) NOT NULL END"
            CreateTableCmd = New SqlCommand(SqlSubString, SqlConn)
            If Not CreateTableCmd.ExecuteNonQuery Then
                MsgBox("Failed to alter Visitor Records table add Card Number column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            CreateTableCmd.Dispose()

            SqlString = "IF NOT EXISTS(SELECT * FROM information_schema.columns WHERE table_name ='Visitor_Records' AND column_name = "
            SqlSubString = SqlString & _
                           "'ReturnTime') BEGIN ALTER TABLE Visitor_Records ADD ReturnTime nvarchar(4) NOT NULL END"
            CreateTableCmd = New SqlCommand(SqlSubString, SqlConn)
            If Not CreateTableCmd.ExecuteNonQuery Then
                MsgBox("Failed to alter Visitor Records table add Card Number column", MsgBoxStyle.OkOnly, "SQL Setup")
                ErrCount = ErrCount + 1
            End If
            CreateTableCmd.Dispose()
            ' True is returned only after all eight ALTER steps have been attempted. Any of them
            ' may have been counted as a failure.
            Return True

        Catch Ex As Exception
            ErrCount = ErrCount + 1
            ' The exception text is logged under this method's name and counted once in ErrCount,
            ' and the method returns False without disposing the current command.
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - CreateVisitor_Records() : " & Ex.Message)
            Return False
        End Try
    End Function

End Class
