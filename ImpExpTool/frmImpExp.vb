Imports clsLogs.clsLogs
Imports System.IO

''' <summary>
''' Windows form that moves card data between CSV files and the database in three flows. The first
''' imports card lines into Cards, Personnel, Position, Department, CardLocation and CP_Card. The
''' second exports joined card data, either in a fixed column layout or in up to eight user-chosen
''' columns. The third exports TransRecord rows filtered by date range and transaction type. Each
''' flow is started by a button handler, reports through a frmPrgBar progress form and writes an
''' AuditTrail row on success. Query results are handled as pipe-delimited strings that are split or
''' turned into commas here.
''' </summary>
Public Class frmImpExp

    ''' <summary>
    ''' Shared error logger. Several Catch blocks declare a local LOG instead, which shadows this
    ''' field inside them.
    ''' </summary>
    Private LOG As New clsLogs.clsLogs
    ''' <summary>
    ''' Progress window for the current import or export. A new one is created for each run and
    ''' closed by the handler that started it.
    ''' </summary>
    Private fPrgBar As frmPrgBar
    Private fSummary As frmSummary
    ''' <summary>
    ''' Transaction type indices chosen for the transaction export. btnSelTrans_Click clears it
    ''' before showing frmSelExpTransType and reads it after OK. Entries are converted with CInt and
    ''' compared with integers, so they must hold whole numbers.
    ''' </summary>
    Public TransSelectedList As New ArrayList


#Region "Declarations"

#Region "Global Variables"

    ''' <summary>
    ''' Server name copied into DBServer of the form-level SQL object in Load and of each local
    ''' clsDatabase created by the import, export and lookup methods. It must be set before the form
    ''' is shown.
    ''' </summary>
    Public DBPath As String
    ''' <summary>
    ''' Form-level database object used by the duplicate card check, the export queries, the
    ''' transaction query and ImportPostToDB. GetTotalNoCards and ProcessExport call Close on it in
    ''' Finally, and it is still used afterwards.
    ''' </summary>
    Dim SQL As New clsDB.clsDatabase
    ''' <summary>
    ''' Set by ExportToLocation when the user agrees to overwrite. When it is True, ExportData
    ''' deletes ExpFileName first, because its writer appends.
    ''' </summary>
    Dim DeleteExistingFile As Boolean = False
    Dim FrmTitle As String = "MAIS 2 Client"
    ''' <summary>
    ''' Set when the user declines to continue after a line with the wrong column count.
    ''' ReadCardRecords checks it before processing each following line, and InitValues clears it.
    ''' </summary>
    Dim StopProcess As Boolean
    ''' <summary>
    ''' "1" makes card numbers ten digits wide with zero padding and applies an upper bound. Any
    ''' other value, including Nothing when SystemInformation returns no row, gives six-digit
    ''' padding.
    ''' </summary>
    Public CardDigit As String
    ''' <summary>
    ''' Written to AuditTrail rows as the acting user, with apostrophes doubled.
    ''' </summary>
    Public User As String

#Region "Database"
    Dim DBConn As New SqlClient.SqlConnection
    Dim DBCmd As New SqlClient.SqlCommand
    Dim DBTrans As SqlClient.SqlTransaction
#End Region

#End Region

#Region "Import"
    ''' <summary>
    ''' Number of data lines in the import file. GetTotalCardRecords sets it, and it is used as the
    ''' progress maximum and in the summary.
    ''' </summary>
    Private TotalRecords As Integer
    ''' <summary>
    ''' Lines whose card number already exists in Cards; each one is also counted in TotalFail.
    ''' </summary>
    Private TotalRepeat As Integer
    Private CurrentRecord As Integer
    ''' <summary>
    ''' Lines rejected before or during the card insert; each one also counts in TotalFail.
    ''' </summary>
    Private TotalSkip As Integer
    ''' <summary>
    ''' Counts skipped lines, repeated cards, over-range ten-digit card numbers and exceptions.
    ''' Personnel, position and department failures are tallied separately and not added here.
    ''' </summary>
    Private TotalFail As Integer
    Private TotalExist As Integer
    ''' <summary>
    ''' Lines whose card insert returned True from ImportCardsToDB.
    ''' </summary>
    Private TotalSuccess As Integer
    ''' <summary>
    ''' Failure counts for the secondary inserts that follow each card. They are kept apart from
    ''' TotalFail because a line can add its card yet fail one of these.
    ''' </summary>
    Private PersonnelFail As Integer
    Private DeptFail As Integer
    Private PostFail As Integer
    Private PositionList As New ArrayList
    Private DepartmentList As New ArrayList
    Private FailIndexList As New ArrayList
    Private CardLocList As New ArrayList
    Private CNo As String
    Private CardNo As String
#End Region

#Region "Export Card Database"
    ''' <summary>
    ''' Progress maximum for the card export, taken from the COUNT(*) of Cards before the export
    ''' query runs.
    ''' </summary>
    Private ExpTotalRecord As Integer
    Private ExpCurrentRecord As Integer
    ''' <summary>
    ''' Path chosen in the save dialog by ExportToLocation and read by ExportData.
    ''' </summary>
    Private ExpFileName As String
    Private ExpTotalSkip As Integer
    Private ExpTotalFail As Integer
    Private ExpTotalSuccess
#End Region

#Region "Export Transaction"
    ''' <summary>
    ''' Row count of the transaction query, also used as the progress maximum of the transaction
    ''' export.
    ''' </summary>
    Private ExTransTotalRecord As Integer
    Private ExTransCurrentRecord As Integer

