Public Class fSelectUser
    Private LOG As New clsLogs.clsLogs
    Public DBPath As String
    Private UserList() As String
    Private SelectedCardHolder As String
    Private SelectedCardHolderID As String
    Private fIMod As fIMXcessModule

#Region "Form Events"
    Private Sub fSelectUser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The owner is taken as the main module form, so this dialog must be shown with that form
        ' as its owner or the Select button has nowhere to write the chosen user.
        fIMod = Me.Owner

        ' Each populate call that sets a combo's SelectedIndex to 0 raises its
        ' SelectedIndexChanged handler, which reloads the grid unfiltered, so the grid can be
        ' filled several times during load.
        PopulateDept()
        PopulatePost()
        PopulateUser()
    End Sub
#End Region

#Region "Supporting Function"
    Private Sub PopulateDept()
        ' Populate Department combo box
        Dim SqlStr As String = ("SELECT DeptTag FROM Department ORDER BY DeptTag")
        Dim SqlArr As New ArrayList
        Dim DB As New clsDB.clsDatabase 'Initialize database class
        DB.DBServer = DBPath
        cboSelectUser_FilterDept.Items.Clear() 'Clear combo box to avoid duplicate records

        ' Each returned row arrives as one pipe-separated string; only its first field, the tag,
        ' is used.
        If Not DB.ExecuteSQLQuery(SqlStr, SqlArr) = True Then
            MsgBox("Unable to load department information to the department combo box", MsgBoxStyle.Exclamation, "")
        Else
            ' "All Department" sits at index 0 as the no-filter entry; the combo's change handler
            ' turns it into Nothing.
            cboSelectUser_FilterDept.Items.Add("All Department")
            If SqlArr.Count > 0 Then
                For j As Integer = 0 To SqlArr.Count - 1
                    Dim FullRow() As String = SqlArr(j).ToString.Split("|")
                    cboSelectUser_FilterDept.Items.Add(FullRow(0).Trim)

                Next
                cboSelectUser_FilterDept.SelectedIndex = 0
            End If
        End If

    End Sub

    Private Sub PopulatePost()
        ' Populate Position combo box
        Dim SqlStr As String = ("SELECT PostTag FROM Position ORDER BY PostTag")
        Dim SqlArr As New ArrayList
        Dim DB As New clsDB.clsDatabase 'Initialize database class
        DB.DBServer = DBPath
        cboSelectUser_FilterPost.Items.Clear() 'Clear combo box to avoid duplicate records

        If Not DB.ExecuteSQLQuery(SqlStr, SqlArr) = True Then
            MsgBox("Unable to load position information to the position combo box", MsgBoxStyle.Exclamation, "")
        Else
            ' "All Position" works the same way as the department placeholder.
            cboSelectUser_FilterPost.Items.Add("All Position")
            If SqlArr.Count > 0 Then
                For j As Integer = 0 To SqlArr.Count - 1
                    Dim FullRow() As String = SqlArr(j).ToString.Split("|")
                    cboSelectUser_FilterPost.Items.Add(FullRow(0).Trim)
                Next
                cboSelectUser_FilterPost.SelectedIndex = 0
            End If
        End If

    End Sub

    ''' <summary>
    ''' With no argument, every personnel row is loaded; otherwise only rows whose staff number,
    ''' name, department tag or position tag exactly equals the trimmed argument are loaded.
    ''' </summary>
    Private Sub PopulateUser(Optional ByVal SelectedUser As String = Nothing)
        Dim SqlStr As String = ("SELECT StaffNo AS [Staff No.], Name, DeptTag, PostTag FROM Personnel")

        Dim DS As New DataSet
        Dim DB As New clsDB.clsDatabase 'Initialize database class
        DB.DBServer = DBPath
        Try
            If SelectedUser IsNot Nothing Then
                ' Single quotes are doubled so a value such as a name with an apostrophe stays
                ' inside the quoted SQL literal.
                Dim SafeUser As String = Replace(Trim(SelectedUser), "'", "''")
                ' One value is compared against all four columns, which lets department, position
                ' and free-text search share this routine.
                SqlStr += " WHERE (StaffNo = '" + SafeUser + "') OR (Name = '" + SafeUser + "') OR (DeptTag = '" + SafeUser + "') OR (PostTag = '" + SafeUser + "') ORDER BY StaffNo"
            Else
                SqlStr += " ORDER BY StaffNo"
            End If

            If Not DB.ExecuteSQLTable(SqlStr, DS) = True Then
                MsgBox("Unable to load staff information from database.")
            Else
                ' Update the autocomplete box with staff information
                Dim SQLTB As DataTable = DS.Tables(0)
                If SQLTB.Rows.Count > 0 Then
                    ' The array holds two entries per row. With 3 rows it has 6 slots: slots 0 to
                    ' 2 hold "StaffNo | Name" and slots 3 to 5 hold the bare names, so either form
                    ' can be typed.
                    ReDim UserList(SQLTB.Rows.Count * 2 - 1)
                    For i As Integer = 0 To SQLTB.Rows.Count - 1
                        For j As Integer = 0 To SQLTB.Columns.Count - 1
                            ' Cells are trimmed in the table itself, so the grid also shows
                            ' trimmed values.
                            SQLTB.Rows(i).Item(j) = Trim(SQLTB.Rows(i).Item(j))
                            If j = 0 Then
                                ' When the first column is visited, the Name column at j+1 is
                                ' combined with it.
                                UserList(i) = SQLTB.Rows(i).Item(j) & " | " & Trim(SQLTB.Rows(i).Item(j + 1))
                            ElseIf j = 1 Then
                                UserList(SQLTB.Rows.Count + i) = SQLTB.Rows(i).Item(j)
                            End If
                        Next
                    Next

                    ' Update Autocomplete Box Setting
                    txtSelectUser_Search.AutoCompleteCustomSource.AddRange(UserList)
                End If

                SQLTB = Nothing

                dgvSelectUser.DataSource = DS.Tables(0)
            End If

        Catch ex As Exception
            ' Failures are only logged, not shown, and the grid keeps its previous contents.
            LOG.WriteErrLog(0, "fSelectUser -  PopulateUser(): " & ex.Message)
        Finally
            ' The connection is closed whether the query succeeded or failed.
            DB.Close()
        End Try
    End Sub
