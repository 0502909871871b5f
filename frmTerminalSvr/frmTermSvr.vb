Imports System.Data.SqlClient

''' <summary>
''' Terminal servers (TerminalServer: TermSvrTag, IPAddr, Description): the network units behind
''' which the controllers sit. The server dials each one's IPAddr on TCP port 4001 for the readers
''' whose Reader.TermSvrTag names it. Opened from the client's Terminal Server menu.
''' </summary>
Public Class frmTermSvr
    ''' <summary>
    ''' Load copies this server name into SQL.DBServer, and RunCommand builds its own connection
    ''' from it, so it must be set before the form is shown.
    ''' </summary>
    Public DBPath As String
    ''' <summary>
    ''' Written as the user column of every AuditTrail row this form inserts.
    ''' </summary>
    Public CrtUser As String

    ''' <summary>
    ''' Serves the reads only (list, details, reader check); every insert, update and delete goes
    ''' through RunCommand.
    ''' </summary>
    Dim SQL As New clsDB.clsDatabase
    Dim LOG As New clsLogs.clsLogs
    Dim FrmTitle As String = "MAIS 2 Client"
    ' "N" while a new terminal server is typed in, "E" while the selected one is edited.
    Dim Mode As String = "E"

    Private Sub frmTermSvr_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' The server must be set before PopulateList runs the first query.
        SQL.DBServer = DBPath
        PopulateList()
    End Sub

    ''' <summary>
    ''' Rebuilds the list from scratch. Rows come back as "|"-joined text, and the first field is
    ''' the tag.
    ''' </summary>
    Private Sub PopulateList()
        Dim Result As New ArrayList
        lstTermSvr.Items.Clear()
        If Not SQL.ExecuteSQLQuery("SELECT TermSvrTag FROM TerminalServer ORDER BY TermSvrTag", Result) Then
            MsgBox("Unable to load terminal servers from database.", MsgBoxStyle.Exclamation, FrmTitle)
            LOG.WriteErrLog(0, "frmTermSvr - PopulateList : Failed to retrieve info from TerminalServer table")
            Return
        End If
        For Each Row As String In Result
            lstTermSvr.Items.Add(Split(Row, "|")(0).Trim)
        Next
    End Sub

    Private Sub lstTermSvr_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lstTermSvr.SelectedIndexChanged
        ' Clearing or refilling the list can leave no selection. Index -1 is ignored, so the text
        ' boxes keep what they hold.
        If lstTermSvr.SelectedIndex < 0 Then Return
        Dim Result As New ArrayList
        ' Fields are split in query order: 0 tag, 1 IP, 2 description. If the query fails or finds
        ' no row, the boxes keep their old values, but Mode still becomes "E".
        If SQL.ExecuteSQLQuery("SELECT TermSvrTag, IPAddr, Description FROM TerminalServer WHERE TermSvrTag = @p0", Result, New SqlParameter("@p0", lstTermSvr.SelectedItem)) AndAlso Result.Count > 0 Then
            Dim f() As String = Split(Result(0), "|")
            txtTag.Text = f(0).Trim
            txtIP.Text = f(1).Trim
            txtDesc.Text = f(2).Trim
        End If
        Mode = "E"
        ' In edit mode the tag cannot be changed, because the UPDATE finds its row by the tag
        ' shown.
        txtTag.ReadOnly = True
    End Sub

    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAdd.Click
        Mode = "N"
        lstTermSvr.ClearSelected()
        ' Named as the reader form names the terminal servers it creates, "LAN/TCP 00" to "LAN/TCP 64":
        ' for a reader on a terminal server it offers only tags of that form. Empty when all are taken.
        txtTag.ReadOnly = True
        txtTag.Text = ""
        ' Takes the first of the 65 candidates that is missing from the list. For example, with
        ' "LAN/TCP 00" and "LAN/TCP 01" listed, it offers "LAN/TCP 02".
        For n As Integer = 0 To 64
            If Not lstTermSvr.Items.Contains("LAN/TCP " & n.ToString("00")) Then
                txtTag.Text = "LAN/TCP " & n.ToString("00")
                Exit For
            End If
        Next
        txtIP.Text = ""
        txtDesc.Text = ""
        txtIP.Focus()
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
        Dim Tag As String = txtTag.Text.Trim
        If Tag = "" Then
            MsgBox("Tag of the terminal server cannot be left empty. Enter a valid tag for this terminal server!", MsgBoxStyle.Exclamation, FrmTitle)
            Return
        End If
        Dim Addr As Net.IPAddress = Nothing
        ' The trimmed text is what gets saved, not Addr's parsed form.
        If Not Net.IPAddress.TryParse(txtIP.Text.Trim, Addr) Then
            MsgBox("Enter a valid IP address for this terminal server!", MsgBoxStyle.Exclamation, FrmTitle)
            Return
        End If
        If Mode = "N" Then
            ' The duplicate test uses the loaded list and ignores case, so "lan/tcp 03" clashes
            ' with "LAN/TCP 03".
            If lstTermSvr.Items.Cast(Of String)().Any(Function(t) String.Equals(t, Tag, StringComparison.OrdinalIgnoreCase)) Then
                MsgBox("The tag has been used. Please use another tag.", MsgBoxStyle.Exclamation, FrmTitle)
                Return
            End If
            If Not RunCommand("INSERT INTO TerminalServer (TermSvrTag, IPAddr, Description) VALUES (@p0, @p1, @p2)", Tag, txtIP.Text.Trim, txtDesc.Text.Trim) Then
                MsgBox("Unable to save to the database.", MsgBoxStyle.Exclamation, FrmTitle)
                Return
            End If
            ' The audit row is written only after the insert succeeds. A failed audit shows a
            ' message but leaves the saved row in place.
            AuditTrail("Terminal server <" & Tag & "> added", "Add")
        Else
            If Not RunCommand("UPDATE TerminalServer SET IPAddr = @p1, Description = @p2 WHERE TermSvrTag = @p0", Tag, txtIP.Text.Trim, txtDesc.Text.Trim) Then
                MsgBox("Unable to save to the database.", MsgBoxStyle.Exclamation, FrmTitle)
                Return
            End If
            AuditTrail("Terminal server <" & Tag & "> editted", "Edit")
        End If
        MsgBox("Terminal server has been saved successfully.", MsgBoxStyle.Information, FrmTitle)
        ' Setting SelectedItem after the reload fires SelectedIndexChanged. That refills the boxes
        ' and sets Mode back to "E", so a second Save updates the row instead of inserting it
        ' again.
        PopulateList()
        lstTermSvr.SelectedItem = Tag
    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDelete.Click
        If lstTermSvr.SelectedIndex < 0 Then
            MsgBox("Please select a terminal server to delete.", MsgBoxStyle.Exclamation, FrmTitle)
            Return
        End If
        Dim Tag As String = lstTermSvr.SelectedItem
        Dim Used As New ArrayList
        ' Delete is refused while any Reader row names this tag. A failed query is treated the
        ' same as finding no readers.
        If SQL.ExecuteSQLQuery("SELECT ReaderTag FROM Reader WHERE TermSvrTag = @p0", Used, New SqlParameter("@p0", Tag)) AndAlso Used.Count > 0 Then
            MsgBox("The terminal server is being used by a reader. Delete will not be proceeded.", MsgBoxStyle.Exclamation, FrmTitle)
            Return
        End If
        ' With YesNo buttons, any answer other than No is Yes, so the delete goes ahead.
        If MsgBox("Are you sure you want to delete?", MsgBoxStyle.YesNo, FrmTitle) = MsgBoxResult.No Then Return
        If Not RunCommand("DELETE FROM TerminalServer WHERE TermSvrTag = @p0", Tag) Then
            MsgBox("Unable to delete terminal server " & Tag & " from the database", MsgBoxStyle.Exclamation, FrmTitle)
            Return
        End If
        AuditTrail("Terminal server <" & Tag & "> deleted", "Delete")
        ' Mode is left as it was.
        txtTag.Text = ""
        txtIP.Text = ""
        txtDesc.Text = ""
        PopulateList()
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub AuditTrail(ByVal Desc As String, ByVal Action As String)
        ' Date and time come from two Date.Now reads. At 2:05:09 PM the time is "140509". The
        ' values are positional, with the form name fixed between the machine name and the action.
        If Not RunCommand("INSERT INTO AuditTrail VALUES (@p0, @p1, @p2, @p3, @p4, 'frmTermSvr', @p5)", _
                          Date.Now.ToString("yyyyMMdd"), Date.Now.ToString("HHmmss"), CrtUser, Desc, My.Computer.Name, Action) Then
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
                ' Parameter names follow argument order, so the third value becomes @p2. Nothing
                ' is sent as an empty string, so every parameter has a value.
                Cmd.Parameters.AddWithValue("@p" & i, If(Values(i), ""))
            Next
            Cmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            ' The statement text is logged with the error. The caller decides what message the
            ' user sees.
            LOG.WriteErrLog(2, "frmTermSvr - RunCommand : " & ex.Message & " <" & SQLStr & ">")
            Return False
        Finally
            ' Runs after Return True as well as after a failure, so the connection is closed
            ' either way.
            Conn.Close()
        End Try
    End Function
End Class
