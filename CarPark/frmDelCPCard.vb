' Lets the user choose car-park cards, then deletes them from the CP_Card table and sends each
' reader unit a command to drop them. PopulateDataGrid loads the cards into dgvRmvCP_Info and
' moves them straight into dgvActualCP_Info. The arrow pictures then move rows between the two
' grids, and SetDelCardsControl re-enables the arrows and the delete button after each move.
' StartDelete asks for confirmation, DeleteInformation works through every row left in
' dgvRmvCP_Info, and AuditTrail records the batch. The owner must set DBPath, SendCmd and the
' query fragments, and must itself be an fCPark.
Imports clsDB
Imports clsLogs
Public Class frmDelCPCard

    ''' <summary>
    ''' Server value passed through DBServer to every clsDatabase this form creates.
    ''' </summary>
    Public DBPath As String
    Dim DBClass As New clsDatabase
    Dim LOG As New clsLogs.clsLogs
    ''' <summary>
    ''' SELECT run by the LOAD mode. If left as Nothing, PopulateDataGrid stores the default
    ''' CP_Card, Cards and Personnel join here and keeps it for later loads. Any other query must
    ''' return card number, staff number and name in that column order, because the move modes read
    ''' the cells by index 0, 1 and 2.
    ''' </summary>
    Public QueryString As String = Nothing
    Public CPersonnel As String
    ''' <summary>
    ''' Word placed in the number and name column headers, so "Staff" gives "Staff No" and "Staff
    ''' Name".
    ''' </summary>
    Public CStaff As String
    Public CPosition As String
    Public CDepartment As String

    Public QueuePrioLow As Integer
    ''' <summary>
    ''' When this is exactly "1", DeleteInformation sends card numbers as zero-padded hex instead of
    ''' decimal.
    ''' </summary>
    Public CardDigit As String
    ''' <summary>
    ''' Goes before the comma in every delete command sent to a reader.
    ''' </summary>
    Public QueuePrioMed As Integer
    Public QueuePrioHigh As Integer

    ''' <summary>
    ''' Written into the user column of the audit row, with its single quotes doubled.
    ''' </summary>
    Public User As String
    Delegate Sub SendCmdDelegate(ByVal str As String)
    ''' <summary>
    ''' Must be set before a delete runs. DeleteInformation invokes it once per reader for each
    ''' card, and a Nothing value raises an exception that the catch there only logs.
    ''' </summary>
    Public SendCmd As SendCmdDelegate
    ''' <summary>
    ''' Both fragments are appended to "SELECT UnitNo FROM Reader " with " AND " between them.
    ''' QueryCtrlType_MF therefore has to open the WHERE clause, and QueryCtrlType_CP has to be a
    ''' condition.
    ''' </summary>
    Public QueryCtrlType_CP As String
    Public QueryCtrlType_MF As String

    ''' <summary>
    ''' Title used on this form's message boxes.
    ''' </summary>
    Dim FrmTitle As String = "MAIS 2 Client"
    Private Sub BtnCP_Sorting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCP_Sorting.Click
        Dim vResultSort As DialogResult
        Dim frmCPSort As New frmDelCPCard_Sort

        frmCPSort.DBPath = Me.DBPath
        frmCPSort.CDepartment = Me.CDepartment

        vResultSort = frmCPSort.ShowDialog(Me)
        ' ShowDialog does not dispose a modal form when it closes, so it is disposed here once the
        ' result has been read.
        frmCPSort.Dispose()

        ' Only an Abort result reloads. dgvActualCP_Info is cleared, LOAD rebinds dgvRmvCP_Info to
        ' a fresh query, and MATT moves those rows back over.
        If vResultSort = Windows.Forms.DialogResult.Abort Then
            Me.dgvActualCP_Info.Rows.Clear()
            Me.PopulateDataGrid("LOAD")
            Me.PopulateDataGrid("MATT")
        End If
    End Sub

    Private Sub BtnCP_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCP_Cancel.Click
        ' Close hides the form and Dispose then releases it and its controls.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub frmDelCPCard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' LOAD binds the query result to dgvRmvCP_Info and MATT empties it into dgvActualCP_Info.
        ' The form therefore opens with every card in dgvActualCP_Info and dgvRmvCP_Info empty and
        ' unbound.
        Call PopulateDataGrid("LOAD")
        Call PopulateDataGrid("MATT")
    End Sub

    ''' <summary>
    ''' MATB and MOTB move all rows, or the current row, into dgvRmvCP_Info. MATT and MOTT move them
    ''' back into dgvActualCP_Info.
    ''' </summary>
    Private Sub PicMoveAllToBtm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicMoveAllToBtm.Click
        Call PopulateDataGrid("MATB")
    End Sub

    Private Sub PicCMoveAllToTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicCMoveAllToTop.Click
        Call PopulateDataGrid("MATT")
    End Sub

    Private Sub PicMoveOneToBtm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicMoveOneToBtm.Click
        Call PopulateDataGrid("MOTB")
    End Sub

    Private Sub PicMoveOneToTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicMoveOneToTop.Click
        Call PopulateDataGrid("MOTT")
    End Sub

    ''' <summary>
    ''' Each hover and leave pair swaps the picture between its hover image and its normal resource
    ''' image.
    ''' </summary>
    Private Sub PicCMoveAllToTop_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicCMoveAllToTop.MouseHover
        PicCMoveAllToTop.Image = My.Resources.upshover
    End Sub

    Private Sub PicMoveAllToBtm_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicMoveAllToBtm.MouseHover
        PicMoveAllToBtm.Image = My.Resources.downshover
    End Sub

    Private Sub PicCMoveAllToTop_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicCMoveAllToTop.MouseLeave
        PicCMoveAllToTop.Image = My.Resources.ups
    End Sub

    Private Sub PicMoveAllToBtm_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicMoveAllToBtm.MouseLeave
        PicMoveAllToBtm.Image = My.Resources.downs
    End Sub
    Private Sub PicMoveOneToTop_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicMoveOneToTop.MouseHover
        PicMoveOneToTop.Image = My.Resources.uphover
    End Sub

    Private Sub PicMoveOneToTop_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicMoveOneToTop.MouseLeave
        PicMoveOneToTop.Image = My.Resources.up
    End Sub

    Private Sub PicMoveOneToBtm_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicMoveOneToBtm.MouseHover
        PicMoveOneToBtm.Image = My.Resources.downhover
    End Sub

    Private Sub PicMoveOneToBtm_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicMoveOneToBtm.MouseLeave
        PicMoveOneToBtm.Image = My.Resources.down
    End Sub

    Private Sub BtnCP_DelCards_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCP_DelCards.Click
        Call StartDelete()
    End Sub

    ''' <summary>
    ''' Mode picks one action. LOAD runs QueryString and binds the result to dgvRmvCP_Info. The four
    ''' move modes copy card, staff number and name, trimmed, into the other grid and then remove
    ''' them from the source. Any other value, Nothing included, only refreshes the buttons.
    ''' Exceptions are logged, not shown, and the local database object is closed in every case.
    ''' </summary>
    Private Sub PopulateDataGrid(ByVal Mode As String)
        Dim DBClass As New clsDB.clsDatabase
        DBClass.DBServer = DBPath

        '********************** Variables ***********************
        Dim CardNo As String = Nothing
        Dim StaffNo As String = Nothing
        Dim Name As String = Nothing
        '********************************************************
        Dim DS As New DataSet
        Dim I As Integer
        Dim J As Integer
        Dim K As Integer
        Dim N As Integer


        ' The default query is stored in the public field, so a later LOAD reuses it unchanged.
        If QueryString = Nothing Then
            QueryString = "SELECT CP_Card.CardNo, Cards.StaffNo, Personnel.Name FROM CP_Card INNER JOIN Cards ON CP_Card.CardNo = Cards.CardNo INNER JOIN Personnel ON Cards.StaffNo = Personnel.StaffNo "
        End If
        Try
            Select Case Mode
                Case "MATB"
                    With Me
                        If .dgvActualCP_Info.Rows.Count > 0 Then
                            With .dgvRmvCP_Info
                                ' The three text columns are added only when the target grid has
                                ' two or fewer columns, so a grid that already has its columns
                                ' does not get a second set.
                                If .ColumnCount <= 2 Then
                                    .Columns.Add("Card No", "Card No")
                                    .Columns.Add("" & CStaff & " No", "" & CStaff & " No")
                                    .Columns.Add("" & CStaff & " Name", "" & CStaff & " Name")
                                End If

                            End With
                            For I = 0 To .dgvActualCP_Info.RowCount - 1
                                CardNo = Trim(Me.dgvActualCP_Info.Item(0, I).Value)
                                StaffNo = Trim(Me.dgvActualCP_Info.Item(1, I).Value)
                                Name = Trim(Me.dgvActualCP_Info.Item(2, I).Value)
                                .dgvRmvCP_Info.Rows.Add(CardNo, StaffNo, Name)
                            Next
                            ' Rows are removed from the last index down, so each RemoveAt leaves
                            ' the indexes still to be visited where they were.
                            For J = Me.dgvActualCP_Info.Rows.Count - 1 To 0 Step -1
                                Me.dgvActualCP_Info.Rows.RemoveAt(J)
                            Next
                        End If
                    End With

                Case "MATT"
                    With Me
                        If .dgvRmvCP_Info.Rows.Count > 0 Then
                            With .dgvActualCP_Info
                                If .ColumnCount <= 2 Then
                                    .Columns.Add("Card No", "Card No")
                                    .Columns.Add("" & CStaff & " No", "" & CStaff & " No")
                                    .Columns.Add("" & CStaff & " Name", "" & CStaff & " Name")
                                End If

                            End With
                            For K = 0 To .dgvRmvCP_Info.RowCount - 1
                                CardNo = Trim(.dgvRmvCP_Info.Item(0, K).Value)
                                StaffNo = Trim(.dgvRmvCP_Info.Item(1, K).Value)
                                ' Only this mode maps a DBNull name to an empty string, because
                                ' its source rows can still be the bound query result, whose name
                                ' column may hold DBNull.
                                If Not IsDBNull(.dgvRmvCP_Info.Item(2, K).Value) Then
                                    Name = Trim(.dgvRmvCP_Info.Item(2, K).Value)
                                Else
                                    Name = ""
                                End If
                                .dgvActualCP_Info.Rows.Add(CardNo, StaffNo, Name)
                            Next
                            For N = Me.dgvRmvCP_Info.Rows.Count - 1 To 0 Step -1
                                Me.dgvRmvCP_Info.Rows.RemoveAt(N)
                            Next
                            ' A data-bound DataGridView does not accept rows added in code, so
                            ' dgvRmvCP_Info is unbound here to let later moves add rows to it
                            ' directly.
                            Me.dgvRmvCP_Info.DataSource = Nothing
                        End If
                    End With

                Case "MOTB"
                    With Me
                        If .dgvActualCP_Info.RowCount > 0 Then
                            With .dgvRmvCP_Info
                                If .Columns.Count <= 2 Then
                                    .Columns.Add("Card No", "Card No")
                                    .Columns.Add("" & CStaff & " No", "" & CStaff & " No")
                                    .Columns.Add("" & CStaff & " Name", "" & CStaff & " Name")
                                End If
                            End With
                            ' Only CurrentRow is taken, not every selected row, so one click moves
                            ' exactly one card.
                            CardNo = Trim(Me.dgvActualCP_Info.CurrentRow.Cells.Item(0).Value)
                            StaffNo = Trim(Me.dgvActualCP_Info.CurrentRow.Cells.Item(1).Value)
                            Name = Trim(Me.dgvActualCP_Info.CurrentRow.Cells.Item(2).Value)
                            .dgvRmvCP_Info.Rows.Add(CardNo, StaffNo, Name)
                            .dgvActualCP_Info.Rows.Remove(Me.dgvActualCP_Info.CurrentRow)
                            .dgvActualCP_Info.DataSource = Nothing
                        End If
                    End With

                Case "MOTT"
                    With Me
                        If .dgvRmvCP_Info.RowCount > 0 Then
                            With .dgvActualCP_Info
                                If .Columns.Count <= 2 Then
                                    .Columns.Add("Card No", "Card No")
                                    .Columns.Add("" & CStaff & " No", "" & CStaff & " No")
                                    .Columns.Add("" & CStaff & " Name", "" & CStaff & " Name")
                                End If
                            End With
                            CardNo = Trim(.dgvRmvCP_Info.CurrentRow.Cells.Item(0).Value)
                            StaffNo = Trim(.dgvRmvCP_Info.CurrentRow.Cells.Item(1).Value)
                            Name = Trim(.dgvRmvCP_Info.CurrentRow.Cells.Item(2).Value)
                            .dgvActualCP_Info.Rows.Add(CardNo, StaffNo, Name)
                            .dgvRmvCP_Info.Rows.Remove(Me.dgvRmvCP_Info.CurrentRow)
                            .dgvRmvCP_Info.DataSource = Nothing
                        End If
                    End With

                Case "LOAD"
                    ' On failure it shows a message, logs the query and leaves. The Finally block
                    ' still closes the connection, but the buttons are not re-evaluated.
                    If Not DBClass.ExecuteSQLTable(QueryString, DS) Then
                        MsgBox("Unable to delete cards from database", MsgBoxStyle.Critical, FrmTitle)
                        LOG.WriteErrLog(ErrorLevelType.ModErr, "frmDelCPCard - PopulateDataGrid : Failed to delete info from CP_Card table <" & QueryString & ">")
                        Exit Sub
                    Else
                        ' Only the first table of the DataSet is shown, and its columns are
                        ' generated from the query.
                        Me.dgvRmvCP_Info.DataSource = DS.Tables(0)
                    End If

                    Exit Select

            End Select

            ' Runs after every successful mode, so the buttons always match the new row counts.
            Call SetDelCardsControl()
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevelType.ModErr, "Car Park - Populate Data Grid : " & ex.Message)
        Finally
            DBClass.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Acts only when the first tab of SelTab is selected. If dgvRmvCP_Info is empty it warns and
    ''' disables the delete button. After a Yes it shows Panel2, locks dgvRmvCP_Info and runs the
    ''' delete. Answering No leaves through Exit Sub, so the buttons are not re-evaluated.
    ''' </summary>
    Private Sub StartDelete()
        Dim CardNo As String = Nothing
        Dim Name As String = Nothing
        Dim I As Integer

        Dim MainForm As fCPark

        Try
            MainForm = Me.Owner
            With Me
                If .SelTab.SelectedIndex = 0 Then
                    If .dgvRmvCP_Info.RowCount <= 0 Then
                        MsgBox("Please select the card(s) to delete.", MsgBoxStyle.Critical, FrmTitle)
                        .BtnCP_DelCards.Enabled = False
                    Else
                        Dim vResult As MsgBoxResult
                        vResult = MsgBox("Confirm to delete the cards from database", MsgBoxStyle.YesNo, "Confirm delete")

                        If vResult = MsgBoxResult.No Then
                            Exit Sub
                        Else
                            .BtnCP_DelCards.Enabled = True
                            Me.Panel2.BringToFront()
                            Me.Panel2.Visible = True
                            .dgvActualCP_Info.ClearSelection()
                            .dgvRmvCP_Info.Enabled = False
                            Call DeleteInformation()

                            ' One audit row covers the whole batch. It is written once
                            ' DeleteInformation returns, whether every card was processed or it
                            ' left early.
                            Call AuditTrail("Batch delete car park cards", "Batch delete car park cards")
                        End If
                    End If

                    Call SetDelCardsControl()
                End If
            End With
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevelType.ModErr, "frmDelCards - BtnDelCards_Click : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Each move arrow is enabled only when its source grid has rows, and the delete button only
    ''' when dgvRmvCP_Info has rows. When both grids are empty, no branch matches and every control
    ''' keeps its previous state.
    ''' </summary>
    Public Sub SetDelCardsControl()
        With Me
            If .dgvActualCP_Info.RowCount > 0 And .dgvRmvCP_Info.RowCount > 0 Then
                .PicMoveAllToBtm.Enabled = True
                .PicCMoveAllToTop.Enabled = True
                .PicMoveOneToBtm.Enabled = True
                .PicMoveOneToTop.Enabled = True
                .BtnCP_DelCards.Enabled = True
            ElseIf .dgvActualCP_Info.RowCount > 0 And .dgvRmvCP_Info.RowCount <= 0 Then
                .PicMoveAllToBtm.Enabled = True
                .PicMoveOneToBtm.Enabled = True
                .PicCMoveAllToTop.Enabled = False
                .PicMoveOneToTop.Enabled = False
                .BtnCP_DelCards.Enabled = False
            ElseIf .dgvActualCP_Info.RowCount <= 0 And .dgvRmvCP_Info.RowCount > 0 Then
                .PicMoveAllToBtm.Enabled = False
                .PicMoveOneToBtm.Enabled = False
                .PicCMoveAllToTop.Enabled = True
                .PicMoveOneToTop.Enabled = True
                .BtnCP_DelCards.Enabled = True
            End If
        End With
    End Sub

    ''' <summary>
    ''' Reads all reader unit numbers first, then walks dgvRmvCP_Info from the last row to the
    ''' first. For each card it sends one delete command per reader, deletes the CP_Card row,
    ''' removes the grid row and advances the progress bar. A failed reader query stops before
    ''' anything is sent or deleted. A failed DELETE is reported, but the loop goes on and the grid
    ''' row is still removed.
    ''' </summary>
    Private Sub DeleteInformation()
        Dim CtrlType As String = Nothing
        Dim CardNo As String = Nothing
        Dim CPCard() As String
        Dim QueryString As String = Nothing
        Dim ReaderRows As New ArrayList
        Dim CMD_Str As String = Nothing
        Dim DBClass As New clsDB.clsDatabase
        Dim Cnt As Integer = 0
        Dim ReaderFields() As String = Nothing
        Dim UnitNo As String = Nothing
        Dim I As Integer
        Dim J As Integer

        DBClass.DBServer = DBPath
        Try
            With Me
                If .dgvRmvCP_Info.Rows.Count > 0 Then
                    PrgBarDelCard.Value = 0
                    PrgBarDelCard.Maximum = .dgvRmvCP_Info.RowCount
                    'When group delete is enable, get the all unit no and send the binary data to MF. 
                    'get the unit no from database and send the binary to MF.
                    QueryString = "SELECT UnitNo FROM Reader " & QueryCtrlType_MF & " AND  " & QueryCtrlType_CP
                    ' ReaderRows comes back as strings with fields separated by "|", and only the
                    ' first field, the unit number, is used.
                    If Not DBClass.ExecuteSQLQuery(QueryString, ReaderRows) Then
                        MsgBox("Unable load unit number from database", MsgBoxStyle.Exclamation, FrmTitle)
                        LOG.WriteErrLog(ErrorLevelType.ModErr, "frmDelCPCard - DeleteInfomation : Failed to retrieve info from Reader table <" & QueryString & ">")
                        Exit Sub
                    End If
                    ' The loop runs backwards so that RemoveAt at the bottom of the loop never
                    ' shifts a row still to be processed.
                    For I = .dgvRmvCP_Info.Rows.Count - 1 To 0 Step -1
                        ' Cnt counts processed cards from 1 and is shown against the bar's
                        ' Maximum, for example "Deleting card(s) 3 of 10".
                        Cnt += 1
                        If ReaderRows.Count > 0 Then
                            For J = 0 To ReaderRows.Count - 1
                                ReaderFields = Split(ReaderRows.Item(J), "|")
                                'If no staff name for the staff (Management level), no need to delete the cp card.
                                If Not (.dgvRmvCP_Info.Item(2, I).Value = "NULL") Then
                                    ' Unit numbers shorter than three characters are zero-padded
                                    ' on the left, so "7" becomes "007". Longer numbers pass
                                    ' unchanged.
                                    If ReaderFields(0).Length < 3 Then
                                        UnitNo = (ReaderFields(0).PadLeft(3, "0"c))
                                    Else
                                        UnitNo = ReaderFields(0)
                                    End If
                                    ' Example: QueuePrioMed 2, unit "007" and card "12345" give
                                    ' "2,007CCD12345" (in hex, "2,007CCD003039", when CardDigit is "1", as the upload sends it).
                                    Dim DelCardNo As String = Trim(.dgvRmvCP_Info.Item(0, I).Value)
                                    ' Convert.ToInt64 needs a decimal card number. Text it cannot
                                    ' parse throws, and the outer catch logs it, which ends the
                                    ' batch.
                                    If CardDigit = "1" Then DelCardNo = Convert.ToInt64(DelCardNo).ToString("X").PadLeft(6, "0"c)
                                    CMD_Str = QueuePrioMed & "," & UnitNo & "CCD" & DelCardNo
                                    Call SendCmd.Invoke(CMD_Str)
                                End If

                            Next
                        End If
                        ' Single quotes in the card number are doubled so the value stays inside
                        ' the SQL string literal.
                        QueryString = "DELETE FROM CP_Card WHERE CardNo = '" & Replace(.dgvRmvCP_Info.Item(0, I).Value & "", "'", "''") & "'"
                        If Not DBClass.ExecuteSQLCommand(QueryString) Then
                            MsgBox("Unable to delete car park card from database", MsgBoxStyle.Exclamation, FrmTitle)
                            LOG.WriteErrLog(ErrorLevelType.ModErr, "frmDelCPCard - DeleteInfomation : Failed to delete info from CP_Card table <" & QueryString & ">")
                        End If

                        .dgvRmvCP_Info.Rows.RemoveAt(I)
                        Me.PrgBarDelCard.Value = Cnt
                        ' The short sleep and DoEvents let the progress bar and label repaint
                        ' between cards while this loop runs on the UI thread.
                        System.Threading.Thread.Sleep(10)
                        Me.lblPrgBarDelCard.Text = "Deleting card(s) " & Cnt & " of " & Me.PrgBarDelCard.Maximum
                        Application.DoEvents()
                    Next

                    ' The box has only an OK button, so this branch runs however the user closes
                    ' it. It hides Panel2 and re-enables the grid.
                    If MsgBox("Delete successful", MsgBoxStyle.Exclamation, "") = MsgBoxResult.Ok Then
                        Me.Panel2.Visible = False
                        .dgvRmvCP_Info.Enabled = True
                    End If

                    Dim frmMyParent As fCPark
                    ' Owner has to be an fCPark for this assignment to succeed. A different owner
                    ' makes the conversion fail, and the catch only logs it.
                    frmMyParent = Me.Owner
                    frmMyParent.PopulateDataGrid(Nothing)
                End If
            End With
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevelType.ModErr, "frmCards - DeleteCardInformation : " & ex.Message)
        Finally
            DBClass.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Inserts one row into AuditTrail by position: date as yyyyMMdd, time as HHmmss, user, data,
    ''' computer name, form name, action. At 3:04:05 PM the time field reads "150405". User, Data
    ''' and Action have their quotes doubled, while the computer name goes in as it is. A failed
    ''' insert shows a message and is logged, and the connection is closed in Finally.
    ''' </summary>
    Private Sub AuditTrail(ByVal Data As String, ByVal Action As String)
        Dim DBClass As clsDB.clsDatabase

        Dim QueryString As String

        Dim ComputerName As String = My.Computer.Name


        QueryString = "INSERT INTO AuditTrail VALUES ('" & Date.Now.ToString("yyyyMMdd") & "', '" & Date.Now.ToString("HHmmss") & "', '" & Replace(User, "'", "''") & "', '" & Replace(Data, "'", "''") & "','" & ComputerName & "','frmDelCPCard','" & Replace(Action, "'", "''") & "')"

        DBClass = New clsDB.clsDatabase
        DBClass.DBServer = DBPath

        Try
            If Not DBClass.ExecuteSQLCommand(QueryString) Then
                MsgBox("Unable to insert data into Audit Trail", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(ErrorLevelType.ModErr, "frmDelCPCard - AuditTrail : Failed to insert info to AuditTrail table <" & QueryString & ">")
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevelType.ModErr, "frmDelCPCard - AuditTrail : " & ex.Message)
        Finally
            DBClass.Close()
        End Try
    End Sub

End Class
