Imports System.Data.SqlClient
Imports clsDB

''' <summary>
''' The timezone list the client opens from its Setting menu (New frmTimezone.frmTZ, DBPath, User).
''' It lists the Timezone table and opens frmTZInfo to add (WhichMode 1) or edit (WhichMode 2,
''' TZTagInfo) one; a timezone still assigned to a door (ReaderTimezone) is not deleted.
''' </summary>
Public Class frmTZ
    ''' <summary>
    ''' Server name that Load hands to clsDatabase and that NewConnection puts in every connection
    ''' string, so it must be set before the form loads.
    ''' </summary>
    Public DBPath As String
    ''' <summary>Written into the audit rows here and in frmTZInfo.</summary>
    Public User As String

    Private SQL As New clsDatabase
    Private LOG As New clsLogs.clsLogs
    Private FrmTitle As String = "MAIS 2 Client"

    Private Sub frmTZ_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' DBServer is assigned before PopulateTZ because the grid query runs through SQL.
        SQL.DBServer = DBPath
        PopulateTZ()
    End Sub

    Private Sub PopulateTZ()
        Dim SQLStr As String = "SELECT TZTag AS [Timezone Tag], MonTmr AS [Monday], TueTmr AS [Tuesday], WedTmr AS [Wednesday], " & _
                               "ThuTmr AS [Thursday], FriTmr AS [Friday], SatTmr AS [Saturday], SunTmr AS [Sunday], HolTmr AS [Holiday] " & _
                               "FROM Timezone ORDER BY TZTag"
        Dim iDS As New DataSet
        ' DataSource is set only after a successful read, so on failure the grid keeps whatever
        ' table it showed before.
        If Not SQL.ExecuteSQLTable(SQLStr, iDS) Then
            MsgBox("Unable to load timezones.", MsgBoxStyle.Exclamation, FrmTitle)
            LOG.WriteErrLog(errLev.vError, "frmTZ - PopulateTZ : Failed to retrieve info from Timezone table <" & SQLStr & ">")
            Exit Sub
        End If
        ' Every cell is trimmed before binding, so padded text such as "TZ01  " shows as "TZ01"
        ' and SelectedTag later passes the trimmed tag to the edit and delete paths.
        For Each Row As DataRow In iDS.Tables(0).Rows
            For j As Integer = 0 To iDS.Tables(0).Columns.Count - 1
                Row(j) = Trim(CStr(Row(j)))
            Next
        Next
        dgvTZ.DataSource = iDS.Tables(0)
    End Sub

    ''' <summary>The tag of the selected row, or "" when none is selected.</summary>
    Private Function SelectedTag() As String
        ' An empty grid has no current row, and the "" returned here is what the Edit and Delete
        ' handlers treat as nothing selected.
        If dgvTZ.CurrentRow Is Nothing Then Return ""
        Return CStr(dgvTZ.CurrentRow.Cells(0).Value)
    End Function

    Private Sub ShowInfo(ByVal Mode As Integer, ByVal Tag As String)
        ' Each call builds a fresh dialog, and the list reloads only when it closes with OK, so
        ' Cancel leaves the grid as it was. Dispose is needed because a form shown with ShowDialog
        ' is not disposed when it closes.
        Dim Info As New frmTZInfo
        Info.DBPath = DBPath
        Info.WhichMode = Mode
        Info.TZTagInfo = Tag
        Info.User = User
        If Info.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then PopulateTZ()
        Info.Dispose()
    End Sub

    Private Sub tsbtnTZ_New_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnTZ_New.Click
        ' New passes an empty tag since there is no existing row to edit.
        ShowInfo(1, "")
    End Sub

    Private Sub tsbtnTZ_Edit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnTZ_Edit.Click
        If SelectedTag() = "" Then
            MsgBox("Please select a timezone.", MsgBoxStyle.Exclamation, FrmTitle)
        Else
            ShowInfo(2, SelectedTag())
        End If
    End Sub

    Private Sub tsbtnTZ_Del_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnTZ_Del.Click
        Dim Tag As String = SelectedTag()
        If Tag = "" Then
            MsgBox("Please select a timezone.", MsgBoxStyle.Exclamation, FrmTitle)
        ElseIf CountRows("SELECT COUNT(*) FROM ReaderTimezone WHERE TZTag = @p0", Tag) <> 0 Then
            ' A failed lookup (-1) counts as "in use", as frmTimer does for timers.
            MsgBox("Timezone is being used, delete will not be proceeded.", MsgBoxStyle.Exclamation, FrmTitle)
        ElseIf MsgBox("Delete timezone <" & Tag & ">?", MsgBoxStyle.YesNo, FrmTitle) = MsgBoxResult.Yes Then
            ' The delete runs only after the usage count is exactly 0 and the user answers Yes.
            ' The audit row is written only when the delete succeeds, and if the audit insert
            ' fails, RunCommand logs it without telling the user.
            If RunCommand("DELETE FROM Timezone WHERE TZTag = @p0", Tag) Then
                ' Values bind by position, @p0 to @p4, ahead of the two fixed strings, so their
                ' order must match the AuditTrail columns. A delete at 9:07:03 AM stores the time
                ' as "090703".
                RunCommand("INSERT INTO AuditTrail VALUES (@p0, @p1, @p2, @p3, @p4, 'Timezone', 'Delete Timezone')", _
                           Date.Now.ToString("yyyyMMdd"), Date.Now.ToString("HHmmss"), User, "Delete Timezone <" & Tag & ">", My.Computer.Name)
                PopulateTZ()
            Else
                MsgBox("Unable to delete timezone <" & Tag & ">", MsgBoxStyle.Exclamation, FrmTitle)
            End If
        End If
    End Sub

    Private Sub tsbtnTZ_Close_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnTZ_Close.Click
        Me.Close()
    End Sub

    Private Sub dgvTZ_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvTZ.CellDoubleClick
        ' A header double-click gives RowIndex -1 and is ignored.
        If e.RowIndex >= 0 Then ShowInfo(2, SelectedTag())
    End Sub

    ' The same connection settings as clsDB.clsDatabase; values go in as parameters @p0, @p1, ...
    Private Function NewConnection() As SqlConnection
        Return New SqlConnection("SERVER=" & DBPath & ";DATABASE=VelraVik;User ID=LORVARENSol08;Password=<SERVICE_LOGIN_PASSWORD>;Trusted_Connection=FALSE;Persist Security Info=False")
    End Function

    Private Function NewCommand(ByVal Conn As SqlConnection, ByVal SQLStr As String, ByVal Values() As Object) As SqlCommand
        ' Parameter names come from position, so the first value is @p0 and the second @p1. A
        ' Nothing value is sent as "" instead of being left unbound.
        Dim Cmd As New SqlCommand(SQLStr, Conn)
        For i As Integer = 0 To Values.Length - 1
            Cmd.Parameters.AddWithValue("@p" & i, If(Values(i), ""))
        Next
        Return Cmd
    End Function

    Private Function RunCommand(ByVal SQLStr As String, ByVal ParamArray Values() As Object) As Boolean
        ' Each call opens its own connection, and Finally closes it after both success and
        ' failure, so nothing stays open between commands.
        Dim Conn As SqlConnection = NewConnection()
        Try
            Conn.Open()
            ' True only means ExecuteNonQuery did not throw, so a DELETE that matches no row still
            ' returns True.
            NewCommand(Conn, SQLStr, Values).ExecuteNonQuery()
            Return True
        Catch ex As Exception
            LOG.WriteErrLog(errLev.vError, "frmTZ - RunCommand : " & ex.Message & " <" & SQLStr & ">")
            Return False
        Finally
            Conn.Close()
        End Try
    End Function

    ''' <summary>Returns the COUNT(*) the query gives, or -1 when it fails.</summary>
    Private Function CountRows(ByVal SQLStr As String, ByVal ParamArray Values() As Object) As Integer
        Dim Conn As SqlConnection = NewConnection()
        Try
            Conn.Open()
            ' ExecuteScalar gives the first column of the first row, and CInt converts it, so the
            ' query must return a single number such as COUNT(*).
            Return CInt(NewCommand(Conn, SQLStr, Values).ExecuteScalar())
        Catch ex As Exception
            LOG.WriteErrLog(errLev.vError, "frmTZ - CountRows : " & ex.Message & " <" & SQLStr & ">")
            Return -1
        Finally
            Conn.Close()
        End Try
    End Function
End Class
