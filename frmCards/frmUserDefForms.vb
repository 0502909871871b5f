''' <summary>
''' The user-defined fields of one card (UserDefinedFields: CardNo, UserDefined1-4), labelled by
''' the titles in UserDefinedTitle. Opened from frmCards with DBPath and CrtCard (the card number).
''' </summary>
Public Class frmUserDefField
    Inherits Form

    ''' <summary>
    ''' The server name is used in two places: it is given to clsDatabase, and CardsDb.ConnStr
    ''' builds the SqlClient connection from it.
    ''' </summary>
    Public DBPath As String
    ''' <summary>
    ''' This only pre-fills the card number box. The user can edit the box, and Load and Save both
    ''' read the box rather than CrtCard.
    ''' </summary>
    Public CrtCard As String = ""
    Friend txtUsrDefFld_Usr As New TextBox
    ''' <summary>
    ''' These fixed four-slot arrays (indexes 0 to 3) match UserDefined1-4 and the four title
    ''' columns by position.
    ''' </summary>
    Private lblTitle(3) As Label
    Private txtField(3) As TextBox
    Friend WithEvents btnUsrDefFld_Save As New Button
    Friend WithEvents btnUsrDefFld_Cancel As New Button

    Public Sub New()
        Text = "User Defined Fields" : Size = New Size(360, 250) : FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent : MaximizeBox = False : MinimizeBox = False
        Dim l As New Label With {.Text = "Card No", .Left = 10, .Top = 12, .Width = 110}
        txtUsrDefFld_Usr.SetBounds(125, 10, 200, 20)
        Controls.AddRange(New Control() {l, txtUsrDefFld_Usr})
        For i As Integer = 0 To 3
            ' The default captions "User Defined 1" to "User Defined 4" stay when no title row is
            ' returned or when a title is blank.
            lblTitle(i) = New Label With {.Text = "User Defined " & (i + 1), .Left = 10, .Top = 42 + i * 30, .Width = 110}
            txtField(i) = New TextBox With {.Left = 125, .Top = 40 + i * 30, .Width = 200, .MaxLength = 50}
            Controls.Add(lblTitle(i)) : Controls.Add(txtField(i))
        Next
        btnUsrDefFld_Save.SetBounds(170, 170, 75, 25) : btnUsrDefFld_Save.Text = "Save"
        btnUsrDefFld_Cancel.SetBounds(250, 170, 75, 25) : btnUsrDefFld_Cancel.Text = "Close"
        Controls.AddRange(New Control() {btnUsrDefFld_Save, btnUsrDefFld_Cancel})
        CancelButton = btnUsrDefFld_Cancel
    End Sub

    Private Sub frmUserDefField_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        If CrtCard <> "" Then txtUsrDefFld_Usr.Text = CrtCard
        Dim db As New clsDB.clsDatabase
        db.DBServer = DBPath
        Try
            Dim rows As New ArrayList
            ' Only the first row of UserDefinedTitle is used. Its four columns arrive as one
            ' "|"-separated string in SELECT order, so t(0) labels field 1.
            If db.ExecuteSQLQuery("SELECT UserDefinedTitle1, UserDefinedTitle2, UserDefinedTitle3, UserDefinedTitle4 FROM UserDefinedTitle", rows) AndAlso rows.Count > 0 Then
                Dim t() As String = Split(rows(0), "|")
                For i As Integer = 0 To 3
                    If t(i).Trim <> "" Then lblTitle(i).Text = t(i).Trim
                Next
            End If
            ' Field values are loaded after the titles, for whatever card number is in the box at
            ' that moment.
            LoadFields(db)
        Finally
            db.Close()
        End Try
    End Sub

    Private Sub LoadFields(ByVal db As clsDB.clsDatabase)
        ' When no row matches the card number, including an empty one, all four boxes are cleared.
        Dim tbl As DataTable = ReadFields(db, txtUsrDefFld_Usr.Text.Trim)
        For i As Integer = 0 To 3
            ' Columns are read by position, so their order follows the SELECT list in ReadFields.
            txtField(i).Text = If(tbl.Rows.Count > 0, tbl.Rows(0)(i).ToString.Trim, "")
        Next
    End Sub

    Private Function ReadFields(ByVal db As clsDB.clsDatabase, ByVal cardNo As String) As DataTable
        Dim tbl As New DataTable
        ' The query runs on its own SqlClient connection from ConnStr. The card number is sent as
        ' a parameter. The DataAdapter opens the closed connection for Fill and closes it again.
        Using cn As New SqlClient.SqlConnection(CardsDb.ConnStr(DBPath)), cmd As New SqlClient.SqlCommand("SELECT UserDefined1, UserDefined2, UserDefined3, UserDefined4 FROM UserDefinedFields WHERE CardNo = @CardNo", cn)
            cmd.Parameters.AddWithValue("@CardNo", cardNo)
            Using da As New SqlClient.SqlDataAdapter(cmd)
                da.Fill(tbl)
            End Using
        End Using
        Return tbl
    End Function

    Private Sub btnUsrDefFld_Save_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnUsrDefFld_Save.Click
        ' The card number is trimmed and checked before any database work, so an empty key is
        ' never written.
        Dim cardNo As String = txtUsrDefFld_Usr.Text.Trim
        If cardNo = "" Then
            MsgBox("Please select a card.", MsgBoxStyle.Exclamation, Text)
            Exit Sub
        End If
        Dim db As New clsDB.clsDatabase
        db.DBServer = DBPath
        Try
            ' The code looks up the card first. It uses UPDATE if a row exists and INSERT if not,
            ' so saving the same card twice changes its row rather than adding another.
            Dim exists As Boolean = ReadFields(db, cardNo).Rows.Count > 0
            Dim sql As String = If(exists, _
                "UPDATE UserDefinedFields SET UserDefined1 = @F1, UserDefined2 = @F2, UserDefined3 = @F3, UserDefined4 = @F4 WHERE CardNo = @CardNo", _
                "INSERT INTO UserDefinedFields (CardNo, UserDefined1, UserDefined2, UserDefined3, UserDefined4) VALUES (@CardNo, @F1, @F2, @F3, @F4)")
            Using cn As New SqlClient.SqlConnection(CardsDb.ConnStr(DBPath)), cmd As New SqlClient.SqlCommand(sql, cn)
                cmd.Parameters.AddWithValue("@CardNo", cardNo)
                For i As Integer = 0 To 3
                    ' The parameters @F1 to @F4 take txtField(0) to txtField(3) in order. Each
                    ' value is trimmed and is at most 50 characters because of MaxLength.
                    cmd.Parameters.AddWithValue("@F" & (i + 1), txtField(i).Text.Trim)
                Next
                cn.Open()
                cmd.ExecuteNonQuery()
            End Using
            ' The form closes with OK only after the statement has run. Any exception keeps it
            ' open, shows the message and leaves the boxes as typed.
            DialogResult = DialogResult.OK
            Close()
        Catch ex As Exception
            MsgBox("Unable to save the user defined fields.", MsgBoxStyle.Exclamation, Text)
        Finally
            db.Close()
        End Try
    End Sub

    Private Sub btnUsrDefFld_Cancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnUsrDefFld_Cancel.Click
        Close()
    End Sub
