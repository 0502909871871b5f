' Shows a dialog that lists the distinct timezone tags (other than NoAccTZ) in a grid, lets the
' user narrow the list to one exact tag, and copies the chosen tag into the owning Visitor form.
' On load the grid shows every tag, and Search re-queries with the typed text. The Add button, a
' double-click on a grid cell and a keypress in the grid all go through SelectTZTag. DBPath must
' be set before the form loads, because each query opens a database with it.
Imports cDBConfig
Imports braviviaCliConfig
Imports clsLogs


Public Class frmSelectTZTag
    Public DBPath As String
    ''' <summary>
    ''' Rebuilt on each query that returns rows, and its entries are appended to the textbox
    ''' autocomplete source, which keeps growing across searches.
    ''' </summary>
    Dim SearchList() As String
    Dim LOG As New clsLogs.clsLogs
    Dim FrmTitle As String = "MAIS 2 Client"

    Private Sub PopulateTZTag(ByVal strSearchTag As String)
        Dim LocalDB As New clsDB.clsDatabase
        LocalDB.DBServer = DBPath
        Dim DS As New DataSet
        Dim strSQL As String
        Try
            ' In VB an empty string equals Nothing, so clicking Search with an empty box lists all
            ' tags again.
            If strSearchTag = Nothing Then
                strSQL = "SELECT DISTINCT TZTag FROM Timezone WHERE TZTag <> 'NoAccTZ'"
            Else
                ' Exact match on the trimmed text, with quotes doubled, so A'B is sent as 'A''B'.
                strSQL = "SELECT DISTINCT TZTag FROM Timezone WHERE  TZTag <> 'NoAccTZ' AND TZTag = '" & strSearchTag.Trim.Replace("'", "''") & "' "
            End If

            ' On failure the method exits early, but Finally still closes the database.
            If LocalDB.ExecuteSQLTable(strSQL, DS) = False Then
                MsgBox("Unable to retrieve timezone tag from the database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(0, "frmSelectTZTag - PopulateTZTag : Failed to retrieve info from Timezone table <" & strSQL & ">")
                Exit Sub
            End If

            ' Loop thru datatable to trim the tags and build the search list
            Dim StartTable As DataTable = DS.Tables(0)
            Dim rowcount As Integer
            If StartTable.Rows.Count > 0 Then
                ' Sized to the row count, so 3 rows give indices 0 to 2.
                ReDim Me.SearchList(StartTable.Rows.Count - 1)
                For rowcount = 0 To StartTable.Rows.Count - 1
                    ' Writes the trimmed value back into the table so the grid also shows trimmed
                    ' tags.
                    StartTable.Rows(rowcount).Item(0) = Trim(StartTable.Rows(rowcount).Item(0))
                    Me.SearchList(rowcount) = Trim(StartTable.Rows(rowcount).Item(0))
                Next
                'Add the values (rows) of the table to the AutoComplete
                Me.txtSearch.AutoCompleteCustomSource.AddRange(Me.SearchList)
            End If
            StartTable = Nothing

            'Rebind DGV
            Me.dgvSel_TZInfo.DataSource = DS.Tables(0)
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmSelectTZTag - PopulateTZTag : " & ex.Message)
        Finally
            LocalDB.Close()

        End Try

    End Sub

    Private Sub SelectTZTag()
        ' The form must be shown with a Visitor as its Owner.
        Dim MainFrm As Visitor = Me.Owner
        If Me.dgvSel_TZInfo.CurrentRow Is Nothing Then Exit Sub
        MainFrm.txtTZTag_VS.Text = Trim(Me.dgvSel_TZInfo.CurrentRow.Cells(0).Value)
        Me.DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub

    Private Sub frmSelectTZTag_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PopulateTZTag(Nothing)
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        PopulateTZTag(Me.txtSearch.Text)
    End Sub

    Private Sub btnSel_TZInfo_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSel_TZInfo_Close.Click
        Me.Dispose()
        Me.Close()
    End Sub

    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            ' Enter on an empty box is ignored.
            If Me.txtSearch.Text <> "" Then
                Me.btnSearch.PerformClick()
            End If
        End If
    End Sub

    Private Sub btnSel_TZInfo_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSel_TZInfo_Add.Click
        Call SelectTZTag()
    End Sub

    Private Sub dgvSel_TZInfo_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSel_TZInfo.CellDoubleClick
        Call SelectTZTag()
    End Sub

    Private Sub dgvSel_TZInfo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgvSel_TZInfo.KeyPress
        ' Any character key in the grid acts as Add.
        Me.btnSel_TZInfo_Add.PerformClick()
    End Sub
End Class