#End Region

#Region "Filtering"
    Private Sub cboSelectUser_FilterDept_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSelectUser_FilterDept.SelectedIndexChanged
        ' This handler also fires when PopulateDept sets SelectedIndex to 0.
        Dim FilterCriteria As String = cboSelectUser_FilterDept.SelectedItem.ToString
        If FilterCriteria = "All Department" Then FilterCriteria = Nothing
        PopulateUser(FilterCriteria)
    End Sub

    Private Sub cboSelectUser_FilterPost_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSelectUser_FilterPost.SelectedIndexChanged
        Dim FilterCriteria As String = cboSelectUser_FilterPost.SelectedItem.ToString
        If FilterCriteria = "All Position" Then FilterCriteria = Nothing
        PopulateUser(FilterCriteria)
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ' Filter user base on search criteria:

        Dim SearchCriteria As String = txtSelectUser_Search.Text
        ' Empty text becomes Nothing, so an empty search reloads everyone.
        If SearchCriteria = "" Then SearchCriteria = Nothing
        PopulateUser(SearchCriteria)
    End Sub
#End Region

#Region "Selecting User"
    Private Sub dgvSelectUser_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvSelectUser.CellMouseDoubleClick
        ' A double-click goes through the same checks as pressing Select.
        btnSelect_Select.PerformClick()
    End Sub

    Private Sub dgvSelectUser_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvSelectUser.SelectionChanged
        If dgvSelectUser.Rows.Count > 0 Then
            ' Column 0 is the staff number and column 1 is the name, following the SELECT order.
            Dim SelectedRow As Integer = Me.dgvSelectUser.CurrentRow.Index
            SelectedCardHolder = dgvSelectUser.Item(1, SelectedRow).Value.ToString
            SelectedCardHolderID = dgvSelectUser.Item(0, SelectedRow).Value.ToString
        End If
    End Sub

    Private Sub btnSelect_Select_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect_Select.Click
        ' If no row has been selected yet, the dialog stays open and the owner is left unchanged.
        If Not SelectedCardHolder = "" Then
            fIMod.SelectedUserID = SelectedCardHolderID
            fIMod.SelectedUser = SelectedCardHolder
            ' Setting DialogResult on a modal form closes it and returns OK to the caller.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub btnSelect_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect_Cancel.Click
        ' The owner's selected-user values are not touched on cancel.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

#End Region

End Class