End Class

''' <summary>The four titles of the user-defined fields (the one row of UserDefinedTitle). OK after a save.</summary>
Public Class frmUserDefTitles
    Inherits Form

    Public DBPath As String
    ''' <summary>
    ''' These boxes follow UserDefinedTitle1-4 by index, the same order frmUserDefField uses for its
    ''' labels.
    ''' </summary>
    Friend txtTitle(3) As TextBox
    Friend WithEvents btnUsrDefTitle_Save As New Button
    Friend WithEvents btnUsrDefTitle_Cancel As New Button

    Public Sub New()
        Text = "User Defined Titles" : Size = New Size(360, 220) : FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent : MaximizeBox = False : MinimizeBox = False
        For i As Integer = 0 To 3
            Controls.Add(New Label With {.Text = "Title " & (i + 1), .Left = 10, .Top = 12 + i * 30, .Width = 100})
            txtTitle(i) = New TextBox With {.Left = 125, .Top = 10 + i * 30, .Width = 200, .MaxLength = 50}
            Controls.Add(txtTitle(i))
        Next
        btnUsrDefTitle_Save.SetBounds(170, 140, 75, 25) : btnUsrDefTitle_Save.Text = "Save"
        btnUsrDefTitle_Cancel.SetBounds(250, 140, 75, 25) : btnUsrDefTitle_Cancel.Text = "Close"
        Controls.AddRange(New Control() {btnUsrDefTitle_Save, btnUsrDefTitle_Cancel})
        CancelButton = btnUsrDefTitle_Cancel
    End Sub

    Private Sub frmUserDefTitles_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Dim db As New clsDB.clsDatabase
        Dim rows As New ArrayList
        db.DBServer = DBPath
        Try
            ' If the query fails or returns no rows, all four boxes stay empty.
            If db.ExecuteSQLQuery("SELECT UserDefinedTitle1, UserDefinedTitle2, UserDefinedTitle3, UserDefinedTitle4 FROM UserDefinedTitle", rows) AndAlso rows.Count > 0 Then
                Dim t() As String = Split(rows(0), "|")
                For i As Integer = 0 To 3
                    txtTitle(i).Text = t(i).Trim
                Next
            End If
        Finally
            db.Close()
        End Try
    End Sub

    Private Sub btnUsrDefTitle_Save_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnUsrDefTitle_Save.Click
        Dim db As New clsDB.clsDatabase
        db.DBServer = DBPath
        Try
            Using cn As New SqlClient.SqlConnection(CardsDb.ConnStr(DBPath))
                cn.Open()
                ' Every row is deleted before the insert, which keeps the table at the single row
                ' that both forms read as rows(0).
                Using del As New SqlClient.SqlCommand("DELETE FROM UserDefinedTitle", cn)
                    del.ExecuteNonQuery()
                End Using
                Using cmd As New SqlClient.SqlCommand("INSERT INTO UserDefinedTitle (UserDefinedTitle1, UserDefinedTitle2, UserDefinedTitle3, UserDefinedTitle4) VALUES (@T1, @T2, @T3, @T4)", cn)
                    For i As Integer = 0 To 3
                        ' The parameters @T1 to @T4 take the trimmed boxes in order. Blank titles
                        ' are stored too, and frmUserDefField then falls back to its default
                        ' captions for them.
                        cmd.Parameters.AddWithValue("@T" & (i + 1), txtTitle(i).Text.Trim)
                    Next
                    cmd.ExecuteNonQuery()
                End Using
            End Using
            ' OK is returned only after both statements succeed. On an exception the form stays
            ' open with a message.
            DialogResult = DialogResult.OK
            Close()
        Catch ex As Exception
            MsgBox("Unable to save the user defined titles.", MsgBoxStyle.Exclamation, Text)
        Finally
            db.Close()
        End Try
    End Sub

    Private Sub btnUsrDefTitle_Cancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnUsrDefTitle_Cancel.Click
        Close()
    End Sub
End Class

''' <summary>
''' Shows one work schedule set: TimeAttd_Schedule for a fixed ("FIX") set, TimeAttd_FlexWorkSchd
''' for a flexible one. Read-only.
''' </summary>
Public Class frmSchdDetails
    Inherits Form

    Public DBPath As String
    Public LOG As clsLogs.clsLogs
    ''' <summary>
    ''' The set number is sent to the query as text, so for example 3 becomes the parameter value
    ''' "3".
    ''' </summary>
    Public ScheduleSet As Integer
    Public ScheduleType As String = "FIX"
    Friend dgvSchd_Details As New DataGridView

    Public Sub New()
        Text = "Schedule Details" : Size = New Size(645, 300) : StartPosition = FormStartPosition.CenterParent
        dgvSchd_Details.Dock = DockStyle.Fill : dgvSchd_Details.ReadOnly = True
        dgvSchd_Details.AllowUserToAddRows = False
        Controls.Add(dgvSchd_Details)
    End Sub

    Private Sub frmSchdDetails_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Only the exact, case-sensitive value "FIX" picks TimeAttd_Schedule. Any other value
        ' picks the flexible table. The table name is always one of these two literals, and only
        ' the set number is a parameter.
        Dim table As String = If(ScheduleType = "FIX", "TimeAttd_Schedule", "TimeAttd_FlexWorkSchd")
        Text = If(ScheduleType = "FIX", "Fixed", "Flexible") & " Schedule " & ScheduleSet
        Dim db As New clsDB.clsDatabase
        db.DBServer = DBPath
        Try
            Dim tbl As New DataTable
            Using cn As New SqlClient.SqlConnection(CardsDb.ConnStr(DBPath)), cmd As New SqlClient.SqlCommand("SELECT * FROM " & table & " WHERE WorkSchd_Set = @Set", cn)
                cmd.Parameters.AddWithValue("@Set", CStr(ScheduleSet))
                Using da As New SqlClient.SqlDataAdapter(cmd)
                    da.Fill(tbl)
                End Using
            End Using
            ' The grid takes whatever columns SELECT * returns, so its layout follows the chosen
            ' table.
            dgvSchd_Details.DataSource = tbl
        Catch ex As Exception
            ' If the load fails, the grid gets no data and nothing is shown to the user. The error
            ' is logged with code 0, but only when LOG has been set.
            If LOG IsNot Nothing Then LOG.WriteErrLog(0, "frmSchdDetails - Load : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub
End Class

''' <summary>The connection clsDB opens (the same server, database and login), for the parameterized SQL of these forms.</summary>
Friend Module CardsDb
    ''' <summary>
    ''' DBPath fills only the SERVER part; the database and SQL Server login are fixed.
    ''' Trusted_Connection=FALSE makes the connection use that login instead of Windows
    ''' authentication.
    ''' </summary>
    Friend Function ConnStr(ByVal DBPath As String) As String
        Return "SERVER=" & DBPath & ";DATABASE=VelraVik;User ID=LORVARENSol08;Password=<SERVICE_LOGIN_PASSWORD>;Trusted_Connection=FALSE;Persist Security Info=False"
    End Function
End Module
