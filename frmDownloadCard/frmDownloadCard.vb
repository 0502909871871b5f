''' <summary>
''' Pushes access-card records from the database to controllers, or deletes them, by building text
''' commands and handing each one to the SendCmd delegate. The user checks readers in clbDLCard_Rdr,
''' whose index 0 is "All", and picks a card scope in cboDLCard_Options. Upload and Remove route
''' that scope to an all-cards, range or selected-cards routine, and each of those calls SendCards
''' once per card. SendCards queries every checked reader, queues commands, then writes the card's
''' SendBit. Each database method opens its own clsDB.clsDatabase on DBPath, closes it in Finally,
''' and reads rows as pipe-separated strings.
''' </summary>
Public Class frmDownloadCard

    Public SQL As New clsDB.clsDatabase
    Public LOG As New clsLogs.clsLogs
    ''' <summary>
    ''' Cancel flag set by btnPnlSendCard_Cancel. The range, selected and all-cards loops test it
    ''' after each card, stop, and clear it again.
    ''' </summary>
    Private StopSendCard As Boolean = False
    ''' <summary>
    ''' Copied into DBServer of every clsDB.clsDatabase this form creates, so it must be set before
    ''' the form loads, when the load handler queries at once.
    ''' </summary>
    Public DBPath As String
    Public QueuePrioLow As Integer
    ''' <summary>
    ''' Every command string this form queues begins with this value followed by a comma.
    ''' </summary>
    Public QueuePrioMed As Integer
    Public QueuePrioHigh As Integer
    ''' <summary>
    ''' Receives each finished command as priority, comma, three-digit unit number, command letters
    ''' and arguments; this form hands commands only to this delegate.
    ''' </summary>
    Public SendCmd As SendCmdDelegate
    Public User As String

    ''' <summary>
    ''' Card numbers counted toward the Demo limit in SendCards; it is touched only when arrModule
    ''' holds "Demo", and it is cleared when the limit is exceeded.
    ''' </summary>
    Private aCards As New ArrayList
    ''' <summary>
    ''' Set when the Demo limit is exceeded. RangeCard and SelectedCard test it before each card,
    ''' UploadAllCard once before its loop, and each clears it when it stops.
    ''' </summary>
    Private StopSend As Boolean

    ''' <summary>
    ''' Condition negated with NOT in the reader-list query, so readers it matches are left out of
    ''' clbDLCard_Rdr.
    ''' </summary>
    Public QueryCtrlType_CP As String
    ''' <summary>
    ''' Pasted straight after "FROM Reader" in every reader query here and followed by AND, so it
    ''' has to supply the WHERE keyword and a complete condition.
    ''' </summary>
    Public QueryCtrlType_MF As String
    ''' <summary>
    ''' Module names. "Demo" caps sends in SendCards, and "Demo" or "LiftLimit" limits how many
    ''' readers the "All" checkbox can tick.
    ''' </summary>
    Public arrModule As New ArrayList
    ''' <summary>
    ''' Filled by PopulateCards with card numbers not yet in lstDLCard_CardByAcc, then trimmed to
    ''' that count and loaded into cbbDLCard_Add.
    ''' </summary>
    Private arrCardNo() As String

    Private FrmTitle As String = "MAIS 2 Client"
    ''' <summary>
    ''' Read from SystemInformation at load. The value "1" makes SendCards send card numbers as hex,
    ''' and any other value sends them as stored.
    ''' </summary>
    Public CardDigit As String

    Public Delegate Sub SendCmdDelegate(ByVal str As String)

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a quoted SQL literal, e.g. ab'c becomes
    ''' ab''c; card numbers, tags and audit text quoted into queries here pass through it.
    ''' </summary>
    Private Function SqlText(ByVal Value As String) As String
        Return Replace(Value, "'", "''")
    End Function

    ''' <summary>
    ''' Moves every card in the chosen list back into the picker combo and its autocomplete source,
    ''' then empties the list, undoing AddCardNo for all entries at once.
    ''' </summary>
    Private Sub btnDLCard_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDLCard_Clear.Click
        For i As Integer = 0 To lstDLCard_CardByAcc.Items.Count - 1
            cbbDLCard_Add.Items.Add(lstDLCard_CardByAcc.Items(i))
            cbbDLCard_Add.AutoCompleteCustomSource.Add(CStr(lstDLCard_CardByAcc.Items(i)))
        Next
        lstDLCard_CardByAcc.Items.Clear()
    End Sub

    ''' <summary>
    ''' Opens frmCardSelect_Download modally with the current accessibility group text as AccTag,
    ''' and disposes it once ShowDialog returns.
    ''' </summary>
    Private Sub btnDLCard_Select_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDLCard_Select.Click
        Try
            Dim frm As New frmCardSelect_Download
            frm.AccTag = cboDLCard_AccGrp.Text
            frm.ShowDialog(Me)
            frm.Dispose()
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ErrLevel.Err1, "frmDownloadCard - Select Button : " & ex.Message)
        End Try
    End Sub

    Private Sub btnDLCard_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDLCard_Close.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Entry point for both upload and remove. A reader must be checked first. Options 2 and 3 send
    ''' only what is in lstDLCard_CardByAcc, so an empty list is refused there, while the other
    ''' options build their card set from the database. If neither radio button is checked, nothing
    ''' is sent.
    ''' </summary>
    Private Sub btnDLCard_Send_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDLCard_Send.Click
        Try
            If clbDLCard_Rdr.CheckedItems.Count = 0 Then
                MsgBox("Please select reader.")
            Else

                If cboDLCard_Options.SelectedIndex = 2 Or cboDLCard_Options.SelectedIndex = 3 Then
                    If lstDLCard_CardByAcc.Items.Count = 0 Then
                        MsgBox("Please select card.")
                        Exit Sub
                    End If
                End If

                'Upload Cards
                If rdoDLCard_Upload.Checked Then
                    Upload()
                    'Remove Cards
                ElseIf rdoDLCard_Remove.Checked Then
                    Remove()
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ErrLevel.Err1, "frmDownloadCard - btnDLCard_Send_Click : " & ex.Message)
        End Try
    End Sub

    Private Sub btnPnlSendCard_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPnlSendCard_Cancel.Click
        Try
            ' Only raises the flag and hides the panel. The running send loop notices the flag
            ' after its current card, because the Application.DoEvents calls in those loops are
            ' what let this click run during a send.
            StopSendCard = True
            pbarStatus.Value = 0
            pnlStatus.Visible = False
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ErrLevel.Err1, "frmDownloadCard - btnPnlSendCard_Cancel_Click : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Moves the selected card back to the picker, adding it to the combo and autocomplete source
    ''' only when the combo does not already hold it, so repeated add and remove cycles do not
    ''' duplicate entries.
    ''' </summary>
    Private Sub btnDLCard_Remove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDLCard_Remove.Click
        Try
            If lstDLCard_CardByAcc.SelectedIndex >= 0 Then
                If Me.cbbDLCard_Add.Items.IndexOf(lstDLCard_CardByAcc.SelectedItem) < 0 Then
                    cbbDLCard_Add.Items.Add(lstDLCard_CardByAcc.SelectedItem)
                    cbbDLCard_Add.AutoCompleteCustomSource.Add(CStr(lstDLCard_CardByAcc.SelectedItem))
                End If
                lstDLCard_CardByAcc.Items.RemoveAt(lstDLCard_CardByAcc.SelectedIndex)
                lstDLCard_CardByAcc.SelectedIndex = 0
                Me.cbbDLCard_Add.SelectedIndex = 0
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ErrLevel.Err1, "frmDownloadCard - btnDLCard_Remove_Click : " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds cboDLCard_AccGrp as "All" followed by each distinct AccTag. On query failure the
    ''' combo stays empty, because it was cleared before the query ran.
    ''' </summary>
    Private Sub LoadAccGroup()
        Dim SQLQuery As String = "SELECT DISTINCT AccTag FROM Accessibility ORDER BY AccTag"
        Dim strResult As New ArrayList
        Dim SQL As New clsDB.clsDatabase
        SQL.DBServer = DBPath

        Try
            cboDLCard_AccGrp.Items.Clear()
            If SQL.ExecuteSQLQuery(SQLQuery, strResult) = False Then
                MsgBox("Unable to load accessibility from database.")
                LOG.WriteErrLog(ErrorLog.ErrLevel.Err1, "frmDownloadCard - LoadAccGroup : Failed to retrieve info from Accessibility table <" & SQLQuery & ">")
                Exit Sub
            End If

            cboDLCard_AccGrp.Items.Add("All")
            ' Moving the selection to index 0 raises cboDLCard_AccGrp_SelectedIndexChanged, which
            ' reloads the reader list and the card picker for "All".
            cboDLCard_AccGrp.SelectedIndex = 0

            If strResult.Count > 0 Then
                For i As Integer = 0 To strResult.Count - 1
                    ' Only the first pipe-separated field of each row is used.
                    Dim Data() As String = Split(strResult.Item(i), "|")
                    cboDLCard_AccGrp.Items.Add(Data(0))
                Next
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ErrLevel.Err1, "frmDownloadCard - LoadAccGroup : " & ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Lists readers that pass QueryCtrlType_MF and fail QueryCtrlType_CP, sorted by tag. "All" is
    ''' added before the query so it sits at index 0 even when the query fails;
    ''' clbDLCard_Rdr_ItemCheck relies on that position, and the send routines skip the entry by its
    ''' name.
    ''' </summary>
    Private Sub LoadReaders()
        Dim SQLQuery As String
        Dim strResult As New ArrayList

        SQLQuery = "SELECT ReaderTag FROM Reader " & QueryCtrlType_MF & " AND " & " NOT " & QueryCtrlType_CP & " ORDER BY ReaderTag"

        Dim SQL As New clsDB.clsDatabase
        SQL.DBServer = DBPath

        Try

            clbDLCard_Rdr.Items.Clear()
            clbDLCard_Rdr.Items.Add("All")

            If SQL.ExecuteSQLQuery(SQLQuery, strResult) = False Then
                MsgBox("Unable to load reader list from database!", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(ErrorLog.ErrLevel.Err1, "frmDownloadCard - LoadReaders : Failed to retrieve info from Reader table <" & SQLQuery & ">")
                Exit Sub
            End If

            If strResult.Count > 0 Then
                Dim arrReader() As String
                ReDim arrReader(strResult.Count - 1)

                For i As Integer = 0 To strResult.Count - 1
                    Dim Data() As String = Split(strResult.Item(i), "|")
                    arrReader(i) = Trim(Data(0))
                Next

                ' Tags are trimmed before display, and SendCards and RemoveAllCard later quote
                ' these trimmed names back into their Reader and Accessibility queries.
                clbDLCard_Rdr.Items.AddRange(arrReader)
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ErrLevel.Err1, "frmDownloadCard - LoadReaders : " & ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Used when one accessibility group is chosen. The group's DoorTag values become the reader
    ''' entries, so only doors listed for that group are offered, again after a leading "All".
    ''' </summary>
    Private Sub LoadReaders(ByVal AccTag As String)
        Dim SQLQuery As String
        Dim strResult As New ArrayList

        SQLQuery = "SELECT DoorTag FROM Accessibility WHERE AccTag = '" & SqlText(AccTag) & "'"

        Dim SQL As New clsDB.clsDatabase
        SQL.DBServer = DBPath

        Try

            clbDLCard_Rdr.Items.Clear()
            clbDLCard_Rdr.Items.Add("All")

            If SQL.ExecuteSQLQuery(SQLQuery, strResult) = False Then
                MsgBox("Unable to load reader list from database!", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(ErrorLog.ErrLevel.Err1, "frmDownloadCard - LoadReaders : Failed to retrieve info from Accessibility table <" & SQLQuery & ">")
                Exit Sub
            End If

            If strResult.Count > 0 Then
                Dim arrReader() As String
                ReDim arrReader(strResult.Count - 1)

                For i As Integer = 0 To strResult.Count - 1
                    Dim Data() As String = Split(strResult.Item(i), "|")
                    arrReader(i) = Trim(Data(0))
                Next

                clbDLCard_Rdr.Items.AddRange(arrReader)
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ErrLevel.Err1, "frmDownloadCard - LoadReaders(AccTag) : " & ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Fills both range combos with the same distinct card list and selects the first entry in
    ''' each. The query has no ORDER BY, so combo order need not be numeric, and RangeCard compares
    ''' the chosen values itself. With no cards, both combos stay empty.
    ''' </summary>
    Private Sub LoadCards()
        Dim SQLQuery As String
        Dim strResult As New ArrayList

        SQLQuery = "SELECT DISTINCT CardNo FROM Cards"

        Dim SQL As New clsDB.clsDatabase
        SQL.DBServer = DBPath

        Try
            cboDLCard_CardFrom.Items.Clear()
            cboDLCard_CardTo.Items.Clear()

            If SQL.ExecuteSQLQuery(SQLQuery, strResult) = False Then
                MsgBox("Unable to load cards from database!", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(ErrorLog.ErrLevel.Err1, "frmDownloadCard - LoadCards : Failed to retrieve info from Cards table <" & SQLQuery & ">")
                Exit Sub
            End If

            If strResult.Count > 0 Then
                Dim arrCards() As String
                ReDim arrCards(strResult.Count - 1)

                For i As Integer = 0 To strResult.Count - 1
                    Dim Data() As String = Split(strResult.Item(i), "|")
                    arrCards(i) = Trim(Data(0))
                Next

                cboDLCard_CardFrom.Items.AddRange(arrCards)
                cboDLCard_CardTo.Items.AddRange(arrCards)
                ' Each of these assignments raises cboDLCard_CardFrom_SelectedIndexChanged, which
                ' finds both indices equal and changes nothing.
                cboDLCard_CardFrom.SelectedIndex = 0
                cboDLCard_CardTo.SelectedIndex = 0
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ErrLevel.Err1, "frmDownloadCard - LoadCards : " & ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same as LoadCards but limited to cards whose SkipAPB equals skip. Options 4 and 5 call it
    ''' with the integers 0 and 1, which reach the String parameter as "0" and "1".
    ''' </summary>
    Private Sub loadAntiPassbackCard(ByVal skip As String)
        Dim SQLQuery As String
        Dim strResult As New ArrayList

        SQLQuery = "SELECT Distinct CardNo From Cards Where SkipAPB = '" & SqlText(skip) & "'"

        Dim SQL As New clsDB.clsDatabase
        SQL.DBServer = DBPath

        Try
            cboDLCard_CardFrom.Items.Clear()
            cboDLCard_CardTo.Items.Clear()

            If SQL.ExecuteSQLQuery(SQLQuery, strResult) = False Then
                MsgBox("Unable to load cards from database!", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(ErrorLog.ErrLevel.Err1, "frmDownloadCard - LoadCards : Failed to retrieve info from Cards table <" & SQLQuery & ">")
                Exit Sub
            End If

            If strResult.Count > 0 Then
                Dim arrCards() As String
                ReDim arrCards(strResult.Count - 1)

                For i As Integer = 0 To strResult.Count - 1
                    Dim Data() As String = Split(strResult.Item(i), "|")
                    arrCards(i) = Trim(Data(0))
                Next

                cboDLCard_CardFrom.Items.AddRange(arrCards)
                cboDLCard_CardTo.Items.AddRange(arrCards)
                cboDLCard_CardFrom.SelectedIndex = 0
                cboDLCard_CardTo.SelectedIndex = 0
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ErrLevel.Err1, "frmDownloadCard - LoadCards : " & ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub


    'Loads lstDLCard_CardByAcc
    Private Sub cboDLCard_Options_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDLCard_Options.SelectedIndexChanged
        ' Switches the visible controls to suit the card scope. LoadCards runs first for every
        ' option, so options 4 and 5 then overwrite the range combos with their anti-passback
        ' subset. Options 4 and 5 keep whatever reader list was loaded before, while the other
        ' options reload the full reader list.
        Try
            'Reload Cards/Readers
            LoadCards()

            'If All Cards selected
            If cboDLCard_Options.SelectedIndex = 0 Then
                lblDLCard_CardFrom.Visible = False
                lblDLCard_CardTo.Visible = False
                cboDLCard_CardFrom.Visible = False
                cboDLCard_CardTo.Visible = False
                cboDLCard_AccGrp.Visible = False
                grpboxDLCard_CardByAcc.Visible = False
                LoadReaders()
            ElseIf cboDLCard_Options.SelectedIndex = 1 Then 'For A range of cards
                lblDLCard_CardFrom.Text = "From"
                lblDLCard_CardFrom.Visible = True
                lblDLCard_CardTo.Visible = True
                cboDLCard_CardFrom.Visible = True
                cboDLCard_CardTo.Visible = True
                cboDLCard_AccGrp.Visible = False
                grpboxDLCard_CardByAcc.Visible = False
                LoadReaders()

            ElseIf cboDLCard_Options.SelectedIndex = 2 Then 'For Selected cards
                lblDLCard_CardFrom.Visible = False
                lblDLCard_CardTo.Visible = False
                cboDLCard_CardFrom.Visible = False
                cboDLCard_CardTo.Visible = False
                cboDLCard_AccGrp.Visible = False
                grpboxDLCard_CardByAcc.Visible = True
                ' The group combo is hidden for this option, but its text is reset to "All", and
                ' PopulateCards with no argument then offers every card that has any group.
                cboDLCard_AccGrp.Text = "All"
                LoadReaders()
                PopulateCards()


            ElseIf cboDLCard_Options.SelectedIndex = 3 Then        'For Cards by accessibility
                lblDLCard_CardFrom.Text = "Accessibility Group"
                lblDLCard_CardFrom.Visible = True
                lblDLCard_CardTo.Visible = False
                cboDLCard_CardFrom.Visible = False
                cboDLCard_CardTo.Visible = False
                cboDLCard_AccGrp.Visible = True
                grpboxDLCard_CardByAcc.Visible = True
                ' Option 3 fills no card picker here; the picker is refilled when a group is
                ' chosen in cboDLCard_AccGrp.
                LoadReaders()

            ElseIf cboDLCard_Options.SelectedIndex = 4 Then        'For Users with Anti-Passback feature set
                loadAntiPassbackCard(0)
                lblDLCard_CardFrom.Visible = True
                lblDLCard_CardTo.Visible = True
                cboDLCard_CardFrom.Visible = True
                cboDLCard_CardTo.Visible = True
                cboDLCard_AccGrp.Visible = False
                grpboxDLCard_CardByAcc.Visible = False


            ElseIf cboDLCard_Options.SelectedIndex = 5 Then        'For Users skipping Anti-Passback

                loadAntiPassbackCard(1)
                lblDLCard_CardFrom.Visible = True
                lblDLCard_CardTo.Visible = True
                cboDLCard_CardFrom.Visible = True
                cboDLCard_CardTo.Visible = True
                cboDLCard_AccGrp.Visible = False
                grpboxDLCard_CardByAcc.Visible = False

            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ErrLevel.Err1, "frmDownloadCard - cboDLCard_Options_SelectedIndexChanged : " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Writes the card's SendBit. SendCards passes mode minus one, so an upload stores "1" and a
    ''' removal stores "0". A failure shows a message but does not stop the caller.
    ''' </summary>
    Private Sub UpdateCardSendBit(ByVal CardNo As String, ByVal Value As String)
        Dim SQL As New clsDB.clsDatabase
        SQL.DBServer = DBPath
        Dim SQLQuery As String

        Try
            SQLQuery = "UPDATE Cards SET SendBit = '" & SqlText(Value) & "' WHERE CardNo = '" & SqlText(CardNo) & "'"
            If SQL.ExecuteSQLCommand(SQLQuery) = False Then
                MsgBox("Unable to set sendbit.")
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ErrLevel.Err1, "frmDownloadCard - UpdateCardSendBit : " & ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub

    ''' <summary>
    ''' "All" restores the full reader list and every card with a group. Any other group limits the
    ''' readers to that group's doors and the picker to that group's cards.
    ''' </summary>
    Private Sub cboDLCard_AccGrp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDLCard_AccGrp.SelectedIndexChanged
        Try
            If cboDLCard_AccGrp.Text = "All" Then
                LoadReaders()
                PopulateCards()
            Else
                LoadReaders(cboDLCard_AccGrp.Text.Trim())
                PopulateCards(Trim(cboDLCard_AccGrp.Text))
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ErrLevel.Err1, "frmDownloadCard - cboDLCard_AccGrp_SelectedIndexChanged : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Queues the commands for one card on every checked reader except "All". AccTag is the card's
    ''' own group and limits the upload join to that group's doors. After the reader loop the card's
    ''' SendBit is written; an early Exit Sub, on a query failure or at the Demo limit, skips that
    ''' write.
    ''' </summary>
    Private Sub SendCards(ByVal CardNo As String, ByVal AccTag As String, ByVal mode As Integer)
        'mode 1 = remove
        'mode 2 = send
        Dim Key As String = Nothing
        Dim SQLQuery As String = Nothing
        Dim strResult As New ArrayList
        Dim Command As String = Nothing

        ' Eight-digit yyyyMMdd text, compared as a string with Expiry_Date below. That comparison
        ' orders correctly only when the stored expiry uses the same eight-digit format.
        Dim currentDate As String = System.DateTime.Now.ToString("yyyyMMdd")

        Dim SQL As New clsDB.clsDatabase
        SQL.DBServer = DBPath

        btnPnlSendCard_Cancel.Focus()

        Try

            'Pre-condition, bypass for Demo
            If arrModule.IndexOf("Demo") >= 0 Then
                ' Cards are accepted while ten or fewer are held. With ten already held, the
                ' eleventh is added; the next call finds eleven, clears the list, sets StopSend
                ' and hides the status panel.
                If aCards.Count <= 10 Then
                    aCards.Add(CardNo)
                    StopSend = False
                Else
                    StopSend = True
                    MsgBox("Demo version only can send 10 cards to controller.", MsgBoxStyle.Critical, FrmTitle)
                    aCards.Clear()
                    pnlStatus.Visible = False
                    pbarStatus.Value = 0
                    Exit Sub
                End If
            End If

            For Each idx As Integer In clbDLCard_Rdr.CheckedIndices

                If Not clbDLCard_Rdr.Items(idx).ToString = "All" Then

                    ' With CardDigit "1", the decimal card number becomes uppercase hex padded to
                    ' at least six digits. For example, 4660 gives 1234 and then 001234, while
                    ' 16777216 gives 1000000, already seven digits, and is left unpadded. A
                    ' non-numeric card number throws here, and the handler abandons the rest of
                    ' this card.
                    If CardDigit = "1" Then
                        Key = Convert.ToInt64(CardNo).ToString("X")
                        If Key.Length < 6 Then
                            Key = Key.PadLeft(6, "0"c)
                        End If
                    Else
                        Key = CardNo
                    End If

                    If mode = 2 Then
                        'upload cards
                        SQLQuery = "SELECT Reader.UnitNo, Cards.PIN, Accessibility.SetNo, Reader.ControllerType, Cards.Expiry_Date FROM Cards INNER JOIN Accessibility ON Cards.AccTag = Accessibility.AccTag INNER JOIN ReaderTimezone ON Accessibility.DoorTag = ReaderTimezone.ReaderTag INNER JOIN Reader ON Reader.ReaderTag = ReaderTimezone.ReaderTag AND Accessibility.SetNo = ReaderTimezone.SetNo AND Accessibility.DoorTag = '" & SqlText(clbDLCard_Rdr.Items(idx).ToString) & "' AND Cards.CardNo = '" & SqlText(CardNo) & "' AND Accessibility.AccTag = '" & SqlText(AccTag) & "' WHERE ReaderTimezone.SetNo <> '02'"
                        ' The list is reused for every reader, so it is cleared before each query.
                        strResult.Clear()
                        If SQL.ExecuteSQLQuery(SQLQuery, strResult) = False Then
                            MsgBox("Unable to load send card information from database.")
                            Exit Sub
                        End If

                        If strResult.Count > 0 Then
                            Dim data() As String = Split(strResult.Item(0), "|")
                            ' Unit numbers are left-padded to three digits, e.g. 7 becomes 007, to
                            ' form the address part of the command.
                            If data(0).Length < 3 Then
                                data(0) = data(0).PadLeft(3, "0"c)
                            End If
                            ' Controller types 04, 07 and 0A take the lift path: one CCA carrying
                            ' expiry and lift zone, and no CAE command.
                            If data(3) = "04" Or data(3) = "07" Or data(3) = "0A" Then
                                Dim LiftzoneNo As String = GetLiftzoneNo(CardNo, clbDLCard_Rdr.Items(idx).ToString)
                                ' Takes six characters starting at the third, turning a yyyyMMdd
                                ' expiry into yyMMdd.
                                Dim expiryDate As String = Mid(data(4), 3, 6)
                                ' GetLiftzoneNo returns "00" when the card's lift group has no
                                ' zone for this lift, and "" when its lookup fails or throws. In
                                ' either case nothing is queued for this reader.
                                If Not LiftzoneNo = "00" AndAlso Not LiftzoneNo = "" Then
                                    ' An expired card is still sent, but with 99 in place of its
                                    ' set number.
                                    If data(4) >= currentDate Then
                                        Command = QueuePrioMed & "," & data(0) & "CCA" & Key & expiryDate & data(2) & LiftzoneNo
                                    Else
                                        Command = QueuePrioMed & "," & data(0) & "CCA" & Key & expiryDate & "99" & LiftzoneNo
                                    End If
                                    ' The lift command carries expiry and zone instead of the PIN,
                                    ' and is queued only when a zone was found.
                                    SendCmd.Invoke(Command)
                                End If


                            Else
                                ' Other controllers get PIN and set number. An expired card keeps
                                ' its PIN but is sent with set 00.
                                If data(4) >= currentDate Then
                                    Command = QueuePrioMed & "," & data(0) & "CCA" & Key & data(1) & data(2)
                                Else
                                    Command = QueuePrioMed & "," & data(0) & "CCA" & Key & data(1) & "00"
                                End If


                                'Retrieve Anti-Passback Status of the Card Holder
                                'If Anti-Passback is skipped, send "03" else send "00"
                                SendCmd.Invoke(Command)
                                ' The CAE command follows the CCA on the same unit. A failed or
                                ' empty SkipAPB lookup counts as not skipped and yields 00.
                                If CardUserSkipAPB(CardNo) = True Then
                                    Command = QueuePrioMed & "," & data(0) & "CAE" & Key & "03"
                                Else
                                    Command = QueuePrioMed & "," & data(0) & "CAE" & Key & "00"
                                End If
                                SendCmd.Invoke(Command)
                            End If
                        End If

                    ElseIf mode = 1 Then
                        'remove cards
                        SQLQuery = "SELECT UnitNo FROM Reader " & QueryCtrlType_MF & " AND " & " ReaderTag = '" & SqlText(clbDLCard_Rdr.Items(idx).ToString) & "'"
                        ' Removal needs only the unit number. The reader must also pass
                        ' QueryCtrlType_MF, or nothing is queued for it.
                        strResult.Clear()
                        If SQL.ExecuteSQLQuery(SQLQuery, strResult) = False Then
                            MsgBox("Unable to load send card information from database.")
                            LOG.WriteErrLog(ErrorLog.ErrLevel.Err1, "frmDownloadCard - SendCards : Failed to retrieve info from Reader table <" & SQLQuery & ">")
                            Exit Sub
                        End If

                        If strResult.Count > 0 Then
                            Dim data() As String = Split(strResult.Item(0), "|")
                            If data(0).Length < 3 Then
                                data(0) = data(0).PadLeft(3, "0"c)
                            End If
                            ' CCD carries just the unit and key, e.g. the priority, a comma and
                            ' then 007CCD001234 for the hex example above.
                            Command = QueuePrioMed & "," & data(0) & "CCD" & Key
                            SendCmd.Invoke(Command)
                        End If
                    End If

                End If

                ' Lets the form repaint and handle a cancel click between readers.
                Application.DoEvents()
            Next

            'Reset sendbit
            UpdateCardSendBit(CardNo, CStr(mode - 1))

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ErrLevel.Err1, "frmDownloadCard - SendCards : " & ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Sends CCC, which carries no card number, to each checked reader's unit, then writes one
    ''' audit entry and sets SendBit to 0 on every card row. A failed Reader query exits before the
    ''' audit entry and the SendBit update, although commands for earlier readers are already
    ''' queued.
    ''' </summary>
    Private Sub RemoveAllCard()
        Dim SQL As New clsDB.clsDatabase
        Dim SQLQuery As String = Nothing
        Dim Command As String = Nothing

        SQL.DBServer = DBPath

        Try
            'Remove from Controller
            For Each idx As Integer In clbDLCard_Rdr.CheckedIndices
                If Not clbDLCard_Rdr.Items(idx).ToString = "All" Then
                    'Get ReaderNo
                    Dim strResult As New ArrayList
                    SQLQuery = "SELECT UnitNo FROM Reader  " & QueryCtrlType_MF & " AND ReaderTag = '" & SqlText(clbDLCard_Rdr.Items(idx).ToString) & "'"

                    If SQL.ExecuteSQLQuery(SQLQuery, strResult) = False Then
                        MsgBox("Unable to retrieve unit no from database.")
                        LOG.WriteErrLog(ErrorLog.ErrLevel.Err1, "frmDownloadCard - RemoveAllCard : Failed to retrieve info from Reader table <" & SQLQuery & ">")
                        Exit Sub
                    End If

                    If strResult.Count > 0 Then
                        Dim data() As String = Split(strResult.Item(0), "|")
                        If data(0).Length < 3 Then
                            data(0) = data(0).PadLeft(3, "0"c)
                        End If
                        Command = QueuePrioMed & "," & data(0) & "CCC"
                        SendCmd.Invoke(Command)
                    End If
                End If
                Application.DoEvents()
            Next

            AuditTrail(1, "All Cards")

            SQLQuery = "UPDATE Cards SET SendBit = '0'"
            If SQL.ExecuteSQLCommand(SQLQuery) = False Then
                MsgBox("Unable to update SendBit.")
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ErrLevel.Err1, "frmDownloadCard - RemoveAllCard : " & ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Uploads every unblocked card, one SendCards call each with that card's own group, while
    ''' driving the progress bar. StopSend is tested once, before the loop starts, and the audit
    ''' entry and panel hiding happen only when the loop finishes without a cancel.
    ''' </summary>
    Private Sub UploadAllCard()
        'Retrieve cards from database
        Dim SQLQuery As String = "SELECT CardNo, AccTag FROM Cards WHERE Blocked <> '1'"
        Dim strResult As New ArrayList
        Dim SQL As New clsDB.clsDatabase

        SQL.DBServer = DBPath

        Try
            If SQL.ExecuteSQLQuery(SQLQuery, strResult) = False Then
                MsgBox("Unable to retrieve information from database, send cards aborted!", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(ErrorLog.ErrLevel.Err1, "frmDownloadCard - UploadAllCard : Failed to retrieve info from Cards table <" & SQLQuery & ">")
                Exit Sub
            End If

            'Send cards to Controller
            pnlStatus.Visible = True
            ' Maximum is the row count and Value becomes i + 1 after each card, so the bar fills
            ' on the last card. With no rows, Maximum is 0 and no Value is set.
            pbarStatus.Maximum = strResult.Count

            If StopSend = True Then
                StopSend = False
                Exit Sub
            End If

            'Send card which retrieved from database
            If strResult.Count > 0 Then
                For i As Integer = 0 To strResult.Count - 1
                    Dim data() As String = Split(strResult.Item(i), "|")
                    SendCards(data(0), data(1), 2)
                    pbarStatus.Value = i + 1
                    If i Mod 2 = 0 Then
                        Application.DoEvents()
                    End If


                    ' On cancel, the panel stays as the cancel handler left it and no audit entry
                    ' is written.
                    If StopSendCard = True Then
                        StopSendCard = False
                        Exit Sub
                    End If

                    Application.DoEvents()
                Next
            End If

            AuditTrail(0, "All Cards")
            pnlStatus.Visible = False

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ErrLevel.Err1, "frmDownloadCard - UploadAllCard : " & ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Sends (mode 2) or removes (mode 1) every unblocked card whose number falls numerically
    ''' between the two combo values, inclusive, each with its own AccTag. One audit entry names the
    ''' whole range, and only when the loop completes.
    ''' </summary>
    Private Sub RangeCard(ByVal mode As Integer)
        Dim SQLQuery As String = Nothing
        Dim strResult As New ArrayList
        Dim CardFrom As String = cboDLCard_CardFrom.Text
        Dim CardTo As String = cboDLCard_CardTo.Text
        Dim SQL As New clsDB.clsDatabase

        SQL.DBServer = DBPath

        Try
            'Swap if CardFrom and CardTo is reversed
            If CLng(cboDLCard_CardFrom.Text) > CLng(cboDLCard_CardTo.Text) Then
                CardFrom = cboDLCard_CardTo.Text
                CardTo = cboDLCard_CardFrom.Text
            End If

            ' No SkipAPB filter is applied here. Options 4 and 5 only narrow which card numbers
            ' the From and To combos offer. Blocked cards are skipped in both upload and remove
            ' mode. Card numbers are compared as numbers, as in the swap above, so a six-digit
            ' and a ten-digit card number bound the range they name.
            SQLQuery = "SELECT CardNo, AccTag FROM Cards WHERE (CAST(CardNo AS bigint) >= '" & SqlText(CardFrom) & "' AND CAST(CardNo AS bigint) <= '" & SqlText(CardTo) & "') AND Blocked <> '1'"
            If SQL.ExecuteSQLQuery(SQLQuery, strResult) = False Then
                MsgBox("Unable to retrieve card from database, upload cards aborted!", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(ErrorLog.ErrLevel.Err1, "frmDownloadCard - RangeCard : Failed to retrieve info from Cards table <" & SQLQuery & ">")
                Exit Sub
            End If

            'Send cards to Controller
            pnlStatus.Visible = True
            pbarStatus.Maximum = strResult.Count

            'Send card which retrieved from database
            If strResult.Count > 0 Then
                For i As Integer = 0 To strResult.Count - 1
                    ' StopSend is tested before each card, so a Demo stop raised inside SendCards
                    ' ends the range at the next card.
                    If StopSend = True Then
                        StopSend = False
                        Exit Sub
                    End If

                    Dim data() As String = Split(strResult.Item(i), "|")
                    ' The AccTag taken from the same row makes SendCards join on the group this
                    ' card belongs to.
                    SendCards(data(0), data(1), mode)

                    pbarStatus.Value = i + 1
                    If i Mod 2 = 0 Then
                        Application.DoEvents()
                    End If

                    If StopSendCard = True Then
                        StopSendCard = False
                        Exit Sub
                    End If
                Next
            End If

            If mode = 2 Then
                AuditTrail(0, CardFrom & " - " & CardTo)
            ElseIf mode = 1 Then
                AuditTrail(1, CardFrom & " - " & CardTo)
            End If

            pnlStatus.Visible = False

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ErrLevel.Err1, "frmDownloadCard - RangeCard : " & ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Works on the hand-picked list of options 2 and 3. One query per listed card runs into the
    ''' same strResult without clearing it, and the send loop then walks whatever rows that list
    ''' holds, so blocked cards drop out here. A failed query aborts before anything is sent.
    ''' </summary>
    Private Sub SelectedCard(ByVal mode As Integer)
        Dim SQLQuery As String = Nothing
        Dim strResult As New ArrayList
        Dim SQL As New clsDB.clsDatabase
        SQL.DBServer = DBPath

        Try
            For i As Integer = 0 To lstDLCard_CardByAcc.Items.Count - 1
                SQLQuery = "SELECT CardNo, AccTag FROM Cards WHERE CardNo = '" & SqlText(lstDLCard_CardByAcc.Items(i).ToString) & "' AND Blocked <>'1'"
                If SQL.ExecuteSQLQuery(SQLQuery, strResult) = False Then
                    MsgBox("Unable to retrieve card information from database, send cards aborted!", MsgBoxStyle.Exclamation, FrmTitle)
                    LOG.WriteErrLog(ErrorLog.ErrLevel.Err1, "frmDownloadCard - SelectCard : Failed to retrieve info from Cards table <" & SQLQuery & ">")
                    Exit Sub
                End If
            Next

            'Send cards to Controller
            pnlStatus.Visible = True
            pbarStatus.Maximum = strResult.Count

            'Send card which retrieved from database
            If strResult.Count > 0 Then
                For i As Integer = 0 To strResult.Count - 1
                    If StopSend = True Then
                        StopSend = False
                        Exit Sub
                    End If

                    Dim data() As String = Split(strResult.Item(i), "|")
                    SendCards(data(0), data(1), mode)

                    pbarStatus.Value = i + 1
                    If i Mod 2 = 0 Then
                        Application.DoEvents()
                    End If

                    If StopSendCard = True Then
                        StopSendCard = False
                        Exit Sub
                    End If
                    ' Unlike the range and all-cards paths, an audit entry is written per card
                    ' after it is sent, so a cancel still leaves entries for the cards already
                    ' processed.
                    If mode = 2 Then
                        AuditTrail(0, data(0))
                    ElseIf mode = 1 Then
                        AuditTrail(1, data(0))
                    End If
                Next
            End If

            btnPnlSendCard_Cancel.Visible = False
            lblDLCP_Processing.Visible = False
            pnlStatus.Visible = False
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ErrLevel.Err1, "frmDownloadCard - SelectedCard : " & ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Maps options to routines with mode 2. Option 0 goes to UploadAllCard. Options 1, 4 and 5 go
    ''' to RangeCard, since 4 and 5 only change which numbers the range combos offer. Options 2 and
    ''' 3 go to SelectedCard.
    ''' </summary>
    Private Sub Upload()
        Try
            'All cards
            If cboDLCard_Options.SelectedIndex = 0 Then
                UploadAllCard()

                'Range of cards
            ElseIf cboDLCard_Options.SelectedIndex = 1 _
                    Or cboDLCard_Options.SelectedIndex = 4 _
                    Or cboDLCard_Options.SelectedIndex = 5 Then
                RangeCard(2)

                'Selected cards
            ElseIf cboDLCard_Options.SelectedIndex = 2 _
                    Or cboDLCard_Options.SelectedIndex = 3 Then
                SelectedCard(2)
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ErrLevel.Err1, "frmDownloadCard - Upload : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same mapping as Upload with mode 1, except that option 0 sends one clear-all command per
    ''' reader instead of removing cards one by one.
    ''' </summary>
    Private Sub Remove()
        Try
            'All cards
            If cboDLCard_Options.SelectedIndex = 0 Then
                RemoveAllCard()

                'Range of cards
            ElseIf cboDLCard_Options.SelectedIndex = 1 _
                    Or cboDLCard_Options.SelectedIndex = 4 _
                    Or cboDLCard_Options.SelectedIndex = 5 Then
                RangeCard(1)

                'Selected cards
            ElseIf cboDLCard_Options.SelectedIndex = 2 _
                    Or cboDLCard_Options.SelectedIndex = 3 Then
                SelectedCard(1)
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ErrLevel.Err1, "frmDownloadCard - Remove : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only the "All" item at index 0 drives this handler. ItemCheck fires before the new state is
    ''' applied, so e.NewValue is tested. SetItemChecked on items 1 and above raises this handler
    ''' again with another index, which does nothing, and unchecking a single reader leaves "All" as
    ''' it was.
    ''' </summary>
    Private Sub clbDLCard_Rdr_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles clbDLCard_Rdr.ItemCheck
        Try
            If e.Index = 0 And e.NewValue = CheckState.Checked Then
                For i As Integer = 1 To clbDLCard_Rdr.Items.Count - 1
                    If arrModule.IndexOf("Demo") >= 0 Or arrModule.IndexOf("LiftLimit") >= 0 Then
                        ' With the Demo or LiftLimit module, items 1 to 3 are checked and the loop
                        ' stops with a message when it reaches item 4.
                        If i >= 4 Then
                            MsgBox("Demo version only can select FOUR door devices.", MsgBoxStyle.Critical, FrmTitle)
                            Exit Sub
                        End If
                    End If
                    clbDLCard_Rdr.SetItemChecked(i, True)
                Next
            ElseIf e.Index = 0 And e.NewValue = CheckState.Unchecked Then
                For i As Integer = 1 To clbDLCard_Rdr.Items.Count - 1
                    clbDLCard_Rdr.SetItemChecked(i, False)
                Next
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ErrLevel.Err1, "frmDownloadCard - clbDLCard_Rdr_ItemCheck : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The two radio buttons clear each other, so Send sees at most one of them checked.
    ''' </summary>
    Private Sub rdoDLCard_Upload_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoDLCard_Upload.CheckedChanged
        If rdoDLCard_Upload.Checked Then
            rdoDLCard_Remove.Checked = False
        End If
    End Sub

    Private Sub rdoDLCard_Remove_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoDLCard_Remove.CheckedChanged
        If rdoDLCard_Remove.Checked Then
            rdoDLCard_Upload.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' CheckCardNumDigit runs first so CardDigit is known before any send. When the next line
    ''' changes the option index, cboDLCard_Options_SelectedIndexChanged loads cards and readers
    ''' again and hides the range and group controls.
    ''' </summary>
    Private Sub frmDownloadCard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            CheckCardNumDigit()
            LoadAccGroup()
            LoadReaders()
            LoadCards()
            cboDLCard_Options.SelectedIndex = 0

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ErrLevel.Err1, "frmDownloadCard - MyBase Load : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Turns a type code into wording. 0 gives the upload text and action, 1 gives the removal text
    ''' and action, and any other code passes empty strings to the three-argument overload, which
    ''' performs the insert.
    ''' </summary>
    Private Sub AuditTrail(ByVal WhichType As Integer, ByVal Data As String)
        Dim db As New clsDB.clsDatabase
        db.DBServer = DBPath
        Try
            Dim AuditData As String = ""
            Dim Action As String = ""
            Select Case WhichType
                Case 0
                    AuditData = "Card <" & Data & "> uploaded to controller"
                    Action = "Upload Card"
                Case 1
                    AuditData = "Card <" & Data & "> removed from controller"
                    Action = "Remove Card"
            End Select
            AuditTrail(AuditData, "Cards", Action)

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ErrLevel.Err1, "frmDownloadCard - AuditTrail : " & ex.Message)
        Finally
            db.Close()
        End Try


    End Sub

    Private Sub AuditTrail(ByVal Data As String, ByVal Form As String, ByVal Action As String)
        Dim ComputerName As String = My.Computer.Name
        ' VALUES has no column list, so the seven values must follow the AuditTrail table's column
        ' order: date as yyyyMMdd, time as HHmmss, user, data, computer name, form and action.
        ' Date and time come from two separate reads of Now.
        Dim SQLQuery As String = "INSERT INTO AuditTrail VALUES ('" & DateTime.Now.ToString("yyyyMMdd") & "', '" & DateTime.Now.ToString("HHmmss") & "', '" & SqlText(User) & "', '" & SqlText(Data) & "','" & SqlText(ComputerName) & "','" & SqlText(Form) & "','" & SqlText(Action) & "')"
        Dim DB As New clsDB.clsDatabase
        DB.DBServer = DBPath

        Try
            If DB.ExecuteSQLCommand(SQLQuery) = False Then
                MsgBox("Unable to insert data into Audit Trail", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(ErrorLog.ErrLevel.Err1, "frmMain - AuditTrail : Failed to insert info to AuditTrail table <" & SQLQuery & ">")
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ErrLevel.Err1, "frmMain - AuditTrail : " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the card's lift group with GetLiftAcc, then that group's zone set for this lift.
    ''' The number is formatted to two digits, e.g. 3 gives 03. A missing row gives 00, while a
    ''' failed query or a non-numeric value, which makes CInt throw, gives an empty string.
    ''' </summary>
    Private Function GetLiftzoneNo(ByVal CardNo As String, ByVal ReaderTag As String) As String
        Dim LiftAcc As String = GetLiftAcc(CardNo)
        Dim SQLQuery As String = "SELECT LiftZoneSetNo FROM LiftAccessibility WHERE LiftAccTag = '" & SqlText(LiftAcc) & "' AND LiftTag = '" & SqlText(ReaderTag) & "'"
        Dim strResult As New ArrayList
        Dim LiftZoneNo As String = ""
        Dim DB As New clsDB.clsDatabase

        DB.DBServer = DBPath
        Try
            If Not DB.ExecuteSQLQuery(SQLQuery, strResult) Then
                MsgBox("Unable to retrieve lift zone set no from database", MsgBoxStyle.Exclamation, FrmTitle)
                Return LiftZoneNo
            End If

            If strResult.Count > 0 Then
                Dim data() As String = Split(strResult.Item(0), "|")
                LiftZoneNo = String.Format("{0:00}", CInt(data(0)))
            Else
                LiftZoneNo = "00"
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ErrLevel.Err1, "frmDownloadCard - GetLiftzoneNo : " & ex.Message)
            Return LiftZoneNo
        Finally
            DB.Close()
        End Try

        Return LiftZoneNo
    End Function

    ''' <summary>
    ''' Returns the card's LiftAccTag, or an empty string with a message when the query fails or the
    ''' card has no row. GetLiftzoneNo then queries with that empty tag.
    ''' </summary>
    Private Function GetLiftAcc(ByVal CardNo As String)
        Dim SQLQuery As String = "SELECT LiftAccTag FROM Cards WHERE CardNo = '" & SqlText(CardNo) & "'"
        Dim strResult As New ArrayList
        Dim LiftAcc As String = ""
        Dim DB As New clsDB.clsDatabase

        DB.DBServer = DBPath
        Try

            If Not DB.ExecuteSQLQuery(SQLQuery, strResult) Then
                MsgBox("Unable to retrieve lift accessibility tag from the database", MsgBoxStyle.Exclamation, FrmTitle)
                Return LiftAcc
            End If

            If strResult.Count > 0 Then
                Dim data() As String = Split(strResult.Item(0), "|")
                LiftAcc = data(0)
            Else
                MsgBox("No lift accessibility is found in the database", MsgBoxStyle.Exclamation, FrmTitle)
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ErrLevel.Err1, "frmDownloadCard - GetLiftAcc : " & ex.Message)
            Return LiftAcc
        Finally
            DB.Close()
        End Try

        Return LiftAcc
    End Function

    ''' <summary>
    ''' True only when the first row's SkipAPB is exactly "1"; any other value, no row, or a failed
    ''' query gives False.
    ''' </summary>
    Private Function CardUserSkipAPB(ByVal CardNo As String) As Boolean
        Dim SQLQuery As String = "SELECT SkipAPB FROM Cards WHERE CardNo = '" & SqlText(CardNo) & "'"
        Dim strResult As New ArrayList
        Dim SkipApb As Boolean = False
        Dim DB As New clsDB.clsDatabase

        DB.DBServer = DBPath
        Try
            If Not DB.ExecuteSQLQuery(SQLQuery, strResult) Then
                MsgBox("Unable to retrieve skip anti-passback status from the database", MsgBoxStyle.Exclamation, FrmTitle)
                Return SkipApb
            End If

            If strResult.Count > 0 Then
                Dim data() As String = Split(strResult.Item(0), "|")
                If data(0) = "1" Then
                    SkipApb = True
                End If
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ErrLevel.Err1, "frmDownloadCard - CardUserSkipAPB : " & ex.Message)
            Return SkipApb
        Finally
            DB.Close()
        End Try

        Return SkipApb
    End Function

    ''' <summary>
    ''' Keeps the From index at or below the To index by moving the other combo. Indices are
    ''' compared, not card values, so with unordered combos the values can still be reversed, and
    ''' RangeCard swaps them by number. Setting the other SelectedIndex raises this handler again,
    ''' which then finds the pair in order.
    ''' </summary>
    Private Sub cboDLCard_CardFrom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDLCard_CardTo.SelectedIndexChanged, cboDLCard_CardFrom.SelectedIndexChanged
        Select Case sender.name
            Case "cboDLCard_CardFrom"
                If Me.cboDLCard_CardFrom.SelectedIndex > Me.cboDLCard_CardTo.SelectedIndex Then
                    Me.cboDLCard_CardTo.SelectedIndex = Me.cboDLCard_CardFrom.SelectedIndex
                End If
            Case "cboDLCard_CardTo"
                If Me.cboDLCard_CardTo.SelectedIndex < Me.cboDLCard_CardFrom.SelectedIndex Then
                    Me.cboDLCard_CardFrom.SelectedIndex = Me.cboDLCard_CardTo.SelectedIndex
                End If
        End Select

    End Sub


    'Fills the card list with cards that have an accessibility group
    Public Sub PopulateCards(Optional ByVal Cond As String = "")
        ' An empty Cond offers every card with a non-blank AccTag; otherwise only that group's
        ' cards are offered. Cards already in lstDLCard_CardByAcc are skipped, and the array is
        ' cut to the number kept, e.g. five rows with two already listed leave three, and none
        ' kept leaves an empty array.
        Dim SQLQuery As String = Nothing
        Dim strResult As New ArrayList
        Dim SQL As New clsDB.clsDatabase
        SQL.DBServer = DBPath

        Try
            If Cond = "" Then
                SQLQuery = "SELECT CardNo FROM Cards WHERE AccTag <> '' ORDER BY CardNo"
            Else
                SQLQuery = "SELECT CardNo FROM Cards WHERE AccTag = '" & SqlText(Cond) & "' ORDER BY CardNo"
            End If

            If SQL.ExecuteSQLQuery(SQLQuery, strResult) = False Then
                MsgBox("Unable to load card no. from database.")
                LOG.WriteErrLog(ErrorLog.ErrLevel.Err1, "frmDownloadCard - PopulateCards : Failed to retrieve info from Cards table <" & SQLQuery & ">")
                Exit Sub
            End If

            ' The combo is cleared only after a successful query, so a failure leaves the previous
            ' choices in place.
            Me.cbbDLCard_Add.Items.Clear()
            If strResult.Count > 0 Then
                ReDim arrCardNo(strResult.Count - 1)
                Dim count As Integer = 0


                For i As Integer = 0 To strResult.Count - 1
                    Dim Data() As String = Split(strResult.Item(i), "|")
                    If Me.lstDLCard_CardByAcc.Items.IndexOf(Trim(Data(0))) < 0 Then
                        arrCardNo(count) = Trim(Data(0))
                        count = count + 1
                    End If
                Next

                ReDim Preserve arrCardNo(count - 1)
                Me.cbbDLCard_Add.Items.AddRange(arrCardNo)
                If Me.cbbDLCard_Add.Items.Count > 0 Then
                    Me.cbbDLCard_Add.SelectedIndex = 0
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ErrLevel.Err1, "frmDownloadCard - PopulateCards : " & ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Duplicates are refused by exact match against the list. The card also leaves the combo items
    ''' and the autocomplete source so it cannot be chosen twice.
    ''' </summary>
    Private Sub AddCardNo(ByVal sCardNo As String)
        If Me.lstDLCard_CardByAcc.Items.IndexOf(sCardNo) < 0 Then
            Me.lstDLCard_CardByAcc.Items.Add(Trim(sCardNo))
            Me.cbbDLCard_Add.Items.Remove(sCardNo)
            cbbDLCard_Add.AutoCompleteCustomSource.Remove(sCardNo)
        End If

    End Sub

    ''' <summary>
    ''' Accepts typed text only when it matches an item in the combo, then selects the first
    ''' remaining item.
    ''' </summary>
    Private Sub btnDLCard_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDLCard_Add.Click
        If Trim(cbbDLCard_Add.Text) <> "" Then
            If Not Me.cbbDLCard_Add.Items.IndexOf(Trim(cbbDLCard_Add.Text)) < 0 Then
                AddCardNo(cbbDLCard_Add.Text.Trim())
                If Me.cbbDLCard_Add.Items.Count > 0 Then
                    Me.cbbDLCard_Add.SelectedIndex = 0
                End If
            End If
        End If


    End Sub

    ''' <summary>
    ''' Enter adds the typed number without the combo match that btnDLCard_Add requires, so any
    ''' non-blank text can join the list.
    ''' </summary>
    Private Sub cbbDLCard_Add_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cbbDLCard_Add.KeyDown
        If e.KeyCode = Keys.Return Then
            If Trim(cbbDLCard_Add.Text) <> "" Then
                AddCardNo(cbbDLCard_Add.Text.Trim())
            End If
        End If

    End Sub

    ''' <summary>
    ''' Remove is enabled only while a card in the list is selected.
    ''' </summary>
    Private Sub lstDLCard_CardByAcc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstDLCard_CardByAcc.SelectedIndexChanged
        If Me.lstDLCard_CardByAcc.SelectedItem = Nothing Then
            btnDLCard_Remove.Enabled = False
        Else
            btnDLCard_Remove.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Hides the status panel, reloads groups, readers and cards, then resets the scope to option
    ''' 0.
    ''' </summary>
    Private Sub btnDLCard_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDLCard_OK.Click
        pnlStatus.Visible = False
        LoadAccGroup()
        LoadReaders()
        LoadCards()
        cboDLCard_Options.SelectedIndex = 0
    End Sub


    ''' <summary>
    ''' Reads CardNumberDigit from the first SystemInformation row into CardDigit. On failure
    ''' CardDigit keeps its prior value, so SendCards sends card numbers unconverted unless that
    ''' value was already "1".
    ''' </summary>
    Private Sub CheckCardNumDigit()
        Dim SQLQuery As String = "SELECT CardNumberDigit FROM SystemInformation"
        Dim strResult As New ArrayList
        Dim Data() As String = Nothing
        Dim SQL As New clsDB.clsDatabase

        SQL.DBServer = DBPath

        Try
            If Not SQL.ExecuteSQLQuery(SQLQuery, strResult) Then
                MsgBox("Unable to load Card Number Digit.")
                LOG.WriteErrLog(ErrorLog.ErrLevel.Err1, "frmMain - CheckCardNumDigit : Failed to retrieve info from SystemInformation table <" & SQLQuery & ">")
                Exit Sub
            End If

            If strResult.Count > 0 Then
                Data = Split(strResult.Item(0), "|")
                CardDigit = Data(0)
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ErrLevel.Err1, "frmMain - CheckCardNumDigit : " & ex.Message)
            Exit Sub
        Finally
            SQL.Close()
        End Try

    End Sub

End Class
