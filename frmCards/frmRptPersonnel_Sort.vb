#Region "History"
'----------------------------------------------------------------------------------------------------------------------------
'   (22-10-2012)    Copy & modified from frmRptCardLogSorted.vb
'                   - filtered frmRptPersonnel_cri to produce SQL to retrieve sort criteria for personnel details.
'                   - sort and populate the final data in frmRptPersonnel_Rpt
'
'   (03-09-2013)    Enhanced to customize personnel details report to cater for iCLASS HID Compatible
'                   
#End Region

Option Explicit On

Imports System.Data.OleDb

''' <summary>
''' Lets the user pick value ranges for personnel fields and turns them into a SELECT on the
''' Personnel table, which the caller reads from SQLQuery after the dialog returns OK. DBPath and
''' the CStaff, CDepartment and CPosition captions must be set before the form is shown, because
''' Load uses them right away to label the checkboxes and fill six pairs of From/Until lists from
''' the database. Each checkbox handler enables its pair of lists and records a flag in
''' SortCriteria, and the sort checkbox sets SortOrder. The view report button joins the ticked
''' ranges with AND into a WHERE clause, adds ORDER BY if sorting is on, stores the text and closes
''' with OK, while Close returns Cancel.
''' </summary>
Public Class frmRptPersonnel_Sort

    ''' <summary>
    ''' One log object shared by every method here; each error entry names this form and the method
    ''' that failed.
    ''' </summary>
    Dim LOG As New clsLogs.clsLogs                       'log file
    ''' <summary>
    ''' Indices 0 to 5 stand for StaffNo, Name, ICNo, DeptTag, PostTag and DateJoined. The checkbox
    ''' handlers set them and only the view report click reads them, in the same order as the WHERE
    ''' clauses are written.
    ''' </summary>
    Dim SortCriteria(6) As Boolean                       'sort criteria
    ''' <summary>
    ''' Starts False, so the query has no ORDER BY unless the sort checkbox has been ticked at least
    ''' once and left ticked.
    ''' </summary>
    Dim SortOrder As Boolean                             'sort enabled? "True" = apply ORDER BY; "False" = no ORDER BY

    ''' <summary>
    ''' Copied into DBServer of each new clsDatabase in the Populate methods, so it must be set
    ''' before Load runs.
    ''' </summary>
    Public DBPath As String                             'set by parent form
    Public CPersonnel As String
    ''' <summary>
    ''' On load this caption gets " No" appended for the staff checkbox, so "Staff" shows as "Staff
    ''' No".
    ''' </summary>
    Public CStaff As String
    ''' <summary>
    ''' Shown as the text of the position checkbox on load.
    ''' </summary>
    Public CPosition As String
    ''' <summary>
    ''' Shown as the text of the department checkbox on load.
    ''' </summary>
    Public CDepartment As String
    ''' <summary>
    ''' Only assigned at the end of the view report click, so after Cancel it keeps whatever value
    ''' it held before.
    ''' </summary>
    Public SQLQuery As String                           'report query built by the view report button; valid when the dialog returns OK
    ''' <summary>
    ''' Caption of the message boxes shown when a list cannot be loaded.
    ''' </summary>
    Dim FrmTitle As String = "MAIS 2 Client"

    ''' <summary>
    ''' The sort column list can only be used while the box is ticked, and the flag copied into
    ''' SortOrder is what the view report click checks.
    ''' </summary>
    Private Sub chkPersonnelSort_Sort_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkPersonnelSort_Sort.CheckedChanged
        cboPersonnelSort_Sort.Enabled = chkPersonnelSort_Sort.Checked

        SortOrder = chkPersonnelSort_Sort.Checked
        ' Every toggle resets the choice to the first entry, which the view report click maps to
        ' ordering by StaffNo.
        cboPersonnelSort_Sort.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Enables or disables both ends of the range together, so a half-enabled range cannot be
    ''' chosen, and records the choice in SortCriteria(0). The five handlers below do the same for
    ''' indices 1 to 5.
    ''' </summary>
    Private Sub chkPersonnelSort_StaffNo_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkPersonnelSort_StaffNo.CheckedChanged
        cboPersonnelSort_StfFrom.Enabled = chkPersonnelSort_StaffNo.Checked
        cboPersonnelSort_StfUntil.Enabled = chkPersonnelSort_StaffNo.Checked

        SortCriteria(0) = chkPersonnelSort_StaffNo.Checked
    End Sub

    Private Sub chkPersonnelSort_Name_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkPersonnelSort_Name.CheckedChanged
        cboPersonnelSort_NameFrom.Enabled = chkPersonnelSort_Name.Checked
        cboPersonnelSort_NameUntil.Enabled = chkPersonnelSort_Name.Checked

        SortCriteria(1) = chkPersonnelSort_Name.Checked
    End Sub

    Private Sub chkPersonnelSort_ICNo_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkPersonnelSort_ICNo.CheckedChanged
        cboPersonnelSort_ICNoFrom.Enabled = chkPersonnelSort_ICNo.Checked
        cboPersonnelSort_ICNoUntil.Enabled = chkPersonnelSort_ICNo.Checked

        SortCriteria(2) = chkPersonnelSort_ICNo.Checked
    End Sub

    Private Sub chkPersonnelSort_Dept_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkPersonnelSort_Dept.CheckedChanged
        cboPersonnelSort_DeptFrom.Enabled = chkPersonnelSort_Dept.Checked
        cboPersonnelSort_DeptUntil.Enabled = chkPersonnelSort_Dept.Checked

        SortCriteria(3) = chkPersonnelSort_Dept.Checked
    End Sub

    Private Sub chkPersonnelSort_Post_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkPersonnelSort_Post.CheckedChanged
        cboPersonnelSort_PostFrom.Enabled = chkPersonnelSort_Post.Checked
        cboPersonnelSort_PostUntil.Enabled = chkPersonnelSort_Post.Checked

        SortCriteria(4) = chkPersonnelSort_Post.Checked
    End Sub

    Private Sub chkPersonnelSort_DateJoined_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkPersonnelSort_DateJoined.CheckedChanged
        cboPersonnelSort_DateJoinedFrom.Enabled = chkPersonnelSort_DateJoined.Checked
        cboPersonnelSort_DateJoinedUntil.Enabled = chkPersonnelSort_DateJoined.Checked

        SortCriteria(5) = chkPersonnelSort_DateJoined.Checked
    End Sub

    ''' <summary>
    ''' Captions are set before the lists are filled. Each Populate call opens and closes its own
    ''' connection, so if one fails it shows its message and the rest still load.
    ''' </summary>
    Private Sub frmRptPersonnel_Sort_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        'initialize form title (staff/person)
        chkPersonnelSort_StaffNo.Text = CStaff & " No"
        chkPersonnelSort_Dept.Text = CDepartment
        chkPersonnelSort_Post.Text = CPosition

        'populate criteria lists from database
        PopulateStaffNo()
        PopulateName()
        PopulateICNo()
        PopulateDept()
        PopulatePost()
        PopulateDateJoined()
    End Sub

    ''' <summary>
    ''' Runs an ordered query, where ExecuteSQLQuery fills tmpArr with one string per row. Each
    ''' string is split on "|" and only the first field is kept. Both combos get the same list, so
    ''' From and Until both start at the lowest value, and until one is changed the range matches
    ''' just that one value.
    ''' </summary>
    Private Sub PopulateStaffNo()
        Const SQL As String = "SELECT StaffNo FROM Personnel ORDER BY StaffNo"
        Dim tmpArr As New ArrayList
        Dim MyDB As New clsDB.clsDatabase
        Dim MyData() As String

        MyDB.DBServer = DBPath

        Try
            ' On failure the user is told, the query is logged and the method leaves. The lists
            ' keep what they held, and Finally still closes the connection.
            If MyDB.ExecuteSQLQuery(SQL, tmpArr) = False Then
                MsgBox("Unable to load staff no. from database", vbExclamation + vbOKOnly, FrmTitle)
                LOG.WriteErrLog(LOG.EventType.CatchError, "frmRptPersonnel_Sort - PopulateStaffNo : Failed to retrieve info from Personnel table <" & SQL & ">")
                Exit Sub
            End If


            ' Cleared before adding, so calling this again does not duplicate entries.
            cboPersonnelSort_StfFrom.Items.Clear()
            cboPersonnelSort_StfUntil.Items.Clear()

            ' With no rows the lists stay empty and no selection is set.
            If tmpArr.Count > 0 Then

                For nCount = 0 To tmpArr.Count - 1
                    MyData = Split(tmpArr(nCount), "|")

                    cboPersonnelSort_StfFrom.Items.Add(MyData(0))
                    cboPersonnelSort_StfUntil.Items.Add(MyData(0))
                Next

                ' Index 0 is the first row of the ascending query, so a new range starts at the
                ' smallest value.
                cboPersonnelSort_StfFrom.SelectedIndex = 0
                cboPersonnelSort_StfUntil.SelectedIndex = 0
            End If

        Catch ex As Exception
            ' Exceptions are only logged; the user sees no message and the lists may be partly
            ' filled.
            LOG.WriteErrLog(LOG.EventType.CatchError, "frmRptPersonnel_Sort -  PopulateStaffNo : " & ex.Message)
        Finally
            ' Runs on every path, including the Exit Sub inside the Try above.
            MyDB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as PopulateStaffNo, applied to the Name column and the name range lists.
    ''' </summary>
    Private Sub PopulateName()
        Const SQL As String = "SELECT Name FROM Personnel ORDER BY Name"
        Dim MyData() As String = Nothing
        Dim tmpArr As New ArrayList
        Dim MyDB As New clsDB.clsDatabase

        MyDB.DBServer = DBPath

        Try
            If MyDB.ExecuteSQLQuery(SQL, tmpArr) = False Then
                MsgBox("Unable to load name data from database", vbExclamation + vbOKOnly, FrmTitle)
                LOG.WriteErrLog(LOG.EventType.CatchError, "frmRptPersonnel_Sort - PopulateName : Failed to retrieve info from Personnel table <" & SQL & ">")
                Exit Sub
            End If


            cboPersonnelSort_NameFrom.Items.Clear()
            cboPersonnelSort_NameUntil.Items.Clear()

            If tmpArr.Count > 0 Then

                For nCount = 0 To tmpArr.Count - 1
                    MyData = Split(tmpArr(nCount), "|")

                    cboPersonnelSort_NameFrom.Items.Add(MyData(0))
                    cboPersonnelSort_NameUntil.Items.Add(MyData(0))
                Next

                cboPersonnelSort_NameFrom.SelectedIndex = 0
                cboPersonnelSort_NameUntil.SelectedIndex = 0
            End If

        Catch ex As Exception
            LOG.WriteErrLog(LOG.EventType.CatchError, "frmRptPersonnel_Sort -  PopulateName : " & ex.Message)
        Finally
            MyDB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as PopulateStaffNo, applied to the ICNo column and the IC number range lists.
    ''' </summary>
    Private Sub PopulateICNo()
        Const SQL As String = "SELECT ICNo FROM Personnel ORDER BY ICNo"
        Dim MyData() As String = Nothing
        Dim tmpArr As New ArrayList
        Dim MyDB As New clsDB.clsDatabase

        MyDB.DBServer = DBPath

        Try
            If MyDB.ExecuteSQLQuery(SQL, tmpArr) = False Then
                MsgBox("Unable to load IC no. data from database", vbExclamation + vbOKOnly, FrmTitle)
                LOG.WriteErrLog(LOG.EventType.CatchError, "frmRptPersonnel_Sort - PopulateCNo : Failed to retrieve info from Personnel table <" & SQL & ">")
                Exit Sub
            End If


            cboPersonnelSort_ICNoFrom.Items.Clear()
            cboPersonnelSort_ICNoUntil.Items.Clear()

            If tmpArr.Count > 0 Then

                For nCount = 0 To tmpArr.Count - 1
                    MyData = Split(tmpArr(nCount), "|")

                    cboPersonnelSort_ICNoFrom.Items.Add(MyData(0))
                    cboPersonnelSort_ICNoUntil.Items.Add(MyData(0))
                Next

                cboPersonnelSort_ICNoFrom.SelectedIndex = 0
                cboPersonnelSort_ICNoUntil.SelectedIndex = 0
            End If

        Catch ex As Exception
            LOG.WriteErrLog(LOG.EventType.CatchError, "frmRptPersonnel_Sort -  PopulateICNo : " & ex.Message)
        Finally
            MyDB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reads from the Department table, not Personnel, so the lists can offer departments that no
    ''' person belongs to; the range is later applied to Personnel.DeptTag.
    ''' </summary>
    Private Sub PopulateDept()
        Const SQL As String = "SELECT DeptTag FROM Department ORDER BY DeptTag"
        Dim MyData() As String = Nothing
        Dim tmpArr As New ArrayList
        Dim MyDB As New clsDB.clsDatabase

        MyDB.DBServer = DBPath

        Try
            If MyDB.ExecuteSQLQuery(SQL, tmpArr) = False Then
                MsgBox("Unable to load department data from database", vbExclamation + vbOKOnly, FrmTitle)
                LOG.WriteErrLog(LOG.EventType.CatchError, "frmRptPersonnel_Sort - PopulateDept : Failed to retrieve info from Department table <" & SQL & ">")
                Exit Sub
            End If


            cboPersonnelSort_DeptFrom.Items.Clear()
            cboPersonnelSort_DeptUntil.Items.Clear()

            If tmpArr.Count > 0 Then

                For nCount = 0 To tmpArr.Count - 1
                    MyData = Split(tmpArr(nCount), "|")

                    cboPersonnelSort_DeptFrom.Items.Add(MyData(0))
                    cboPersonnelSort_DeptUntil.Items.Add(MyData(0))
                Next

                cboPersonnelSort_DeptFrom.SelectedIndex = 0
                cboPersonnelSort_DeptUntil.SelectedIndex = 0
            End If

        Catch ex As Exception
            LOG.WriteErrLog(LOG.EventType.CatchError, "frmRptPersonnel_Sort -  PopulateDept : " & ex.Message)
        Finally
            MyDB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reads from the Position table, so the lists can hold positions with no staff; the range is
    ''' applied to Personnel.PostTag.
    ''' </summary>
    Private Sub PopulatePost()
        Const SQL As String = "SELECT PostTag FROM Position ORDER BY PostTag"
        Dim MyData() As String = Nothing
        Dim tmpArr As New ArrayList
        Dim MyDB As New clsDB.clsDatabase

        MyDB.DBServer = DBPath

        Try
            If MyDB.ExecuteSQLQuery(SQL, tmpArr) = False Then
                MsgBox("Unable to load position data from database", vbExclamation + vbOKOnly, FrmTitle)
                LOG.WriteErrLog(LOG.EventType.CatchError, "frmRptPersonnel_Sort - PopulatePost : Failed to retrieve info from Position table <" & SQL & ">")
                Exit Sub
            End If


            cboPersonnelSort_PostFrom.Items.Clear()
            cboPersonnelSort_PostUntil.Items.Clear()

            If tmpArr.Count > 0 Then

                For nCount = 0 To tmpArr.Count - 1
                    MyData = Split(tmpArr(nCount), "|")

                    cboPersonnelSort_PostFrom.Items.Add(MyData(0))
                    cboPersonnelSort_PostUntil.Items.Add(MyData(0))
                Next

                cboPersonnelSort_PostFrom.SelectedIndex = 0
                cboPersonnelSort_PostUntil.SelectedIndex = 0
            End If

        Catch ex As Exception
            LOG.WriteErrLog(LOG.EventType.CatchError, "frmRptPersonnel_Sort -  PopulatePost : " & ex.Message)
        Finally
            MyDB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Dates are listed as the text the database returns, and the view report click puts that same
    ''' text back into quoted N'' literals, so the comparison depends on how the database converts
    ''' that text to a date.
    ''' </summary>
    Private Sub PopulateDateJoined()
        Const SQL As String = "SELECT DateJoined FROM Personnel ORDER BY DateJoined"
        Dim MyData() As String = Nothing
        Dim tmpArr As New ArrayList
        Dim MyDB As New clsDB.clsDatabase

        MyDB.DBServer = DBPath

        Try
            If MyDB.ExecuteSQLQuery(SQL, tmpArr) = False Then
                MsgBox("Unable to load date joined data from database", vbExclamation + vbOKOnly, FrmTitle)
                LOG.WriteErrLog(LOG.EventType.CatchError, "frmRptPersonnel_Sort - PopulateDateJoined : Failed to retrieve info from Personnel table <" & SQL & ">")
                Exit Sub
            End If


            cboPersonnelSort_DateJoinedFrom.Items.Clear()
            cboPersonnelSort_DateJoinedUntil.Items.Clear()

            If tmpArr.Count > 0 Then

                For nCount = 0 To tmpArr.Count - 1
                    MyData = Split(tmpArr(nCount), "|")

                    cboPersonnelSort_DateJoinedFrom.Items.Add(MyData(0))
                    cboPersonnelSort_DateJoinedUntil.Items.Add(MyData(0))
                Next

                cboPersonnelSort_DateJoinedFrom.SelectedIndex = 0
                cboPersonnelSort_DateJoinedUntil.SelectedIndex = 0
            End If

        Catch ex As Exception
            LOG.WriteErrLog(LOG.EventType.CatchError, "frmRptPersonnel_Sort -  PopulateDateJoined : " & ex.Message)
        Finally
            MyDB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Cancel tells the caller not to use SQLQuery.
    ''' </summary>
    Private Sub btnPersonnelSort_Close_Click(sender As Object, e As System.EventArgs) Handles btnPersonnelSort_Close.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds the report query from the ticked ranges and the sort choice, then hands it back
    ''' through SQLQuery.
    ''' </summary>
    Private Sub btnPersonnelSort_ViewRpt_Click(sender As Object, e As System.EventArgs) Handles btnPersonnelSort_ViewRpt.Click
        Dim SQL As String
        Dim OrderBy As String

        ' The column list ends with a space so that " WHERE " or " ORDER BY " can be appended
        ' directly.
        SQL = "SELECT Address, BirthDate, BusinessNo, DateJoined, DeptTag, EmailAddr, ICNo, MobileNo, Name, PhotoTag, PostTag, " & _
              "StaffNo, WorkSchd_Set " & _
              "FROM Personnel "

        ' WHERE is added only if at least one range is ticked; with none ticked every Personnel
        ' row is selected.
        If (SortCriteria(0) = True) OrElse (SortCriteria(1) = True) OrElse (SortCriteria(2) = True) OrElse (SortCriteria(3) = True) OrElse _
           (SortCriteria(4) = True) OrElse (SortCriteria(5) = True) Then SQL &= " WHERE "

        ' Both ends are inclusive and trimmed, and single quotes are doubled so the value stays
        ' inside the literal. For example, From "A001" and Until "A010" give (StaffNo >= N'A001'
        ' AND StaffNo <= N'A010'). If From is greater than Until, no row matches.
        If SortCriteria(0) = True Then SQL &= "(StaffNo >= N'" & Replace(Trim(cboPersonnelSort_StfFrom.Text), "'", "''") & "' AND StaffNo <= N'" & Replace(Trim(cboPersonnelSort_StfUntil.Text), "'", "''") & "')"

        If SortCriteria(1) = True Then
            ' AND goes in only when an earlier clause was written. Each later block checks all
            ' earlier flags for the same reason.
            If SortCriteria(0) = True Then SQL &= " AND "
            ' A name such as O'Brien is written as N'O''Brien', so the apostrophe does not end the
            ' literal.
            SQL &= "(Name >= N'" & Replace(Trim(cboPersonnelSort_NameFrom.Text), "'", "''") & "' AND Name <= N'" & Replace(Trim(cboPersonnelSort_NameUntil.Text), "'", "''") & "')"
        End If

        If SortCriteria(2) = True Then
            If (SortCriteria(0) = True) OrElse (SortCriteria(1) = True) Then SQL &= " AND "
            SQL &= "(ICNo >= N'" & Replace(Trim(cboPersonnelSort_ICNoFrom.Text), "'", "''") & "' AND ICNo <= N'" & Replace(Trim(cboPersonnelSort_ICNoUntil.Text), "'", "''") & "')"
        End If

        If SortCriteria(3) = True Then
            ' Example: with only Name and Dept ticked, the result is WHERE (Name ...) AND (DeptTag
            ' ...), with no leading AND.
            If (SortCriteria(0) = True) OrElse (SortCriteria(1) = True) OrElse (SortCriteria(2) = True) Then SQL &= " AND "
            SQL &= "(DeptTag >= N'" & Replace(Trim(cboPersonnelSort_DeptFrom.Text), "'", "''") & "' AND DeptTag <= N'" & Replace(Trim(cboPersonnelSort_DeptUntil.Text), "'", "''") & "')"
        End If

        If SortCriteria(4) = True Then
            If (SortCriteria(0) = True) OrElse (SortCriteria(1) = True) OrElse (SortCriteria(2) = True) OrElse (SortCriteria(3) = True) Then SQL &= " AND "
            SQL &= "(PostTag >= N'" & Replace(Trim(cboPersonnelSort_PostFrom.Text), "'", "''") & "' AND PostTag <= N'" & Replace(Trim(cboPersonnelSort_PostUntil.Text), "'", "''") & "')"
        End If

        If SortCriteria(5) = True Then
            If (SortCriteria(0) = True) OrElse (SortCriteria(1) = True) OrElse (SortCriteria(2) = True) OrElse (SortCriteria(3) = True) OrElse (SortCriteria(4) = True) Then SQL &= " AND "
            SQL &= "(DateJoined >= N'" & Replace(Trim(cboPersonnelSort_DateJoinedFrom.Text), "'", "''") & "' AND DateJoined <= N'" & Replace(Trim(cboPersonnelSort_DateJoinedUntil.Text), "'", "''") & "')"
        End If


        ' Sorts on one column only, and the list index follows the same order as SortCriteria: 0
        ' StaffNo up to 5 DateJoined.
        If SortOrder = True Then
            OrderBy = " ORDER BY "

            Select Case cboPersonnelSort_Sort.SelectedIndex
                Case 0 : OrderBy &= "StaffNo"
                Case 1 : OrderBy &= "Name"
                Case 2 : OrderBy &= "ICNo"
                Case 3 : OrderBy &= "DeptTag"
                Case 4 : OrderBy &= "PostTag"
                Case 5 : OrderBy &= "DateJoined"
            End Select

            SQL &= OrderBy
        End If

        ' Stored before closing with OK, so the caller can read it once ShowDialog returns.
        SQLQuery = SQL
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
