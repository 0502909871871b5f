' Lets an operator pick cards, personnel records, departments and positions and delete them from
' the database, with one tab for each of the four kinds. Each tab has an upper grid of records to
' keep and a lower grid of records marked for removal. On load, each Load*Info method fills the
' lower grid from a query and then moves every row up, so nothing starts out marked. The arrow
' pictures move one row or all rows between the two grids, and each Set*Control method enables the
' arrows and the shared delete button from the two grids' row counts. The delete button walks the
' selected tab's lower grid from its last row up: it deletes each record and writes an audit row,
' and for cards it also sends a command through SendCmd for each reader row; rows that are blocked
' or fail stay in the grid. The caller must set DBPath, the label fields, User and SendCmd, and
' must show the form with a frmCards owner, whose queue priorities and refresh methods are used.
Imports clsDB

Public Class frmDelCards

    ''' <summary>
    ''' Used for all error logging in this form; each call passes 0 and a message that starts with a
    ''' form and method name.
    ''' </summary>
    Public LOG As New clsLogs.clsLogs
    ''' <summary>
    ''' Database server handed to a new clsDatabase through DBServer in each method that touches the
    ''' database; each of those methods closes its own instance in a Finally block.
    ''' </summary>
    Public DBPath As String
    ''' <summary>
    ''' User name stored as the third value of every AuditTrail row, escaped through SqlText.
    ''' </summary>
    Public User As String
    Public Col As Integer
    Public PostCol As Integer
    ''' <summary>
    ''' Passed unchanged to the owner's Populate* refresh method after each delete batch.
    ''' </summary>
    Public Condition As String = Nothing
    Public Delcards As ArrayList
    ''' <summary>
    ''' These three are copied from the owning frmCards at the start of every delete click; only
    ''' QueuePrioMed is read, as the first field of each reader command.
    ''' </summary>
    Public QueuePrioLow As Integer
    Public QueuePrioMed As Integer
    Public QueuePrioHigh As Integer
    ''' <summary>
    ''' Must be assigned before cards are deleted. DeleteInformation invokes it once per reader row
    ''' for each card, and invoking it while it is Nothing throws; that method's Catch reports the
    ''' exception and ends the batch.
    ''' </summary>
    Public SendCmd As SendCmdDelegate
    ''' <summary>
    ''' Passed only to the sort dialog.
    ''' </summary>
    Public CPersonnel As String
    ''' <summary>
    ''' CStaff, CPosition and CDepartment are labels placed in grid column headers and in SQL column
    ''' aliases. They are read when each Load*Info call builds its query, so they must be set before
    ''' the form loads.
    ''' </summary>
    Public CStaff As String
    Public CPosition As String
    Public CDepartment As String
    ''' <summary>
    ''' Appended directly after "FROM Reader " in DeleteInformation, so it must be empty or a valid
    ''' trailing clause for that query.
    ''' </summary>
    Public QueryCtrlType_MF As String
    ''' <summary>
    ''' Caption used for the form's message boxes.
    ''' </summary>
    Dim FrmTitle As String = "MAIS 2 Client"
    ''' <summary>
    ''' When this is "1", card numbers are sent to readers as upper-case hex padded to six digits;
    ''' any other value sends the grid value unchanged.
    ''' </summary>
    Public CardDigit As String

    ''' <summary>
    ''' Receives one complete reader command string, built as priority, comma, unit number, CCD,
    ''' card number.
    ''' </summary>
    Public Delegate Sub SendCmdDelegate(ByVal str As String)


    ''' <summary>
    ''' Each tab is filled in two steps. "Load" binds the query result to the lower grid, then
    ''' "MATT" copies every row into the upper grid and empties the lower one, so the form opens
    ''' with nothing marked. The order matters, because MATT does nothing while the lower grid is
    ''' empty. Each loader catches its own errors; this Catch only sees what escapes them.
    ''' </summary>
    Private Sub frmDelCards_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            LoadCardsInfo("Load")
            LoadCardsInfo("MATT")

            LoadPersonnelInfo("Load")
            LoadPersonnelInfo("MATT")

            LoadDeptInfo("Load")
            LoadDeptInfo("MATT")

            LoadPostInfo("Load")
            LoadPostInfo("MATT")

        Catch ex As Exception

            LOG.WriteErrLog(0, "fDelCards - fDelCards_Load : " & ex.Message)
        End Try
    End Sub

    ''Cards Function Start

    Public Sub LoadCardsInfo(ByVal Mode As Object)

        ' Performs every card-tab grid change, chosen by Mode. "Load" queries the database into
        ' the lower grid; "MATB" and "MOTB" move all rows, or the current row, down; "MATT" and
        ' "MOTT" move them up. Any other Mode value changes nothing but still refreshes the
        ' buttons. Moved rows are copied as plain values into unbound rows, so once the load-time
        ' MATT has run, neither grid is data-bound.
        Dim dsLoadCardInfo As New DataSet
        Dim tmpDgvCardNo As String
        Dim tmpDgvStaffNo As String
        Dim tmpDgvName As String

        ' Lists each card once, with its staff number and the matching personnel name, which is
        ' null when no Personnel row matches. Cards that have a row in IMX_CardSerial are
        ' excluded. The column headers are built from CStaff.
        Dim sqlLoadCardsInfo As String = "SELECT DISTINCT Cards.CardNo as [Card No], Cards.StaffNo as [" & CStaff & " No], Personnel.Name as [" & CStaff & " Name] FROM Cards LEFT OUTER JOIN Personnel ON Cards.StaffNo = Personnel.StaffNo LEFT JOIN IMX_CardSerial ON Cards.CardNo = IMX_CardSerial.CardNo WHERE IMX_CardSerial.CardNo IS NULL ORDER BY Cards.CardNo"
        Dim DB As New clsDatabase
        DB.DBServer = DBPath

        Try
            Select Case Mode

                Case "MATB"
                    ' Runs only when the upper grid has rows. The three columns are added only
                    ' while the lower grid has two or fewer, so a later move does not add a second
                    ' set.
                    If dgvActualCards_Info.Rows.Count > 0 Then
                        With dgvRmvCards_Info
                            If .ColumnCount <= 2 Then
                                .Columns.Add("Card No", "Card No")
                                .Columns.Add("" & CStaff & " No", "" & CStaff & " No")
                                .Columns.Add("" & CStaff & " Name", "" & CStaff & " Name")
                            End If
                        End With

                        ' All rows are copied first, in their current order, and only then
                        ' removed, so the lower grid receives them in the same order.
                        For i = 0 To dgvActualCards_Info.RowCount - 1

                            tmpDgvCardNo = Trim(dgvActualCards_Info(0, i).Value)
                            tmpDgvStaffNo = Trim(dgvActualCards_Info(1, i).Value)
                            tmpDgvName = Trim(dgvActualCards_Info(2, i).Value)

                            dgvRmvCards_Info.Rows.Add(tmpDgvCardNo, tmpDgvStaffNo, tmpDgvName)

                        Next

                        ' Removal runs from the last index down, so each RemoveAt leaves the
                        ' indexes still to be removed where they were; a forward loop would skip
                        ' rows.
                        For i = dgvActualCards_Info.Rows.Count - 1 To 0 Step -1

                            dgvActualCards_Info.Rows.RemoveAt(i)

                        Next

                    End If

                Case "MATT"

                    ' The reverse of MATB, and the step that lifts every queried card into the
                    ' upper grid when the form loads.
                    If dgvRmvCards_Info.Rows.Count > 0 Then

                        With dgvActualCards_Info
                            If .ColumnCount <= 2 Then
                                .Columns.Add("Card No", "Card No")
                                .Columns.Add("" & CStaff & " No", "" & CStaff & " No")
                                .Columns.Add("" & CStaff & " Name", "" & CStaff & " Name")
                            End If
                        End With

                        For i = 0 To dgvRmvCards_Info.RowCount - 1

                            tmpDgvCardNo = Trim(dgvRmvCards_Info(0, i).Value)
                            tmpDgvStaffNo = Trim(dgvRmvCards_Info(1, i).Value)

                            ' A staff number of "000000" always gets an empty name. For other
                            ' staff numbers, a DBNull name (from the outer join) becomes an empty
                            ' string, so the unbound row never holds DBNull.
                            If tmpDgvStaffNo = "000000" Then
                                tmpDgvName = ""
                            Else
                                If Not IsDBNull(dgvRmvCards_Info(2, i).Value) Then
                                    tmpDgvName = dgvRmvCards_Info(2, i).Value
                                Else
                                    tmpDgvName = ""
                                End If
                            End If

                            dgvActualCards_Info.Rows.Add(tmpDgvCardNo, tmpDgvStaffNo, tmpDgvName)
                        Next

                        For i = dgvRmvCards_Info.Rows.Count - 1 To 0 Step -1

                            dgvRmvCards_Info.Rows.RemoveAt(i)

                        Next
                        ' Once its rows are gone, the lower grid is unbound, so later MATB and
                        ' MOTB calls can add plain rows to it; rows cannot be added to a
                        ' data-bound grid.
                        dgvRmvCards_Info.DataSource = Nothing

                    End If

                Case "MOTB"

                    ' Moves only the upper grid's current row, and only when that grid has rows.
                    ' The click handler has already cleared the lower grid's selection.
                    If dgvActualCards_Info.RowCount > 0 Then
                        With dgvRmvCards_Info
                            If .Columns.Count <= 2 Then
                                .Columns.Add("Card No", "Card No")
                                .Columns.Add("" & CStaff & " No", "" & CStaff & " No")
                                .Columns.Add("" & CStaff & " Name", "" & CStaff & " Name")
                            End If
                        End With

                        tmpDgvCardNo = Trim(dgvActualCards_Info.CurrentRow.Cells(0).Value)
                        tmpDgvStaffNo = Trim(dgvActualCards_Info.CurrentRow.Cells(1).Value)
                        tmpDgvName = Trim(dgvActualCards_Info.CurrentRow.Cells(2).Value)

                        dgvRmvCards_Info.Rows.Add(tmpDgvCardNo, tmpDgvStaffNo, tmpDgvName)
                        ' The row is removed only after its copy has been added, so an exception
                        ' while adding leaves it in the upper grid.
                        dgvActualCards_Info.Rows.Remove(dgvActualCards_Info.CurrentRow)

                        dgvActualCards_Info.DataSource = Nothing

                    End If

                ' Mirror of MOTB: returns the lower grid's current row to the upper grid.
                Case "MOTT"
                    If dgvRmvCards_Info.RowCount > 0 Then

                        With dgvActualCards_Info
                            If .Columns.Count <= 2 Then
                                .Columns.Add("Card No", "Card No")
                                .Columns.Add("" & CStaff & " No", "" & CStaff & " No")
                                .Columns.Add("" & CStaff & " Name", "" & CStaff & " Name")
                            End If
                        End With

                        tmpDgvCardNo = Trim(dgvRmvCards_Info.CurrentRow.Cells(0).Value)
                        tmpDgvStaffNo = Trim(dgvRmvCards_Info.CurrentRow.Cells(1).Value)
                        tmpDgvName = Trim(dgvRmvCards_Info.CurrentRow.Cells(2).Value)

                        dgvActualCards_Info.Rows.Add(tmpDgvCardNo, tmpDgvStaffNo, tmpDgvName)
                        dgvRmvCards_Info.Rows.Remove(dgvRmvCards_Info.CurrentRow)

                        dgvRmvCards_Info.DataSource = Nothing

                    End If
                Case "Load"

                    ' If the query fails, the method exits before binding: the lower grid keeps
                    ' its previous contents and SetDelCardsControl is skipped, while the Finally
                    ' still closes the connection.
                    If Not DB.ExecuteSQLTable(sqlLoadCardsInfo, dsLoadCardInfo) Then
                        MsgBox("Unable to delete cards from database", MsgBoxStyle.Critical, FrmTitle)
                        LOG.WriteErrLog(0, "frmDelCards - LoadCardsInfo : Failed to delete info from Cards table <" & sqlLoadCardsInfo & ">")
                        Exit Sub
                    End If

                    ' Binding to the first table lets the grid build its columns from the query
                    ' aliases; MATT then reads the cells by position: 0 card, 1 staff number, 2
                    ' name.
                    dgvRmvCards_Info.DataSource = dsLoadCardInfo.Tables(0)

            End Select


            ' Runs after every mode, so the arrows and the delete button match the new row counts.
            SetDelCardsControl()

        Catch ex As Exception

            LOG.WriteErrLog(0, "frmDelCards - LoadCardsInfo : " & ex.Message)

        Finally

            DB.Close()

        End Try

    End Sub

    ''' <summary>
    ''' Deletes every card in the lower grid. For each card it sends a delete command to each reader
    ''' unit, removes the Cards, CardLocation and CP_Card rows, writes an audit row and drops the
    ''' grid row, updating the progress bar as it goes. A failed Cards delete stops the batch and
    ''' leaves the remaining rows in the grid; failures on the other two tables only show a warning.
    ''' </summary>
    Private Sub DeleteInformation()

        Dim QueryData As New ArrayList
        Dim sql As String
        Dim SendData As String = Nothing
        Dim CardNo As String
        Dim Cnt As Integer = 0
        Dim DB As New clsDatabase
        DB.DBServer = DBPath

        Try

            ' With an empty lower grid nothing runs, but the Finally still hides the panel and
            ' re-enables the grid.
            If dgvRmvCards_Info.Rows.Count > 0 Then

                PrgBarDelCard.Value = 0
                ' Maximum is the starting row count, and Cnt counts rows tried, so the bar reaches
                ' Maximum when every row has been handled.
                PrgBarDelCard.Maximum = dgvRmvCards_Info.RowCount

                ' Reader rows come back as strings with fields separated by "|", and only the
                ' first field, the unit number, is used. The query runs once per batch, before any
                ' card is touched, so if it fails nothing is deleted.
                sql = "SELECT UnitNo FROM Reader " & QueryCtrlType_MF
                If Not DB.ExecuteSQLQuery(sql, QueryData) Then
                    MsgBox("Unable load unit number from database", MsgBoxStyle.Exclamation, FrmTitle)
                    LOG.WriteErrLog(0, "frmDelCards - DeleteInformation : Failed to retrieve info from Reader table <" & sql & ">")
                    Exit Sub
                End If

                ' Walks from the last row up, so the RemoveAt(i) at the end of each pass never
                ' moves a row that has not been visited yet.
                For i As Integer = dgvRmvCards_Info.Rows.Count - 1 To 0 Step -1

                    Cnt = Cnt + 1
                    ' Example with CardDigit "1": card number 255 becomes "FF" and is padded to
                    ' "0000FF"; 1193046 becomes "123456" and is left as it is; longer hex strings
                    ' are not cut. A value that is not numeric throws, and the Catch below ends
                    ' the batch.
                    If CardDigit = "1" Then
                        CardNo = Convert.ToInt64(dgvRmvCards_Info.Item(0, i).Value).ToString("X")
                        CardNo = CardNo.PadLeft(6, "0")
                    Else
                        CardNo = dgvRmvCards_Info.Item(0, i).Value
                    End If

                    ' With no reader rows, no command is sent, but the card is still deleted from
                    ' the database below.
                    If QueryData.Count > 0 Then
                        For j = 0 To QueryData.Count - 1

                            Dim ReaderNo() As String = Split(QueryData.Item(j), "|")
                            ' Rows whose name cell holds the text "NULL" send no reader command;
                            ' the database deletes below still run for them.
                            If Not dgvRmvCards_Info.Item(2, i).Value = "NULL" Then

                                Dim UnitNoStr As String

                                'RojekID 158840-seting controller id become 000 
                                If ReaderNo(0).Length < 3 Then
                                    ' Unit numbers shorter than three characters are zero-padded,
                                    ' so "7" becomes "007"; longer ones pass unchanged.
                                    UnitNoStr = ReaderNo(0).PadLeft(3, "0")
                                Else
                                    UnitNoStr = ReaderNo(0)
                                End If

                                ' Example: with QueuePrioMed set to 2, unit "007" and card
                                ' "0000FF", the command is "2,007CCD0000FF". One command goes out
                                ' for each reader row, so three readers give three commands for
                                ' each card.
                                SendData = QueuePrioMed & "," & UnitNoStr & "CCD" & CardNo
                                SendCmd(SendData)

                            End If
                        Next
                    End If

                    ' The delete matches the grid value as loaded from Cards, not the hex CardNo
                    ' sent to readers. If it fails, the method exits at once: this row and every
                    ' lower-index row stay in the grid, and this card's reader commands have
                    ' already been sent.
                    sql = "DELETE FROM Cards WHERE CardNo = '" & SqlText(dgvRmvCards_Info.Item(0, i).Value) & "'"
                    If Not DB.ExecuteSQLCommand(sql) Then
                        MsgBox("Unable to delete cards from database", MsgBoxStyle.Critical, FrmTitle)
                        Exit Sub
                    End If

                    'Add delete from  CardLocation table
                    sql = "DELETE FROM CardLocation WHERE CardNo = '" & SqlText(dgvRmvCards_Info.Item(0, i).Value) & "'"
                    ' These two deletes only warn on failure and the loop carries on, so a card's
                    ' Cards row can be gone while rows for it remain in CardLocation or CP_Card.
                    If Not DB.ExecuteSQLCommand(sql) Then MsgBox("Unable to delete card location record from database", MsgBoxStyle.Exclamation, FrmTitle)

                    sql = "DELETE FROM CP_Card WHERE CardNo = '" & SqlText(dgvRmvCards_Info.Item(0, i).Value) & "'"
                    If Not DB.ExecuteSQLCommand(sql) Then MsgBox("Unable to delete car park card from database", MsgBoxStyle.Exclamation, FrmTitle)

                    ' The audit text uses CardNo, so with CardDigit "1" it records the hex form.
                    ' AuditTrail reports its own failures without raising them, so the loop
                    ' continues.
                    AuditTrail("Card <" & CardNo & "> deleted from database", "Card Deleted")
                    ' A row leaves the grid only after its Cards delete has succeeded, so if the
                    ' batch stops, the grid holds exactly the rows not yet deleted.
                    dgvRmvCards_Info.Rows.RemoveAt(i)
                    PrgBarDelCard.Value = Cnt
                    ' The short sleep and DoEvents let the progress bar and label repaint between
                    ' cards, because the loop runs on the UI thread; the caller has disabled the
                    ' lower grid for the length of the batch.
                    System.Threading.Thread.Sleep(10)
                    lblPrgBarDelCard.Text = "Deleting card(s) " & Cnt & " of " & PrgBarDelCard.Maximum
                    Application.DoEvents()

                Next

                ' Shown even when some CardLocation or CP_Card deletes only produced warnings.
                MsgBox("Delete successful", MsgBoxStyle.Exclamation, "")

                ' Owner is cast implicitly, so the form must be shown with a frmCards owner.
                ' Otherwise this line or the next throws, and the Catch reports the deletion as
                ' unfinished although the cards are already gone.
                Dim CardsForm As frmCards = Me.Owner
                CardsForm.PopulateCardGrid(Condition)

            End If

        Catch ex As Exception

            LOG.WriteErrLog(0, "frmCards - DeleteCardInformation : " & ex.Message)
            MsgBox("Unable to complete card deletion: " & ex.Message, MsgBoxStyle.Critical, FrmTitle)

        Finally

            ' However the batch ends, the progress panel is hidden and the grid given back.
            Panel2.Visible = False
            dgvRmvCards_Info.Enabled = True
            DB.Close()

        End Try

    End Sub

    'Doubles single quotes so a value can be placed inside a SQL string literal
    Private Function SqlText(ByVal Value As Object) As String

        ' Convert.ToString turns Nothing or DBNull into an empty string, so a missing value
        ' becomes an empty SQL literal; for example, it's becomes it''s.
        Return Replace(Convert.ToString(Value), "'", "''")

    End Function

    ''' <summary>
    ''' Inserts one AuditTrail row per call, using a connection of its own. The values are
    ''' positional, with no column list, in this order: date, time, user, description, computer
    ''' name, form name, action. Data is placed inside a fixed "Card &lt;...&gt; deleted by user"
    ''' wrapper, so the personnel, department and position callers' texts are stored inside that
    ''' wrapper too.
    ''' </summary>
    Private Sub AuditTrail(ByVal Data As String, ByVal Action As String)

        Dim ComputerName As String
        Dim DateToday As String
        Dim TimeNow As String
        Dim sql As String

        ComputerName = My.Computer.Name
        DateToday = Date.Now.ToString("yyyyMMdd") 'eg. 20080616
        TimeNow = Date.Now.ToString("HHmmss")   'eg. 220000
        sql = "INSERT INTO AuditTrail VALUES ('" & DateToday & "', '" & TimeNow & "', '" & SqlText(User) & "', '"

        Dim DB As New clsDatabase
        DB.DBServer = DBPath

        Try

            sql = sql & "Card <" & SqlText(Data) & "> deleted by user', '" & SqlText(ComputerName) & "', 'frmDelCards', '" & SqlText(Action) & "')"

            ' A failed insert is shown and logged but not raised, so the caller's delete loop
            ' continues.
            If Not DB.ExecuteSQLCommand(sql) Then
                MsgBox("Unable to insert data into Audit Trail", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(0, "frmDelCards - AuditTrail : Failed to insert info to AuditTrail table <" & sql & ">")
            End If

        Catch ex As Exception

            LOG.WriteErrLog(0, "frmCards - AuditTrail : " & ex.Message)

        Finally

            DB.Close()

        End Try

    End Sub

    ''' <summary>
    ''' Enables each arrow that has rows to move, and enables the delete button only when the lower
    ''' grid has rows. When both grids are empty, no branch matches and every control keeps its
    ''' previous state. BtnDelCards is also written by the other three Set*Control methods, so its
    ''' state comes from whichever one ran last, which is not necessarily the visible tab's.
    ''' </summary>
    Public Sub SetDelCardsControl()

        If (dgvActualCards_Info.RowCount > 0 And dgvRmvCards_Info.RowCount > 0) Then

            PicMoveAllToBtm.Enabled = True
            PicCMoveAllToTop.Enabled = True
            PicMoveOneToBtm.Enabled = True
            PicMoveOneToTop.Enabled = True
            BtnDelCards.Enabled = True

        ElseIf dgvActualCards_Info.RowCount > 0 And dgvRmvCards_Info.RowCount <= 0 Then

            PicMoveAllToBtm.Enabled = True
            PicMoveOneToBtm.Enabled = True
            PicCMoveAllToTop.Enabled = False
            PicMoveOneToTop.Enabled = False
            BtnDelCards.Enabled = False

        ElseIf dgvRmvCards_Info.RowCount > 0 And dgvActualCards_Info.RowCount <= 0 Then

            PicMoveAllToBtm.Enabled = False
            PicMoveOneToBtm.Enabled = False
            PicCMoveAllToTop.Enabled = True
            PicMoveOneToTop.Enabled = True
            BtnDelCards.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' The arrow click handlers only choose the mode; LoadCardsInfo does the move and refreshes the
    ''' buttons.
    ''' </summary>
    Private Sub PicCMoveAllToTop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicCMoveAllToTop.Click

        LoadCardsInfo("MATT")


    End Sub

    Private Sub PicMoveAllToBtm_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicMoveAllToBtm.Click

        LoadCardsInfo("MATB")

    End Sub

    Private Sub PicMoveOneToBtm_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicMoveOneToBtm.Click

        ' The selection is cleared on the grid that receives the row; MOTB moves the upper grid's
        ' current row whatever is selected.
        dgvRmvCards_Info.ClearSelection()

        LoadCardsInfo("MOTB")

    End Sub

    Private Sub PicMoveOneToTop_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicMoveOneToTop.Click

        dgvActualCards_Info.ClearSelection()

        LoadCardsInfo("MOTT")

    End Sub

    Private Sub dgvRmvCards_Info_CellMouseClick1(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvRmvCards_Info.CellMouseClick

        ' Clicking a cell in either grid clears the other grid's selection, so only one grid shows
        ' a selection at a time.
        dgvActualCards_Info.ClearSelection()

    End Sub

    Private Sub dgvActualCards_Info_CellMouseClick1(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvActualCards_Info.CellMouseClick

        dgvRmvCards_Info.ClearSelection()

    End Sub

    Private Sub PicCMoveAllToTop_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicCMoveAllToTop.MouseHover

        ' The hover and leave handlers swap each arrow between its normal image and its hover
        ' image; the same four image pairs are used on all four tabs.
        PicCMoveAllToTop.Image = My.Resources.upshover

    End Sub

    Private Sub PicMoveAllToBtm_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicMoveAllToBtm.MouseHover

        PicMoveAllToBtm.Image = My.Resources.downshover

    End Sub

    Private Sub PicCMoveAllToTop_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicCMoveAllToTop.MouseLeave

        PicCMoveAllToTop.Image = My.Resources.ups

    End Sub

    Private Sub PicMoveAllToBtm_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicMoveAllToBtm.MouseLeave

        PicMoveAllToBtm.Image = My.Resources.downs

    End Sub

    Private Sub PicMoveOneToTop_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicMoveOneToTop.MouseHover

        PicMoveOneToTop.Image = My.Resources.uphover

    End Sub

    Private Sub PicMoveOneToTop_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicMoveOneToTop.MouseLeave

        PicMoveOneToTop.Image = My.Resources.up

    End Sub

    Private Sub PicMoveOneToBtm_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicMoveOneToBtm.MouseHover

        PicMoveOneToBtm.Image = My.Resources.downhover

    End Sub

    Private Sub PicMoveOneToBtm_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicMoveOneToBtm.MouseLeave

        PicMoveOneToBtm.Image = My.Resources.down

    End Sub
    ''Cards Function End

    ''Personnel Function Start
    Private Sub LoadPersonnelInfo(ByVal Mode As Object)

        ' The same mode switch as LoadCardsInfo, for the personnel tab. There are two columns,
        ' staff number and name, so the column guard is one or fewer. Unlike the card version,
        ' MATT copies the name as it is, with no special staff number.
        Dim dsLoadPersonnelInfo As New DataSet
        Dim tmpDgvStaffNo As String
        Dim tmpDgvName As String

        ' Lists every personnel record ordered by staff number, with headers built from CStaff.
        Dim sqlLoadPersonnelInfo As String = "SELECT StaffNo as [" & CStaff & " No], Name as [" & CStaff & " Name] FROM Personnel ORDER BY StaffNo"

        Dim DB As New clsDatabase
        DB.DBServer = DBPath

        Try
            Select Case Mode

                Case "MATB"

                    If dgvActualPersonnel_Info.Rows.Count > 0 Then
                        With dgvRmvPersonnel_Info
                            If .ColumnCount <= 1 Then
                                .Columns.Add("" & CStaff & " No", "" & CStaff & " No")
                                .Columns.Add("" & CStaff & " Name", "" & CStaff & " Name")
                            End If
                        End With

                        For i = 0 To dgvActualPersonnel_Info.RowCount - 1

                            tmpDgvStaffNo = Trim(dgvActualPersonnel_Info(0, i).Value)
                            tmpDgvName = Trim(dgvActualPersonnel_Info(1, i).Value)
                            dgvRmvPersonnel_Info.Rows.Add(tmpDgvStaffNo, tmpDgvName)

                        Next

                        For i = dgvActualPersonnel_Info.Rows.Count - 1 To 0 Step -1

                            dgvActualPersonnel_Info.Rows.RemoveAt(i)

                        Next

                        ' The upper grid is unbound here too, so later moves can add plain rows to
                        ' it.
                        dgvActualPersonnel_Info.DataSource = Nothing

                    End If

                Case "MATT"

                    If dgvRmvPersonnel_Info.Rows.Count > 0 Then

                        With dgvActualPersonnel_Info
                            If .ColumnCount <= 1 Then
                                .Columns.Add("" & CStaff & " No", "" & CStaff & " No")
                                .Columns.Add("" & CStaff & " Name", "" & CStaff & " Name")
                            End If
                        End With

                        For i = 0 To dgvRmvPersonnel_Info.RowCount - 1

                            tmpDgvStaffNo = Trim(dgvRmvPersonnel_Info(0, i).Value)
                            tmpDgvName = Trim(dgvRmvPersonnel_Info(1, i).Value)
                            dgvActualPersonnel_Info.Rows.Add(tmpDgvStaffNo, tmpDgvName)

                        Next

                        For i = dgvRmvPersonnel_Info.Rows.Count - 1 To 0 Step -1

                            dgvRmvPersonnel_Info.Rows.RemoveAt(i)

                        Next
                        dgvRmvPersonnel_Info.DataSource = Nothing
                    End If

                Case "MOTB"

                    If dgvActualPersonnel_Info.RowCount > 0 Then
                        With dgvRmvPersonnel_Info
                            If .Columns.Count <= 1 Then
                                .Columns.Add("" & CStaff & " No", "" & CStaff & " No")
                                .Columns.Add("" & CStaff & " Name", "" & CStaff & " Name")
                            End If
                        End With

                        tmpDgvStaffNo = Trim(dgvActualPersonnel_Info.CurrentRow.Cells(0).Value)
                        tmpDgvName = Trim(dgvActualPersonnel_Info.CurrentRow.Cells(1).Value)
                        dgvRmvPersonnel_Info.Rows.Add(tmpDgvStaffNo, tmpDgvName)
                        dgvActualPersonnel_Info.Rows.Remove(dgvActualPersonnel_Info.CurrentRow)

                    End If

                Case "MOTT"
                    If dgvRmvPersonnel_Info.RowCount > 0 Then
                        With dgvActualPersonnel_Info
                            If .Columns.Count <= 1 Then
                                .Columns.Add("" & CStaff & " No", "" & CStaff & " No")
                                .Columns.Add("" & CStaff & " Name", "" & CStaff & " Name")
                            End If
                        End With

                        tmpDgvStaffNo = Trim(dgvRmvPersonnel_Info.CurrentRow.Cells(0).Value)
                        tmpDgvName = Trim(dgvRmvPersonnel_Info.CurrentRow.Cells(1).Value)
                        dgvActualPersonnel_Info.Rows.Add(tmpDgvStaffNo, tmpDgvName)
                        dgvRmvPersonnel_Info.Rows.Remove(dgvRmvPersonnel_Info.CurrentRow)

                    End If

                Case "Load"

                    ' If the query fails, the method exits before binding and before
                    ' SetDelPersonnelControl; the Finally still closes the connection.
                    If Not DB.ExecuteSQLTable(sqlLoadPersonnelInfo, dsLoadPersonnelInfo) Then
                        MsgBox("Unable to delete Personnel Records from database", MsgBoxStyle.Critical, FrmTitle)
                        LOG.WriteErrLog(0, "frmDelCards -  LoadPersonnelInfo : Failed to retrieve info from Personnel table <" & sqlLoadPersonnelInfo & ">")
                        Exit Sub
                    End If
                    dgvRmvPersonnel_Info.DataSource = dsLoadPersonnelInfo.Tables(0)

            End Select

            SetDelPersonnelControl()

        Catch ex As Exception

            LOG.WriteErrLog(0, "frmCards - LoadPersonnelInfo : " & ex.Message)

        Finally

            DB.Close()

        End Try

    End Sub

    ''' <summary>
    ''' Tries each personnel row in the lower grid, from the last up, and leaves the check and the
    ''' delete to IsPersonnelUsed, which removes the grid row only when the record was deleted. Rows
    ''' for staff who still hold cards, or whose lookup failed, stay in the grid, so the grid ends
    ''' up holding exactly the records that were not deleted. The progress bar counts rows tried,
    ''' not rows deleted.
    ''' </summary>
    Private Sub DeletePersonnelInfomation()

        Try

            Dim j As Integer = 0
            Dim i As Integer
            Dim LastRow As Integer = dgvRmvPersonnel_Info.RowCount - 1

            ' This runs before the row-count check, so with an empty grid the index is -1, it
            ' throws here, and only the Catch logs it; the delete button's handler calls this
            ' method only when the grid has rows.
            dgvRmvPersonnel_Info.CurrentCell = dgvRmvPersonnel_Info.Item(0, LastRow)

            If dgvRmvPersonnel_Info.RowCount > 0 Then

                PrgbarDelPersonnel.Value = 0
                PrgbarDelPersonnel.Maximum = dgvRmvPersonnel_Info.RowCount
                ' i starts at the last row index, the same value as LastRow.
                i = dgvRmvPersonnel_Info.CurrentCell.RowIndex

                While i >= 0

                    ' CurrentCell is moved to row LastRow - j, which equals i on every pass because
                    ' both start at the last row and drop by one. IsPersonnelUsed removes the row
                    ' at CurrentCell.RowIndex, not at i. With only one row left the current cell
                    ' is not reassigned.
                    If dgvRmvPersonnel_Info.RowCount - 1 > 0 Then
                        dgvRmvPersonnel_Info.CurrentCell = dgvRmvPersonnel_Info.Item(0, LastRow - j)
                    End If

                    ' Rows after i may already have been removed and rows before i are untouched,
                    ' so index i still points at the row being tried.
                    IsPersonnelUsed(dgvRmvPersonnel_Info.Item(0, i).Value)

                    j = j + 1
                    ' Example: with three rows, the middle one still holding a card, the bar and
                    ' label reach 3 of 3, two records are deleted and one row stays in the grid.
                    PrgbarDelPersonnel.Value = j
                    System.Threading.Thread.Sleep(10)
                    lblDelPersonnel.Text = "Deleting card(s) " & j & " of " & PrgbarDelPersonnel.Maximum
                    Application.DoEvents()
                    i = i - 1

                End While

                ' An Exclamation box has only an OK button, so this test passes once the user
                ' dismisses it. Panel4 and the grid are restored only on this path, inside the
                ' Try.
                If MsgBox("Process Completed", MsgBoxStyle.Exclamation, "") = MsgBoxResult.Ok Then
                    Panel4.Visible = False
                    dgvRmvPersonnel_Info.Enabled = True
                End If

                ' Owner must be a frmCards; its personnel list is refreshed using the stored
                ' Condition.
                Dim CardsForm As frmCards = Me.Owner

                CardsForm.PopulatePersonnelGrid(Condition)

            End If

        Catch ex As Exception

            LOG.WriteErrLog(0, "frmCards - DeleteCardInformation : " & ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Deletes one personnel record unless a card still carries its staff number. Any row returned
    ''' by the Cards query blocks the delete, even if none matches PStaffNo exactly; the exact-match
    ''' count decides only whether the warning appears. On success it writes an audit entry with the
    ''' person's name and removes the grid row at the current cell, which DeletePersonnelInfomation
    ''' has set to the row being tried.
    ''' </summary>
    Private Sub IsPersonnelUsed(ByVal PStaffNo As String)

        Dim sqlStaffNo As String = "SELECT StaffNo FROM Cards WHERE StaffNo = '" & SqlText(Trim(PStaffNo)) & "'"
        Dim QueryData As New ArrayList
        Dim Cnt As Integer = 0
        Dim DB As New clsDatabase
        Dim sql As String
        Dim GetDetails As String = ""
        DB.DBServer = DBPath

        Try

            ' A failed lookup is only logged: nothing is deleted, and the row stays in the grid
            ' with no message.
            If Not DB.ExecuteSQLQuery(sqlStaffNo, QueryData) Then
                LOG.WriteErrLog(0, "frmDelCards - IsPersonnelUsed : Failed to retrieve info from Cards table <" & sqlStaffNo & ">")
                Exit Sub
            End If


            If QueryData.Count > 0 Then

                For j2 As Integer = 0 To QueryData.Count - 1

                    Dim StfNo() As String = Split(QueryData.Item(j2), "|")
                    ' Example: two Cards rows for staff "A1" give Cnt 2 and a warning naming 2,
                    ' and both the record and its grid row stay.
                    If StfNo(0) = PStaffNo Then Cnt = Cnt + 1
                Next

                If Cnt <> 0 Then
                    MsgBox("There are " & Cnt & " 1 cards being assign to this staff no<" & PStaffNo & ">. Delete cannot be Processed")
                End If

            Else

                'For audit trail purpose
                GetDetails = GetPersonnelDetails(PStaffNo)

                ' The name is fetched before the delete, while the Personnel row still exists, so
                ' the audit text can include it.
                sql = "DELETE FROM Personnel WHERE StaffNo = '" & SqlText(PStaffNo) & "'"
                If Not DB.ExecuteSQLCommand(sql) Then
                    MsgBox("Unable to delete Personnel records from database", MsgBoxStyle.Critical, FrmTitle)
                    LOG.WriteErrLog(0, "frmDelCards - IsPersonnelUsed : Failed to delete info from Personnel table <" & sql & ">")
                    Exit Sub
                End If
                ' The audit row is written only after a successful delete; the grid row is then
                ' removed by the current cell's index, not by PStaffNo.
                AuditTrail("Personnel <" & GetDetails & "> deleted from the system", "Personnel deleted")
                dgvRmvPersonnel_Info.Rows.RemoveAt(dgvRmvPersonnel_Info.CurrentCell.RowIndex)

            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmDelCards - IsPersonnelUsed : " & ex.Message)
        Finally

            DB.Close()

        End Try

    End Sub

    'For audit trail purpose
    Private Function GetPersonnelDetails(ByVal StaffNo As String) As String

        ' Returns the name for the given staff number, taken from the first field of the first
        ' result row. It returns an empty string when the query fails, finds nothing or throws; an
        ' exception is logged.
        Dim TypeStr() As String
        Dim GetDetails As String = ""
        Dim TypeData As New ArrayList
        Dim sql As String = "SELECT Name FROM Personnel WHERE StaffNo = '" & SqlText(StaffNo) & "'"
        Dim DB As New clsDatabase
        DB.DBServer = DBPath

        Try

            If DB.ExecuteSQLQuery(sql, TypeData) Then
                If TypeData.Count > 0 Then
                    TypeStr = TypeData.Item(0).ToString.Split("|")
                    GetDetails = TypeStr(0)
                End If
            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmDelCards - GetPersonnelDetails : " & ex.Message)
        Finally
            DB.Close()
        End Try

        Return GetDetails

    End Function

    ''' <summary>
    ''' Same three cases as SetDelCardsControl, applied to the personnel arrows; it also writes the
    ''' shared delete button.
    ''' </summary>
    Public Sub SetDelPersonnelControl()

        If dgvActualPersonnel_Info.RowCount > 0 And dgvRmvPersonnel_Info.RowCount > 0 Then
            PicPMoveAllToBtm.Enabled = True
            PicPMoveAllToTop.Enabled = True
            PicPMoveOneToBtm.Enabled = True
            PicPMoveOneToTop.Enabled = True
            BtnDelCards.Enabled = True
        ElseIf dgvActualPersonnel_Info.RowCount > 0 And dgvRmvPersonnel_Info.RowCount <= 0 Then
            PicPMoveAllToBtm.Enabled = True
            PicPMoveOneToBtm.Enabled = True
            PicPMoveAllToTop.Enabled = False
            PicPMoveOneToTop.Enabled = False
            BtnDelCards.Enabled = False

        ElseIf dgvRmvPersonnel_Info.RowCount > 0 And dgvActualPersonnel_Info.RowCount <= 0 Then

            PicPMoveAllToBtm.Enabled = False
            PicPMoveOneToBtm.Enabled = False
            PicPMoveAllToTop.Enabled = True
            PicPMoveOneToTop.Enabled = True
            BtnDelCards.Enabled = True

        End If

    End Sub

    Private Sub PicPMoveAllToTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicPMoveAllToTop.Click

        LoadPersonnelInfo("MATT")

    End Sub

    ''' <summary>
    ''' As on the card tab, the receiving grid's selection is cleared and LoadPersonnelInfo then
    ''' moves the current row.
    ''' </summary>
    Private Sub PicPMoveOneToTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicPMoveOneToTop.Click

        dgvActualPersonnel_Info.ClearSelection()

        LoadPersonnelInfo("MOTT")

    End Sub

    Private Sub PicPMoveOneToBtm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicPMoveOneToBtm.Click

        dgvRmvPersonnel_Info.ClearSelection()

        LoadPersonnelInfo("MOTB")


    End Sub

    Private Sub PicPMoveAllToBtm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicPMoveAllToBtm.Click

        LoadPersonnelInfo("MATB")

    End Sub

    Private Sub dgvActualPersonnel_Info_CellMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvActualPersonnel_Info.CellMouseClick

        ' Clicking in one personnel grid clears the other grid's selection.
        dgvRmvPersonnel_Info.ClearSelection()

    End Sub

    Private Sub dgvRmvPersonnel_Info_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvRmvPersonnel_Info.CellMouseClick

        dgvActualPersonnel_Info.ClearSelection()

    End Sub

    Private Sub PicPMoveAllToTop_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicPMoveAllToTop.MouseHover

        ' Same image swap as the card tab's arrows.
        PicPMoveAllToTop.Image = My.Resources.upshover

    End Sub

    Private Sub PicPMoveAllToTop_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicPMoveAllToTop.MouseLeave

        PicPMoveAllToTop.Image = My.Resources.ups

    End Sub

    Private Sub PicPMoveOneToTop_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicPMoveOneToTop.MouseHover

        PicPMoveOneToTop.Image = My.Resources.uphover

    End Sub

    Private Sub PicPMoveOneToTop_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicPMoveOneToTop.MouseLeave

        PicPMoveOneToTop.Image = My.Resources.up
    End Sub

    Private Sub PicPMoveOneToBtm_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicPMoveOneToBtm.MouseHover

        PicPMoveOneToBtm.Image = My.Resources.downhover

    End Sub

    Private Sub PicPMoveOneToBtm_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicPMoveOneToBtm.MouseLeave

        PicPMoveOneToBtm.Image = My.Resources.down

    End Sub

    Private Sub PicPMoveAllToBtm_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicPMoveAllToBtm.MouseHover

        PicPMoveAllToBtm.Image = My.Resources.downshover

    End Sub

    Private Sub PicPMoveAllToBtm_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicPMoveAllToBtm.MouseLeave

        PicPMoveAllToBtm.Image = My.Resources.downs

    End Sub

    ''Personnel Function End

    ''Department Function Start 
    Private Sub LoadDeptInfo(ByVal Mode As Object)

        ' Department-tab version of the mode switch: two columns, tag and description, with the
        ' tag header built from CDepartment and a column guard of one or fewer.
        Dim dsLoadDeptInfo As New DataSet
        Dim tmpDgvDeptTag As String
        Dim tmpDgvDeptDesc As String

        ' Lists all departments ordered by tag.
        Dim sqlLoadDeptInfo As String = "SELECT DeptTag as [" & CDepartment & " Tag], DeptDesc as [Description] FROM Department ORDER BY DeptTag"

        Dim DB As New clsDatabase
        DB.DBServer = DBPath

        Try
            Select Case Mode

                Case "MATB"

                    If dgvActualDept_Info.Rows.Count > 0 Then
                        With dgvRmvDept_Info
                            If .ColumnCount <= 1 Then
                                .Columns.Add("" & CDepartment & " Tag", "" & CDepartment & " Tag")
                                .Columns.Add("Description", "Description")
                            End If
                        End With

                        For i = 0 To dgvActualDept_Info.RowCount - 1

                            tmpDgvDeptTag = Trim(dgvActualDept_Info(0, i).Value)
                            tmpDgvDeptDesc = Trim(dgvActualDept_Info(1, i).Value)
                            dgvRmvDept_Info.Rows.Add(tmpDgvDeptTag, tmpDgvDeptDesc)

                        Next

                        For i = dgvActualDept_Info.Rows.Count - 1 To 0 Step -1

                            dgvActualDept_Info.Rows.RemoveAt(i)

                        Next

                        dgvActualDept_Info.DataSource = Nothing

                    End If

                Case "MATT"

                    If dgvRmvDept_Info.Rows.Count > 0 Then

                        With dgvActualDept_Info
                            If .ColumnCount <= 1 Then
                                .Columns.Add("" & CDepartment & " Tag", "" & CDepartment & " Tag")
                                .Columns.Add("Description", "Description")
                            End If
                        End With

                        For i = 0 To dgvRmvDept_Info.RowCount - 1

                            tmpDgvDeptTag = Trim(dgvRmvDept_Info(0, i).Value)
                            tmpDgvDeptDesc = Trim(dgvRmvDept_Info(1, i).Value)
                            dgvActualDept_Info.Rows.Add(tmpDgvDeptTag, tmpDgvDeptDesc)

                        Next

                        For i = dgvRmvDept_Info.Rows.Count - 1 To 0 Step -1

                            dgvRmvDept_Info.Rows.RemoveAt(i)

                        Next
                        dgvRmvDept_Info.DataSource = Nothing
                    End If

                Case "MOTB"

                    If dgvActualDept_Info.RowCount > 0 Then
                        With dgvRmvDept_Info
                            If .Columns.Count <= 1 Then
                                .Columns.Add("" & CDepartment & " Tag", "" & CDepartment & " Tag")
                                .Columns.Add("Description", "Description")

                            End If
                        End With

                        tmpDgvDeptTag = Trim(dgvActualDept_Info.CurrentRow.Cells(0).Value)
                        tmpDgvDeptDesc = Trim(dgvActualDept_Info.CurrentRow.Cells(1).Value)
                        dgvRmvDept_Info.Rows.Add(tmpDgvDeptTag, tmpDgvDeptDesc)
                        dgvActualDept_Info.Rows.Remove(dgvActualDept_Info.CurrentRow)

                    End If

                Case "MOTT"
                    If dgvRmvDept_Info.RowCount > 0 Then

                        With dgvActualDept_Info
                            If .Columns.Count <= 1 Then
                                .Columns.Add("" & CDepartment & " Tag", "" & CDepartment & " Tag")
                                .Columns.Add("Description", "Description")
                            End If
                        End With

                        tmpDgvDeptTag = Trim(dgvRmvDept_Info.CurrentRow.Cells(0).Value)
                        tmpDgvDeptDesc = Trim(dgvRmvDept_Info.CurrentRow.Cells(1).Value)
                        dgvActualDept_Info.Rows.Add(tmpDgvDeptTag, tmpDgvDeptDesc)
                        dgvRmvDept_Info.Rows.Remove(dgvRmvDept_Info.CurrentRow)

                    End If

                Case "Load"

                    If Not DB.ExecuteSQLTable(sqlLoadDeptInfo, dsLoadDeptInfo) Then
                        ' If the query fails, the lower grid stays unbound and the buttons are not
                        ' refreshed.
                        MsgBox("Unable to delete Department Info from database", MsgBoxStyle.Critical, FrmTitle)
                        LOG.WriteErrLog(0, "frmDelCards - LoadDeptInfo : Failed to delete info from Department table <" & sqlLoadDeptInfo & ">")
                        Exit Sub
                    End If

                    dgvRmvDept_Info.DataSource = dsLoadDeptInfo.Tables(0)

            End Select

            SetDeldeptControl()

        Catch ex As Exception

            LOG.WriteErrLog(0, "frmCards - LoadDeptInfo : " & ex.Message)

        Finally

            DB.Close()

        End Try

    End Sub

    ''' <summary>
    ''' The same row-by-row pass as DeletePersonnelInfomation, with IsDeptUsed doing the check, the
    ''' delete and the row removal. The last row is made current before the count check, so the grid
    ''' must not be empty when this is called.
    ''' </summary>
    Private Sub DeletedeptInfomation()

        Try

            Dim DeptTag As String = Nothing
            Dim j As Integer = 0
            Dim i As Integer
            Dim LastRow As Integer = dgvRmvDept_Info.RowCount - 1

            dgvRmvDept_Info.CurrentCell = dgvRmvDept_Info.Item(0, LastRow)

            If dgvRmvDept_Info.Rows.Count > 0 Then

                PrgbarDelDept.Value = 0
                PrgbarDelDept.Maximum = dgvRmvDept_Info.RowCount
                i = dgvRmvDept_Info.CurrentCell.RowIndex

                While i >= 0

                    ' While more than one row remains, the current cell is moved to row LastRow -
                    ' j, which equals i, because IsDeptUsed removes the row at the current cell.
                    If dgvRmvDept_Info.RowCount - 1 > 0 Then
                        dgvRmvDept_Info.CurrentCell = dgvRmvDept_Info.Item(0, LastRow - j)
                    End If
                    IsDeptUsed(dgvRmvDept_Info.Item(0, i).Value)

                    j = j + 1
                    PrgbarDelDept.Value = j
                    System.Threading.Thread.Sleep(10)
                    lblDelDept.Text = "Deleting card(s) " & j & " of " & PrgbarDelDept.Maximum
                    Application.DoEvents()
                    i = i - 1

                End While

                ' Panel6 and the grid are restored only on this path.
                If MsgBox("Process Completed", MsgBoxStyle.Exclamation, "") = MsgBoxResult.Ok Then
                    Panel6.Visible = False
                    dgvRmvDept_Info.Enabled = True
                End If

                Dim CardsForm As frmCards = Me.Owner

                CardsForm.PopulateDeptDataGrid(Condition)

            End If

        Catch ex As Exception

            LOG.WriteErrLog(0, "frmCards - DeleteCardInformation : " & ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Deletes a department only when no Personnel row carries its tag. Any returned row blocks the
    ''' delete, and the warning shows the number of exact matches. The audit records the tag itself,
    ''' because no description is looked up. A failed lookup is logged and leaves the row in the
    ''' grid without a message.
    ''' </summary>
    Private Sub IsDeptUsed(ByVal DeptTag As String)

        Dim sqlDeptTag As String = "SELECT DeptTag FROM Personnel WHERE DeptTag = '" & SqlText(DeptTag) & "'"
        Dim QueryData As New ArrayList
        Dim Cnt As Integer = 0
        Dim DB As New clsDatabase
        Dim sql As String
        DB.DBServer = DBPath

        Try

            If Not DB.ExecuteSQLQuery(sqlDeptTag, QueryData) Then
                LOG.WriteErrLog(0, "frmDelCards - IsDeptUsed : Failed to retrieve info from Personnel table <" & sqlDeptTag & ">")
                Exit Sub
            End If

            If QueryData.Count > 0 Then

                For j2 As Integer = 0 To QueryData.Count - 1

                    Dim DeptTg() As String = Split(QueryData.Item(j2), "|")
                    If DeptTg(0) = DeptTag Then Cnt = Cnt + 1
                Next

                If Cnt <> 0 Then
                    MsgBox("There have " & Cnt & " records are using same Department Tag<" & DeptTag & ">. Delete cannot be Processed")
                End If
            Else

                sql = "DELETE FROM Department WHERE DeptTag = '" & SqlText(DeptTag) & "'"
                If Not DB.ExecuteSQLCommand(sql) Then
                    MsgBox("Unable to delete Departmetn Info from database", MsgBoxStyle.Critical, FrmTitle)
                    LOG.WriteErrLog(0, "frmDelCards - frmDelCards : Failed to delete info from Department table <" & sql & ">")
                    Exit Sub
                End If

                AuditTrail("Department <" & DeptTag & "> deleted from system", "Department Deleted")

                ' Removes the row at the current cell, which DeletedeptInfomation has set to the
                ' row being tried.
                dgvRmvDept_Info.Rows.RemoveAt(dgvRmvDept_Info.CurrentCell.RowIndex)

            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmDelCards - IsDeptUsed : " & ex.Message)
        Finally

            DB.Close()

        End Try

    End Sub

    ''' <summary>
    ''' Same three cases as SetDelCardsControl, applied to the department arrows and the shared
    ''' delete button.
    ''' </summary>
    Public Sub SetDeldeptControl()

        If (dgvActualDept_Info.RowCount > 0 And dgvRmvDept_Info.RowCount > 0) Then

            PicDMoveAllToBtm.Enabled = True
            PicDMoveAllToTop.Enabled = True
            PicDMoveOneToBtm.Enabled = True
            PicDMoveOneToTop.Enabled = True
            BtnDelCards.Enabled = True

        ElseIf dgvActualDept_Info.RowCount > 0 And dgvRmvDept_Info.RowCount <= 0 Then

            PicDMoveAllToBtm.Enabled = True
            PicDMoveOneToBtm.Enabled = True
            PicDMoveAllToTop.Enabled = False
            PicDMoveOneToTop.Enabled = False
            BtnDelCards.Enabled = False

        ElseIf dgvRmvDept_Info.RowCount > 0 And dgvActualDept_Info.RowCount <= 0 Then

            PicDMoveAllToBtm.Enabled = False
            PicDMoveOneToBtm.Enabled = False
            PicDMoveAllToTop.Enabled = True
            PicDMoveOneToTop.Enabled = True
            BtnDelCards.Enabled = True

        End If

    End Sub

    Private Sub PicDMoveAllToTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicDMoveAllToTop.Click

        LoadDeptInfo("MATT")

    End Sub

    Private Sub PicDMoveOneToTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicDMoveOneToTop.Click

        ' Department arrows follow the same pattern: clear the receiving grid's selection, then
        ' move the current row.
        dgvActualDept_Info.ClearSelection()

        LoadDeptInfo("MOTT")

    End Sub

    Private Sub PicDMoveOneToBtm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicDMoveOneToBtm.Click

        dgvRmvDept_Info.ClearSelection()

        LoadDeptInfo("MOTB")


    End Sub

    Private Sub PicDMoveAllToBtm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicDMoveAllToBtm.Click

        LoadDeptInfo("MATB")

    End Sub


    Private Sub dgvActualDept_Info_CellMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvActualDept_Info.CellMouseClick

        dgvRmvDept_Info.ClearSelection()

    End Sub

    Private Sub dgvRmvDept_Info_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvRmvDept_Info.CellMouseClick

        dgvActualDept_Info.ClearSelection()

    End Sub

    Private Sub PicDMoveAllToTop_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicDMoveAllToTop.MouseHover

        ' Same image swap as the other tabs' arrows.
        PicDMoveAllToTop.Image = My.Resources.upshover

    End Sub

    Private Sub PicDMoveAllToTop_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicDMoveAllToTop.MouseLeave

        PicDMoveAllToTop.Image = My.Resources.ups

    End Sub

    Private Sub PicDMoveOneToTop_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicDMoveOneToTop.MouseHover

        PicDMoveOneToTop.Image = My.Resources.uphover

    End Sub

    Private Sub PicDMoveOneToTop_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicDMoveOneToTop.MouseLeave

        PicDMoveOneToTop.Image = My.Resources.up
    End Sub

    Private Sub PicDMoveOneToBtm_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicDMoveOneToBtm.MouseHover

        PicDMoveOneToBtm.Image = My.Resources.downhover

    End Sub

    Private Sub PicDMoveOneToBtm_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicDMoveOneToBtm.MouseLeave

        PicDMoveOneToBtm.Image = My.Resources.down

    End Sub

    Private Sub PicDMoveAllToBtm_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicDMoveAllToBtm.MouseHover

        PicDMoveAllToBtm.Image = My.Resources.downshover

    End Sub

    Private Sub PicDMoveAllToBtm_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicDMoveAllToBtm.MouseLeave

        PicDMoveAllToBtm.Image = My.Resources.downs

    End Sub
    ''Department Function End

    ''PostFunction start
    Private Sub LoadPostInfo(ByVal Mode As Object)

        ' Position-tab version of the mode switch. The local variables named after departments
        ' hold the position tag and description here.
        Dim dsLoadPostInfo As New DataSet
        Dim tmpDgvDeptTag As String
        Dim tmpDgvDeptDesc As String

        ' Lists all positions ordered by tag, with the tag header built from CPosition.
        Dim sqlLoadPostInfo As String = "SELECT PostTag as [" & CPosition & " Tag], PostDesc as [Description] FROM Position ORDER BY PostTag"

        Dim DB As New clsDatabase
        DB.DBServer = DBPath

        Try
            Select Case Mode

                Case "MATB"

                    If dgvActualPost_Info.Rows.Count > 0 Then
                        With dgvRmvPost_Info
                            If .ColumnCount <= 1 Then
                                .Columns.Add("" & CPosition & " Tag", "" & CPosition & " Tag")
                                .Columns.Add("Description", "Description")
                            End If
                        End With

                        For i = 0 To dgvActualPost_Info.RowCount - 1

                            tmpDgvDeptTag = Trim(dgvActualPost_Info(0, i).Value)
                            tmpDgvDeptDesc = Trim(dgvActualPost_Info(1, i).Value)
                            dgvRmvPost_Info.Rows.Add(tmpDgvDeptTag, tmpDgvDeptDesc)

                        Next

                        For i = dgvActualPost_Info.Rows.Count - 1 To 0 Step -1

                            dgvActualPost_Info.Rows.RemoveAt(i)

                        Next

                        dgvActualPost_Info.DataSource = Nothing

                    End If

                Case "MATT"

                    If dgvRmvPost_Info.Rows.Count > 0 Then

                        With dgvActualPost_Info
                            If .ColumnCount <= 1 Then
                                .Columns.Add("" & CPosition & " Tag", "" & CPosition & " Tag")
                                .Columns.Add("Description", "Description")
                            End If
                        End With

                        For i = 0 To dgvRmvPost_Info.RowCount - 1

                            tmpDgvDeptTag = Trim(dgvRmvPost_Info(0, i).Value)
                            tmpDgvDeptDesc = Trim(dgvRmvPost_Info(1, i).Value)
                            dgvActualPost_Info.Rows.Add(tmpDgvDeptTag, tmpDgvDeptDesc)

                        Next

                        For i = dgvRmvPost_Info.Rows.Count - 1 To 0 Step -1

                            dgvRmvPost_Info.Rows.RemoveAt(i)

                        Next
                        dgvRmvPost_Info.DataSource = Nothing

                    End If

                Case "MOTB"

                    If dgvActualPost_Info.RowCount > 0 Then
                        With dgvRmvPost_Info
                            If .Columns.Count <= 1 Then
                                .Columns.Add("" & CPosition & " Tag", "" & CPosition & " Tag")
                                .Columns.Add("Description", "Description")

                            End If
                        End With

                        tmpDgvDeptTag = Trim(dgvActualPost_Info.CurrentRow.Cells(0).Value)
                        tmpDgvDeptDesc = Trim(dgvActualPost_Info.CurrentRow.Cells(1).Value)
                        dgvRmvPost_Info.Rows.Add(tmpDgvDeptTag, tmpDgvDeptDesc)
                        dgvActualPost_Info.Rows.Remove(dgvActualPost_Info.CurrentRow)

                    End If

                Case "MOTT"
                    If dgvRmvPost_Info.RowCount > 0 Then

                        With dgvActualPost_Info
                            If .Columns.Count <= 1 Then
                                .Columns.Add("" & CPosition & " Tag", "" & CPosition & " Tag")
                                .Columns.Add("Description", "Description")
                            End If
                        End With

                        tmpDgvDeptTag = Trim(dgvRmvPost_Info.CurrentRow.Cells(0).Value)
                        tmpDgvDeptDesc = Trim(dgvRmvPost_Info.CurrentRow.Cells(1).Value)
                        dgvActualPost_Info.Rows.Add(tmpDgvDeptTag, tmpDgvDeptDesc)
                        dgvRmvPost_Info.Rows.Remove(dgvRmvPost_Info.CurrentRow)

                    End If

                Case "Load"

                    ' If the query fails, the lower grid stays unbound and the buttons are not
                    ' refreshed.
                    If Not DB.ExecuteSQLTable(sqlLoadPostInfo, dsLoadPostInfo) Then
                        MsgBox("Unable to delete Position Info from database", MsgBoxStyle.Critical, FrmTitle)
                        LOG.WriteErrLog(0, "frmDelCards - LoadPostInfo : Failed to delete info from Position table <" & sqlLoadPostInfo & ">")
                        Exit Sub
                    End If

                    dgvRmvPost_Info.DataSource = dsLoadPostInfo.Tables(0)

            End Select

            SetDelPostControl()

        Catch ex As Exception

            LOG.WriteErrLog(0, "frmCards - LoadPostInfo : " & ex.Message)

        Finally

            DB.Close()

        End Try

    End Sub

    ''' <summary>
    ''' The same pass as the department one, using IsPostUsed for each row and Panel8 for progress;
    ''' the grid must hold at least one row when this is called.
    ''' </summary>
    Private Sub DeletePostInfomation()

        Try

            Dim PostTag As String = Nothing
            Dim j As Integer = 0
            Dim i As Integer
            Dim LastRow As Integer = dgvRmvPost_Info.RowCount - 1

            dgvRmvPost_Info.CurrentCell = dgvRmvPost_Info.Item(0, LastRow)

            If dgvRmvPost_Info.Rows.Count > 0 Then

                PrgbarDelPost.Value = 0
                PrgbarDelPost.Maximum = dgvRmvPost_Info.RowCount
                i = dgvRmvPost_Info.CurrentCell.RowIndex

                While i >= 0

                    ' Keeps the current cell on row i, which is where IsPostUsed removes a row.
                    If dgvRmvPost_Info.RowCount - 1 > 0 Then
                        dgvRmvPost_Info.CurrentCell = dgvRmvPost_Info.Item(0, LastRow - j)
                    End If
                    IsPostUsed(dgvRmvPost_Info.Item(0, i).Value)

                    j = j + 1
                    PrgbarDelPost.Value = j
                    System.Threading.Thread.Sleep(10)
                    lblDelPost.Text = "Deleting card(s) " & j & " of " & PrgbarDelPost.Maximum
                    Application.DoEvents()
                    i = i - 1

                End While

                If MsgBox("Process Completed", MsgBoxStyle.Exclamation, "") = MsgBoxResult.Ok Then
                    Panel8.Visible = False
                    dgvRmvPost_Info.Enabled = True
                End If

                Dim CardsForm As frmCards = Me.Owner

                CardsForm.PopulateDataGridPosition(Condition)
            End If


        Catch ex As Exception

            LOG.WriteErrLog(0, "frmCards - DeleteCardInformation(): " & ex.Message)

        End Try

    End Sub
    ''' <summary>
    ''' Deletes a position only when no Personnel row carries its tag; any returned row blocks the
    ''' delete. Unlike the other checks, a failed lookup exits with neither a log entry nor a
    ''' message, leaving the row in the grid.
    ''' </summary>
    Private Sub IsPostUsed(ByVal PostTag As String)

        Dim sqlPostTag As String = "SELECT PostTag FROM Personnel WHERE PostTag = '" & SqlText(PostTag) & "'"

        Dim QueryData As New ArrayList
        Dim Cnt As Integer = 0
        Dim DB As New clsDatabase
        Dim sql As String
        DB.DBServer = DBPath

        Try

            If Not DB.ExecuteSQLQuery(sqlPostTag, QueryData) Then Exit Sub

            If QueryData.Count > 0 Then

                For j2 As Integer = 0 To QueryData.Count - 1
                    Dim ID() As String = Split(QueryData.Item(j2), "|")
                    If ID(0) = PostTag Then Cnt = Cnt + 1
                Next

                If Cnt <> 0 Then
                    MsgBox("There have " & Cnt & " records are using same Position Tag<" & PostTag & ">.Delete cannot be processed")
                End If
            Else

                sql = "DELETE FROM Position WHERE PostTag = '" & SqlText(PostTag) & "'"
                If Not DB.ExecuteSQLCommand(sql) Then
                    MsgBox("Unable to delete Position Info from database", MsgBoxStyle.Critical, FrmTitle)
                    LOG.WriteErrLog(0, "frmDelCards - IsPostUsed : Failed to delete info from Position table <" & sql & ">")
                    Exit Sub
                End If

                AuditTrail("Position <" & PostTag & "> deleted from the system", "Position deleted")

                ' Removes the row at the current cell, which DeletePostInfomation has set to the
                ' row being tried.
                dgvRmvPost_Info.Rows.RemoveAt(dgvRmvPost_Info.CurrentCell.RowIndex)
            End If
        Catch ex As Exception

            LOG.WriteErrLog(0, "frmCards - IsPostUsed : " & ex.Message)

        Finally

            DB.Close()

        End Try

    End Sub
    ''' <summary>
    ''' Same three cases as SetDelCardsControl, applied to the position arrows and the shared delete
    ''' button.
    ''' </summary>
    Public Sub SetDelPostControl()

        If (dgvActualPost_Info.RowCount > 0 And dgvRmvPost_Info.RowCount > 0) Then

            PicPoMoveAllToBtm.Enabled = True
            PicPoMoveAllToTop.Enabled = True
            PicPoMoveOneToBtm.Enabled = True
            PicPoMoveOneToTop.Enabled = True
            BtnDelCards.Enabled = True

        ElseIf dgvActualPost_Info.RowCount > 0 And dgvRmvPost_Info.RowCount <= 0 Then

            PicPoMoveAllToBtm.Enabled = True
            PicPoMoveOneToBtm.Enabled = True
            PicPoMoveAllToTop.Enabled = False
            PicPoMoveOneToTop.Enabled = False
            BtnDelCards.Enabled = False

        ElseIf dgvRmvPost_Info.RowCount > 0 And dgvActualPost_Info.RowCount <= 0 Then

            PicPoMoveAllToBtm.Enabled = False
            PicPoMoveOneToBtm.Enabled = False
            PicPoMoveAllToTop.Enabled = True
            PicPoMoveOneToTop.Enabled = True
            BtnDelCards.Enabled = True

        End If

    End Sub

    Private Sub PicPoMoveAllToTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicPoMoveAllToTop.Click

        LoadPostInfo("MATT")

    End Sub

    Private Sub PicPoMoveOneToTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicPoMoveOneToTop.Click

        ' Position arrows follow the same pattern as the other tabs.
        dgvActualPost_Info.ClearSelection()

        LoadPostInfo("MOTT")

    End Sub

    Private Sub PicPoMoveOneToBtm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicPoMoveOneToBtm.Click

        dgvRmvPost_Info.ClearSelection()

        LoadPostInfo("MOTB")

    End Sub

    Private Sub PicPoMoveAllToBtm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicPoMoveAllToBtm.Click

        LoadPostInfo("MATB")

    End Sub


    Private Sub dgvActualPost_Info_CellMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvActualPost_Info.CellMouseClick

        dgvRmvPost_Info.ClearSelection()

    End Sub

    Private Sub dgvRmvPost_Info_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvRmvPost_Info.CellMouseClick

        dgvActualPost_Info.ClearSelection()

    End Sub

    Private Sub PicPoMoveAllToTop_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicPoMoveAllToTop.MouseHover

        ' Same image swap as the other tabs' arrows.
        PicPoMoveAllToTop.Image = My.Resources.upshover

    End Sub

    Private Sub PicPoMoveAllToTop_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicPoMoveAllToTop.MouseLeave

        PicPoMoveAllToTop.Image = My.Resources.ups

    End Sub

    Private Sub PicPoMoveOneToTop_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicPoMoveOneToTop.MouseHover

        PicPoMoveOneToTop.Image = My.Resources.uphover

    End Sub

    Private Sub PicPoMoveOneToTop_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicPoMoveOneToTop.MouseLeave

        PicPoMoveOneToTop.Image = My.Resources.up
    End Sub

    Private Sub PicPoMoveOneToBtm_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicPoMoveOneToBtm.MouseHover

        PicPoMoveOneToBtm.Image = My.Resources.downhover

    End Sub

    Private Sub PicPoMoveOneToBtm_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicPoMoveOneToBtm.MouseLeave

        PicPoMoveOneToBtm.Image = My.Resources.down

    End Sub

    Private Sub PicPoMoveAllToBtm_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicPoMoveAllToBtm.MouseHover

        PicPoMoveAllToBtm.Image = My.Resources.downshover

    End Sub

    Private Sub PicPoMoveAllToBtm_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicPoMoveAllToBtm.MouseLeave

        PicPoMoveAllToBtm.Image = My.Resources.downs

    End Sub
    ''PostFunction End

    Private Sub BtnDelCards_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelCards.Click

        ' Runs the delete for the selected tab: 0 cards, 1 personnel, 2 department, 3 position.
        ' The queue priorities are copied from the owning frmCards first, then frmDelProcess is
        ' shown modally; a No result cancels, and any other result goes on to the tab's own
        ' confirmation. Each branch shows its progress panel, disables the lower grid, runs the
        ' tab's delete method and then refreshes that tab's buttons.
        Try

            Dim CardsForm As frmCards = Me.Owner
            QueuePrioLow = CardsForm.QueuePrioLow
            QueuePrioMed = CardsForm.QueuePrioMed
            QueuePrioHigh = CardsForm.QueuePrioHigh

            Dim Process As New frmDelProcess
            Dim ProcessResult As DialogResult = Process.ShowDialog
            ' The dialog's result is read before the dialog is disposed.
            Process.Dispose()
            If ProcessResult = DialogResult.No Then Exit Sub

            If SelTab.SelectedIndex = 0 Then
                ' With nothing marked, the button is disabled and only the buttons are refreshed.
                If dgvRmvCards_Info.RowCount <= 0 Then
                    MsgBox("Please select the card(s) to delete.", MsgBoxStyle.Critical, FrmTitle)
                    BtnDelCards.Enabled = False
                Else
                    ' Answering No exits before the panel appears, leaving both grids untouched.
                    If MsgBox("Confirm to delete the cards from database", MsgBoxStyle.YesNo, "Confirm delete") = MsgBoxResult.No Then Exit Sub
                    BtnDelCards.Enabled = False
                    ' BringToFront puts the progress panel over the other controls while the batch
                    ' runs.
                    Panel2.BringToFront()
                    Panel2.Visible = True
                    dgvActualCards_Info.ClearSelection()
                    ' The lower grid is disabled while the batch runs; DeleteInformation's Finally
                    ' re-enables it and hides Panel2, however the batch ends.
                    dgvRmvCards_Info.Enabled = False
                    DeleteInformation()
                    ' Re-enabled once the batch returns; SetDelCardsControl below then sets it
                    ' from the row counts left, unless both grids are empty.
                    BtnDelCards.Enabled = True
                End If
                SetDelCardsControl()

            ElseIf SelTab.SelectedIndex = 1 Then

                If dgvRmvPersonnel_Info.RowCount <= 0 Then
                    MsgBox("Please select the Staff Info to delete.", MsgBoxStyle.Critical, FrmTitle)
                    BtnDelCards.Enabled = False
                Else
                    If MsgBox("Confirm to delete the Staff Info from database", MsgBoxStyle.YesNo, "Confirm delete") = MsgBoxResult.No Then Exit Sub
                    ' Unlike the card branch, the button stays enabled during the personnel,
                    ' department and position batches.
                    BtnDelCards.Enabled = True
                    Panel4.Visible = True
                    dgvActualPersonnel_Info.ClearSelection()
                    dgvRmvPersonnel_Info.Enabled = False
                    DeletePersonnelInfomation()
                End If
                SetDelPersonnelControl()

            ElseIf SelTab.SelectedIndex = 2 Then

                If dgvRmvDept_Info.RowCount <= 0 Then
                    MsgBox("Please select the Department Info to delete.", MsgBoxStyle.Critical, FrmTitle)
                    BtnDelCards.Enabled = False
                Else
                    If MsgBox("Confirm to delete the Department Info from database", MsgBoxStyle.YesNo, "Confirm delete") = MsgBoxResult.No Then Exit Sub
                    BtnDelCards.Enabled = True
                    Panel6.Visible = True
                    dgvActualDept_Info.ClearSelection()
                    dgvRmvDept_Info.Enabled = False
                    DeletedeptInfomation()
                End If
                SetDeldeptControl()

            ElseIf SelTab.SelectedIndex = 3 Then
                If dgvRmvPost_Info.RowCount <= 0 Then
                    MsgBox("Please select the Position Info to delete.", MsgBoxStyle.Critical, FrmTitle)
                    BtnDelCards.Enabled = False
                Else
                    If MsgBox("Confirm to delete the Position Info from database", MsgBoxStyle.YesNo, "Confirm delete") = MsgBoxResult.No Then Exit Sub
                    BtnDelCards.Enabled = True
                    Panel8.Visible = True
                    dgvActualPost_Info.ClearSelection()
                    dgvRmvPost_Info.Enabled = False
                    DeletePostInfomation()
                End If
                SetDelPostControl()

            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmDelCards() - BtnDelCards_Click : " & ex.Message)
        End Try


    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Try
            ' Close comes before Dispose, and any exception here is ignored.
            Me.Close()
            Me.Dispose()

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Opens the sort dialog for the current tab: the dialog gets the database path and the labels,
    ''' only the matching group box is shown, and Type is set to the tab index. It is shown modally
    ''' with this form as owner and disposed once it closes.
    ''' </summary>
    Private Sub BtnSorting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSorting.Click

        Dim Sort As New frmDelCards_Sort
        Sort.DBPath = DBPath
        Sort.CPersonnel = CPersonnel
        Sort.CStaff = CStaff
        Sort.CPosition = CPosition
        Sort.CDepartment = CDepartment

        If SelTab.SelectedIndex = 0 Then
            Sort.GrpBoxCards.Visible = True
            Sort.GrpBoxPersonnel.Visible = False
            Sort.GrpBoxDept.Visible = False
            Sort.GrpBoxPost.Visible = False
            Sort.Type = 0

        ElseIf SelTab.SelectedIndex = 1 Then
            Sort.GrpBoxCards.Visible = False
            Sort.GrpBoxPersonnel.Visible = True
            Sort.GrpBoxDept.Visible = False
            Sort.GrpBoxPost.Visible = False
            Sort.Type = 1

        ElseIf SelTab.SelectedIndex = 2 Then
            Sort.GrpBoxCards.Visible = False
            Sort.GrpBoxPersonnel.Visible = False
            Sort.GrpBoxDept.Visible = True
            Sort.GrpBoxPost.Visible = False
            Sort.Type = 2

        ElseIf SelTab.SelectedIndex = 3 Then
            Sort.GrpBoxCards.Visible = False
            Sort.GrpBoxPersonnel.Visible = False
            Sort.GrpBoxDept.Visible = False
            Sort.GrpBoxPost.Visible = True
            Sort.Type = 3
        End If

        Sort.ShowDialog(Me)
        Sort.Dispose()

    End Sub

End Class
