''' <summary>
''' Lets the user pick cards from the Cards and Personnel tables and register them in CP_Card,
''' either by selecting rows in a grid of cards not yet registered or by choosing a start and an end
''' in card-number or name drop-downs. The operation combo decides the mode: index 0 fills dgv_CP
''' through GetCardInfoC, and index 1 fills the four range combos and the parallel aCard, aName and
''' aDeptTag lists through GetCardInfoR. SaveCPInfo turns the selection into one InsertCPInfo call
''' per card and then closes the form. DBPath must be set before the form loads, because every query
''' points its database object at it, and the owner must be an fCPark.
''' </summary>
Public Class frmSlctCardData
    Public mode As String
    ''' <summary>
    ''' Shared database object used by GetCardInfoC and by the lookups in SaveCPInfo; its server is
    ''' set only in the Load handler.
    ''' </summary>
    Dim SQL As New clsDB.clsDatabase
    Dim LOG As New clsLogs.clsLogs
    ''' <summary>
    ''' aCard, aName and aDeptTag are filled by GetCardInfoR in the same order as the range combo
    ''' items, so one index from either combo pair addresses a matching card, name and dept tag.
    ''' </summary>
    Dim aCard As New ArrayList
    Dim aName As New ArrayList
    Dim aDeptTag As New ArrayList
    ''' <summary>
    ''' Counts InsertCPInfo calls in demo mode for the lifetime of this form instance and is never
    ''' reset.
    ''' </summary>
    Private CountCard As Integer = 0
    Public DBPath As String
    Private FrmTitle As String = "MAIS 2 Client"

    Private Sub LoadCard()
        ' The form starts in grid mode, so the first load shows the unregistered cards.
        cbbSelOp_CP.SelectedIndex = 0

        If cbbSelOp_CP.SelectedIndex = 0 Then
            GetCardInfoC()
        ElseIf cbbSelOp_CP.SelectedIndex = 1 Then
            GetCardInfoR()
        End If
    End Sub

    'Get the card information from the database
    Private Sub GetCardInfoC()
        Const SUB_NAME As String = "frmSlctCardData - GetCardInfoC : "

        Dim scnDB As New clsDB.clsDatabase
        scnDB.DBServer = DBPath
        Dim sSQL As String
        Dim ds As DataSet, i As Integer

        With scnDB
            Try
                ' The NOT IN subquery leaves out cards already in CP_Card, so the grid lists only
                ' cards that can still be registered.
                sSQL = "SELECT DISTINCT Cards.CardNo, Personnel.Name " & _
                        "FROM Cards INNER JOIN Personnel ON Cards.StaffNo = Personnel.StaffNo " & _
                        "WHERE CardNo NOT IN (SELECT CardNo FROM CP_Card) " & _
                        "ORDER BY CardNo"

                ds = New DataSet

                If SQL.ExecuteSQLTable(sSQL, ds) = False Then
                    MsgBox("Unable to load card no. from database.")
                    LOG.WriteErrLog(0, "frmSlctCardData - GetCardInfo : " & "Failed to retrieve info from Cards table <" & sSQL & ">")
                    Exit Sub
                End If

                With ds.Tables(0)
                    If .Rows.Count > 0 Then
                        For i = 0 To .Rows.Count - 1
                            ' Card numbers are trimmed inside the table before binding, so the
                            ' grid and the lookups in SaveCPInfo use them without padding.
                            .Rows(i).Item(0) = Trim(.Rows(i).Item(0))
                        Next
                    End If
                End With

                dgv_CP.DataSource = ds.Tables(0)

            Catch ex As Exception
                LOG.WriteErrLog(0, SUB_NAME & ex.Message)
            Finally
                ' Finally runs even after the Exit Sub above, so the connection is closed on every
                ' path.
                scnDB.Close()
            End Try
        End With
    End Sub

    'Get the card information from the database
    Private Sub GetCardInfoR()
        Const SUB_NAME As String = "frmSlctCardData - GetCardInfoR : "

        Dim scnDB As New clsDB.clsDatabase
        scnDB.DBServer = DBPath
        Dim sSQL As String
        Dim CardList As ArrayList
        Dim CardInfo As String()
        Dim i As Integer

        With scnDB
            Try
                ' Unlike the grid query, this one lists every card, registered or not, and
                ' InsertCPInfo's guard skips the ones already in CP_Card. Ordering by CardNo fixes
                ' one list order for both combo pairs.
                sSQL = "SELECT DISTINCT Cards.CardNo, Personnel.Name, Personnel.DeptTag " & _
                    "FROM Cards INNER JOIN Personnel ON Cards.StaffNo = Personnel.StaffNo " & _
                    "ORDER BY CardNo"

                CardList = New ArrayList
                ' The parallel lists are cleared first so that their indexes stay in step with the
                ' combo items rebuilt below.
                aCard.Clear()
                aName.Clear()
                aDeptTag.Clear()
                If .ExecuteSQLQuery(sSQL, CardList) = False Then
                    MsgBox("Unable to retrieve card number from database.", MsgBoxStyle.Critical, FrmTitle)
                    LOG.WriteErrLog(0, SUB_NAME & "Failed to retrieve info from Cards table <" & sSQL & ">")
                    Exit Sub
                End If

                If CardList.Count > 0 Then
                    cbbCardS_CP.Items.Clear()
                    cbbCardE_CP.Items.Clear()
                    cbbNameS_CP.Items.Clear()
                    cbbNameE_CP.Items.Clear()
                    For i = 0 To CardList.Count - 1
                        ' Each row arrives as one string with card number, name and dept tag
                        ' joined by '|'. It is split into three fields and each field is trimmed.
                        CardInfo = Split(CardList(i), "|")
                        cbbCardS_CP.Items.Add(CardInfo(0).Trim())
                        cbbCardE_CP.Items.Add(CardInfo(0).Trim())
                        cbbNameS_CP.Items.Add(CardInfo(1).Trim())
                        cbbNameE_CP.Items.Add(CardInfo(1).Trim())
                        aCard.Add(CardInfo(0).Trim())
                        aName.Add(CardInfo(1).Trim())
                        aDeptTag.Add(CardInfo(2).Trim())
                    Next
                    ' The start combo selects the first entry and the end combo the last, so the
                    ' default range covers every card. For 50 rows, the end index is 49.
                    cbbCardS_CP.SelectedIndex = 0
                    cbbCardE_CP.SelectedIndex = CardList.Count - 1
                    cbbNameS_CP.SelectedIndex = 0
                    cbbNameE_CP.SelectedIndex = CardList.Count - 1

                End If

            Catch ex As Exception
                LOG.WriteErrLog(0, SUB_NAME & ex.Message)
            Finally
                scnDB.Close()
            End Try
        End With
    End Sub

    Private Sub InsertCPInfo(ByVal CardNo As String, ByVal Name As String, ByVal DeptTag As String)
        Const SUB_NAME As String = "frmSlctCardData - InsertCPInfo : "

        Dim scnDB As New clsDB.clsDatabase
        scnDB.DBServer = DBPath
        Dim sSQL As String
        Dim ExpiryDate As String
        Dim DateIssued As String

        With scnDB
            Try
                ' DirectCast throws if the owner is not an fCPark. The Catch below logs that
                ' exception, and no row is written.
                Dim frmMain As fCPark = DirectCast(Me.Owner, fCPark)

                If frmMain.arrModule.IndexOf("Demo") >= 0 Then
                    ' Every call in demo mode is counted, including calls whose card the SQL guard
                    ' later skips. Once the count reaches 10, this call and every later call in
                    ' the same save loop show the message and return.
                    CountCard = CountCard + 1
                    If CountCard >= 10 Then
                        MsgBox("Demo version only can create 10 cards.", MsgBoxStyle.Critical, FrmTitle)
                        Exit Sub
                    End If
                End If

                DateIssued = System.DateTime.Now.ToString("yyyyMMdd")

                ' The yyyyMMdd string is read as an integer, and 100000 sits in the year position,
                ' so the sum keeps the month and day and raises the year by ten.
                ExpiryDate = CInt(DateIssued) + 100000 'set the initial expiry date
                sSQL = Nothing

                If rbtnCard_CP.Checked = True Then
                    ' The COUNT guard turns a card already in CP_Card into a no-op, so a range may
                    ' include registered cards. VALUES is positional and must follow CP_Card's
                    ' column order: card, issue date, expiry date, four blanks, '0', dept tag, '0',
                    ' '0'.
                    sSQL = "IF (SELECT COUNT(*) FROM CP_Card WHERE CardNo = '" & Replace(CardNo.Trim(), "'", "''") & "')=0 BEGIN " & _
                        "INSERT INTO CP_Card VALUES ('" & Replace(CardNo, "'", "''") & "', '" & DateIssued & "', '" & ExpiryDate & "', ' ', ' ', ' ', ' ', '0', '" & Replace(DeptTag, "'", "''") & "', '0', '0') " & _
                        "END"


                ElseIf rbtnName_CP.Checked = True Then
                    ' Name mode builds the same statement, because the card number passed in
                    ' identifies the row in both modes.
                    sSQL = "IF (SELECT COUNT(*) FROM CP_Card WHERE CardNo = '" & Replace(CardNo.Trim(), "'", "''") & "')=0 BEGIN " & _
                        "INSERT INTO CP_Card VALUES ('" & Replace(CardNo, "'", "''") & "', '" & DateIssued & "', '" & ExpiryDate & "', ' ', ' ', ' ', ' ', '0', '" & Replace(DeptTag, "'", "''") & "', '0', '0') " & _
                        "END"
                End If

                ' On failure only this card is skipped. The calling loop in SaveCPInfo goes on
                ' with the next one.
                If .ExecuteSQLCommand(sSQL) = False Then
                    MsgBox("Unable to add car park card information into the database", MsgBoxStyle.Exclamation, FrmTitle)
                    LOG.WriteErrLog(0, SUB_NAME & "Failed to insert info to CP_Card table <" & sSQL & ">")
                    Exit Sub
                End If

            Catch ex As Exception
                LOG.WriteErrLog(0, SUB_NAME & ex.Message)
            Finally
                scnDB.Close()
            End Try
        End With
    End Sub

    Private Sub SaveCPInfo()
        Const SUB_NAME As String = "frmSlctCardData - btnAdd_Click : "
        Dim scnDB As New clsDB.clsDatabase
        Dim sSQL As String
        Dim CardList As New ArrayList
        Dim CardInfo() As String
        Dim i As Integer

        scnDB.DBServer = DBPath

        Try
            If cbbSelOp_CP.SelectedIndex = 0 Then
                ' In grid mode, each selected row's card number is looked up again to fetch the
                ' name and dept tag, because the grid holds only the card number and the name.
                For i = 0 To dgv_CP.SelectedRows.Count - 1

                    sSQL = "SELECT DISTINCT Cards.CardNo, Personnel.Name, Personnel.DeptTag " & _
                        "FROM Cards INNER JOIN Personnel ON Cards.StaffNo = Personnel.StaffNo  WHERE Cards.CardNo = '" + Replace(dgv_CP.SelectedRows(i).Cells(0).Value.ToString().Trim(), "'", "''") + "' " & _
                        "ORDER BY CardNo"

                    If SQL.ExecuteSQLQuery(sSQL, CardList) = False Then
                        MsgBox("Unable to get the card info from database.", MsgBoxStyle.Critical, FrmTitle)
                        LOG.WriteErrLog(0, "frmSlctCardData - SaveCPInfo : " & "Failed to retrieve info from Cards table <" & sSQL & ">")
                        Exit Sub
                    End If

                    If CardList.Count > 0 Then
                        Dim j As Integer

                        For j = 0 To CardList.Count - 1
                            CardInfo = Split(CardList(j), "|")
                            ' Each returned row is split the same way as in GetCardInfoR and
                            ' passed on field by field.
                            InsertCPInfo(CardInfo(0), CardInfo(1), CardInfo(2))
                        Next
                    End If

                Next


            ElseIf cbbSelOp_CP.SelectedIndex = 1 Then
                If rbtnCard_CP.Checked = True Then
                    If MsgBox("Are you sure you want to save the card in this range ? <" + cbbCardS_CP.Text + "> to <" + cbbCardE_CP.Text + "> ", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                        ' The change handler keeps the start index no greater than the end index,
                        ' and these indexes address the parallel lists directly. Start 2 and end 4
                        ' insert the cards at positions 2, 3 and 4.
                        For i = cbbCardS_CP.SelectedIndex To cbbCardE_CP.SelectedIndex
                            InsertCPInfo(aCard(i), aName(i), aDeptTag(i))
                        Next
                    Else
                        Exit Sub
                    End If


                ElseIf rbtnName_CP.Checked = True Then
                    If MsgBox("Are you sure you want to save the car park card in this range? <" + cbbNameS_CP.Text + "> to <" + cbbNameE_CP.Text + "> ", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                        ' The name combos share the CardNo ordering, so a name range covers the
                        ' names between the two picks in card-number order, not in alphabetical
                        ' order.
                        For i = cbbNameS_CP.SelectedIndex To cbbNameE_CP.SelectedIndex
                            InsertCPInfo(aCard(i), aName(i), aDeptTag(i))
                        Next
                    Else
                        Exit Sub
                    End If

                End If

            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, SUB_NAME & ex.Message)
        Finally
            ' Finally also runs after Exit Sub, so the form closes with Abort on every path,
            ' including when the user answers No.
            scnDB.Close()
            DialogResult = System.Windows.Forms.DialogResult.Abort
            Me.Close()
        End Try
    End Sub

    Private Sub frmSlctCardData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The shared database object gets its server here, before LoadCard runs any query through
        ' it.
        SQL.DBServer = DBPath
        Call LoadCard()
    End Sub

    Private Sub dg_CP_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_CP.CellDoubleClick
        Dim sCPCardNo As String

        sCPCardNo = Trim(dgv_CP.CurrentRow.Cells(0).Value)
        Dim CallForm As fCPark = DirectCast(Me.Owner, fCPark)
        ' A double-click hands the row's card number straight to the owning fCPark and closes the
        ' form without going through SaveCPInfo or InsertCPInfo.
        CallForm.InsertCardNo(dgv_CP.CurrentRow.Cells(0).Value)
        Me.Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Abort is the same result SaveCPInfo sets, so the owner sees the same DialogResult
        ' whether the user saves or closes.
        DialogResult = System.Windows.Forms.DialogResult.Abort
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub cbbSelOp_CP_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbbSelOp_CP.SelectedIndexChanged
        ' Switching the mode shows the matching view and reloads it, so the grid and the range
        ' lists are rebuilt on each switch.
        If cbbSelOp_CP.SelectedIndex = 0 Then
            dgv_CP.Visible = True
            pnlRange_CP.Visible = False
            dgv_CP.BringToFront()
            Call GetCardInfoC()
        ElseIf cbbSelOp_CP.SelectedIndex = 1 Then
            dgv_CP.Visible = False
            pnlRange_CP.Visible = True
            pnlRange_CP.BringToFront()
            Call GetCardInfoR()
        End If
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Call SaveCPInfo()
    End Sub

    Private Sub rbtnCard_CP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnName_CP.CheckedChanged, rbtnCard_CP.CheckedChanged
        ' One handler serves both radio buttons and enables only the combo pair that belongs to
        ' the checked one.
        If rbtnCard_CP.Checked = True Then
            cbbCardS_CP.Enabled = True
            cbbCardE_CP.Enabled = True
            cbbNameS_CP.Enabled = False
            cbbNameE_CP.Enabled = False
        Else
            If rbtnName_CP.Checked = True Then
                cbbNameS_CP.Enabled = True
                cbbNameE_CP.Enabled = True
                cbbCardS_CP.Enabled = False
                cbbCardE_CP.Enabled = False
            End If
        End If
    End Sub

    Private Sub cbbCardS_CP_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbbCardS_CP.SelectedIndexChanged, cbbCardE_CP.SelectedIndexChanged, _
                                                                                                                    cbbNameS_CP.SelectedIndexChanged, cbbNameE_CP.SelectedIndexChanged
        ' Keeps start no greater than end within the active pair. If the card start moves to index
        ' 5 while the end is at 3, the end is moved to 5.
        If rbtnCard_CP.Checked = True Then
            ' sender is read late-bound by its Name, so these Case strings must match the control
            ' names exactly.
            Select Case sender.name
                Case "cbbCardS_CP"
                    If cbbCardS_CP.SelectedIndex > cbbCardE_CP.SelectedIndex Then
                        cbbCardE_CP.SelectedIndex = cbbCardS_CP.SelectedIndex
                    End If
                Case "cbbCardE_CP"
                    If cbbCardE_CP.SelectedIndex < cbbCardS_CP.SelectedIndex Then
                        cbbCardS_CP.SelectedIndex = cbbCardE_CP.SelectedIndex
                    End If
            End Select

        ElseIf rbtnName_CP.Checked = True Then
            Select Case sender.name
                Case "cbbNameS_CP"
                    If cbbNameS_CP.SelectedIndex > cbbNameE_CP.SelectedIndex Then
                        cbbNameE_CP.SelectedIndex = cbbNameS_CP.SelectedIndex
                    End If
                Case "cbbNameE_CP"
                    If cbbNameE_CP.SelectedIndex < cbbNameS_CP.SelectedIndex Then
                        cbbNameS_CP.SelectedIndex = cbbNameE_CP.SelectedIndex
                    End If
            End Select
        End If
    End Sub
End Class
