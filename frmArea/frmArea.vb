Imports System.Data.SqlClient

''' <summary>
''' Areas (Area: AreaTag, AreaDesc, FlrPlanTag) and which readers lead into (Reader.AreaIn) and out
''' of (Reader.AreaOut) each one; the server files a card's location from the reader's AreaIn.
''' Opened from the client's Area menu; only a user with the MAP20 right in UsrAccRght may change them.
''' </summary>
Public Class frmArea
    ''' <summary>
    ''' Set this before the form loads. Load copies it into SQL.DBServer, and RunCommand builds its
    ''' own connection from it.
    ''' </summary>
    Public DBPath As String
    Public User As String
    ' Opens the WHERE clause that keeps the door controllers' readers (" WHERE (ControllerType < 'A%') ").
    Public QueryCtrltype_MF As String
    ''' <summary>
    ''' Load looks for an exact "MAP20" entry. If the list is Nothing or has no such entry, Add,
    ''' Save and Delete stay disabled.
    ''' </summary>
    Public UsrAccRght As ArrayList

    ''' <summary>
    ''' This object does every read on the form. Every write goes through RunCommand instead.
    ''' </summary>
    Dim SQL As New clsDB.clsDatabase
    Dim LOG As New clsLogs.clsLogs
    Dim FrmTitle As String = "MAIS 2 Client"
    ' "N" while a new area is typed in, "E" while the selected one is edited.
    Dim Mode As String = "E"

    Private Sub frmArea_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        SQL.DBServer = DBPath
        Dim CanEdit As Boolean = UsrAccRght IsNot Nothing AndAlso UsrAccRght.IndexOf("MAP20") >= 0
        btnAdd.Enabled = CanEdit
        btnSave.Enabled = CanEdit
        btnDelete.Enabled = CanEdit
        Dim Result As New ArrayList
        cboFlrPlan.Items.Clear()
        If SQL.ExecuteSQLQuery("SELECT FlrPlanTag FROM FloorPlan ORDER BY FlrPlanTag", Result) Then
            For Each Row As String In Result
                ' Each result row is a "|"-separated string, and only its first field is used.
                cboFlrPlan.Items.Add(Split(Row, "|")(0).Trim)
            Next
        End If
        ' A fresh list keeps the floor plan rows out of the reader lists.
        Result = New ArrayList
        clbIn.Items.Clear()
        clbOut.Items.Clear()
        ' Both lists get the same readers in the same order, so index i names the same reader in
        ' clbIn and clbOut. btnAdd_Click clears both in one loop and relies on that.
        If SQL.ExecuteSQLQuery("SELECT ReaderTag FROM Reader " & QueryCtrltype_MF & " ORDER BY ReaderTag", Result) Then
            For Each Row As String In Result
                clbIn.Items.Add(Split(Row, "|")(0).Trim)
                clbOut.Items.Add(Split(Row, "|")(0).Trim)
            Next
        Else
            LOG.WriteErrLog(0, "frmArea - Load : Failed to retrieve info from Reader table")
        End If
        PopulateList()
    End Sub

    Private Sub PopulateList()
        Dim Result As New ArrayList
        lstArea.Items.Clear()
        ' If the query fails, the list stays empty.
        If Not SQL.ExecuteSQLQuery("SELECT AreaTag FROM Area ORDER BY AreaTag", Result) Then
            MsgBox("Unable to load areas from database.", MsgBoxStyle.Exclamation, FrmTitle)
            LOG.WriteErrLog(0, "frmArea - PopulateList : Failed to retrieve info from Area table")
            Return
        End If
        For Each Row As String In Result
            lstArea.Items.Add(Split(Row, "|")(0).Trim)
        Next
    End Sub

    Private Sub lstArea_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lstArea.SelectedIndexChanged
        ' ClearSelected in btnAdd_Click raises this event with no selection, and returning here
        ' keeps the blank fields from being refilled.
        If lstArea.SelectedIndex < 0 Then Return
        Dim Tag As String = lstArea.SelectedItem
        Dim Result As New ArrayList
        ' If the area row is missing, the text fields keep their old values, but the reader ticks
        ' below are still reset.
        If SQL.ExecuteSQLQuery("SELECT AreaTag, AreaDesc, FlrPlanTag FROM Area WHERE AreaTag = @p0", Result, New SqlParameter("@p0", Tag)) AndAlso Result.Count > 0 Then
            Dim f() As String = Split(Result(0), "|")
            txtTag.Text = f(0).Trim
            txtDesc.Text = f(1).Trim
            cboFlrPlan.Text = f(2).Trim
        End If
        CheckReaders(clbIn, "AreaIn", Tag)
        CheckReaders(clbOut, "AreaOut", Tag)
        ' Saving in edit mode updates by AreaTag, so the tag is locked to keep it naming the
        ' selected area.
        Mode = "E"
        txtTag.ReadOnly = True
    End Sub

    ''' <summary>Ticks the readers whose column (AreaIn or AreaOut) names the area.</summary>
    Private Sub CheckReaders(ByVal clb As CheckedListBox, ByVal Column As String, ByVal Tag As String)
        Dim Result As New ArrayList
        ' Column is joined into the statement text; this form passes only "AreaIn" or "AreaOut".
        ' If the query fails, the list stays empty and every box is unticked.
        SQL.ExecuteSQLQuery("SELECT ReaderTag FROM Reader WHERE " & Column & " = @p0", Result, New SqlParameter("@p0", Tag))
        Dim Tags As List(Of String) = Result.Cast(Of String)().Select(Function(r) Split(r, "|")(0).Trim).ToList()
        For i As Integer = 0 To clb.Items.Count - 1
            clb.SetItemChecked(i, Tags.Contains(clb.Items(i)))
        Next
    End Sub

    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAdd.Click
        ' btnSave_Click reads "N" as a request to insert.
        Mode = "N"
        lstArea.ClearSelected()
        txtTag.ReadOnly = False
        txtTag.Text = ""
        txtDesc.Text = ""
        For i As Integer = 0 To clbIn.Items.Count - 1
            clbIn.SetItemChecked(i, False)
            clbOut.SetItemChecked(i, False)
        Next
        txtTag.Focus()
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
        Dim Tag As String = txtTag.Text.Trim
        If Tag = "" Then
            MsgBox("Tag of the area cannot be left empty. Enter a valid tag for this area!", MsgBoxStyle.Exclamation, FrmTitle)
            Return
        End If
        If cboFlrPlan.Text.Trim = "" Then
            MsgBox("Select the floor plan of this area!", MsgBoxStyle.Exclamation, FrmTitle)
            Return
        End If
        If Mode = "N" Then
            ' Duplicates are checked only against the loaded list, ignoring case. For example,
            ' "lobby" is rejected when "LOBBY" is listed.
            If lstArea.Items.Cast(Of String)().Any(Function(t) String.Equals(t, Tag, StringComparison.OrdinalIgnoreCase)) Then
                MsgBox("The tag has been used. Please use another tag.", MsgBoxStyle.Exclamation, FrmTitle)
                Return
            End If
            If Not RunCommand("INSERT INTO Area (AreaTag, AreaDesc, FlrPlanTag) VALUES (@p0, @p1, @p2)", Tag, txtDesc.Text.Trim, cboFlrPlan.Text.Trim) Then
                MsgBox("Unable to save to the database.", MsgBoxStyle.Exclamation, FrmTitle)
                Return
            End If
            AuditTrail("Area <" & Tag & "> added", "Add")
        Else
            ' This can return True even when no row matched the tag.
            If Not RunCommand("UPDATE Area SET AreaDesc = @p1, FlrPlanTag = @p2 WHERE AreaTag = @p0", Tag, txtDesc.Text.Trim, cboFlrPlan.Text.Trim) Then
                MsgBox("Unable to save to the database.", MsgBoxStyle.Exclamation, FrmTitle)
                Return
            End If
            AuditTrail("Area <" & Tag & "> editted", "Edit")
        End If
        ' The reader links are saved after the area row. A failure inside SaveReaders is only
        ' logged, and the success message still appears.
        SaveReaders(clbIn, "AreaIn", Tag)
        SaveReaders(clbOut, "AreaOut", Tag)
        MsgBox("Area has been saved successfully.", MsgBoxStyle.Information, FrmTitle)
        PopulateList()
        ' Selecting the tag raises SelectedIndexChanged, which reloads the fields and ticks from
        ' the database and sets Mode back to "E".
        lstArea.SelectedItem = Tag
    End Sub

    ''' <summary>Sets the column (AreaIn or AreaOut) of the ticked readers to the area and clears it on the others.</summary>
    Private Sub SaveReaders(ByVal clb As CheckedListBox, ByVal Column As String, ByVal Tag As String)
        ' Clearing first and then setting gives exactly the ticked set. Example: the area is on R1
        ' and R2, and R2 and R3 are ticked, so R1 is cleared and R2 and R3 are set. The column
        ' holds one area, so a reader ticked here leaves any other area it had.
        RunCommand("UPDATE Reader SET " & Column & " = NULL WHERE " & Column & " = @p0", Tag)
        For Each Rdr As String In clb.CheckedItems
            RunCommand("UPDATE Reader SET " & Column & " = @p0 WHERE ReaderTag = @p1", Tag, Rdr)
        Next
    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDelete.Click
        If lstArea.SelectedIndex < 0 Then
            MsgBox("Please select an area to delete.", MsgBoxStyle.Exclamation, FrmTitle)
            Return
        End If
        Dim Tag As String = lstArea.SelectedItem
        If MsgBox("Are you sure you want to delete?", MsgBoxStyle.YesNo, FrmTitle) = MsgBoxResult.No Then Return
        ' The reader links are cleared only after the area row is gone, so a failed delete leaves
        ' them in place.
        If Not RunCommand("DELETE FROM Area WHERE AreaTag = @p0", Tag) Then
            MsgBox("Unable to delete area " & Tag & " from the database", MsgBoxStyle.Exclamation, FrmTitle)
            Return
        End If
        RunCommand("UPDATE Reader SET AreaIn = NULL WHERE AreaIn = @p0", Tag)
        RunCommand("UPDATE Reader SET AreaOut = NULL WHERE AreaOut = @p0", Tag)
        AuditTrail("Area <" & Tag & "> deleted", "Delete")
        txtTag.Text = ""
        txtDesc.Text = ""
        ' Mode is not reset here, so it keeps whatever value it had before the delete.
        PopulateList()
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub AuditTrail(ByVal Desc As String, ByVal Action As String)
        ' The values go in column order: date as yyyyMMdd, time as HHmmss, user, description,
        ' computer name, form name and action.
        If Not RunCommand("INSERT INTO AuditTrail VALUES (@p0, @p1, @p2, @p3, @p4, 'frmArea', @p5)", _
                          Date.Now.ToString("yyyyMMdd"), Date.Now.ToString("HHmmss"), User, Desc, My.Computer.Name, Action) Then
            MsgBox("Unable to insert data into Audit Trail", MsgBoxStyle.Critical, FrmTitle)
        End If
    End Sub

    ''' <summary>Runs one statement with its values as parameters @p0, @p1, ...</summary>
    Private Function RunCommand(ByVal SQLStr As String, ByVal ParamArray Values() As Object) As Boolean
        ' The same connection settings as clsDB.clsDatabase.
        Dim Conn As New SqlConnection("SERVER=" & DBPath & ";DATABASE=VelraVik;User ID=LORVARENSol08;Password=<SERVICE_LOGIN_PASSWORD>;Trusted_Connection=FALSE;Persist Security Info=False")
        Try
            Conn.Open()
            Dim Cmd As New SqlCommand(SQLStr, Conn)
            For i As Integer = 0 To Values.Length - 1
                ' A Nothing value is sent as an empty string, not as NULL.
                Cmd.Parameters.AddWithValue("@p" & i, If(Values(i), ""))
            Next
            Cmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            LOG.WriteErrLog(2, "frmArea - RunCommand : " & ex.Message & " <" & SQLStr & ">")
            Return False
        Finally
            ' Finally also runs when Open fails, so every path closes the connection.
            Conn.Close()
        End Try
    End Function
End Class