#End Region

    ''' <summary>
    ''' Card numbers present in CP_Card. LoadCPCards refreshes it at the start of a car-park export,
    ''' and it is matched against the first column of each exported row.
    ''' </summary>
    Private CPCards As New ArrayList
    ''' <summary>
    ''' Module names. The presence of "CarPark", "Demo" or "CarParkLimit" switches on the extra
    ''' car-park columns in both import and export. The same list object is handed to frmDataFormat.
    ''' </summary>
    Public arrModule As New ArrayList

    ''' <summary>
    ''' Progress form used only by Button2_Click.
    ''' </summary>
    Dim prg As frmPrgBar

#End Region

#Region "Form Initialization"
    ''' <summary>
    ''' Clearing the combo items also drops their selection, so on tab index 1 each of the eight
    ''' field combos is set back to index 0, the "&lt;Blank&gt;" entry. On other tabs they stay with
    ''' no selection, which ProcessExportQuery maps to an empty field through Case Else.
    ''' </summary>
    Private Sub tabctrlImpExp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabctrlImpExp.SelectedIndexChanged

        PopulateFieldType()

        If tabctrlImpExp.SelectedIndex = 1 Then
            cboExpField1.SelectedIndex = 0
            cboExpField2.SelectedIndex = 0
            cboExpField3.SelectedIndex = 0
            cboExpField4.SelectedIndex = 0
            cboExpField5.SelectedIndex = 0
            cboExpField6.SelectedIndex = 0
            cboExpField7.SelectedIndex = 0
            cboExpField8.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all three exit buttons, one per tab.
    ''' </summary>
    Private Sub btnImpExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImpExit.Click, btnExpExit.Click, btnExpTransExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Must run before any database work. It gives the shared SQL object its server and loads
    ''' CardDigit, which decides card number padding for the rest of the session.
    ''' </summary>
    Private Sub frmImpExp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SQL.DBServer = DBPath

        CheckCardNumDigit()
    End Sub

#End Region

#Region "Import Card Database"

    Private Sub btnImpCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImpCard.Click

        ' The dialog opens at the root of the drive that holds the running executable. Any result
        ' other than Cancel copies the chosen path into the text box.
        ofdImpCard.InitialDirectory = IO.Directory.GetDirectoryRoot(Application.ExecutablePath)

        If ofdImpCard.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            txtImpCard.Text = ofdImpCard.FileName
        End If

    End Sub

    ''' <summary>
    ''' Runs a card import: checks that a file was chosen, resets the counters, counts lines, reads
    ''' and stores each line, then shows the summary. InitValues must come before
    ''' GetTotalCardRecords because it zeroes TotalRecords, and the count must exist before the
    ''' progress form is sized.
    ''' </summary>
    Private Sub btnImpCards_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImpCards.Click
        Try
            If txtImpCard.Text = "" Then
                MsgBox("No import file selected. Select a file to import the cards from before continuing.", MsgBoxStyle.Exclamation, "")
                Exit Sub
            End If

            fPrgBar = New frmPrgBar
            fPrgBar.Show(Me)

            InitValues()
            GetTotalCardRecords()

            fPrgBar.InitValues(0, TotalRecords)

            ReadCardRecords()

            ' Short pause so the final progress value is visible before the window closes.
            System.Threading.Thread.Sleep(500)
            fPrgBar.Close()

            ' Written once per run even when some lines failed. ReadCardRecords and
            ' ProcessCardRecords catch and log their own exceptions rather than passing them up.
            AuditTrail("Import card successfull", "Import/Export", "Import Cards")

            fSummary = New frmSummary
            ' TotalFail already includes TotalSkip and TotalRepeat, so the figures overlap rather
            ' than add up. For example, two repeated cards and one short line accepted as skipped
            ' give TotalRepeat 2, TotalSkip 1 and TotalFail 3.
            fSummary.DisplaySummary(TotalRecords, TotalSkip, TotalRepeat, PersonnelFail, DeptFail, PostFail, TotalFail, TotalSuccess, 1)

            fSummary.ShowDialog(Me)
            fSummary.Dispose()

        Catch ex As Exception
            LOG.WriteErrLog(ErrLev.L0_Major, "frmImpExp - btnImpCards_Click : " & ex.Message)
            fPrgBar.Close()
            MsgBox("Import card data failed!", MsgBoxStyle.Exclamation, "")

        End Try


    End Sub

#Region "Read Card Database"
    ''' <summary>
    ''' Counts data lines so the progress bar and summary know the total. A first line whose first
    ''' field contains "CARD NO." in any letter case is treated as a header and left out. A header
    ''' plus three data lines gives 0 + 3 = 3; three data lines with no header give 1 for the first
    ''' line plus 2 = 3.
    ''' </summary>
    Private Sub GetTotalCardRecords()

        ' The reader is opened before the Try, so a missing or locked file throws to
        ' btnImpCards_Click, which logs it and reports the import as failed.
        Dim SR As New StreamReader(txtImpCard.Text)
        Dim sText As String

        Try

            sText = SR.ReadLine

            Dim arrHead() As String = Split(sText, ",")

            If arrHead(0).ToUpper.IndexOf("CARD NO.") >= 0 Then
                TotalRecords = 0
            Else
                TotalRecords = 1
            End If

            ' Each ReadLine adds one, so blank lines are counted like any other line.
            While SR.Peek >= 0
                sText = SR.ReadLine
                TotalRecords = TotalRecords + 1
            End While

        Catch ex As Exception
            ' Errors are logged and not rethrown, so TotalRecords keeps the count reached so far
            ' and the import carries on.
            LOG.WriteErrLog(ErrLev.L0_Major, "frmImpExp - GetTotalCardRecords : " & ex.Message)
        Finally
            SR.Close()
            SR.Dispose()
        End Try


    End Sub
    ''' <summary>
    ''' Reads the file a second time from the start and hands each data line to ProcessCardRecords.
    ''' It uses the same header test as GetTotalCardRecords, so the first line is processed only
    ''' when it is data. CurrentRecord drives the progress bar.
    ''' </summary>
    Private Sub ReadCardRecords()

        Dim sr As New StreamReader(txtImpCard.Text)
        Dim sText As String

        Try

            sText = sr.ReadLine

            CurrentRecord = 1

            Dim arrHead() As String = Split(sText, ",")

            If arrHead(0).ToUpper.IndexOf("CARD NO.") < 0 Then
                Call ProcessCardRecords(sText)
                fPrgBar.UpdateVal(CurrentRecord)
            End If

            ' The loop continues while Peek returns a positive character code.
            While sr.Peek > 0

                sText = sr.ReadLine

                ' The line has already been read when the stop is seen, so it is dropped. Exit Sub
                ' still passes through Finally, which closes the reader.
                If StopProcess = True Then
                    Exit Sub
                Else
                    Call ProcessCardRecords(sText)
                    CurrentRecord = CurrentRecord + 1
                    fPrgBar.UpdateVal(CurrentRecord)

                    ' Lets the progress form repaint between lines, since the whole import runs on
                    ' the UI thread.
                    Application.DoEvents()
                End If

            End While

        Catch ex As Exception
            LOG.WriteErrLog(ErrLev.L0_Major, "frmImpExp - ReadCardRecord : " & ex.Message)
        Finally
            sr.Close()
            sr.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Validates one CSV line and stores it. The columns are card number, staff number, name, date
    ''' joined, expiry date, access tag, card type, skip APB, position, department and lift access
    ''' tag. A 12th column gives car-park access and a 13th the car-park skip APB value. A valid
    ''' line adds a Cards row if the card is new, then Personnel, Position, Department and
    ''' CardLocation rows where missing, and each outcome moves the summary counters.
    ''' </summary>
    Private Sub ProcessCardRecords(ByVal CardRecords As String)

        Try

            ' Defaults used when no car-park module is loaded, or when an 11-column line is
            ' accepted with a car-park module present: no car-park card and skip APB "0".
            Dim cardtype As String = "NO"
            Dim skipAPBCard As String = "0"

            Dim arrData() As String = Split(CardRecords, ",")

            ' Split does not handle quoting, so a value containing a comma adds a column and can
            ' push the line outside 11 to 13.
            If arrData.Length = 11 Or arrData.Length = 12 Or arrData.Length = 13 Then

                ' Without a car-park module, 12- and 13-column lines are accepted and their extra
                ' columns are ignored.
                If arrModule.IndexOf("CarPark") >= 0 Or arrModule.IndexOf("Demo") >= 0 Or arrModule.IndexOf("CarParkLimit") >= 0 Then

                    If arrData.Length = 11 Then

                        ' Asked once per 11-column line. Yes keeps the defaults and stores the
                        ' line; No counts it as skipped and failed.
                        If MsgBox("Incorrect imported files format. The current data will be saved with default values." & vbNewLine & "Continue with processing?", MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation, FrmTitle) = MsgBoxResult.Yes Then

                            cardtype = "NO"
                            skipAPBCard = "0"

                        Else

                            TotalSkip = TotalSkip + 1
                            TotalFail = TotalFail + 1
                            Exit Sub

                        End If

                    ElseIf arrData.Length = 12 Then
                        ' Upper-cased so ImportCardsToDB can match "YES" regardless of case.
                        cardtype = Trim(arrData(11).ToUpper)
                        skipAPBCard = "0"

                    ElseIf arrData.Length = 13 Then
                        cardtype = Trim(arrData(11).ToUpper)
                        skipAPBCard = Trim(arrData(12))

                    End If
                End If

            Else

                ' Yes skips this line and counts it. No sets StopProcess so ReadCardRecords stops
                ' before the next line, and this line is not counted.
                If MsgBox("Incorrect imported files format. The current data will not be saved." & vbNewLine & "Continue to proces next data?", MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation, FrmTitle) = MsgBoxResult.Yes Then
                    TotalSkip = TotalSkip + 1
                    TotalFail = TotalFail + 1
                    Exit Sub
                Else
                    StopProcess = True
                    Exit Sub
                End If

            End If

            Dim sCardNo As String = Trim(arrData(0))
            Dim sStaffNo As String = Trim(arrData(1))
            Dim sName As String = Trim(arrData(2))
            Dim sDateJoined As String = Trim(arrData(3))
            Dim sExpiryDate As String = Trim(arrData(4))
            Dim sAccTag As String = Trim(arrData(5))
            Dim sCardType As String = Trim(arrData(6))
            ' Implicit conversion to Integer. A non-numeric value throws, and the line ends in the
            ' Catch below as one failure.
            Dim sSkipAPB As Integer = Trim(arrData(7))
            Dim sPost As String = Trim(arrData(8))
            Dim sDept As String = Trim(arrData(9))
            Dim sLiftAccTag As String = Trim(arrData(10))

            Dim sPostTag As String = ""
            Dim sDeptTag As String = ""

            ' Position and department tags are cut to 25 characters, so a 30-character department
            ' keeps its first 25. The full sPost and sDept values are still used for the empty
            ' checks below.
            If sPost.Length > 25 Then
                sPostTag = Mid(sPost, 1, 25)
            Else
                sPostTag = sPost
            End If

            If sDept.Length > 25 Then
                sDeptTag = Mid(sDept, 1, 25)
            Else
                sDeptTag = sDept
            End If

            ' Both dates must be exactly eight characters long; their content is not checked here.
            If sDateJoined.Length <> 8 Or sExpiryDate.Length <> 8 Then
                TotalSkip = TotalSkip + 1
                TotalFail = TotalFail + 1
                Exit Sub
            End If

            ' Card number, staff number, name, position and department are required. A missing one
            ' counts as skipped and failed.
            If sStaffNo = "" Or sName = "" Or sCardNo = "" Or sPost = "" Or sDept = "" Then
                TotalSkip = TotalSkip + 1
                TotalFail = TotalFail + 1
                Exit Sub
            End If

            ' Normalises the card number. With CardDigit "1", "123" becomes "0000000123", and
            ' anything above 16777215, such as "16777216", is counted as failed but not skipped.
            ' Otherwise "123" becomes "000123", and longer numbers keep all their digits because
            ' the format only pads. CInt throws on text or on values outside the Integer range,
            ' which lands in the Catch.
            If CardDigit = "1" Then
                If sCardNo <> "" Then
                    sCardNo = String.Format("{0:0000000000}", CInt(sCardNo))
                    If CDbl(sCardNo) > 16777215 Then
                        TotalFail = TotalFail + 1
                        Exit Sub
                    End If
                End If
            Else
                If sCardNo <> "" Then sCardNo = String.Format("{0:000000}", CInt(sCardNo))
            End If

            ' Duplicate check through the form-level SQL object. It uses the padded number,
            ' matching the key that ImportCardsToDB writes.
            Dim sQry As String = "SELECT * FROM Cards WHERE CardNo = '" & sCardNo & "'"
            Dim Flag As Boolean = False

            Dim glstCardDB As New ArrayList()

            ' A failed query shows a message and leaves the line uncounted.
            If Not SQL.ExecuteSQLQuery(sQry, glstCardDB) Then
                MsgBox("Unable to Load Card Database")
                Exit Sub
            End If
            ' An existing card counts as repeated and failed, yet the code below still adds
            ' missing Personnel, Position, Department and CardLocation rows for it. A failed
            ' insert of a new card leaves the method instead.
            If glstCardDB.Count > 0 Then
                Flag = False
                TotalRepeat = TotalRepeat + 1
                TotalFail = TotalFail + 1
            Else
                If ImportCardsToDB(sCardNo, sStaffNo, sAccTag, sSkipAPB, sLiftAccTag, sCardType, sDateJoined, sExpiryDate, cardtype, skipAPBCard) = False Then
                    TotalSkip = TotalSkip + 1
                    TotalFail = TotalFail + 1
                    Exit Sub
                Else
                    TotalSuccess = TotalSuccess + 1
                End If
            End If

            ' Each of these inserts is skipped by the database when the key already exists, so
            ' existing staff, positions and departments keep their old values. Their failures go
            ' only to their own counters.
            If ImportPersonnelToDB(sStaffNo, sName, sPostTag, sDeptTag, sDateJoined) = False Then
                PersonnelFail = PersonnelFail + 1
            End If

            If ImportPostToDB(sPostTag) = False Then
                PostFail = PostFail + 1
            End If

            If ImportDeptToDB(sDeptTag) = False Then
                DeptFail = DeptFail + 1
            End If

            CardLocation(sCardNo)

        Catch ex As Exception
            ' Any exception counts as one failure and is logged; the remaining steps for this line
            ' are not run.
            TotalFail = TotalFail + 1
            LOG.WriteErrLog(ErrLev.L0_Major, "frmImpExp - ProcessCardRecords : " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Inserts one Cards row unless the card number already exists, then adds the matching CP_Card
    ''' row for car-park modules when car-park access is "YES". It uses its own clsDatabase, leaving
    ''' the form-level one untouched. Padding again leaves an already padded value unchanged:
    ''' "0000000123" becomes 123 and then "0000000123". Returns True when the statement ran,
    ''' including when the row already existed.
    ''' </summary>
    Private Function ImportCardsToDB(ByVal CardNo As String, ByVal StaffNo As String, ByVal AccTag As String, ByVal SkipAPB As Integer, _
                                     ByVal LiftAccTag As String, ByVal CardType As String, ByVal DateJoined As String, ByVal ExpDate As String, ByVal CPAccess As String, ByVal CPSkipAPB As String) As Boolean

        Dim sSql As String
        Dim SQL As New clsDB.clsDatabase
        Dim Flag As Boolean

        SQL.DBServer = DBPath

        Try

            If CardDigit = "1" Then
                CardNo = String.Format("{0:0000000000}", CInt(CardNo))
            Else
                CardNo = String.Format("{0:000000}", CInt(CardNo))
            End If


            ' VALUES without a column list fills the table's columns by position, so reordering
            ' these values changes where each one lands. The order is card number, staff number, a
            ' fixed "0000", the two dates, the two access tags, the card type as @CardType, a
            ' fixed "000000", skip APB, then four "0" values. Apostrophes in text values are
            ' doubled.
            sSql = "IF (SELECT COUNT(*) FROM Cards WHERE CardNo = '" & CardNo & "')=0 " & _
                    "BEGIN INSERT INTO Cards VALUES ('" & _
                    CardNo & "', '" & _
                    Replace(StaffNo, "'", "''") & "', '" & _
                    "0000" & "', '" & _
                    Replace(DateJoined, "'", "''") & "', '" & _
                    Replace(ExpDate, "'", "''") & "', '" & _
                    Replace(AccTag, "'", "''") & "', '" & _
                    Replace(LiftAccTag, "'", "''") & "', " & _
                    "@CardType, '" & _
                    "000000" & "', '" & _
                    SkipAPB & "', '" & _
                    "0" & "', '" & _
                    "0" & "', '" & _
                    "0" & "', '" & _
                    "0" & "') END"

            Flag = False

            If Not SQL.ExecuteSQLQuery(sSql, New ArrayList, New System.Data.SqlClient.SqlParameter("@CardType", CardType)) Then
                'LOG Error
                Flag = False
            Else
                Flag = True

                ' SaveCPCard is reached only after the Cards statement succeeded.
                If arrModule.IndexOf("CarPark") >= 0 Or arrModule.IndexOf("Demo") >= 0 Or arrModule.IndexOf("CarParkLimit") >= 0 Then
                    If CPAccess.ToUpper = "YES" Then
                        SaveCPCard(CardNo, DateJoined, ExpDate, CPSkipAPB)
                    End If
                End If

            End If

            Return Flag

        Catch ex As Exception
            LOG.WriteErrLog(ErrLev.L0_Major, "frmImpExp - ImportCardsToDB: " & ex.Message)
            ' Exit Function returns the Boolean default False, so the caller counts the line as
            ' skipped and failed.
            Exit Function
        Finally
            ' Finally closes this method's connection on every path, including the early return.
            SQL.Close()
        End Try
    End Function

    ''' <summary>
    ''' Adds a Personnel row for the staff number unless one exists, so a repeated staff number
    ''' keeps its earlier name, position and department. Position and department are cut to 25
    ''' characters, and apostrophes in them and in the staff number are doubled. Apostrophes are
    ''' removed from the name instead, so "A'B" is stored as "AB".
    ''' </summary>
    Private Function ImportPersonnelToDB(ByVal StaffNo As String, ByVal Name As String, ByVal sPost As String, ByVal sDept As String, ByVal DateJoined As String) As Boolean

        Dim sSql As String
        Dim SQL As New clsDB.clsDatabase
        Dim Flag As Boolean

        SQL.DBServer = DBPath

        Try

            Dim sPostTag As String = sPost
            Dim sDeptTag As String = sDept

            If sPostTag.Length > 25 Then
                sPostTag = Mid(sPostTag, 1, 25)
            End If
            If sDeptTag.Length > 25 Then
                sDeptTag = Mid(sDeptTag, 1, 25)
            End If

            sPostTag = Replace(sPostTag, "'", "''")
            sDeptTag = Replace(sDeptTag, "'", "''")
            StaffNo = Replace(StaffNo, "'", "''")

            ' On the first apostrophe, the whole name is split on apostrophes and rejoined without
            ' them, then the loop ends. Names without an apostrophe are scanned to the end
            ' unchanged.
            For i As Integer = 0 To Name.Length - 1
                If Name(i) = "'" Then
                    Dim arr() As String = Split(Name, "'")
                    Name = ""
                    For j As Integer = 0 To arr.Length - 1
                        Name += arr(j)
                    Next
                    Exit For
                End If
                Application.DoEvents()
            Next

            ' VALUES fills columns by position: staff number, name, six empty strings, department
            ' tag, position tag, the date as @DateJoined, an empty string and "1".
            sSql = "IF (SELECT COUNT(*) FROM Personnel WHERE StaffNo = '" & StaffNo & "')=0 " & _
                   "BEGIN INSERT INTO Personnel VALUES ('" & _
                   StaffNo & "', '" & _
                   Name & "', '', " & _
                   "'', '', '', '', '', '" & _
                   sDeptTag & "', '" & _
                   sPostTag & "', " & _
                   "@DateJoined, '', '1') END"


            Flag = False

            If Not SQL.ExecuteSQLQuery(sSql, New ArrayList, New System.Data.SqlClient.SqlParameter("@DateJoined", DateJoined)) Then
                'LOG
                Flag = False
            Else
                Flag = True
            End If

            Return Flag

        Catch ex As Exception
            ' A local logger shadows the form-level LOG within this block. The same happens in
            ' ImportDeptToDB, ImportPostToDB, ProcessExport and LoadCPCards.
            Dim LOG As New clsLogs.clsLogs
            LOG.WriteErrLog(ErrLev.L0_Major, "frmImpExp - ImportPersonnelToDB : " & ex.Message)
            Exit Function
        Finally
            SQL.Close()
        End Try
    End Function

    ''' <summary>
    ''' Adds a CardLocation row for the card unless it already has one. The row holds the current
    ''' date as yyyyMMdd, the time as HHmm (at 14:05 the time value is "1405") and the location
    ''' "Unknown". The number is padded the same way as in ImportCardsToDB, so it matches the Cards
    ''' key.
    ''' </summary>
    Private Sub CardLocation(ByVal CardNo As String)

        Dim SQL As New clsDB.clsDatabase
        Dim sSQL As String

        SQL.DBServer = DBPath

        Try
            Dim Location As String = ""

            If CardDigit = "1" Then
                CardNo = String.Format("{0:0000000000}", CInt(CardNo))
            Else
                CardNo = String.Format("{0:000000}", CInt(CardNo))
            End If

            sSQL = "IF (SELECT COUNT(*) FROM CardLocation WHERE CardNo = '" & CardNo & "')=0 " & _
                   "BEGIN INSERT INTO CardLocation VALUES ('" & _
                   CardNo & "', '" & _
                   DateTime.Now.ToString("yyyyMMdd") & "', '" & _
                   DateTime.Now.ToString("HHmm") & "', '" & "Unknown" & "') END"

            ' A failure shows a message box for this line and logs the full statement; the import
            ' itself carries on.
            If Not SQL.ExecuteSQLCommand(sSQL) Then
                MsgBox("Unable to insert card location to database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(ErrLev.L0_Major, "frmImpExp - CardLocation : Failed to insert info to CardLocation table <" & sSQL & ">")
                Exit Sub
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrLev.L0_Major, "frmImpExp - CardLocation : " & ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Adds a Department row using the trimmed tag, cut to 25 characters, as both key and
    ''' description. Because the insert is guarded by the count check, it also returns True when the
    ''' tag already existed.
    ''' </summary>
    Private Function ImportDeptToDB(ByVal DeptTag As String) As Boolean

        Dim SQL As New clsDB.clsDatabase
        Dim Flag As Boolean
        SQL.DBServer = DBPath

        Try
            Dim sDeptTag As String = ""
            Dim sSql As String = ""

            If DeptTag.Trim.Length > 25 Then sDeptTag = Mid(DeptTag.Trim, 1, 25) Else sDeptTag = DeptTag.Trim

            sDeptTag = Replace(sDeptTag, "'", "''")

            sSql = "IF (SELECT COUNT(*) FROM Department WHERE DeptTag = '" & sDeptTag & "')=0 " & _
                    "BEGIN INSERT INTO Department VALUES ('" & _
                    sDeptTag & "', '" & _
                    sDeptTag & "') END"

            ' ExecuteSQLCommand reports whether the statement ran, not whether a row was inserted.
            If Not SQL.ExecuteSQLCommand(sSql) Then
                Flag = False
            Else
                Flag = True
            End If

            Return Flag

        Catch ex As Exception
            Dim LOG As New clsLogs.clsLogs
            LOG.WriteErrLog(ErrLev.L0_Major, "frmImpExp - ImportDeptToDB : " & ex.Message)
            Exit Function

        Finally
            SQL.Close()
        End Try
    End Function

    ''' <summary>
    ''' Same as ImportDeptToDB, but for the Position table. The statement runs through the
    ''' form-level Me.SQL set up in Load, while the local instance built here is only closed in
    ''' Finally.
    ''' </summary>
    Private Function ImportPostToDB(ByVal PostTag As String) As Boolean

        Dim SQL As New clsDB.clsDatabase
        Dim Flag As Boolean

        SQL.DBServer = DBPath

        Try

            Dim sPostTag As String = ""
            Dim sSql As String = ""

            If PostTag.Trim.Length > 25 Then sPostTag = Mid(PostTag.Trim, 1, 25) Else sPostTag = PostTag.Trim

            sPostTag = Replace(sPostTag, "'", "''")

            sSql = "IF (SELECT COUNT(*) FROM Position WHERE PostTag = '" & sPostTag & "')=0 " & _
                   "BEGIN INSERT INTO Position VALUES ('" & _
                   sPostTag & "', '" & _
                   sPostTag & "') END"

            If Not Me.SQL.ExecuteSQLCommand(sSql) Then
                Flag = False
            Else
                Flag = True
            End If

            Return Flag

        Catch ex As Exception
            Dim LOG As New clsLogs.clsLogs
            LOG.WriteErrLog(ErrLev.L0_Major, "frmImpExp - ImportPostToDB : " & ex.Message)
            Exit Function
        Finally
            SQL.Close()
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Prepares a new import run: clears the lists, zeroes the counters and clears StopProcess, so
    ''' a run stopped by the user does not stop the next one.
    ''' </summary>
    Private Sub InitValues()
        PositionList.Clear()
        DepartmentList.Clear()
        FailIndexList.Clear()

        TotalSkip = 0
        TotalRecords = 0
        CurrentRecord = 0
        TotalFail = 0
        TotalSuccess = 0
        TotalExist = 0
        PersonnelFail = 0
        DeptFail = 0
        PostFail = 0
        StopProcess = False
    End Sub

#End Region

#Region "Export Card Database"

    ''' <summary>
    ''' Exports only the columns chosen in the eight field combos. ExportToLocation picks the file
    ''' first. Then the Cards count sizes the progress bar, and ProcessExportQuery builds and runs
    ''' the query and writes the file. Its result decides which message is shown and whether an
    ''' audit row is written.
    ''' </summary>
    Private Sub btnExp2File_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExp2File.Click
        Dim Result As Boolean

        ' ExportToLocation returns False on cancel or a refused overwrite, so Result is True here
        ' exactly when nothing should be exported.
        Result = Not ExportToLocation()
        If Result Then
            Exit Sub
        Else

            ExpTotalRecord = GetTotalNoCards()

            fPrgBar = New frmPrgBar
            fPrgBar.InitValues(0, ExpTotalRecord)
            fPrgBar.Show(Me)

            ' Gives the progress form a chance to paint before the query blocks the UI thread.
            Application.DoEvents()

            Try
                Result = ProcessExportQuery()
            Catch ex As Exception
                ' An export file that cannot be replaced or written throws in ExportData; Result stays
                ' False, so the export is reported failed as in ProcessExport.
                LOG.WriteErrLog(ErrLev.L0_Major, "frmImpExp - btnExp2File_Click : " & ex.Message)
            End Try

            If Result Then
                fPrgBar.Close()
                Threading.Thread.Sleep(500)
                MsgBox("Export card data successful!", MsgBoxStyle.Information, "")

                AuditTrail("Export information to file successful", "Import/Export", "Export Information")

            Else
                fPrgBar.Close()
                Threading.Thread.Sleep(500)
                MsgBox("Export card data failed!", MsgBoxStyle.Information, "")
            End If

        End If
    End Sub

    ''' <summary>
    ''' Exports each joined card row in the fixed eleven-column layout that the import reads, plus
    ''' the car-park column when a car-park module is loaded. Exceptions inside ProcessExport are
    ''' logged there and come back as False, so this handler has no Try of its own.
    ''' </summary>
    Private Sub btnExpCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExpCard.Click
        Dim Result As Boolean

        Result = Not ExportToLocation()
        If Result Then
            Exit Sub
        Else

            ExpTotalRecord = GetTotalNoCards()

            fPrgBar = New frmPrgBar
            fPrgBar.InitValues(0, ExpTotalRecord)
            fPrgBar.Show(Me)

            Result = ProcessExport()

            If Result Then
                fPrgBar.Close()
                Threading.Thread.Sleep(500)
                MsgBox("Export card data sucessful!", MsgBoxStyle.Information, "")

                AuditTrail("Export card database successful", "Import/Export", "Export Card Database")

            Else
                fPrgBar.Close()
                Threading.Thread.Sleep(500)
                MsgBox("Export card data failed!", MsgBoxStyle.Information, "")
            End If

        End If

    End Sub

    ''' <summary>
    ''' Returns the number of Cards rows, or 0 when the query fails, returns no row, or throws. The
    ''' single result row is split on "|" and its first field converted with CInt.
    ''' </summary>
    Private Function GetTotalNoCards() As Integer

        SQL.DBServer = DBPath


        Try
            Dim sSQL As String = "SELECT COUNT(*) FROM Cards"
            Dim Count As Integer = 0
            Dim gSql As New ArrayList

            If Not SQL.ExecuteSQLQuery(sSQL, gSql) Then
                Return 0
            Else
                If gSql.Count > 0 Then
                    Dim sCount() As String = Split(gSql(0), "|")
                    Count = CInt(sCount(0))
                End If
                Return Count
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrLev.L0_Major, "frmImpExp - GetTotalNoCards : " & ex.Message)
        Finally
            ' Closes the shared SQL object, which ProcessExport and ProcessExportQuery go on to
            ' use afterwards.
            SQL.Close()
        End Try
    End Function
    ''' <summary>
    ''' Asks for the export file. Returns True only when the dialog returns OK and the file is
    ''' either new or the user agreed to overwrite it; in the overwrite case it sets
    ''' DeleteExistingFile for ExportData. Cancel shows a message, and any other dialog result
    ''' returns False without one.
    ''' </summary>
    Private Function ExportToLocation() As Boolean

        Dim fResult As DialogResult

        DeleteExistingFile = False
        sfdExpCard.FileName = ""

        fResult = sfdExpCard.ShowDialog

        If fResult = Windows.Forms.DialogResult.Cancel Then
            MsgBox("Export cancel!", MsgBoxStyle.Information, "")
            ExportToLocation = False
            Exit Function

        ElseIf fResult = Windows.Forms.DialogResult.OK Then

            ExpFileName = sfdExpCard.FileName

            If My.Computer.FileSystem.FileExists(ExpFileName) Then
                If MsgBox("File already exist, do you want to overwrite?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "File Exists") = MsgBoxResult.Yes Then
                    DeleteExistingFile = True
                Else
                    ExportToLocation = False
                    Exit Function
                End If
            End If

            ExportToLocation = True

        Else
            ExportToLocation = False
            Exit Function

        End If

        Exit Function
    End Function

    ''' <summary>
    ''' Builds a SELECT from the eight field combos and exports the result. Each combo index maps to
    ''' a column in the same order as the labels from PopulateFieldType: 0 blank, 1 card number, 2
    ''' staff number, 3 name, 4 position, 5 department, 6 start date, 7 access tag, 8 expiry date, 9
    ''' lift access tag. There is no Try here, so exceptions reach btnExp2File_Click.
    ''' </summary>
    Private Function ProcessExportQuery() As Boolean
        Dim sField1 As String = ""
        Dim sField2 As String = ""
        Dim sField3 As String = ""
        Dim sField4 As String = ""
        Dim sField5 As String = ""
        Dim sField6 As String = ""
        Dim sField7 As String = ""
        Dim sField8 As String = ""

        Dim gSql As New ArrayList

        ' Index 0 and an unset selection (-1) both give an empty field, which is left out of the
        ' column list.
        Select Case cboExpField1.SelectedIndex
            Case 0
                sField1 = ""
            Case 1
                sField1 = "Cards.CardNo"
            Case 2
                sField1 = "Cards.StaffNo"
            Case 3
                sField1 = "Personnel.Name"
            Case 4
                sField1 = "Position.PostDesc"
            Case 5
                sField1 = "Department.DeptDesc"
            Case 6
                sField1 = "Cards.Start_Date"
            Case 7
                sField1 = "Cards.AccTag"
            Case 8
                sField1 = "Cards.Expiry_Date"
            Case 9
                sField1 = "LiftAccTag"
            Case Else
                sField1 = ""
        End Select

        Select Case cboExpField2.SelectedIndex
            Case 0
                sField2 = ""
            Case 1
                sField2 = "Cards.CardNo"
            Case 2
                sField2 = "Cards.StaffNo"
            Case 3
                sField2 = "Personnel.Name"
            Case 4
                sField2 = "Position.PostDesc"
            Case 5
                sField2 = "Department.DeptDesc"
            Case 6
                sField2 = "Cards.Start_Date"
            Case 7
                sField2 = "Cards.AccTag"
            Case 8
                sField2 = "Cards.Expiry_Date"
            Case 9
                sField2 = "LiftAccTag"
            Case Else
                sField2 = ""
        End Select

        Select Case cboExpField3.SelectedIndex
            Case 0
                sField3 = ""
            Case 1
                sField3 = "Cards.CardNo"
            Case 2
                sField3 = "Cards.StaffNo"
            Case 3
                sField3 = "Personnel.Name"
            Case 4
                sField3 = "Position.PostDesc"
            Case 5
                sField3 = "Department.DeptDesc"
            Case 6
                sField3 = "Cards.Start_Date"
            Case 7
                sField3 = "Cards.AccTag"
            Case 8
                sField3 = "Cards.Expiry_Date"
            Case 9
                sField3 = "LiftAccTag"
            Case Else
                sField3 = ""
        End Select

        Select Case cboExpField4.SelectedIndex
            Case 0
                sField4 = ""
            Case 1
                sField4 = "Cards.CardNo"
            Case 2
                sField4 = "Cards.StaffNo"
            Case 3
                sField4 = "Personnel.Name"
            Case 4
                sField4 = "Position.PostDesc"
            Case 5
                sField4 = "Department.DeptDesc"
            Case 6
                sField4 = "Cards.Start_Date"
            Case 7
                sField4 = "Cards.AccTag"
            Case 8
                sField4 = "Cards.Expiry_Date"
            Case 9
                sField4 = "LiftAccTag"
            Case Else
                sField4 = ""
        End Select

        Select Case cboExpField5.SelectedIndex
            Case 0
                sField5 = ""
            Case 1
                sField5 = "Cards.CardNo"
            Case 2
                sField5 = "Cards.StaffNo"
            Case 3
                sField5 = "Personnel.Name"
            Case 4
                sField5 = "Position.PostDesc"
            Case 5
                sField5 = "Department.DeptDesc"
            Case 6
                sField5 = "Cards.Start_Date"
            Case 7
                sField5 = "Cards.AccTag"
            Case 8
                sField5 = "Cards.Expiry_Date"
            Case 9
                sField5 = "LiftAccTag"
            Case Else
                sField5 = ""
        End Select


        Select Case cboExpField6.SelectedIndex
            Case 0
                sField6 = ""
            Case 1
                sField6 = "Cards.CardNo"
            Case 2
                sField6 = "Cards.StaffNo"
            Case 3
                sField6 = "Personnel.Name"
            Case 4
                sField6 = "Position.PostDesc"
            Case 5
                sField6 = "Department.DeptDesc"
            Case 6
                sField6 = "Cards.Start_Date"
            Case 7
                sField6 = "Cards.AccTag"
            Case 8
                sField6 = "Cards.Expiry_Date"
            Case 9
                sField6 = "LiftAccTag"
            Case Else
                sField6 = ""
        End Select

        Select Case cboExpField7.SelectedIndex
            Case 0
                sField7 = ""
            Case 1
                sField7 = "Cards.CardNo"
            Case 2
                sField7 = "Cards.StaffNo"
            Case 3
                sField7 = "Personnel.Name"
            Case 4
                sField7 = "Position.PostDesc"
            Case 5
                sField7 = "Department.DeptDesc"
            Case 6
                sField7 = "Cards.Start_Date"
            Case 7
                sField7 = "Cards.AccTag"
            Case 8
                sField7 = "Cards.Expiry_Date"
            Case 9
                sField7 = "LiftAccTag"
            Case Else
                sField7 = ""
        End Select

        Select Case cboExpField8.SelectedIndex
            Case 0
                sField8 = ""
            Case 1
                sField8 = "Cards.CardNo"
            Case 2
                sField8 = "Cards.StaffNo"
            Case 3
                sField8 = "Personnel.Name"
            Case 4
                sField8 = "Position.PostDesc"
            Case 5
                sField8 = "Department.DeptDesc"
            Case 6
                sField8 = "Cards.Start_Date"
            Case 7
                sField8 = "Cards.AccTag"
            Case 8
                sField8 = "Cards.Expiry_Date"
            Case 9
                sField8 = "LiftAccTag"
            Case Else
                sField8 = ""
        End Select

        Dim sSql As String = "SELECT "
        ' FirstFlag records whether a column is already in the list, so ", " goes before each
        ' later one. Card No. in field 1, blank in field 2 and Name in field 3 give "SELECT
        ' Cards.CardNo, Personnel.Name". A column chosen twice appears twice.
        Dim FirstFlag As Boolean = False

        If sField1 <> "" Then
            sSql += sField1
            FirstFlag = True
        End If

        If sField2 <> "" Then
            If FirstFlag Then
                sSql += ", " & sField2
            Else
                sSql += sField2
            End If
            FirstFlag = True
        End If

        If sField3 <> "" Then
            If FirstFlag Then
                sSql += ", " & sField3
            Else
                sSql += sField3
            End If
            FirstFlag = True
        End If

        If sField4 <> "" Then
            If FirstFlag Then
                sSql += ", " & sField4
            Else
                sSql += sField4
            End If
            FirstFlag = True
        End If

        If sField5 <> "" Then
            If FirstFlag Then
                sSql += ", " & sField5
            Else
                sSql += sField5
            End If
            FirstFlag = True
        End If

        If sField6 <> "" Then
            If FirstFlag Then
                sSql += ", " & sField6
            Else
                sSql += sField6
            End If
            FirstFlag = True
        End If

        If sField7 <> "" Then
            If FirstFlag Then
                sSql += ", " & sField7
            Else
                sSql += sField7
            End If
            FirstFlag = True
        End If

        If sField8 <> "" Then
            If FirstFlag Then
                sSql += ", " & sField8
            Else
                sSql += sField8
            End If
            FirstFlag = True
        End If

        ' With all eight fields blank, the caller shows its own failure message after this one.
        If FirstFlag = False Then
            MsgBox("There must be at least one field that is not <Blank> to export to file. Please choose the fields accordingly!", MsgBoxStyle.Exclamation, "")
            Return False
        End If

        ' The inner joins keep only cards whose staff number has a Personnel row whose department
        ' and position tags exist. The file can therefore hold fewer rows than the progress
        ' maximum from GetTotalNoCards.
        sSql += " FROM Cards INNER JOIN Personnel ON Cards.StaffNo = Personnel.StaffNo INNER JOIN Department ON Personnel.DeptTag = Department.DeptTag INNER JOIN Position ON Personnel.PostTag = Position.PostTag"


        If Not SQL.ExecuteSQLQuery(sSql, gSql) Then
            LOG.WriteErrLog(ErrLev.L0_Major, "frmImpExp - ProcessExportQuery : Failed to retrieve info from Cards table <" & sSql & ">")
            Return False
        End If

        If Not ExportData(gSql) Then
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Exports the joined card data in the column order ProcessCardRecords reads, with position and
    ''' department descriptions in the position and department columns. ImportPostToDB and
    ''' ImportDeptToDB store the tag as the description, so imported cards export with the same
    ''' position and department text they were imported with, up to 25 characters. Returns False on
    ''' a failed query, a failed write or any exception.
    ''' </summary>
    Private Function ProcessExport() As Boolean

        SQL.DBServer = DBPath

        Try

            Dim sSql As String = ""
            sSql = "SELECT Cards.CardNo, Cards.StaffNo, Personnel.Name, Cards.Start_Date, Cards.Expiry_Date, Cards.AccTag, " & _
                    "Cards.CardType, Cards.SkipAPB, Position.PostDesc, Department.DeptDesc, Cards.LiftAccTag FROM Cards " & _
                    " INNER JOIN Personnel ON Cards.StaffNo = Personnel.StaffNo INNER JOIN Department ON Personnel.DeptTag = Department.DeptTag " & _
                    "INNER JOIN Position ON Personnel.PostTag = Position.PostTag"

            Dim glstCardDB As New ArrayList()

            If Not SQL.ExecuteSQLQuery(sSql, glstCardDB) Then
                LOG.WriteErrLog(ErrLev.L0_Major, "frmImpExp - ProcessExport : Failed to retrieve info from Cards table <" & sSql & ">")
                Return False
            Else
                If Not ExportData(glstCardDB) Then
                    Return False
                Else
                    Return True
                End If
            End If
        Catch ex As Exception
            Dim LOG As New clsLogs.clsLogs
            LOG.WriteErrLog(ErrLev.L0_Major, "frmImpExp - ProcessExport : " & ex.Message)
        Finally
            ' Closes the shared SQL object on every path.
            SQL.Close()
        End Try
    End Function

    ''' <summary>
    ''' Writes query rows to the export file, turning the pipe-delimited rows into comma-separated
    ''' lines. The writer opens in append mode, which is why an accepted overwrite deletes the file
    ''' first. With a car-park module, each row gets a YES or NO flag depending on whether its first
    ''' field is in CPCards. Returns False when writing fails, and Finally closes the writer either
    ''' way.
    ''' </summary>
    Private Function ExportData(ByVal DataList As ArrayList) As Boolean
        Dim FileName As String = ""

        If DeleteExistingFile Then
            My.Computer.FileSystem.DeleteFile(ExpFileName)
        End If

        ' Fallback name used when no path was chosen; it carries today's date as yyyyMMdd.
        If ExpFileName = "" Then
            FileName = Application.ExecutablePath & "\ExpCardData_" & Date.Now.ToString("yyyyMMdd") & ".csv"
        Else
            FileName = ExpFileName
        End If

        Dim SW As New StreamWriter(FileName, True)
        Dim i As Integer
        Dim RecordText As String

        Try

            'load CP cards
            If arrModule.IndexOf("CarPark") >= 0 Or arrModule.IndexOf("Demo") >= 0 Or arrModule.IndexOf("CarParkLimit") >= 0 Then

                ' Refreshes CPCards so the flags reflect CP_Card at export time.
                LoadCPCards()

                For i = 0 To DataList.Count - 1

                    Dim arrRecord() As String = Split(DataList(i), "|")

                    ' The first field is trimmed before the lookup. The flag and a pipe are
                    ' appended directly to the row text, so that pipe becomes the final comma
                    ' after the Replace below.
                    If CPCards.IndexOf(Trim(arrRecord(0))) >= 0 Then
                        RecordText = DataList(i).ToString & "YES" & "|"
                    Else
                        RecordText = DataList(i).ToString & "NO" & "|"
                    End If

                    RecordText = RecordText.Replace("|", ",")

                    SW.WriteLine(RecordText)

                    'Update progress bar
                    ExpCurrentRecord = i + 1
                    ' ExpCurrentRecord counts written rows, so the progress bar stops at the
                    ' number of joined rows.
                    fPrgBar.UpdateVal(ExpCurrentRecord)

                    Application.DoEvents()

                Next
            Else

                For i = 0 To DataList.Count - 1

                    RecordText = DataList(i).ToString
                    ' Written comma-separated like the car-park branch, so the file can be imported again.
                    RecordText = RecordText.Replace("|", ",")

                    SW.WriteLine(RecordText)

                    'Update progress bar
                    ExpCurrentRecord = i + 1
                    fPrgBar.UpdateVal(ExpCurrentRecord)

                    Application.DoEvents()
                Next

            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrLev.L0_Major, "frmImpExp - ExportDate : " & ex.Message)
            Return False

        Finally
            SW.Close()
            SW.Dispose()
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Clearing both the list and the list box first means a cancelled dialog leaves no selection.
    ''' GenerateExpTransQuery then falls back to its default code range.
    ''' </summary>
    Private Sub btnSelTrans_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelTrans.Click

        TransSelectedList.Clear()
        lstTransType.Items.Clear()

        Dim fSelTrType As New frmSelExpTransType
        If fSelTrType.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            If TransSelectedList.Count > 0 Then
                For i As Integer = 0 To TransSelectedList.Count - 1
                    ' Shows the readable label for each chosen index; an index GetTransType does
                    ' not know shows as an empty line.
                    lstTransType.Items.Add(GetTransType(CInt(TransSelectedList(i))))
                Next
            End If
        End If
        fSelTrType.Dispose()
    End Sub

    ''' <summary>
    ''' Turns a transaction type index into its display label. Indices 0 and 34 both show "Default",
    ''' and any value outside 0 to 34 gives "".
    ''' </summary>
    Private Function GetTransType(ByVal TransType As Integer) As String
        Dim TranType As String = ""

        Select Case TransType
            Case 0
                TranType = "Default"
            Case 1
                TranType = "Valid In"
            Case 2
                TranType = "Valid Out"
            Case 3
                TranType = "Invalid In"
            Case 4
                TranType = "Invalid Out"
            Case 5
                TranType = "Valid PIN"
            Case 6
                TranType = "Invalid PIN"
            Case 7
                TranType = "Door Force Open Alarm"
            Case 8
                TranType = "Door Left Open Alarm"
            Case 9
                TranType = "Push Button"
            Case 10
                TranType = "Buffer Overwrite"
            Case 11
                TranType = "Add Card"
            Case 12
                TranType = "Delete Card"
            Case 13
                TranType = "Reset"
            Case 14
                TranType = "Cold Start"
            Case 15
                TranType = "Wrong Time Zone"
            Case 16
                TranType = "Anti-Passback Error"
            Case 17
                TranType = "Wrong Customer Code"
            Case 18
                TranType = "Error Read"
            Case 19
                TranType = "Zone Alarm"
            Case 20
                TranType = "Duress Alarm"
            Case 21
                TranType = "Interlock"
            Case 22
                TranType = "Security On"
            Case 23
                TranType = "Security Off"
            Case 24
                TranType = "Zone 2"
            Case 25
                TranType = "AC Fail"
            Case 26
                TranType = "AC Back"
            Case 27
                TranType = "Card Expired"
            Case 28
                TranType = "Valid IN - Card DB Checking OFF"
            Case 29
                TranType = "Valid OUT - Card DB Checking OFF"
            Case 30
                TranType = "Pulse Lock Release"
            Case 31
                TranType = "Pulse Lock Release 2"
            Case 32
                TranType = "Card Database Checking ON/OFF"
            Case 33
                TranType = "Anti-Passback Transaction"
            Case 34
                TranType = "Default"
        End Select
        Return TranType
    End Function

    ''' <summary>
    ''' Exports transactions: builds the query from the dates and selected types, asks for the
    ''' output file, runs the query, then writes the rows. If no rows come back, it shows a message
    ''' and writes no file. Exceptions are logged here, including one from opening the writer in
    ''' ExportTransactionToFile.
    ''' </summary>
    Private Sub btnExpTrans_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExpTrans.Click

        Try

            Dim sSQL As String = GenerateExpTransQuery()
            Dim gSql As New ArrayList
            Dim FileLocation As String = ""
            If Not GetFileTransactionLocation(FileLocation) Then
                Exit Sub
            End If

            If Not SQL.ExecuteSQLQuery(sSQL, gSql) Then
                MsgBox("Unable to create query for the transaction criteria", MsgBoxStyle.Exclamation, "")
                Exit Sub
            End If

            If gSql.Count = 0 Then
                MsgBox("No record(s) were found matching with the given criteria! Export transaction cannot proceed.", MsgBoxStyle.Exclamation, "")
                Exit Sub
            End If

            'Show the progress bar
            fPrgBar = New frmPrgBar
            ' The bar runs from 0 to the row count, and ExportTransactionToFile advances it once
            ' per row.
            fPrgBar.InitValues(0, gSql.Count)
            fPrgBar.Show(Me)

            ExTransTotalRecord = gSql.Count

            If Not ExportTransactionToFile(FileLocation, gSql) Then
                fPrgBar.Close()
                Threading.Thread.Sleep(500)
                MsgBox("Unable to export transaction to file!", MsgBoxStyle.Exclamation, "")
            Else
                fPrgBar.Close()
                Threading.Thread.Sleep(500)
                MsgBox("Export transaction to file successful!", MsgBoxStyle.Information, "")
                AuditTrail("Export transaction to file successful", "Import/Export", "Export Transaction")
            End If


        Catch ex As Exception
            LOG.WriteErrLog(ErrLev.L0_Major, "frmImpExp - DisplayModule : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the TransRecord query. Dates are compared as yyyyMMdd strings, which sort in date
    ''' order, and BETWEEN includes both ends. Chosen types become an OR list: indices 30 to 34 map
    ''' to codes 'A1' to 'A5', 35 maps to '00', and others take their two-digit form. A choice of 7
    ''' and 30 adds " AND ((TransCode = '07') OR (TransCode = 'A1'))". With no type chosen, codes
    ''' '01' to '25' are taken by string comparison.
    ''' </summary>
    Private Function GenerateExpTransQuery() As String

        Dim SQL As String = Nothing

        Try
            Dim Count As Integer

            SQL = "SELECT TransDate, TransTime, DevType, DevTag, TransCode, TransData, TransPrio, TransUser FROM TransRecord WHERE (TransDate BETWEEN '" & dtpStDate.Value.ToString("yyyyMMdd") & "' AND '" & dtpEnDate.Value.ToString("yyyyMMdd") & "')"

            ' The list box and TransSelectedList are filled together in btnSelTrans_Click, so the
            ' list box count stands for the selection count.
            If lstTransType.Items.Count > 0 Then
                SQL += " AND ("
                For Count = 0 To TransSelectedList.Count - 1

                    If TransSelectedList(Count) = 30 Then
                        SQL += "(TransCode = 'A1')"
                    ElseIf TransSelectedList(Count) = 31 Then
                        SQL += "(TransCode = 'A2')"
                    ElseIf TransSelectedList(Count) = 32 Then
                        SQL += "(TransCode = 'A3')"
                    ElseIf TransSelectedList(Count) = 33 Then
                        SQL += "(TransCode ='A4')"
                    ElseIf TransSelectedList(Count) = 34 Then
                        SQL += "(TransCode ='A5')"
                    ElseIf TransSelectedList(Count) = 35 Then
                        SQL += "(TransCode = '00')"
                    Else
                        SQL += "(TransCode = '" & String.Format("{0:00}", CInt(TransSelectedList(Count))) & "')"
                    End If

                    If Count <> TransSelectedList.Count - 1 Then
                        SQL += " OR "
                    End If
                Next
                SQL += ")"
            Else
                SQL += " AND (TransCode >='01' AND TransCode <= '25')"
            End If
        Catch ex As Exception
            ' On an exception, the partly built string, or Nothing, is returned.
            LOG.WriteErrLog(ErrLev.L0_Major, "frmImpExp - GenerateExpTransQuery : " & ex.Message)
        End Try

        Return SQL
    End Function

    ''' <summary>
    ''' Asks for the transaction file and returns its path through FileLocation. Unlike the card
    ''' export, an accepted overwrite deletes the file right away. Returns False on cancel, on a
    ''' refused overwrite, or after a logged exception, since the function's default result is
    ''' False.
    ''' </summary>
    Private Function GetFileTransactionLocation(ByRef FileLocation As String) As Boolean

        Try

            Dim fResult As DialogResult

            sfdExpTrans.FileName = ""

            fResult = sfdExpTrans.ShowDialog

            If fResult = Windows.Forms.DialogResult.OK Then

                FileLocation = sfdExpTrans.FileName

                If My.Computer.FileSystem.FileExists(FileLocation) Then
                    If MsgBox("File already exist, overwrite?", MsgBoxStyle.YesNo, "Overwrite file?") = MsgBoxResult.Yes Then
                        My.Computer.FileSystem.DeleteFile(FileLocation)
                    Else
                        Return False
                    End If
                End If

            Else
                Return False
            End If

            Return True

        Catch ex As Exception
            LOG.WriteErrLog(ErrLev.L0_Major, "frmImpExp - GetFileTransactionLocation : " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Writes each record as one comma-separated line appended to the file and advances the
    ''' progress bar per record. The writer is opened before the Try, so a failure there throws to
    ''' btnExpTrans_Click. A failure while writing returns False without logging, and Finally closes
    ''' the writer.
    ''' </summary>
    Private Function ExportTransactionToFile(ByVal FileLocation As String, ByVal RecordList As ArrayList) As Boolean
        Dim SW As New StreamWriter(FileLocation, True)
        Try
            Dim Count As Integer
            Dim strTrans As String

            For Count = 0 To RecordList.Count - 1
                strTrans = RecordList(Count).ToString
                strTrans = strTrans.Replace("|", ",")

                SW.WriteLine(strTrans)

                'Update progress bar
                ExTransCurrentRecord = Count + 1
                fPrgBar.UpdateVal(ExTransCurrentRecord)

            Next

        Catch ex As Exception
            Return False
        Finally
            SW.Close()
            SW.Dispose()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Shows each selected transaction type index in its own message box after the selection dialog
    ''' returns OK. It neither clears the list first nor updates the list box.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim fSelTrType As New frmSelExpTransType
            If fSelTrType.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                If TransSelectedList.Count > 0 Then
                    For i As Integer = 0 To TransSelectedList.Count - 1
                        MsgBox(TransSelectedList(i), MsgBoxStyle.OkOnly)
                    Next
                End If
            End If
            fSelTrType.Dispose()
        Catch ex As Exception
            LOG.WriteErrLog(ErrLev.L0_Major, "frmImpExp - Button1_Click : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Adds one AuditTrail row with date yyyyMMdd, time HHmmss, user, description, computer name,
    ''' form and action. Only the user has apostrophes doubled; the other values are inlined as
    ''' given, and the literals passed by this form contain none. A fresh clsDatabase pointed at the
    ''' shared object's server is used, so this works after that object has been closed.
    ''' </summary>
    Private Sub AuditTrail(ByVal Data As String, ByVal Form As String, ByVal Action As String)
        Dim SQL As clsDB.clsDatabase
        Dim sSql As String = ""
        Dim hostname As String = My.Computer.Name
        sSql = "INSERT INTO AuditTrail VALUES ('" & DateTime.Now.ToString("yyyyMMdd") & "', '" & _
                DateTime.Now.ToString("HHmmss") & "', '" & _
                Replace(User, "'", "''") & "', '" & _
                Data & "','" & _
                hostname & "','" & _
                Form & "','" & _
                Action & "')"

        SQL = New clsDB.clsDatabase
        SQL.DBServer = Me.SQL.DBServer
        Try

            If Not SQL.ExecuteSQLCommand(sSql) Then
                MsgBox("Unable to insert data into Audit Trail", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(ErrLev.L0_Major, "frmMain - AuditTrail : Failed to insert info to AuditTrail table <" & sSql & ">")
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrLev.L0_Major, "frmMain - AuditTrail : " & ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Shows a progress form and moves it to 50 and then 99, pausing 0.5, 0.5 and 2 seconds on the
    ''' UI thread, then closes it. The form is open for about three seconds in all.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        prg = New frmPrgBar
        prg.Show(Me)
        prg.InitValues(0, 100)
        Threading.Thread.Sleep(500)
        prg.UpdateVal(50)
        Threading.Thread.Sleep(500)
        prg.UpdateVal(99)
        Threading.Thread.Sleep(2000)
        prg.Close()

    End Sub

    ''' <summary>
    ''' Adds a CP_Card row for the card unless one exists, holding the padded number, both dates,
    ''' CPSkipAPB and fixed empty and "0" values in positional order. A failure shows a message box
    ''' for that card and logs the statement. ImportCardsToDB still returns True, so the card counts
    ''' as imported.
    ''' </summary>
    Private Sub SaveCPCard(ByVal CardNo As String, ByVal DateJoined As String, ByVal ExpDate As String, ByVal CPSkipAPB As String)

        If CardDigit = "1" Then
            CardNo = String.Format("{0:0000000000}", CInt(CardNo))
        Else
            CardNo = String.Format("{0:000000}", CInt(CardNo))
        End If

        Dim sSql As String = "IF (SELECT COUNT(*) FROM CP_Card WHERE CardNo = " & "'" & Trim(CardNo) & "') = 0 " & _
                             "BEGIN INSERT INTO CP_Card VALUES ('" & _
                             CardNo & "', '" & _
                             Replace(DateJoined, "'", "''") & "', '" & _
                             Replace(ExpDate, "'", "''") & "', '" & _
                             "" & "', '" & _
                             "" & "', '" & _
                             "" & "', '" & _
                             "" & "', '" & _
                             "0" & "', '" & _
                             "" & "', '" & _
                             Replace(CPSkipAPB, "'", "''") & "', '" & _
                             "0" & "') END"

        Dim SQL As New clsDB.clsDatabase
        SQL.DBServer = DBPath
        Try

            If Not SQL.ExecuteSQLCommand(sSql) Then
                MsgBox("Unable to save car park card", MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(ErrLev.L0_Major, "frmImpExp - SaveCPCard : Failed to insert info to CP_Card table <" & sSql & ">")
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrLev.L0_Major, "frmImpExp - SaveCPCard : " & ex.Message)
        Finally
            SQL.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Replaces CPCards with the first field of each CP_Card row. On a failed query the list is not
    ''' cleared, so the export uses its previous contents.
    ''' </summary>
    Private Sub LoadCPCards()

        Dim sSql As String = "SELECT CardNo FROM CP_Card"
        Dim glstCardDB As New ArrayList
        Dim SQL As New clsDB.clsDatabase
        SQL.DBServer = DBPath

        Try
            If Not SQL.ExecuteSQLQuery(sSql, glstCardDB) Then
                MsgBox("Unable to load car park cards", MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(ErrLev.L0_Major, "frmImpExp - LoadCPCards : Failed to retrieve info from CP_Card table <" & sSql & ">")
            Else
                CPCards.Clear()
                If glstCardDB.Count > 0 Then
                    For i As Integer = 0 To glstCardDB.Count - 1
                        Dim arrDat() As String = Split(glstCardDB(i), "|")
                        CPCards.Add(arrDat(0))
                    Next
                End If
            End If
        Catch ex As Exception
            Dim LOG As New clsLogs.clsLogs
            LOG.WriteErrLog(ErrLev.L0_Major, "frmImpExp - LoadCPCards : " & ex.Message)
        Finally
            SQL.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Fills the eight field combos with the same ten labels. ProcessExportQuery relies on this
    ''' order, with index 0 meaning no column. Each label is trimmed because the source string has a
    ''' space after each pipe, so " Card No." becomes "Card No.".
    ''' </summary>
    Private Sub PopulateFieldType()

        cboExpField1.Items.Clear()
        cboExpField2.Items.Clear()
        cboExpField3.Items.Clear()
        cboExpField4.Items.Clear()
        cboExpField5.Items.Clear()
        cboExpField6.Items.Clear()
        cboExpField7.Items.Clear()
        cboExpField8.Items.Clear()
        Dim sText As String = "<Blank>| Card No.| Staff No.| Name| Position| Department| Date Joined| Accessibility| Expiry Date| Lift Accessbility"
        Dim arrData() As String = Split(sText, "|")
        Dim i As Integer

        For i = 0 To arrData.GetUpperBound(0)
            Dim sItem As String = Trim(arrData(i))
            cboExpField1.Items.Add(sItem)
            cboExpField2.Items.Add(sItem)
            cboExpField3.Items.Add(sItem)
            cboExpField4.Items.Add(sItem)
            cboExpField5.Items.Add(sItem)
            cboExpField6.Items.Add(sItem)
            cboExpField7.Items.Add(sItem)
            cboExpField8.Items.Add(sItem)
        Next

    End Sub

#End Region

    ''' <summary>
    ''' Opens the data format dialog with this form's server and the same arrModule object.
    ''' </summary>
    Private Sub linklblDataFormat_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linklblDataFormat.LinkClicked
        Dim fDF As New frmDataFormat
        fDF.DBPath = DBPath
        fDF.arrModule = arrModule
        fDF.ShowDialog(Me)
        fDF.Dispose()
    End Sub

    ''' <summary>
    ''' Loads CardDigit from the first field of the first SystemInformation row. If the query fails,
    ''' a message is shown and CardDigit keeps its previous value. If there is no row, it stays
    ''' unset, which the padding code treats as six digits.
    ''' </summary>
    Private Sub CheckCardNumDigit()

        Dim sSql As String = "SELECT CardNumberDigit FROM SystemInformation"
        Dim glstCardDB As New ArrayList
        Dim arrDat() As String = Nothing
        Dim SQL As New clsDB.clsDatabase
        SQL.DBServer = DBPath

        Try
            If Not SQL.ExecuteSQLQuery(sSql, glstCardDB) Then
                MsgBox("Unable to load Card Number Digit.", MsgBoxStyle.OkOnly)
                LOG.WriteErrLog(ErrLev.L0_Major, "frmMain - CheckCardNumDigit : Failed to retrieve info from SystemInformation table <" & sSql & ">")
            Else
                If glstCardDB.Count > 0 Then
                    arrDat = Split(glstCardDB(0), "|")

                    CardDigit = arrDat(0)
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrLev.L0_Major, "frmMain - CheckCardNumDigit : " & ex.Message)
        Finally
            SQL.Close()
        End Try

    End Sub


End Class
