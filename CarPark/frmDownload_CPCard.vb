' Lets an operator upload car park cards to chosen readers or remove them, by building command
' strings and handing each one to the SendCmd delegate. On load the form reads the card-number
' format flag, then fills the reader checklist and the card lists from the database. The option
' combo decides whether every card, a From/To range, a hand-built list or a SkipAPB-filtered range
' is used. The Send button goes through Upload or Remove to one batch method, which calls
' SendCards per card. SendCards sends to each reader, writes an audit entry and updates the card's
' SendBit; DBPath must be set before the form loads, because Load points the database object at
' it.
Imports clsDB
Imports clsLogs
Imports System

Public Class frmDownload_CPCard
    ''' <summary>
    ''' Shared connection object used by LoadReaders and UpdateCardSendBit; the other database
    ''' methods create their own clsDatabase and close it in Finally.
    ''' </summary>
    Public SQL As New clsDatabase
    Public LOG As New clsLogs.clsLogs
    ''' <summary>
    ''' Database server value copied into each clsDatabase before use; Load reads it, so it has to
    ''' be assigned before the form is shown.
    ''' </summary>
    Public DBPath As String
    Public User As String
    Public QueuePrioLow As Integer
    ''' <summary>
    ''' QueuePrioMed is the text before the comma in every command string this form builds.
    ''' </summary>
    Public QueuePrioMed As Integer
    Public QueuePrioHigh As Integer
    ''' <summary>
    ''' Receives each finished command string, one per call; the form passes commands to controllers
    ''' only through this delegate, and calling Invoke while it is Nothing throws, which the
    ''' caller's catch logs.
    ''' </summary>
    Public SendCmd As SendCmdDelegate
    ''' <summary>
    ''' Set by Cancel and checked by the three per-card batch loops; whichever loop sees it resets
    ''' it, and Send also clears it, so a new batch starts without a stale request.
    ''' </summary>
    Private StopSendCard As Boolean = False
    Private StopSendCPCard As Boolean = False
    ''' <summary>
    ''' Appended after AND in LoadReaders' query, so it must be a bare condition with no WHERE of
    ''' its own.
    ''' </summary>
    Public QueryCtrlType_CP As String
    Public QueryDevType_CP As String
    ''' <summary>
    ''' Filled in step with DeviceTagList by LoadReaders, so the same index gives a reader tag and
    ''' its unit number; SendCards relies on this pairing when removing cards.
    ''' </summary>
    Private UnitNoList As New ArrayList
    Private DeviceTagList As New ArrayList
    ''' <summary>
    ''' Placed straight after "FROM Reader" and followed by AND, so it has to carry the WHERE
    ''' keyword and a first condition.
    ''' </summary>
    Public QueryCtrlType_MF As String
    ''' <summary>
    ''' Card numbers offered in the manual-entry combo and its autocomplete source, rebuilt by
    ''' PopulateCards.
    ''' </summary>
    Private arrCardNo() As String
    Private FrmTitle As String = "MAIS 2 Client"
    ''' <summary>
    ''' Holds SystemInformation.CardNumberDigit; when it is "1", card numbers read from the database
    ''' are parsed as decimal and sent to controllers as hexadecimal.
    ''' </summary>
    Public CardDigit As String

    ''' <summary>
    ''' Signature SendCmd must have: one command string per call.
    ''' </summary>
    Delegate Sub SendCmdDelegate(ByVal str As String)

    ''' <summary>
    ''' Clears Remove whenever Upload is checked, and the Remove handler below does the reverse, so
    ''' Send sees at most one of them set.
    ''' </summary>
    Private Sub rdoDLCard_Upload_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoDL_CPCard_Upload.CheckedChanged
        If rdoDL_CPCard_Upload.Checked = True Then
            rdoDL_CPCard_Remove.Checked = False
        End If
    End Sub
    Private Sub rdoDLCard_Remove_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoDL_CPCard_Remove.CheckedChanged
        If rdoDL_CPCard_Remove.Checked = True Then
            rdoDL_CPCard_Upload.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' Index 0 sends every card, 1 a From/To range, 2 a hand-built list, 3 a range limited to
    ''' SkipAPB 0 and 4 a range limited to SkipAPB 1. LoadCards runs first for every option; options
    ''' 3 and 4 then refill the range combos with only the filtered cards.
    ''' </summary>
    Private Sub cboOption_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDL_CPCard_Options.SelectedIndexChanged
        Try
            LoadCards()
            If cboDL_CPCard_Options.SelectedIndex = 0 Then
                Me.grpBoxDL_CPCard_SelCard.Visible = False
                Me.cboDL_CPCard_From.Visible = False
                Me.cboDL_CPCard_To.Visible = False
                Me.lblDL_CPCard_From.Visible = False
                Me.lblDL_CPCard_To.Visible = False
                LoadReaders()
            ElseIf cboDL_CPCard_Options.SelectedIndex = 1 Then

                Me.grpBoxDL_CPCard_SelCard.Visible = False
                Me.cboDL_CPCard_From.Visible = True
                Me.cboDL_CPCard_To.Visible = True
                Me.lblDL_CPCard_From.Visible = True
                Me.lblDL_CPCard_To.Visible = True
                LoadReaders()
            ElseIf cboDL_CPCard_Options.SelectedIndex = 2 Then
                Me.cboDL_CPCard_From.Visible = False
                Me.cboDL_CPCard_To.Visible = False
                Me.lblDL_CPCard_From.Visible = False
                Me.lblDL_CPCard_To.Visible = False
                Me.grpBoxDL_CPCard_SelCard.Visible = True
                LoadReaders()
                ' Runs after LoadCards has emptied the send list, so the manual-entry combo offers
                ' every card number again.
                PopulateCards()

            ElseIf cboDL_CPCard_Options.SelectedIndex = 3 Then
                loadCPAntiPassBackCard(0)
                Me.grpBoxDL_CPCard_SelCard.Visible = False
                Me.cboDL_CPCard_From.Visible = True
                Me.cboDL_CPCard_To.Visible = True
                Me.lblDL_CPCard_From.Visible = True
                Me.lblDL_CPCard_To.Visible = True
                LoadReaders()
            ElseIf cboDL_CPCard_Options.SelectedIndex = 4 Then
                loadCPAntiPassBackCard(1)
                Me.grpBoxDL_CPCard_SelCard.Visible = False
                Me.cboDL_CPCard_From.Visible = True
                Me.cboDL_CPCard_To.Visible = True
                Me.lblDL_CPCard_From.Visible = True
                Me.lblDL_CPCard_To.Visible = True
                LoadReaders()
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevel.Critical, "frmDownload_CPCard - cboOption_SelectedIndexChanged : " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Keeps From at or before To: with From at index 5 and To at 2, choosing From sets To to 5.
    ''' Setting one combo fires this handler for the other, but its condition is then false, so the
    ''' pair settles in one round.
    ''' </summary>
    Private Sub cboDLCard_CPCardFrom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDL_CPCard_To.SelectedIndexChanged, cboDL_CPCard_From.SelectedIndexChanged
        Select Case sender.name
            Case "cboDL_CPCard_From"
                If (cboDL_CPCard_From.SelectedIndex > cboDL_CPCard_To.SelectedIndex) Then
                    cboDL_CPCard_To.SelectedIndex = cboDL_CPCard_From.SelectedIndex
                End If
            Case "cboDL_CPCard_To"
                If (cboDL_CPCard_To.SelectedIndex < cboDL_CPCard_From.SelectedIndex) Then
                    cboDL_CPCard_From.SelectedIndex = cboDL_CPCard_To.SelectedIndex
                End If
        End Select
    End Sub


    ''' <summary>
    ''' Opens the card selection dialog modally with CardNo set to "All" and disposes it once it
    ''' closes.
    ''' </summary>
    Private Sub btnDL_CPCard_Select_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDL_CPCard_Select.Click
        Try
            Dim frm As New frmCP_CardSelect_Download

            frm.CardNo = "All"
            frm.ShowDialog(Me)
            frm.Dispose()
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevel.Critical, "frmDownload_CPCard - Select Button : " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Moves the highlighted card out of the send list and back into the manual-entry combo and its
    ''' autocomplete source; the IndexOf check keeps a number from being offered twice.
    ''' </summary>
    Private Sub btnDL_CPCard_Remove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDL_CPCard_Remove.Click
        Try
            If lstDL_CPCard.SelectedIndex >= 0 Then
                If cbbDL_CPCard_No.Items.IndexOf(lstDL_CPCard.SelectedItem) < 0 Then
                    cbbDL_CPCard_No.Items.Add(lstDL_CPCard.SelectedItem)
                    cbbDL_CPCard_No.AutoCompleteCustomSource.Add(CStr(lstDL_CPCard.SelectedItem))
                End If

                lstDL_CPCard.Items.RemoveAt(lstDL_CPCard.SelectedIndex)
                lstDL_CPCard.SelectedIndex = 0
                cbbDL_CPCard_No.SelectedIndex = 0
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevel.Critical, "frmDownload_CPCard - Remove Button : " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Returns every listed card to the combo and autocomplete source, then empties the send list.
    ''' </summary>
    Private Sub btnDL_CPCard_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDL_CPCard_Clear.Click
        For i As Integer = 0 To lstDL_CPCard.Items.Count - 1
            cbbDL_CPCard_No.Items.Add(lstDL_CPCard.Items.Item(i))
            cbbDL_CPCard_No.AutoCompleteCustomSource.Add(CStr(lstDL_CPCard.Items.Item(i)))
        Next
        lstDL_CPCard.Items.Clear()
    End Sub
    ''' <summary>
    ''' Remove is enabled only while a list item is selected.
    ''' </summary>
    Private Sub lstDL_CPCard_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstDL_CPCard.SelectedIndexChanged
        If lstDL_CPCard.SelectedItem = Nothing Then
            btnDL_CPCard_Remove.Enabled = False
        Else
            btnDL_CPCard_Remove.Enabled = True
        End If
    End Sub
    Private Sub cbbDL_CPCard_No_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cbbDL_CPCard_No.KeyDown
        ' add card no into listbox when enter button is pressed
        If e.KeyCode = Keys.Enter Then
            AddCardNo(cbbDL_CPCard_No.Text)
        End If
    End Sub
    ''' <summary>
    ''' Works like pressing Enter in the combo, then selects the first remaining combo entry so the
    ''' box does not keep showing the number just moved.
    ''' </summary>
    Private Sub btnDL_CPCard_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDL_CPCard_Add.Click
        AddCardNo(cbbDL_CPCard_No.Text)
        If cbbDL_CPCard_No.Items.Count > 0 Then
            cbbDL_CPCard_No.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Requires at least one checked reader, and for option 2 at least one listed card. It then
    ''' clears any leftover cancel request and hands off to Upload or Remove by radio button; if
    ''' neither is checked nothing is sent.
    ''' </summary>
    Private Sub btnDLCard_Send_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDL_CPCard_Send.Click
        Try
            If clbDL_CPCard_Readers.CheckedItems.Count = 0 Then
                MsgBox("Please select reader.", MsgBoxStyle.Exclamation, "Car Park")
                Exit Sub
            End If

            If cboDL_CPCard_Options.SelectedIndex = 2 Then
                If lstDL_CPCard.Items.Count = 0 Then
                    MsgBox("Please select car park card no.", MsgBoxStyle.Exclamation, "Car Park")
                    Exit Sub
                End If
            End If

            StopSendCard = False
            If rdoDL_CPCard_Upload.Checked = True Then
                Upload()
            ElseIf rdoDL_CPCard_Remove.Checked = True Then
                Remove()
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevel.Critical, "frmDownload_CPCard - Send Command Button : " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Only raises the flag and hides the panel. The running loop can see the click only after its
    ''' DoEvents, which runs on even-numbered cards, so one more card may be sent after the click.
    ''' </summary>
    Private Sub btnPnlSendCard_Cancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPnlSendCard_Cancel.Click
        Try
            StopSendCard = True
            pbarDL_CPCard_Status.Value = 0
            pnlDL_CPCard_Status.Visible = False
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevel.Critical, "frmDownload_CPCard - btnPnlSendCard_Cancel_Click : " & ex.Message)
        End Try
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDL_CPCard_Close.Click
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Item 0 is the "All" entry added by LoadReaders; checking or unchecking it copies that state
    ''' to every other reader. Changing any other item leaves "All" as it is.
    ''' </summary>
    Private Sub clbDL_CPCard_Readers_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles clbDL_CPCard_Readers.ItemCheck
        Dim i As Integer
        If e.Index = 0 And e.NewValue = CheckState.Checked Then
            For i = 1 To (sender.Items.Count - 1)
                sender.SetItemChecked(i, True)
            Next
        ElseIf e.Index = 0 And e.NewValue = CheckState.Unchecked Then
            For i = 1 To (sender.Items.Count - 1)
                sender.SetItemChecked(i, False)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Shown when a batch finishes: hides the status panel and reloads readers and cards. Setting
    ''' option 0 runs the option handler if the index changes, which reloads them again. CardDigit
    ''' is kept from Load.
    ''' </summary>
    Private Sub btnDL_CPCard_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDL_CPCard_OK.Click
        Me.pnlDL_CPCard_Status.Visible = False

        SQL.DBServer = DBPath

        LoadReaders()
        LoadCards()


        cboDL_CPCard_Options.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' CheckCardNumDigit runs before anything can be sent, so CardDigit sets the card-number format
    ''' for every later command.
    ''' </summary>
    Private Sub frmDownload_CPCard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SQL.DBServer = DBPath

        CheckCardNumDigit()
        LoadReaders()
        LoadCards()


        ' On first load the index moves from -1 to 0, so the option handler fires, reloads cards
        ' and readers, and sets up the controls for sending every card.
        cboDL_CPCard_Options.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Rebuilds the reader checklist with "All" at index 0, followed by each ReaderTag in tag
    ''' order. Each row arrives as one string whose columns are split on "|". DeviceTagList and
    ''' UnitNoList are appended to but not cleared, so after reloads a tag can appear more than
    ''' once; IndexOf still finds its first, matching pair.
    ''' </summary>
    Private Sub LoadReaders()
        Dim strSQL As String
        Dim rec As ArrayList
        Dim i As Integer
        Dim row() As String

        Try
            ' With QueryCtrlType_MF = "WHERE a" and QueryCtrlType_CP = "b", the text reads "SELECT
            ' ReaderTag, UnitNo FROM Reader WHERE a AND b ORDER BY ReaderTag".
            strSQL = "SELECT ReaderTag, UnitNo FROM Reader " & QueryCtrlType_MF & " AND " & _
                        QueryCtrlType_CP & " ORDER BY ReaderTag"
            rec = New ArrayList
            Me.clbDL_CPCard_Readers.Items.Clear()
            Me.clbDL_CPCard_Readers.Items.Add("All")
            ' On failure the checklist holds only "All", and the user is told before the method
            ' returns.
            If SQL.ExecuteSQLQuery(strSQL, rec) = False Then
                MsgBox("Unable to load reader list from database!", vbOKOnly + vbExclamation, "")
                LOG.WriteErrLog(ErrorLevel.Critical, "frmDownload_CPCard - LoadReaders : Failed to retrieve info from Reader table <" & strSQL & ">")
                Exit Sub
            End If

            If rec.Count > 0 Then
                For i = 0 To rec.Count - 1
                    row = Split(rec.Item(i), "|")
                    Me.clbDL_CPCard_Readers.Items().Add(row(0))
                    DeviceTagList.Add(row(0))
                    UnitNoList.Add(row(1))
                Next
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevel.Critical, "frmDownload_CPCard - LoadReaders : " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Clears the send list and both range combos, then fills the range combos with every CP_Card
    ''' number, trimmed and in CardNo order. It uses its own connection, which hides the SQL field,
    ''' and closes it in Finally.
    ''' </summary>
    Private Sub LoadCards()
        Dim SQL As New clsDatabase
        Dim strSQL As String
        Dim rec As ArrayList
        Dim i As Integer
        Dim row() As String
        Dim CardNo() As String

        SQL.DBServer = DBPath
        Try
            strSQL = "SELECT CardNo from CP_Card ORDER BY CardNo"
            rec = New ArrayList
            lstDL_CPCard.Items.Clear()
            cboDL_CPCard_From.Items.Clear()
            cboDL_CPCard_To.Items.Clear()
            If SQL.ExecuteSQLQuery(strSQL, rec) = False Then
                MsgBox("Unable to load cards from database!", vbOKOnly + vbExclamation, "")
                LOG.WriteErrLog(ErrorLevel.Critical, "frmDownload_CPCard - LoadCard : Failed to retrieve info from CP_Card table <" & strSQL & ">")
                Exit Sub
            End If

            If rec.Count > 0 Then
                ReDim CardNo(rec.Count - 1)
                For i = 0 To rec.Count - 1
                    row = Split(rec.Item(i), "|")
                    CardNo(i) = Trim(row(0))
                Next
                ' The same array goes into both combos, so their indexes match, which is what the
                ' From/To handler compares.
                Me.cboDL_CPCard_From.Items.AddRange(CardNo)
                Me.cboDL_CPCard_To.Items.AddRange(CardNo)
            End If
            cboDL_CPCard_From.SelectedIndex = 0
            cboDL_CPCard_To.SelectedIndex = 0

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevel.Critical, "frmDownload_CPCard - LoadCards : " & ex.Message)
        Finally

            SQL.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same as LoadCards but keeps only cards whose SkipAPB equals the argument; the callers pass 0
    ''' or 1, which become "0" and "1".
    ''' </summary>
    Private Sub loadCPAntiPassBackCard(ByVal skipAPB As String)
        Dim SQL As New clsDatabase
        Dim strSQL As String
        Dim rec As ArrayList
        Dim i As Integer
        Dim row() As String
        Dim CardNo() As String

        SQL.DBServer = DBPath
        Try
            strSQL = "SELECT CardNo From CP_Card WHERE SkipAPB ='" & skipAPB & "' ORDER BY CardNo "
            rec = New ArrayList
            Me.lstDL_CPCard.Items.Clear()
            Me.cboDL_CPCard_From.Items.Clear()
            Me.cboDL_CPCard_To.Items.Clear()
            If SQL.ExecuteSQLQuery(strSQL, rec) = False Then
                MsgBox("Unable to load cards from database!", vbOKOnly + vbExclamation, "")
                LOG.WriteErrLog(ErrorLevel.Critical, "frmDownload_CPCard - LoadCard : Failed to retrieve info from CP_Card table <" & strSQL & ">")
                Exit Sub
            End If

            If rec.Count > 0 Then
                ReDim CardNo(rec.Count - 1)
                For i = 0 To rec.Count - 1
                    row = Split(rec.Item(i), "|")
                    CardNo(i) = Trim(row(0))
                Next
                Me.cboDL_CPCard_From.Items.AddRange(CardNo)
                Me.cboDL_CPCard_To.Items.AddRange(CardNo)
            End If
            cboDL_CPCard_From.SelectedIndex = 0
            cboDL_CPCard_To.SelectedIndex = 0

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevel.Critical, "frmDownload_CPCard - LoadCards : " & ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the manual-entry combo and its autocomplete source with every non-empty card number.
    ''' The combo is cleared only when the query returns rows, so an empty result leaves the old
    ''' entries in place.
    ''' </summary>
    Public Sub PopulateCards()
        ' This sub will not populdate cards already in the listbox
        Dim i As Integer
        Dim SQL As String = Nothing
        Dim rec As New ArrayList
        Dim row() As String
        Dim db As New clsDatabase
        Dim cn As Integer

        db.DBServer = DBPath

        Try
            SQL = "SELECT CardNo FROM CP_Card WHERE CardNo <> '' ORDER BY CardNo"
            If db.ExecuteSQLQuery(SQL, rec) = False Then
                MsgBox("Unable to load CP card no. from database.")
                LOG.WriteErrLog(ErrorLevel.Critical, "frmCP_Download_CPCard - PopulateCards : Failed to retrieve info from CP_Card table <" & SQL & ">")
                Exit Sub
            End If
            If rec.Count > 0 Then
                ' arrCardNo is sized for every row, while i counts only the cards kept, so i can
                ' end below rec.Count.
                ReDim arrCardNo(rec.Count - 1)
                cbbDL_CPCard_No.Items.Clear()
                cbbDL_CPCard_No.AutoCompleteCustomSource.Clear()

                i = 0
                For cn = 0 To rec.Count - 1
                    row = Split(CStr(rec.Item(cn)), "|")
                    If lstDL_CPCard.Items.IndexOf(Trim(row(0))) < 0 Then
                        arrCardNo(i) = Trim(row(0))
                        i = i + 1
                    End If
                Next

                cbbDL_CPCard_No.Items.AddRange(arrCardNo)
                cbbDL_CPCard_No.AutoCompleteCustomSource.AddRange(arrCardNo)
                cbbDL_CPCard_No.SelectedIndex = 0
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevel.Critical, "frmDownload_CPCard - PopulateCards : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Writes Value into SendBit for one card; SendCards passes mode - 1, so an upload stores 1 and
    ''' a removal 0. When CardDigit is "1" the number is first read as base 16 and rewritten as ten
    ''' decimal digits, e.g. "1A" becomes "0000000026". The update runs on the form's SQL field, and
    ''' db is only closed.
    ''' </summary>
    Private Sub UpdateCardSendBit(ByVal CardNo As String, ByVal Value As String)
        Dim db As New clsDatabase
        Dim str As String
        Dim strSend As String = Nothing


        db.DBServer = DBPath
        str = Nothing

        Try
            If CardDigit = "1" Then
                str = Convert.ToInt32(CardNo, 16)
                CardNo = String.Format("{0:0000000000}", +CInt(str))
            End If
            strSend = "UPDATE CP_Card SET SendBit = '" & Replace(Value, "'", "''") & "' WHERE CardNo = '" & Replace(CardNo, "'", "''") & "'"
            If SQL.ExecuteSQLCommand(strSend) = False Then
                MsgBox("Unable to update sendbit.")
                LOG.WriteErrLog(ErrorLevel.Critical, "frmDownload_CPCard - UpdateCardSendBit : Failed to update info to CP_Card table <" & strSend & ">")
                Exit Sub
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevel.Critical, "frmDownload_CPCard - UpdateCardSendBit : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub
    ''' <summary>
    ''' A number already in the list is ignored. The list stores the trimmed text, while the combo
    ''' and autocomplete removals use the text as typed.
    ''' </summary>
    Private Sub AddCardNo(ByVal sCardNo As String)
        'Add card no into temporary listbox
        If lstDL_CPCard.Items.IndexOf(sCardNo) < 0 Then
            lstDL_CPCard.Items.Add(Trim(sCardNo))
            cbbDL_CPCard_No.Items.Remove(sCardNo)
            cbbDL_CPCard_No.AutoCompleteCustomSource.Remove(sCardNo)
        End If
    End Sub
    ''' <summary>
    ''' Options 1, 3 and 4 share RangeCard, because it applies the SkipAPB filter for 3 and 4
    ''' itself; mode 2 means upload.
    ''' </summary>
    Private Sub Upload()
        If cboDL_CPCard_Options.SelectedIndex = 0 Then
            UploadAllCard()
        ElseIf cboDL_CPCard_Options.SelectedIndex = 1 Or cboDL_CPCard_Options.SelectedIndex = 3 Or cboDL_CPCard_Options.SelectedIndex = 4 Then
            RangeCard(2)
        ElseIf cboDL_CPCard_Options.SelectedIndex = 2 Then
            SelectedCard(2)
        End If
    End Sub
    ''' <summary>
    ''' Mode 1 means removal. Options 3 and 4 have no branch here, so choosing Remove with either of
    ''' them sends nothing.
    ''' </summary>
    Private Sub Remove()
        If cboDL_CPCard_Options.SelectedIndex = 0 Then
            RemoveAllCard()
        ElseIf cboDL_CPCard_Options.SelectedIndex = 1 Then
            RangeCard(1)
        ElseIf cboDL_CPCard_Options.SelectedIndex = 2 Then
            SelectedCard(1)
        End If
    End Sub
    ''' <summary>
    ''' Uploads every CP card that is not blocked and has a matching Cards row, since the inner join
    ''' drops the rest. Each row passes card number, expiry date and access tag to SendCards in mode
    ''' 2, and the progress bar advances once per card.
    ''' </summary>
    Private Sub UploadAllCard()
        Dim strSQL As String
        Dim rec As ArrayList
        Dim i As Integer
        Dim row() As String
        Dim SQL As New clsDatabase
        SQL.DBServer = DBPath


        Try
            strSQL = "SELECT CP_Card.CardNo, CP_Card.ExpiryDate, Cards.AccTag FROM Cards INNER JOIN CP_Card ON Cards.CardNo = CP_Card.CardNo WHERE CP_Card.Blocked <> '1'"
            rec = New ArrayList
            If SQL.ExecuteSQLQuery(strSQL, rec) = False Then
                MsgBox("Unable to retrieve information from database, send car park cards aborted!", vbOKOnly + vbExclamation, FrmTitle)
                LOG.WriteErrLog(ErrorLevel.Critical, "frmDownload_CPCard - UploadAllCard : Failed to retrieve info from CP_Card table <" & strSQL & ">")
                Exit Sub
            End If
            ' The status panel appears only after the query succeeds. Maximum counts cards, not
            ' card-and-reader pairs.
            pnlDL_CPCard_Status.Visible = True
            lblDL_CPCard_Processing.Visible = True
            btnPnlSendCard_Cancel.Visible = True
            pbarDL_CPCard_Status.Maximum = rec.Count

            If rec.Count > 0 Then

                For i = 0 To rec.Count - 1
                    row = Split(CStr(rec.Item(i)), "|")
                    SendCards(row(0), row(1), row(2), 2)
                    pbarDL_CPCard_Status.Value = i + 1
                    ' DoEvents on even indexes lets Cancel clicks and repaints through during the
                    ' batch; the flag check after it ends the batch without showing the success
                    ' label.
                    If i Mod 2 = 0 Then
                        System.Windows.Forms.Application.DoEvents()
                    End If
                    If StopSendCard = True Then
                        StopSendCard = False
                        Exit Sub
                    End If
                Next
            End If
            lblDL_CPCard_Successful.Visible = True
            btnDL_CPCard_OK.Visible = True
            lblDL_CPCard_Processing.Visible = False
            btnPnlSendCard_Cancel.Visible = False

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevel.Critical, "frmDownload_CPCard - UploadAllCard : " & ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Clears whole readers with one command per checked reader instead of one per card, then sets
    ''' SendBit to '0' for every CP card. The unit number is looked up by tag and padded to three
    ''' digits, e.g. "7" becomes "007", giving "&lt;QueuePrioMed&gt;,007CCC".
    ''' </summary>
    Private Sub RemoveAllCard()
        Dim db As New clsDatabase
        Dim i As Integer
        Dim strSQL As String = Nothing
        Dim strSend As String = Nothing
        Dim rec As New ArrayList
        Dim cn As Integer
        Dim row() As String
        Dim UnitNo As String

        db.DBServer = DBPath

        Try
            cn = 0
            ' rec is not cleared between readers, so each lookup's rows are added to the earlier
            ' ones and cn picks the cn-th row of that total; the progress Maximum grows along with
            ' it.
            For Each i In clbDL_CPCard_Readers.CheckedIndices
                strSQL = "SELECT UnitNo FROM Reader " & QueryCtrlType_MF & " AND ReaderTag = '" & _
                            Replace(clbDL_CPCard_Readers.Items(i).ToString, "'", "''") & "'"
                If db.ExecuteSQLQuery(strSQL, rec) = False Then
                    MsgBox("Unable to retrieve unit no from database.")
                    LOG.WriteErrLog(ErrorLevel.Critical, "frmDownload_CPCard - RemoveAllCard : Failed to retrieve info from Reader table <" & strSQL & ">")
                    Exit Sub
                End If
                pnlDL_CPCard_Status.Visible = True
                lblDL_CPCard_Processing.Visible = True
                btnPnlSendCard_Cancel.Visible = True
                pbarDL_CPCard_Status.Maximum = rec.Count

                If rec.Count > 0 Then
                    row = Split(CStr(rec.Item(cn)), "|")
                    If row(0).Length < 3 Then
                        UnitNo = row(0).PadLeft(3, "0")
                    Else
                        UnitNo = row(0)
                    End If
                    strSend = QueuePrioMed & "," & UnitNo & "CCC"

                    SendCmd.Invoke(strSend)
                    cn = cn + 1
                    pbarDL_CPCard_Status.Value = cn
                End If
                ' DoEvents runs once per reader, and this loop makes no cancel check.
                System.Windows.Forms.Application.DoEvents()
            Next
            ' This update has no WHERE, so it applies to every CP card.
            strSQL = "UPDATE CP_Card SET SendBit = '0'"
            If db.ExecuteSQLCommand(strSQL) = False Then
                MsgBox("Unable to update SendBit.")
                LOG.WriteErrLog(ErrorLevel.Critical, "frmDownload_CPCard - RemoveAllCard : Failed to update info to CP_Card table <" & strSQL & ">")
            End If

            lblDL_CPCard_Successful.Visible = True
            btnDL_CPCard_OK.Visible = True
            lblDL_CPCard_Processing.Visible = False
            btnPnlSendCard_Cancel.Visible = False
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevel.Critical, "frmDownload_CPCard - RemoveAllCard : " & ex.Message)
        Finally
            db.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Mode 2 uploads and mode 1 removes. The bounds come from the texts of the two range lists;
    ''' options 3 and 4 keep to the cards whose SkipAPB is 0 or 1.
    ''' </summary>
    Private Sub RangeCard(ByVal mode As Integer)
        Dim i As Integer
        Dim strSQL As String = Nothing
        Dim FromCardNo As String
        Dim ToCardNo As String
        Dim rec As New ArrayList
        Dim db As New clsDatabase
        Dim row() As String

        db.DBServer = DBPath

        Try
            FromCardNo = cboDL_CPCard_From.Text
            ToCardNo = cboDL_CPCard_To.Text
            ' The texts are compared as integers and swapped if they are reversed, e.g. From "500"
            ' and To "20" becomes 20 to 500. Text that is not a whole number in Int32 range
            ' throws; the catch logs it and nothing is sent.
            If CInt(cboDL_CPCard_From.Text) > CInt(cboDL_CPCard_To.Text) Then
                FromCardNo = cboDL_CPCard_To.Text
                ToCardNo = cboDL_CPCard_From.Text
            End If

            ' CardNo is cast to bigint before the bounds are compared, so "9" counts as below
            ' "10". Options 3 and 4 add the SkipAPB condition as a parameter.
            strSQL = "SELECT CP_Card.CardNo, CP_Card.ExpiryDate, Cards.AccTag FROM Cards INNER JOIN CP_Card ON Cards.CardNo = CP_Card.CardNo WHERE CAST(CP_Card.CardNo AS bigint) >= '" & Replace(FromCardNo, "'", "''") & "' AND CAST(CP_Card.CardNo AS bigint) <= '" & Replace(ToCardNo, "'", "''") & "' AND CP_Card.Blocked <> '1'" & If(cboDL_CPCard_Options.SelectedIndex > 2, " AND CP_Card.SkipAPB = @SkipAPB", "") & " ORDER BY CardNo"

            ' @SkipAPB is always passed but is used in the text only when the option index is
            ' above 2: "1" for option 4, otherwise "0".
            If db.ExecuteSQLQuery(strSQL, rec, New SqlParameter("@SkipAPB", If(cboDL_CPCard_Options.SelectedIndex = 4, "1", "0"))) = False Then
                MsgBox("Unable to retrieve car park card from database, upload cards aborted!", vbOKOnly + vbExclamation, "")
                LOG.WriteErrLog(ErrorLevel.Critical, "frmDownload_CPCard - RangeCard : Failed to retrieve info from CP_Card table <" & strSQL & ">")
                Exit Sub
            End If
            pnlDL_CPCard_Status.Visible = True
            lblDL_CPCard_Processing.Visible = True
            btnPnlSendCard_Cancel.Visible = True
            pbarDL_CPCard_Status.Maximum = rec.Count

            If rec.Count > 0 Then


                For i = 0 To rec.Count - 1
                    row = Split(CStr(rec.Item(i)), "|")
                    ' mode is passed through, so the same loop uploads or removes.
                    SendCards(row(0), row(1), row(2), mode)
                    pbarDL_CPCard_Status.Value = i + 1
                    If i Mod 2 = 0 Then
                        System.Windows.Forms.Application.DoEvents()
                    End If
                    If StopSendCard = True Then
                        StopSendCard = False
                        Exit Sub
                    End If
                Next
            End If
            lblDL_CPCard_Successful.Visible = True
            btnDL_CPCard_OK.Visible = True
            lblDL_CPCard_Processing.Visible = False
            btnPnlSendCard_Cancel.Visible = False
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevel.Critical, "frmDownload_CPCard - RangeCard : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Runs one lookup per listed card into the same rec, which is never cleared, so rec ends with
    ''' the rows for all listed cards in list order. A blocked card or one missing from Cards adds
    ''' no row, and any failed lookup aborts before anything is sent.
    ''' </summary>
    Private Sub SelectedCard(ByVal mode As Integer)
        Dim strSQL As String = Nothing
        Dim rec As New ArrayList
        Dim cn As Integer
        Dim i As Integer
        Dim db As New clsDatabase
        Dim row() As String

        db.DBServer = DBPath

        Try

            For i = 0 To lstDL_CPCard.Items.Count - 1
                strSQL = "SELECT CP_Card.CardNo, CP_Card.ExpiryDate, Cards.AccTag " & _
                         "FROM CP_Card INNER JOIN Cards ON CP_Card.CardNo = Cards.CardNo " & _
                         "WHERE CP_Card.CardNo = '" & lstDL_CPCard.Items.Item(i).ToString.Trim.Replace("'", "''") & _
                         "' AND CP_Card.Blocked <> '1' ORDER BY CardNo"
                If db.ExecuteSQLQuery(strSQL, rec) = False Then
                    MsgBox("Unable to retrieve car park card information from database, send cards aborted!", _
                           vbOKOnly + vbExclamation, FrmTitle)
                    LOG.WriteErrLog(ErrorLevel.Critical, "frmDownload_CPCard - SelectedCard : Failed to retrieve info from CP_Card table<" & strSQL & ">")
                    Exit Sub
                End If
            Next
            pnlDL_CPCard_Status.Visible = True
            lblDL_CPCard_Processing.Visible = True
            btnPnlSendCard_Cancel.Visible = True
            ' Maximum counts the rows found, which can be fewer than the listed cards.
            pbarDL_CPCard_Status.Maximum = rec.Count

            If rec.Count > 0 Then

                For cn = 0 To rec.Count - 1
                    row = Split(CStr(rec.Item(cn)), "|")
                    SendCards(row(0), row(1), row(2), mode)
                    pbarDL_CPCard_Status.Value = cn + 1
                    If cn Mod 2 = 0 Then
                        System.Windows.Forms.Application.DoEvents()
                    End If
                    If StopSendCard = True Then
                        StopSendCard = False
                        Exit Sub
                    End If
                Next
            End If

            lblDL_CPCard_Successful.Visible = True
            btnDL_CPCard_OK.Visible = True
            lblDL_CPCard_Processing.Visible = False
            btnPnlSendCard_Cancel.Visible = False

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevel.Critical, "frmDownload_CPCard - SelectedCard : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Sends one card to each checked reader except "All", then writes one audit entry and updates
    ''' SendBit once, however many readers were checked. Mode 2 looks up the card's access on each
    ''' reader and sends only for the FreeAccTZ timezone; mode 1 builds a removal from the reader's
    ''' cached unit number.
    ''' </summary>
    Private Sub SendCards(ByVal CardNo As String, ByVal eDate As String, ByVal AccTag As String, ByVal mode As Integer)
        Dim strSQL As String = Nothing
        Dim rec As New ArrayList
        Dim strSend As String = Nothing
        Dim CardNoHex As String = Nothing
        Dim dblCardNo As Int64
        Dim i As Integer
        Dim row() As String
        Dim aDay As String
        Dim AccessMode As String
        Dim db As New clsDatabase
        Dim UnitNo As String


        db.DBServer = DBPath

        Try
            ' Moves focus to Cancel, so the batch can be stopped from the keyboard.
            btnPnlSendCard_Cancel.Focus()

            For Each i In clbDL_CPCard_Readers.CheckedIndices
                If clbDL_CPCard_Readers.Items(i).ToString <> "All" Then
                    ' With CardDigit "1" the decimal number is sent as upper-case hex padded to
                    ' six characters, e.g. "255" gives "0000FF"; longer hex is left as it is. Any
                    ' other CardDigit sends the stored text unchanged.
                    If CardDigit = "1" Then
                        dblCardNo = Convert.ToInt64(CardNo)
                        CardNoHex = dblCardNo.ToString("X")
                        If CardNoHex.Length < 6 Then
                            CardNoHex = CardNoHex.PadLeft(6, "0")
                        End If
                    Else
                        CardNoHex = CardNo
                    End If
                    If mode = 2 Then
                        ' Joins the card's access group to the timezone sets of this reader tag
                        ' for this card and access tag; row(0) is the unit number and row(3) the
                        ' timezone tag.
                        strSQL = "SELECT Reader.UnitNo, Cards.PIN, Accessibility.SetNo, " & _
                                 "ReaderTimezone.TZTag, Reader.ControllerType, Cards.Expiry_Date " & _
                                 "FROM Cards INNER JOIN Accessibility ON " & _
                                 "Cards.AccTag = Accessibility.AccTag INNER JOIN ReaderTimezone ON " & _
                                 "Accessibility.DoorTag = ReaderTimezone.ReaderTag INNER JOIN Reader ON " & _
                                 "Reader.ReaderTag = ReaderTimezone.ReaderTag AND " & _
                                 "Accessibility.SetNo = ReaderTimezone.SetNo AND " & _
                                 "Accessibility.DoorTag = '" & Replace(clbDL_CPCard_Readers.Items(i).ToString, "'", "''") & _
                                 "' AND Cards.CardNo = '" & Replace(CardNo, "'", "''") & _
                                 "' AND Accessibility.AccTag = '" & Replace(AccTag, "'", "''") & "'"
                        ' Cleared for each reader so that row 0 belongs to the current reader.
                        rec.Clear()
                        If db.ExecuteSQLQuery(strSQL, rec) = False Then
                            MsgBox("Unable to load send card information from database.")
                            ' Exit Sub here also skips the audit entry and the SendBit update for
                            ' this card.
                            Exit Sub
                        End If

                        If rec.Count > 0 Then
                            ' Only the first matching row is used when several sets match.
                            row = Split(CStr(rec.Item(0)), "|")
                            If row(0).Length < 3 Then
                                UnitNo = row(0).PadLeft(3, "0")
                            Else
                                UnitNo = row(0)
                            End If
                            AccessMode = "00"
                            ' The controller gets the day before the expiry date (yyyyMMdd) as
                            ' yyMMdd, so "20250301" gives 250228. A date that does not parse throws,
                            ' and the catch below then skips the audit entry and the SendBit update.
                            aDay = DateTime.ParseExact(Trim(eDate), "yyyyMMdd", Nothing).AddDays(-1).ToString("yyMMdd")
                            ' A row with any other timezone tag sends nothing for this reader.
                            ' With unit "007", card "0000FF" and day 250228, the command is
                            ' "<QueuePrioMed>,007CCA0000FF25022800", ending with access mode 00.
                            If row(3) = "FreeAccTZ" Then
                                strSend = QueuePrioMed & "," & UnitNo & "CCA" & CardNoHex & aDay & AccessMode

                                SendCmd.Invoke(strSend)

                                ' SendAPB follows each upload on the same reader and rereads
                                ' SkipAPB for the card itself.
                                SendAPB(UnitNo.Trim, CardNo, clbDL_CPCard_Readers.Items(i).ToString)


                            End If


                        End If

                    ElseIf mode = 1 Then
                        Dim DevUnitNo As String
                        ' Finds the reader tag in DeviceTagList and takes the unit number at the
                        ' same index in UnitNoList, so removal needs no database lookup.
                        DevUnitNo = CStr(UnitNoList(Me.DeviceTagList.IndexOf(clbDL_CPCard_Readers.Items(i).ToString)))
                        If DevUnitNo.Length < 3 Then DevUnitNo = DevUnitNo.PadLeft(3, "0")
                        ' Unit "12" and card "0000FF" give "<QueuePrioMed>,012CCD0000FF".
                        strSend = QueuePrioMed & "," & DevUnitNo & "CCD" & CardNoHex
                        SendCmd.Invoke(strSend)
                    End If
                End If
            Next

            ' The audit entry and the SendBit update run even when no command was sent for this
            ' card.
            If mode = 2 Then
                AuditTrail("User uploaded CPcards to controller.", "CPCards uploaded to controller")
            ElseIf mode = 1 Then
                AuditTrail("User removed CPcards from controller.", "CPCards removed from controller")
            End If
            ' mode - 1 turns 2 into 1 and 1 into 0.
            UpdateCardSendBit(CardNo, mode - 1)

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevel.Critical, "frmDownload_CPCard - SendCards : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Inserts one row without a column list, so the values must follow the AuditTrail column
    ''' order: date as yyyyMMdd, time as HHmmss, user, Data, computer name, form name, Action. Date
    ''' and time come from two separate Now calls.
    ''' </summary>
    Private Sub AuditTrail(ByVal Data As String, ByVal Action As String)
        Dim SQL As clsDatabase
        Dim strSQL As String
        Dim ComputerName As String = My.Computer.Name

        strSQL = "INSERT INTO AuditTrail VALUES ('" _
     & Date.Now.ToString("yyyyMMdd") & "', '" _
     & Date.Now.ToString("HHmmss") & "', '" _
     & Replace(User, "'", "''") & "', '" _
     & Data & "','" _
     & ComputerName & "','" _
     & "frmDownload_CPCard','" _
     & Action & "')"

        SQL = New clsDatabase
        SQL.DBServer = DBPath

        Try
            If SQL.ExecuteSQLCommand(strSQL) = False Then
                MsgBox("Unable to insert data into Audit Trail", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(ErrorLevel.Critical, "frmDownload_CPCard - AuditTrail : Failed to insert info to AuditTrail table <" & strSQL & ">")
                Exit Sub
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevel.Critical, "frmDelCPCard - AuditTrail : " & ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Sends the card's SkipAPB setting to one reader: suffix "03" when SkipAPB is 1, otherwise
    ''' "00". When CardDigit is "1" the card number is converted to hex as in SendCards, and a card
    ''' with no CP_Card row gets no command.
    ''' </summary>
    Private Sub SendAPB(ByVal ReaderUnitNo As String, ByVal CardNo As String, ByVal ReaderTag As String)
        Dim strSend As String, strSQL As String, strSkipAPB As String
        Dim rec As ArrayList
        Dim CardNoHex As String
        Dim db As New clsDatabase
        Dim dblCardNo As Int64

        db.DBServer = DBPath

        Try
            ' e.g. "7" becomes "007".
            If ReaderUnitNo.Length < 3 Then ReaderUnitNo = ReaderUnitNo.PadLeft(3, "0")
            strSQL = "SELECT SkipAPB FROM CP_Card WHERE CardNo = '" & Replace(CardNo, "'", "''") & "'"
            rec = New ArrayList
            ' This value is replaced below before anything is sent, and it is never passed to
            ' SendCmd as it stands.
            strSend = QueuePrioMed & "," & ReaderUnitNo & "CCA"
            If db.ExecuteSQLQuery(strSQL, rec) = False Then
                MsgBox("Unable to retrieve SkipAPB data from the database.", vbOKOnly + vbCritical, FrmTitle)
                LOG.WriteErrLog(ErrorLevel.Critical, "frmDownload_CPCard - SendAPB : Failed to retrieve info from CP_Card table <" & strSQL & ">")
                Exit Sub
            End If
            If rec.Count > 0 Then
                If CardDigit = "1" Then
                    dblCardNo = Convert.ToInt64(CardNo)
                    CardNoHex = dblCardNo.ToString("X")
                    If CardNoHex.Length < 6 Then
                        CardNoHex = CardNoHex.PadLeft(6, "0")
                    End If
                    CardNo = CardNoHex
                End If

                Dim row() As String
                row = Split(CStr(rec.Item(0)), "|")
                strSkipAPB = row(0)
                ' The string is compared with the number 1 through VB's implicit conversion, so
                ' "1" matches; a non-numeric value throws and the catch logs it.
                If strSkipAPB = 1 Then
                    strSend = QueuePrioMed & "," & ReaderUnitNo & "CAE" & CardNo & "03"
                Else
                    strSend = QueuePrioMed & "," & ReaderUnitNo & "CAE" & CardNo & "00"
                End If
                SendCmd.Invoke(strSend)

            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevel.Critical, "frmDownload_CP_Card - SendAPB : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Copies CardNumberDigit from the first SystemInformation row into CardDigit. If the query
    ''' fails or returns no rows, CardDigit keeps its previous value.
    ''' </summary>
    Private Sub CheckCardNumDigit()
        Dim SQL As String = "SELECT CardNumberDigit FROM SystemInformation"
        Dim rec As New ArrayList
        Dim db As New clsDatabase
        Dim row() As String = Nothing

        db.DBServer = DBPath
        Try
            If db.ExecuteSQLQuery(SQL, rec) = False Then
                MsgBox("Unable to load Card Number Digit.", MsgBoxStyle.OkOnly)
                LOG.WriteErrLog(ErrorLevel.Critical, "frmMain - CheckCardNumDigit : Failed to retrieve info from SystemInformation table <" & SQL & ">")
                Exit Sub
            End If

            If rec.Count > 0 Then
                row = Split(CStr(rec.Item(0)), "|")
                CardDigit = row(0)
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevel.Critical, "frmMain - CheckCardNumDigit : " & ex.Message)
        Finally
            db.Close()
        End Try


    End Sub
End Class
