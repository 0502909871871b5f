''' <summary>
''' Lets the user choose optional ranges (card number, staff number, staff name, card start date,
''' expiry date and department) for the car-park card list, and turns the checked ranges into a SQL
''' SELECT that is handed back to the owning form. On load, four populate routines fill each
''' start/end combo pair from the database in query order, with the start box on the first item and
''' the end box on the last. Paired handlers stop each start selection from passing its end. On
''' Done, CreateSortingQuery joins one range clause per checked box into a WHERE with AND, stores
''' the text on the owner and clears the owner's two grids. Callers must set DBPath and CDepartment
''' before the form loads, because Load reads them.
''' </summary>
Public Class frmDelCPCard_Sort
    ''' <summary>
    ''' Shared by all four populate routines. Each one points it at DBPath before querying and
    ''' closes it in Finally, so no connection stays open between calls.
    ''' </summary>
    Dim DBClass As New clsDB.clsDatabase
    Dim LOG As New clsLogs.clsLogs
    ''' <summary>
    ''' Holds department tags in the same order as the department combo items, so a combo index can
    ''' be turned back into a tag when the query is built.
    ''' </summary>
    Dim DeptTagList As New ArrayList
    Dim PostTaglist As New ArrayList
    ''' <summary>
    ''' Must be assigned before the form is shown, since Load uses it for every query.
    ''' </summary>
    Public DBPath As String
    ''' <summary>
    ''' Must be assigned before the form is shown, since PopulateDept_CP copies it into the
    ''' department check box caption.
    ''' </summary>
    Public CDepartment As String
    Dim FrmTitle As String = "MAIS 2 Client"

    ''' <summary>
    ''' Each populate routine runs its own query and catches its own errors, so one failing query
    ''' does not stop the others from filling their combos.
    ''' </summary>
    Private Sub frmDelCPCard_Sort_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PopulateInfo()
    End Sub

    Private Sub ChkCP_CardNo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkCP_CardNo.CheckedChanged
        '-------------------------------------------------------
        'Function: To activate the cardNo selection once ChkCP_CardNo tick.
        '-------------------------------------------------------
        CbbCP_CardnoS.Enabled = ChkCP_CardNo.Checked
        CbbCP_CardnoE.Enabled = ChkCP_CardNo.Checked
    End Sub

    Private Sub ChkCP_StfNoCard_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkCP_StfNoCard.CheckedChanged
        '-------------------------------------------------------
        'Function: To activate the StaffNo selection once ChkCP_StfNoCard tick.
        '-------------------------------------------------------
        CbbCP_StfnoCardS.Enabled = ChkCP_StfNoCard.Checked
        CbbCP_StfnoCardE.Enabled = ChkCP_StfNoCard.Checked
    End Sub

    Private Sub ChkCP_StfNameCard_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkCP_StfNameCard.CheckedChanged
        '-------------------------------------------------------
        'Function: To activate the Name selection once ChkCP_StfNameCard tick.
        '-------------------------------------------------------
        CbbCP_StfNameCardS.Enabled = ChkCP_StfNameCard.Checked
        CbbCP_StfNameCardE.Enabled = ChkCP_StfNameCard.Checked
    End Sub

    Private Sub chkCP_StartDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCP_StartDate.CheckedChanged
        '-------------------------------------------------------
        'Function: To activate the Start Date Selection once chkCP_StartDate is tick.
        '-------------------------------------------------------
        dtpCP_StartDateS.Enabled = chkCP_StartDate.Checked
        dtpCP_StartDateE.Enabled = chkCP_StartDate.Checked
    End Sub

    Private Sub ChkCP_ExpiryDate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkCP_ExpiryDate.CheckedChanged
        '-------------------------------------------------------
        'Function: To activate the Expriy Date Selection once ChkCP_ExpiryDate is tick.
        '-------------------------------------------------------
        DtpCP_ExpDateS.Enabled = ChkCP_ExpiryDate.Checked
        DtpCP_ExpDateE.Enabled = ChkCP_ExpiryDate.Checked
    End Sub

    Private Sub chkCP_Dept_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCP_Dept.CheckedChanged
        ' Same enabling rule for the department pair. The selected items map to tags through
        ' DeptTagList.
        cbbCP_DeptS.Enabled = chkCP_Dept.Checked
        cbbCP_DeptE.Enabled = chkCP_Dept.Checked
    End Sub

    Private Sub BtnDone_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDone.Click
        ' DialogResult is set to Abort before the query is built, so the form returns Abort
        ' whatever filters were chosen. The chosen filter goes back through the owner's
        ' QueryString property instead.
        Me.DialogResult = Windows.Forms.DialogResult.Abort
        ' Runs before Close so that Me.Owner is still available to the cast inside. Close then
        ' runs even when the query could not be applied.
        CreateSortingQuery()
        Me.Close()
    End Sub

    Private Sub PopulateInfo()
        PopulateCardNo_CP()
        PopulateStaffNo_CP()
        PopulateStaffName_CP()
        PopulateDept_CP()
    End Sub

    Private Sub PopulateCardNo_CP()
        '--------------------------------------------------------------------------------------------------------------
        'Function: To populate the cardNo_Cp to Combo Box
        '--------------------------------------------------------------------------------------------------------------
        Dim SQL As String
        Dim arrData As ArrayList

        ' Set before Try so the shared DBClass targets DBPath. The Finally below still closes it
        ' on the Exit Sub path.
        DBClass.DBServer = DBPath
        Try
            SQL = "SELECT CardNo FROM CP_Card ORDER BY CardNo"
            arrData = New ArrayList
            ' arrData is read as one string per row with columns joined by "|". A False return
            ' stops here with no items added, leaving both combos empty with SelectedIndex -1.
            If DBClass.ExecuteSQLQuery(SQL, arrData) = False Then
                MsgBox("Unable to retrieve card number from database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(ErrorLog.ErrType.InformationLog, "frmDelCPCard_Sort - PopulateCardNo_CP : Failed to retrieve info from CP_Card <" & SQL & ">")
                Exit Sub
            End If
            If arrData.Count > 0 Then
                For i As Integer = 0 To arrData.Count - 1
                    ' Only the first field is used. Trim strips padding so the displayed value is
                    ' the same text later quoted into the WHERE clause.
                    Dim Temp() As String = Split(arrData(i), "|")
                    CbbCP_CardnoS.Items.Add(Temp(0).Trim)
                    CbbCP_CardnoE.Items.Add(Temp(0).Trim)
                Next
                ' Setting the start index raises CbbCP_CardnoS_SelectedIndexChanged while the end
                ' box is still at -1. Since 0 > -1, the handler moves the end to 0, and the next
                ' line then moves it to the last item, so the default range covers every listed
                ' card.
                CbbCP_CardnoS.SelectedIndex = 0
                CbbCP_CardnoE.SelectedIndex = CbbCP_CardnoE.Items.Count - 1
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ErrType.InformationLog, "frmDelCPCard_Sort - PopulateCardNo_CP : " & ex.Message)
        Finally
            DBClass.Close()
        End Try

    End Sub

    Private Sub PopulateStaffNo_CP()
        '---------------------------------------------------------------------------------------------------
        'Function:to Populate the StaffNo Combo Boxes from Value of DB 
        '----------------------------------------------------------------------------------------------------
        Dim SQL As String
        Dim arrData As ArrayList

        DBClass.DBServer = DBPath
        Try
            ' DISTINCT over the inner join lists only staff numbers that own at least one car-park
            ' card. A staff member holding several such cards appears once.
            SQL = "SELECT DISTINCT Cards.StaffNo FROM CP_Card INNER JOIN Cards ON CP_Card.CardNo = Cards.CardNo ORDER BY Cards.StaffNo"
            arrData = New ArrayList
            If DBClass.ExecuteSQLQuery(SQL, arrData) = False Then
                MsgBox("Unable to retrieve staff number from database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(ErrorLog.ErrType.InformationLog, "frmDelCPCard_Sort - PopulatetStaffNo_CP : Failed to retrieve info from CP_Card table <" & SQL & ">")
                Exit Sub
            End If
            If arrData.Count > 0 Then
                For i As Integer = 0 To arrData.Count - 1
                    Dim Temp() As String = Split(arrData(i), "|")
                    CbbCP_StfnoCardS.Items.Add(Temp(0).Trim)
                    CbbCP_StfnoCardE.Items.Add(Temp(0).Trim)
                Next
                ' Same default as the card range: first to last staff number in the query's ORDER
                ' BY order.
                CbbCP_StfnoCardS.SelectedIndex = 0
                CbbCP_StfnoCardE.SelectedIndex = CbbCP_StfnoCardE.Items.Count - 1
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ErrType.InformationLog, "frmDelCPCard_Sort() - PopulateStaffNo_CP: " & ex.Message)
        Finally
            DBClass.Close()
        End Try
    End Sub

    Private Sub PopulateStaffName_CP()
        '---------------------------------------------------------------------------------------------------
        'Function:To Populate the Staff Name combo boxes from Value of DB
        '---------------------------------------------------------------------------------------------------
        Dim SQL As String
        Dim arrData As ArrayList

        DBClass.DBServer = DBPath
        Try
            ' Two inner joins restrict the list to names of card holders. DISTINCT means two staff
            ' with the same name share one entry.
            SQL = "SELECT DISTINCT Personnel.Name FROM CP_Card INNER JOIN Cards ON CP_Card.CardNo = Cards.CardNo INNER JOIN Personnel ON Cards.StaffNo = Personnel.StaffNo ORDER BY Personnel.Name"
            arrData = New ArrayList
            ' This path only shows the message and exits. The connection is still closed by
            ' Finally.
            If DBClass.ExecuteSQLQuery(SQL, arrData) = False Then
                MsgBox("Unable to retrieve staff name from database.", MsgBoxStyle.Critical, FrmTitle)
                Exit Sub
            End If
            If arrData.Count > 0 Then
                For i As Integer = 0 To arrData.Count - 1
                    Dim Temp() As String = Split(arrData(i), "|")
                    CbbCP_StfNameCardS.Items.Add(Temp(0).Trim)
                    CbbCP_StfNameCardE.Items.Add(Temp(0).Trim)
                Next
                CbbCP_StfNameCardS.SelectedIndex = 0
                CbbCP_StfNameCardE.SelectedIndex = CbbCP_StfNameCardE.Items.Count - 1
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ErrType.InformationLog, "frmDelCPCard_Sort - PopulateStaffName_CP : " & ex.Message)
        Finally
            DBClass.Close()
        End Try
    End Sub

    Private Sub PopulateDept_CP()
        '--------------------------------------------------------------------------------------------------
        'Function:To Populate the Department to Combo Box from DB.
        '--------------------------------------------------------------------------------------------------
        Dim SQL As String
        Dim arrData As ArrayList

        DBClass.DBServer = DBPath
        Try
            ' Sets the check box caption from the caller's value before the query runs, so the
            ' caption is set even if the query fails.
            chkCP_Dept.Text = CDepartment
            ' Returns tag and description pairs ordered by tag, so combo index order follows tag
            ' order. That is what lets CreateSortingQuery compare tags with >= and <= using the
            ' chosen indexes.
            SQL = "SELECT DISTINCT " _
            & "Personnel.DeptTag, " _
            & "Department.DeptDesc " _
            & "FROM CP_Card " _
            & "INNER JOIN Cards ON CP_Card.CardNo = Cards.CardNo " _
            & "INNER JOIN Personnel ON Cards.StaffNo = Personnel.StaffNo " _
            & "INNER JOIN Department ON Department.DeptTag = Personnel.DeptTag " _
            & "ORDER BY Personnel.DeptTag"
            arrData = New ArrayList
            If DBClass.ExecuteSQLQuery(SQL, arrData) = False Then
                MsgBox("Unable to retrieve department info from database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(ErrorLog.ErrType.InformationLog, "frmDelCPCard_Sort - PopulateDept_CP : Failed to retrieve info from CP_Card table <" & SQL & ">")
                Exit Sub
            End If
            If arrData.Count > 0 Then
                For i As Integer = 0 To arrData.Count - 1
                    Dim Temp() As String = Split(arrData(i), "|")
                    ' DeptTagList is filled in step with both combos. For example, rows "A|Admin"
                    ' and "B|Finance" give DeptTagList {A, B} and combo items {Admin, Finance}, so
                    ' index 1 in either combo means tag B.
                    DeptTagList.Add(Temp(0).Trim)
                    cbbCP_DeptS.Items.Add(Temp(1).Trim)
                    cbbCP_DeptE.Items.Add(Temp(1).Trim)

                Next
                cbbCP_DeptS.SelectedIndex = 0
                cbbCP_DeptE.SelectedIndex = cbbCP_DeptE.Items.Count - 1
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ErrType.InformationLog, "frmDelCPCard_Sort - PopulateDept_CP : " & ex.Message)
        Finally
            DBClass.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Starts from a SELECT of card number, staff number, name and department tag over the CP_Card,
    ''' Cards and Personnel join, and appends WHERE only when at least one box is checked.
    ''' </summary>
    Private Sub CreateSortingQuery()
        '----------------------------------------
        'Function:To create the Query string by the condition which check to become the query string.
        'Sorting condition is based on Cardno,STaffNo,expiry date and department.
        '----------------------------------------
        Dim QueryString As String = "SELECT CP_Card.CardNo, Cards.StaffNo, Personnel.Name, Personnel.DeptTag FROM CP_Card " _
        & "INNER JOIN Cards ON CP_Card.CardNo = Cards.CardNo " _
        & "INNER JOIN Personnel ON Cards.StaffNo = Personnel.StaffNo "
        ' JoinText is recomputed in each block from the earlier check boxes, so AND goes before a
        ' clause only when an earlier clause was written. For example, with only staff number and
        ' department checked the result is WHERE (Cards.StaffNo ...) AND (Personnel.DeptTag ...).
        Dim JoinText As String = Nothing
        Dim Start_Date_E As String
        Dim Start_Date_S As String
        Dim Expiry_Date_E As String
        Dim Expiry_Date_S As String
        Try
            ' When nothing is checked this block is skipped entirely, so the owner's QueryString
            ' and grids are left as they were.
            If ChkCP_CardNo.Checked = True Or ChkCP_StfNoCard.Checked = True Or ChkCP_StfNameCard.Checked = True Or chkCP_StartDate.Checked = True Or ChkCP_ExpiryDate.Checked = True Or chkCP_Dept.Checked = True Then
                QueryString = QueryString & " WHERE "
                ' Each bound is trimmed and has its single quotes doubled, so a value containing '
                ' stays inside its SQL string literal. Both ends of the range are inclusive.
                If ChkCP_CardNo.Checked = True Then
                    '----------------------------------------
                    'Function:To chosse the range of Card No by combine CbbCP_CardnoS.selectItem and CbbCP_CardnoE.selectitem
                    '----------------------------------------
                    QueryString = QueryString & " (CP_Card.CardNo >= '" & Replace(Trim(CbbCP_CardnoS.SelectedItem), "'", "''") & "' AND " _
                                   & "CP_Card.CardNo <= '" & Replace(Trim(CbbCP_CardnoE.SelectedItem), "'", "''") & "') "
                End If

                If ChkCP_StfNoCard.Checked = True Then
                    '----------------------------------------
                    'Function:To choose the range of StaffNo in query string by combining CbbCP_StfnoCardS.SelectItem and CbbCP_StfnoCardE.Selectitem 
                    '----------------------------------------
                    If ChkCP_CardNo.Checked = True Then
                        JoinText = " AND "
                    Else
                        JoinText = ""
                    End If
                    ' The bounds come from combo entries kept in the query's ORDER BY order, and
                    ' the clamp handlers keep the start index at or below the end index.
                    QueryString = QueryString & JoinText & " (Cards.StaffNo >= '" & Replace(Trim(CbbCP_StfnoCardS.SelectedItem), "'", "''") & "' AND " _
                                   & "Cards.StaffNo <= '" & Replace(Trim(CbbCP_StfnoCardE.SelectedItem), "'", "''") & "') "
                End If

                If ChkCP_StfNameCard.Checked = True Then
                    '----------------------------------------
                    'Function:To choose the range of Staff name in query string by combining CbbCP_StfNameCardS.SelectItem and CbbCP_StfNameCardE.Selectitem 
                    '----------------------------------------
                    If ChkCP_CardNo.Checked = True Or ChkCP_StfNoCard.Checked = True Then
                        JoinText = " AND "
                    Else
                        JoinText = ""
                    End If
                    ' The range compares names as text, so it takes in every Personnel.Name that
                    ' sorts between the two bounds, not only the names listed in the combos.
                    QueryString = QueryString & JoinText & " (Personnel.Name >= '" & Replace(Trim(CbbCP_StfNameCardS.SelectedItem), "'", "''") & "' AND " _
                                   & "Personnel.Name <= '" & Replace(Trim(CbbCP_StfNameCardE.SelectedItem), "'", "''") & "') "
                End If

                If chkCP_StartDate.Checked = True Then
                    '----------------------------------------
                    'Function: To choose the Range of card Start Date  by combining dtpCP_StartDateS,Value and dtcP_StartDateE.Value in query string
                    '----------------------------------------
                    If ChkCP_CardNo.Checked = True Or ChkCP_StfNoCard.Checked = True Or ChkCP_StfNameCard.Checked = True Then
                        JoinText = " AND "
                    Else
                        JoinText = ""
                    End If
                    ' "yyyyMMdd" gives eight digits with the year first, so comparing the quoted
                    ' strings orders them the same way as the calendar dates. The time of day is
                    ' dropped.
                    Start_Date_S = dtpCP_StartDateS.Value.ToString("yyyyMMdd")
                    Start_Date_E = dtpCP_StartDateE.Value.ToString("yyyyMMdd")
                    QueryString = QueryString & JoinText & " (CP_Card.StartDate >= '" & Start_Date_S.Trim & "' AND " _
                                    & "CP_Card.StartDate <= '" & Start_Date_E.Trim & "') "

                End If

                If ChkCP_ExpiryDate.Checked = True Then
                    '--------------------------------------
                    'Function;To choose the Range of expiry date by combining DtpCP_ExpDateS.value and DtpCP_ExpDateE.value
                    '--------------------------------------
                    If ChkCP_CardNo.Checked = True Or ChkCP_StfNoCard.Checked = True Or ChkCP_StfNameCard.Checked = True Or chkCP_StartDate.Checked = True Then
                        JoinText = " AND "
                    Else
                        JoinText = ""
                    End If
                    ' Uses the same eight-digit form as the start dates, with both bounds
                    ' inclusive.
                    Expiry_Date_S = DtpCP_ExpDateS.Value.ToString("yyyyMMdd")
                    Expiry_Date_E = DtpCP_ExpDateE.Value.ToString("yyyyMMdd")
                    QueryString = QueryString & JoinText & " (CP_Card.ExpiryDate >= '" & Expiry_Date_S.Trim & "' AND " _
                                    & "CP_Card.ExpiryDate <= '" & Expiry_Date_E.Trim & "') "
                End If

                If chkCP_Dept.Checked = True Then
                    '----------------------------------
                    'Function;To choose the range of Department name by combining cbbCP_DeptS.SelectedIndex and cBbCP_DeptE.SelectedIndex 
                    '----------------------------------
                    If ChkCP_CardNo.Checked = True Or ChkCP_StfNoCard.Checked = True Or ChkCP_StfNameCard.Checked = True Or chkCP_StartDate.Checked = True Or ChkCP_ExpiryDate.Checked Then
                        JoinText = " AND "
                    Else
                        JoinText = ""
                    End If
                    ' SelectedIndex is mapped through DeptTagList, so the clause filters on tags
                    ' even though the user picked descriptions. An index of -1, which happens when
                    ' no departments loaded, makes Item throw, and the Catch below logs it and
                    ' shows the message.
                    QueryString = QueryString & JoinText & " (Personnel.DeptTag >= '" & Replace(CStr(DeptTagList.Item(cbbCP_DeptS.SelectedIndex)), "'", "''") & "' AND " _
                                                   & "Personnel.DeptTag <= '" & Replace(CStr(DeptTagList.Item(cbbCP_DeptE.SelectedIndex)), "'", "''") & "') "
                End If

                ' The owner must be a frmDelCPCard. Any other owner type throws
                ' InvalidCastException, and a missing owner throws on first use. Both are caught
                ' below, logged and reported to the user, and the query is dropped.
                With CType(Me.Owner, frmDelCPCard)
                    ' The SQL is passed to the owner as text only; nothing in this form runs it.
                    .QueryString = QueryString
                    ' Both grids are emptied of data and then of columns, so no rows or columns
                    ' from the previous filter remain.
                    .dgvActualCP_Info.DataSource = Nothing
                    .dgvRmvCP_Info.DataSource = Nothing
                    If .dgvActualCP_Info.ColumnCount > 0 Then
                        ' The loop bound ColumnCount - 1 is evaluated once, and each pass removes
                        ' whatever is now the first column. Three columns give three RemoveAt(0)
                        ' calls and an empty grid.
                        For i As Integer = 0 To .dgvActualCP_Info.ColumnCount - 1
                            .dgvActualCP_Info.Columns.RemoveAt(0)
                        Next
                    End If
                    If .dgvRmvCP_Info.ColumnCount > 0 Then
                        For i As Integer = 0 To .dgvRmvCP_Info.ColumnCount - 1
                            .dgvRmvCP_Info.Columns.RemoveAt(0)
                        Next
                    End If

                End With

            End If


        Catch ex As Exception
            ' Any exception raised above, including the owner cast, ends here. The dialog still
            ' closes afterwards, because BtnDone_Click calls Close regardless.
            LOG.WriteErrLog(ErrorLog.ErrType.InformationLog, "frmDelCPCard_Sort - CreateSortingQuery : " & ex.Message)
            MsgBox("Unable to apply the filter. The previous list is unchanged.", MsgBoxStyle.Critical, FrmTitle)
        End Try
    End Sub

    Private Sub CbbCP_CardnoS_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CbbCP_CardnoS.SelectedIndexChanged, CbbCP_CardnoE.SelectedIndexChanged
        ' sender.name is read through late binding, and one handler serves both combos by
        ' comparing that name. The strings below must match the designer names exactly, or neither
        ' branch runs.
        Dim tcontrol As Object = sender.name
        '-----------------------------------------
        'Function:To keep the start card number from going past the end card number.
        '-----------------------------------------
        If tcontrol = "CbbCP_CardnoS" Then
            ' Example: the start is moved to index 5 while the end is at 3, so the end is set to
            ' 5. That change raises this handler again for the end box, where 5 < 5 is false, so
            ' it stops after one round.
            If CbbCP_CardnoS.SelectedIndex > CbbCP_CardnoE.SelectedIndex Then
                CbbCP_CardnoE.SelectedIndex = CbbCP_CardnoS.SelectedIndex
            End If
        ElseIf tcontrol = "CbbCP_CardnoE" Then
            ' Moving the end below the start pulls the start down to meet it, so the pair never
            ' holds start > end.
            If CbbCP_CardnoE.SelectedIndex < CbbCP_CardnoS.SelectedIndex Then
                CbbCP_CardnoS.SelectedIndex = CbbCP_CardnoE.SelectedIndex
            End If
        End If
    End Sub

    Private Sub CbbCP_StfnoCardS_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CbbCP_StfnoCardS.SelectedIndexChanged, CbbCP_StfnoCardE.SelectedIndexChanged
        Dim tcontrol As Object = sender.name
        '----------------------------------------------
        'Function:To keep the start staff number from going past the end staff number.
        '----------------------------------------------
        If tcontrol = "CbbCP_StfnoCardS" Then
            ' Same clamp for staff numbers. Index order here is the order of the query's ORDER BY
            ' Cards.StaffNo.
            If CbbCP_StfnoCardS.SelectedIndex > CbbCP_StfnoCardE.SelectedIndex Then
                CbbCP_StfnoCardE.SelectedIndex = CbbCP_StfnoCardS.SelectedIndex
            End If
        ElseIf tcontrol = "CbbCP_StfnoCardE" Then
            If CbbCP_StfnoCardE.SelectedIndex < CbbCP_StfnoCardS.SelectedIndex Then
                CbbCP_StfnoCardS.SelectedIndex = CbbCP_StfnoCardE.SelectedIndex
            End If
        End If
    End Sub

    Private Sub CbbCP_StfNameCardS_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CbbCP_StfNameCardS.SelectedIndexChanged, CbbCP_StfNameCardE.SelectedIndexChanged
        Dim tcontrol As Object = sender.name
        '----------------------------------------------
        'Function:To keep the start staff name from going past the end staff name.
        '----------------------------------------------
        If tcontrol = "CbbCP_StfNameCardS" Then
            ' Same clamp for names. Index order matches ORDER BY Personnel.Name, so the start name
            ' never sorts after the end name in the database's order.
            If CbbCP_StfNameCardS.SelectedIndex > CbbCP_StfNameCardE.SelectedIndex Then
                CbbCP_StfNameCardE.SelectedIndex = CbbCP_StfNameCardS.SelectedIndex
            End If
        ElseIf tcontrol = "CbbCP_StfNameCardE" Then
            If CbbCP_StfNameCardE.SelectedIndex < CbbCP_StfNameCardS.SelectedIndex Then
                CbbCP_StfNameCardS.SelectedIndex = CbbCP_StfNameCardE.SelectedIndex
            End If
        End If
    End Sub

    Private Sub cbbCP_DeptS_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbbCP_DeptS.SelectedIndexChanged, cbbCP_DeptE.SelectedIndexChanged
        Dim tControl As Object = sender.name
        '----------------------------------------------
        'Function:To keep the start department from going past the end department.
        '----------------------------------------------
        If tControl = "cbbCP_DeptS" Then
            ' Combo order follows tag order, so keeping start index <= end index also keeps
            ' DeptTagList(start) at or before DeptTagList(end) in the query's sort order.
            If cbbCP_DeptS.SelectedIndex > cbbCP_DeptE.SelectedIndex Then
                cbbCP_DeptE.SelectedIndex = cbbCP_DeptS.SelectedIndex
            End If
        ElseIf tControl = "cbbCP_DeptE" Then
            If cbbCP_DeptE.SelectedIndex < cbbCP_DeptS.SelectedIndex Then
                cbbCP_DeptS.SelectedIndex = cbbCP_DeptE.SelectedIndex
            End If
        End If
    End Sub

    Private Sub dtpCP_StartDateS_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpCP_StartDateS.ValueChanged, dtpCP_StartDateE.ValueChanged
        ' Same late-bound name dispatch as the combo handlers, applied to the start-date pickers.
        Dim tControl As Object = sender.name

        If tControl = "dtpCP_StartDateS" Then
            ' The comparison uses the full DateTime values. If the start is set later than the
            ' end, the end becomes equal to the start, and its own ValueChanged then finds end not
            ' less than start and stops.
            If dtpCP_StartDateS.Value > dtpCP_StartDateE.Value Then
                dtpCP_StartDateE.Value = dtpCP_StartDateS.Value
            End If
        ElseIf tControl = "dtpCP_StartDateE" Then
            If dtpCP_StartDateE.Value < dtpCP_StartDateS.Value Then
                dtpCP_StartDateS.Value = dtpCP_StartDateE.Value
            End If
        End If
    End Sub
End Class
