''' <summary>
''' Collects optional range filters and a sort column for a card report, then turns them into a SQL
''' SELECT string that the caller reads after the dialog closes. On load, the form fills six pairs
''' of From/Until combo boxes from database tables through clsDB.clsDatabase at DBPath, and fills a
''' fixed list of sort choices. Each filter checkbox enables its pair of combos and records its
''' state in SortCriteria, and the sort checkbox does the same for SortOrder. The view report button
''' reads those flags and the combo texts to build the WHERE and ORDER BY clauses, stores the result
''' in SQLQuery and closes with OK. The close button returns Cancel without touching SQLQuery.
''' </summary>
Public Class frmRptCards_Sort

    ' Declare Class-Level Log Object
    Dim LOG As New clsLogs.clsLogs
    ''' <summary>
    ''' One flag per filter checkbox: index 0 staff no, 1 card no, 2 name, 3 department, 4 position,
    ''' 5 accessibility. The CheckedChanged handlers write these flags, and the view report button
    ''' reads them to decide which range conditions to add.
    ''' </summary>
    Dim SortCriteria(6) As Boolean
    ''' <summary>
    ''' Mirrors the sort checkbox; the built query gets an ORDER BY clause only while this is True.
    ''' </summary>
    Dim SortOrder As Boolean

    ''' <summary>
    ''' Server location given to every clsDatabase instance the populate routines create. It has to
    ''' be assigned before the form loads, because the Load handler queries through it straight
    ''' away.
    ''' </summary>
    Public DBPath As String
    ''' <summary>
    ''' Report query built by the view report button; valid when the dialog returns OK.
    ''' </summary>
    Public SQLQuery As String
    Dim CPersonnel As String
    ''' <summary>
    ''' Caption texts applied to the staff, department and position checkboxes in the Load handler;
    ''' the staff caption gets " No" appended.
    ''' </summary>
    Dim CStaff As String
    Dim CPosition As String
    Dim CDepartment As String
    ''' <summary>
    ''' Caption used on the message boxes raised when a list fails to load.
    ''' </summary>
    Dim FrmTitle As String = "MAIS 2 Client"

    ''' <summary>
    ''' Ticking the staff filter enables its two combos and sets flag 0, so the query builder adds a
    ''' StaffNo range. Unticking disables them and drops the condition, but the chosen values are
    ''' kept, so ticking again restores the earlier range.
    ''' </summary>
    Private Sub chkCardSort_StaffNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCardSort_StaffNo.CheckedChanged
        cboCardSort_StfFrom.Enabled = chkCardSort_StaffNo.Checked
        cboCardSort_StfUntil.Enabled = chkCardSort_StaffNo.Checked
        SortCriteria(0) = chkCardSort_StaffNo.Checked
    End Sub

    ''' <summary>
    ''' Same pattern as the staff filter, driving flag 1 for the card number range.
    ''' </summary>
    Private Sub chkCardSort_CardNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCardSort_CardNo.CheckedChanged
        cboCardSort_CardFrom.Enabled = chkCardSort_CardNo.Checked
        cboCardSort_CardUntil.Enabled = chkCardSort_CardNo.Checked
        SortCriteria(1) = chkCardSort_CardNo.Checked
    End Sub

    ''' <summary>
    ''' Same pattern, driving flag 2 for the name range.
    ''' </summary>
    Private Sub chkCardSort_Name_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCardSort_Name.CheckedChanged
        cboCardSort_NameFrom.Enabled = chkCardSort_Name.Checked
        cboCardSort_NameUntil.Enabled = chkCardSort_Name.Checked
        SortCriteria(2) = chkCardSort_Name.Checked
    End Sub

    ''' <summary>
    ''' Same pattern, driving flag 3 for the department range.
    ''' </summary>
    Private Sub chkCardSort_Dept_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCardSort_Dept.CheckedChanged
        cboCardSort_DeptFrom.Enabled = chkCardSort_Dept.Checked
        cboCardSort_DeptUntil.Enabled = chkCardSort_Dept.Checked
        SortCriteria(3) = chkCardSort_Dept.Checked
    End Sub

    ''' <summary>
    ''' Same pattern, driving flag 4 for the position range.
    ''' </summary>
    Private Sub chkCardSort_Post_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCardSort_Post.CheckedChanged
        cboCardSort_PostFrom.Enabled = chkCardSort_Post.Checked
        cboCardSort_PostUntil.Enabled = chkCardSort_Post.Checked
        SortCriteria(4) = chkCardSort_Post.Checked
    End Sub

    ''' <summary>
    ''' Same pattern, driving flag 5 for the accessibility range.
    ''' </summary>
    Private Sub chkCardSort_Acc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCardSort_Acc.CheckedChanged
        cboCardSort_AccFrom.Enabled = chkCardSort_Acc.Checked
        cboCardSort_AccUntil.Enabled = chkCardSort_Acc.Checked
        SortCriteria(5) = chkCardSort_Acc.Checked
    End Sub

    ''' <summary>
    ''' Controls only the ORDER BY clause; it has no effect on which rows the query returns.
    ''' </summary>
    Private Sub chkCardSort_Sort_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCardSort_Sort.CheckedChanged
        cboCardSort_Sort.Enabled = chkCardSort_Sort.Checked
        SortOrder = chkCardSort_Sort.Checked
    End Sub

    Private Sub btnCardSort_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCardSort_Close.Click
        ' Cancel leaves SQLQuery as it was, so the caller should check the dialog result before
        ' reading it.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmRptCards_Sort_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        chkCardSort_StaffNo.Text = CStaff & " No"
        chkCardSort_Dept.Text = CDepartment
        chkCardSort_Post.Text = CPosition

        ' The sort list must be filled before the SelectedIndex assignment at the end of this
        ' handler, because selecting index 0 in an empty combo throws.
        PopulateOrderBy()

        PopulateStaffNo()

        PopulateCardNo()

        PopulateName()

        PopulateDept()

        PopulatePost()

        PopulateAcc()

        ' Makes "Staff No." the default sort column, since it is the first item PopulateOrderBy
        ' adds.
        cboCardSort_Sort.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Every populate routine follows this pattern: clear both combos, run one query into an
    ''' ArrayList, split each row string on "|" and keep only the first field, then add that field
    ''' to both the From and the Until combo. A connection is opened per routine and closed in
    ''' Finally.
    ''' </summary>
    Private Sub PopulateStaffNo()
        ' DISTINCT gives one entry per staff number even when several Cards rows share it, and the
        ' WHERE clause keeps blank staff numbers out of the list.
        Dim strSQLQuery As String = "SELECT DISTINCT StaffNo FROM Cards WHERE StaffNo <> '' ORDER BY StaffNo"
        Dim strList() As String = Nothing
        Dim ArrList As ArrayList = New ArrayList
        Dim MyDB As clsDB.clsDatabase = New clsDB.clsDatabase
        Dim iIndex As Integer

        MyDB.DBServer = DBPath
        Try
            ' Reset combo's list
            cboCardSort_StfFrom.Items.Clear()
            cboCardSort_StfUntil.Items.Clear()

            ' Get list of Staff No from DB
            If Not MyDB.ExecuteSQLQuery(strSQLQuery, ArrList) Then
                MsgBox("Unable to load staff no. from database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "frmRptCards_Sort - PopulateStaffNo : Failed to retrieve info from Cards table <" & strSQLQuery & ">")
                ' Exit Sub inside Try still runs the Finally block, so the connection is closed on
                ' this path too.
                Exit Sub
            End If

            ' Check if we have retrieved anything.
            If ArrList.Count > 0 Then
                For iIndex = 0 To ArrList.Count - 1
                    strList = Split(ArrList(iIndex), "|", , CompareMethod.Binary)
                    cboCardSort_StfFrom.Items.Add(strList(0))
                    cboCardSort_StfUntil.Items.Add(strList(0))
                Next

                ' Select first item on the loaded combo
                cboCardSort_StfFrom.SelectedIndex = 0
                cboCardSort_StfUntil.SelectedIndex = 0
            End If
        Catch ex As Exception
            ' Unexpected errors are logged but not shown to the user, and the combos may be left
            ' partly filled.
            LOG.WriteErrLog(0, "frmRptCards_Sort - " & " PopulateStaffNo : " & ex.Message)
        Finally
            MyDB.Close()
        End Try

    End Sub

    Private Sub PopulateCardNo()
        ' Unlike the staff list, this query applies no DISTINCT and no blank filter, so every
        ' Cards row adds one entry to each combo.
        Dim strSQLQuery As String = "SELECT CardNo FROM Cards ORDER BY CardNo"
        Dim strList() As String = Nothing
        Dim ArrList As ArrayList = New ArrayList
        Dim MyDB As clsDB.clsDatabase = New clsDB.clsDatabase
        Dim iIndex As Integer

        MyDB.DBServer = DBPath
        Try
            ' Reset combo's list
            cboCardSort_CardFrom.Items.Clear()
            cboCardSort_CardUntil.Items.Clear()

            ' Get list of Card No from DB
            If Not MyDB.ExecuteSQLQuery(strSQLQuery, ArrList) Then
                MsgBox("Unable to load card no. from database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "frmRptCards_Sort - PopulateCardNo : Failed to retrieve info from Cards table <" & strSQLQuery & ">")
                Exit Sub
            End If

            ' Check if we have retrieved anything.
            If ArrList.Count > 0 Then
                For iIndex = 0 To ArrList.Count - 1
                    strList = Split(ArrList(iIndex), "|", , CompareMethod.Binary)
                    cboCardSort_CardFrom.Items.Add(strList(0))
                    cboCardSort_CardUntil.Items.Add(strList(0))
                Next

                ' Select first item on the loaded combo
                cboCardSort_CardFrom.SelectedIndex = 0
                cboCardSort_CardUntil.SelectedIndex = 0
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmRptCards_Sort - " & " PopulateCardNo: " & ex.Message)
        Finally
            MyDB.Close()
        End Try
    End Sub

    Private Sub PopulateName()
        ' Names come from Personnel rather than Cards, so the list can include people who hold no
        ' card.
        Dim strSQLQuery As String = "SELECT Name FROM Personnel ORDER BY Name"
        Dim strList() As String = Nothing
        Dim ArrList As ArrayList = New ArrayList
        Dim MyDB As clsDB.clsDatabase = New clsDB.clsDatabase
        Dim iIndex As Integer

        MyDB.DBServer = DBPath
        Try
            ' Reset combo's list
            cboCardSort_NameFrom.Items.Clear()
            cboCardSort_NameUntil.Items.Clear()

            ' Get list of Name from DB
            If Not MyDB.ExecuteSQLQuery(strSQLQuery, ArrList) Then
                MsgBox("Unable to load name from database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "frmRptCards_Sort - PopulateName : Failed to retrieve info from Personnel tale <" & strSQLQuery & ">")
                Exit Sub
            End If

            ' Check if we have retrieved anything.
            If ArrList.Count > 0 Then
                For iIndex = 0 To ArrList.Count - 1
                    strList = Split(ArrList(iIndex), "|", , CompareMethod.Binary)
                    cboCardSort_NameFrom.Items.Add(strList(0))
                    cboCardSort_NameUntil.Items.Add(strList(0))
                Next

                ' Select first item on the loaded combo
                cboCardSort_NameFrom.SelectedIndex = 0
                cboCardSort_NameUntil.SelectedIndex = 0
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmRptCards_Sort - " & " PopulateName : " & ex.Message)
        Finally
            MyDB.Close()
        End Try
    End Sub


    Private Sub PopulateDept()
        ' Department tags come from the Department lookup table, which the report query joins on
        ' DeptTag.
        Dim strSQLQuery As String = "SELECT DeptTag FROM Department ORDER BY DeptTag"
        Dim strList() As String = Nothing
        Dim ArrList As ArrayList = New ArrayList
        Dim MyDB As clsDB.clsDatabase = New clsDB.clsDatabase
        Dim iIndex As Integer

        MyDB.DBServer = DBPath
        Try
            ' Reset combo's list
            cboCardSort_DeptFrom.Items.Clear()
            cboCardSort_DeptUntil.Items.Clear()

            ' Get list of Department from DB
            If Not MyDB.ExecuteSQLQuery(strSQLQuery, ArrList) Then
                MsgBox("Unable to load department data from database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "frmRptCards_Sort - PopulateDept : Failed to retrieve info from Department table <" & strSQLQuery & ">")
                Exit Sub
            End If

            ' Check if we have retrieved anything.
            If ArrList.Count > 0 Then
                For iIndex = 0 To ArrList.Count - 1
                    strList = Split(ArrList(iIndex), "|", , CompareMethod.Binary)
                    cboCardSort_DeptFrom.Items.Add(strList(0))
                    cboCardSort_DeptUntil.Items.Add(strList(0))
                Next

                ' Select first item on the loaded combo
                cboCardSort_DeptFrom.SelectedIndex = 0
                cboCardSort_DeptUntil.SelectedIndex = 0
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmRptCards_Sort - " & " PopulateDept : " & ex.Message)
        Finally
            MyDB.Close()
        End Try
    End Sub


    Private Sub PopulatePost()
        ' Position tags come from the Position lookup table, which the report query joins on
        ' PostTag.
        Dim strSQLQuery As String = "SELECT PostTag FROM Position ORDER BY PostTag"
        Dim strList() As String = Nothing
        Dim ArrList As ArrayList = New ArrayList
        Dim MyDB As clsDB.clsDatabase = New clsDB.clsDatabase
        Dim iIndex As Integer

        MyDB.DBServer = DBPath
        Try
            ' Reset combo's list
            cboCardSort_PostFrom.Items.Clear()
            cboCardSort_PostUntil.Items.Clear()

            ' Get list of Position from DB
            If Not MyDB.ExecuteSQLQuery(strSQLQuery, ArrList) Then
                MsgBox("Unable to load position data from database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "frmRptCards_Sort - PopulatePost : Failed to retrieve info from Position table <" & strSQLQuery & ">")
                Exit Sub
            End If

            ' Check if we have retrieved anything.
            If ArrList.Count > 0 Then
                For iIndex = 0 To ArrList.Count - 1
                    strList = Split(ArrList(iIndex), "|", , CompareMethod.Binary)
                    cboCardSort_PostFrom.Items.Add(strList(0))
                    cboCardSort_PostUntil.Items.Add(strList(0))
                Next

                ' Select first item on the loaded combo
                cboCardSort_PostFrom.SelectedIndex = 0
                cboCardSort_PostUntil.SelectedIndex = 0
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmRptCards_Sort - " & " PopulatePost : " & ex.Message)
        Finally
            MyDB.Close()
        End Try
    End Sub


    Private Sub PopulateAcc()
        ' Accessibility tags come from the Accessibility lookup table, which the report query
        ' joins on Cards.AccTag.
        Dim strSQLQuery As String = "SELECT AccTag FROM Accessibility ORDER BY AccTag"
        Dim strList() As String = Nothing
        Dim ArrList As ArrayList = New ArrayList
        Dim MyDB As clsDB.clsDatabase = New clsDB.clsDatabase
        Dim iIndex As Integer

        MyDB.DBServer = DBPath
        Try
            ' Reset combo's list
            cboCardSort_AccFrom.Items.Clear()
            cboCardSort_AccUntil.Items.Clear()

            ' Get list of Accessibility from DB
            If Not MyDB.ExecuteSQLQuery(strSQLQuery, ArrList) Then
                MsgBox("Unable to load accessibility data from database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "frmRptCards_Sort - Failed to retrieve info from Accessibility table <" & strSQLQuery & ">")
                Exit Sub
            End If

            ' Check if we have retrieved anything.
            If ArrList.Count > 0 Then
                For iIndex = 0 To ArrList.Count - 1
                    strList = Split(ArrList(iIndex), "|", , CompareMethod.Binary)
                    cboCardSort_AccFrom.Items.Add(strList(0))
                    cboCardSort_AccUntil.Items.Add(strList(0))
                Next

                ' Select first item on the loaded combo
                cboCardSort_AccFrom.SelectedIndex = 0
                cboCardSort_AccUntil.SelectedIndex = 0
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmRptCards_Sort - " & " PopulateAcc : " & ex.Message)
        Finally
            MyDB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Builds the report SQL from the current flags and combo texts. The inner joins keep only
    ''' cards whose staff number, department, position and access tag all have matching rows, and
    ''' each ticked filter adds an inclusive text range in the fixed order 0 to 5.
    ''' </summary>
    Private Sub btnCardSort_ViewRpt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCardSort_ViewRpt.Click
        Dim strSQLQuery As String = " SELECT DISTINCT Cards.CardNo, Cards.StaffNo, Personnel.Name, Department.DeptTag, Position.PostTag, Cards.Start_Date, Cards.Expiry_Date, Cards.AccTag" & _
                                    " FROM Cards INNER JOIN Accessibility ON Cards.AccTag = Accessibility.AccTag INNER JOIN Personnel ON Cards.StaffNo = Personnel.StaffNo INNER JOIN Department ON Personnel.DeptTag = Department.DeptTag INNER JOIN Position ON Personnel.PostTag = Position.PostTag"

        ' WHERE is written once, and only when at least one filter is ticked; with no filter
        ' ticked the query returns every joined row.
        If SortCriteria(0) OrElse SortCriteria(1) OrElse SortCriteria(2) OrElse SortCriteria(3) OrElse SortCriteria(4) OrElse SortCriteria(5) Then
            strSQLQuery &= " WHERE "
        End If


        If SortCriteria(0) Then
            ' Both bounds are inclusive string comparisons written as N'' Unicode literals. If
            ' From sorts after Until, for example From "B200" and Until "A100", no rows match.
            ' Only the staff values are trimmed.
            strSQLQuery &= " (Cards.StaffNo >= N'" & Trim(cboCardSort_StfFrom.Text) & "' AND Cards.StaffNo <= N'" & Trim(cboCardSort_StfUntil.Text) & "')"
        End If

        If SortCriteria(1) Then
            ' Each condition after the first is joined with " AND " when any earlier filter is
            ' ticked. For example, with only name and accessibility ticked, the result is WHERE
            ' (name range) AND (access range).
            If SortCriteria(0) Then strSQLQuery &= " AND "
            strSQLQuery &= " (Cards.CardNo >= N'" & cboCardSort_CardFrom.Text & "' AND Cards.CardNo <= N'" & cboCardSort_CardUntil.Text & "')"
        End If

        If SortCriteria(2) Then
            If SortCriteria(0) OrElse SortCriteria(1) Then strSQLQuery &= " AND "
            strSQLQuery &= " (Personnel.Name >= N'" & cboCardSort_NameFrom.Text & "' AND Personnel.Name <= N'" & cboCardSort_NameUntil.Text & "')"
        End If


        If SortCriteria(3) Then
            If SortCriteria(0) OrElse SortCriteria(1) OrElse SortCriteria(2) Then strSQLQuery &= " AND "
            ' The department range is tested on Personnel.DeptTag, the join key, which holds the
            ' same values as Department.DeptTag.
            strSQLQuery &= " (Personnel.DeptTag >= N'" & cboCardSort_DeptFrom.Text & "' AND Personnel.DeptTag <= N'" & cboCardSort_DeptUntil.Text & "')"
        End If

        If SortCriteria(4) Then
            If SortCriteria(0) OrElse SortCriteria(1) OrElse SortCriteria(2) OrElse SortCriteria(3) Then strSQLQuery &= " AND "
            strSQLQuery &= " (Personnel.PostTag >= N'" & cboCardSort_PostFrom.Text & "' AND Personnel.PostTag <= N'" & cboCardSort_PostUntil.Text & "')"
        End If

        If SortCriteria(5) Then
            If SortCriteria(0) OrElse SortCriteria(1) OrElse SortCriteria(2) OrElse SortCriteria(3) OrElse SortCriteria(4) Then strSQLQuery &= " AND "
            ' This fragment has no leading space, so it relies on " WHERE " or " AND " already
            ' ending with a space.
            strSQLQuery &= "(Cards.AccTag >= N'" & cboCardSort_AccFrom.Text & "' AND Cards.AccTag <= N'" & cboCardSort_AccUntil.Text & "')"
        End If

        ' The combo text is compared with the exact strings added in PopulateOrderBy, so renaming
        ' an item there needs the same change here.
        If SortOrder = True Then
            strSQLQuery &= " ORDER BY "
            If cboCardSort_Sort.Text = "Staff No." Then
                strSQLQuery &= "Cards.StaffNo"
            ElseIf cboCardSort_Sort.Text = "Card No." Then
                strSQLQuery &= "Cards.CardNo"
            ElseIf cboCardSort_Sort.Text = "Name" Then
                strSQLQuery &= "Personnel.Name"
            ElseIf cboCardSort_Sort.Text = "Department" Then
                strSQLQuery &= "Department.DeptTag"
            ElseIf cboCardSort_Sort.Text = "Position" Then
                strSQLQuery &= "Position.PostTag"
            ElseIf cboCardSort_Sort.Text = "Accessibility" Then
                strSQLQuery &= "Cards.AccTag"
            End If
        End If

        ' SQLQuery is set before the dialog result is set to OK, so the caller sees the finished
        ' string as soon as ShowDialog returns.
        SQLQuery = strSQLQuery
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()


    End Sub

    ''' <summary>
    ''' The item order sets the default sort, because the Load handler selects index 0; these
    ''' strings must match the comparisons in the view report handler.
    ''' </summary>
    Private Sub PopulateOrderBy()
        cboCardSort_Sort.Items.Clear()
        cboCardSort_Sort.Items.Add("Staff No.")
        cboCardSort_Sort.Items.Add("Card No.")
        cboCardSort_Sort.Items.Add("Name")
        cboCardSort_Sort.Items.Add("Department")
        cboCardSort_Sort.Items.Add("Position")
        cboCardSort_Sort.Items.Add("Accessibility")

    End Sub
End Class
