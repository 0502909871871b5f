' Fills the personnel and card filter controls of the report sort form from the database and turns
' the personnel filter choices into a SQL query. Each loader runs a SELECT through
' SQL.ExecuteSQLQuery, splits each returned row on "|", and loads the values into paired start and
' end combo boxes. Department and position codes go into aDept and aPost in the same order as the
' descriptions shown, so a selected index maps back to a code. CheckedChanged handlers enable each
' start/end pair only while its check box is ticked, and change handlers keep each start at or
' before its end. CreatePersonnelQuery reads those selections and the aDept and aPost lists, so it
' must run after the loaders, and it leaves its result in the form-level QueryString.
Partial Public Class frmRptSort
    Inherits Form

#Region "Config values - Personnel"

    ''' <summary>
    ''' Reloads both name combo boxes with every distinct personnel name in sorted order and
    ''' preselects the full range, first name as start and last as end. A failed query is shown to
    ''' the user and logged; any other exception is only logged.
    ''' </summary>
    Private Sub GetName()
        Dim QueryStr As String
        Dim nFields() As String
        Dim iLoop As Integer
        Dim aName As ArrayList

        Try
            QueryStr = "SELECT DISTINCT Name FROM Personnel ORDER BY Name"

            aName = New ArrayList
            ' Clearing first makes a reload replace the items rather than append to them, and
            ' leaves both boxes with no selection until the end of the method.
            cboRptSort_PersonNameStart.Items.Clear()
            cboRptSort_PersonNameEnd.Items.Clear()

            If Not SQL.ExecuteSQLQuery(QueryStr, aName) Then
                MsgBox("Unable to retrieve name data from the database", MsgBoxStyle.Exclamation, "MAIS - Report Sort")
                LOG.WriteErrLog(LogFile.Errlog, "frmRptSort - GetName : Failed to retrieve info from Personnel table <" & _
                                QueryStr & ">")
                Exit Sub
            End If

            ' With no rows both boxes stay empty and unselected.
            If aName.Count > 0 Then
                For iLoop = 0 To aName.Count - 1
                    ' Each row arrives as one string with its columns joined by "|"; only the
                    ' first column, the name, is used.
                    nFields = Split(aName.Item(iLoop), "|")
                    cboRptSort_PersonNameStart.Items.Add(nFields(0))
                    cboRptSort_PersonNameEnd.Items.Add(nFields(0))
                Next

                ' Selecting the start while the end still has index -1 makes
                ' PersonNameSelectedIndexChanged raise the end to 0; the next line then moves the
                ' end to the last name, so with 40 names the range becomes 0 to 39.
                cboRptSort_PersonNameStart.SelectedIndex = 0
                cboRptSort_PersonNameEnd.SelectedIndex = cboRptSort_PersonNameEnd.Items.Count - 1
            End If
        Catch ex As Exception
            LOG.WriteErrLog(LogFile.Errlog, "frmRptSort - GetName : " & ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Loads department descriptions into both department combo boxes and the matching codes into
    ''' aDept, keeping both in the same order so that aDept(i) is the code for combo item i. Rows
    ''' are ordered by code, so the list order follows the codes rather than the descriptions.
    ''' </summary>
    Private Sub GetDept()
        SQL.DBServer = DBPath

        Dim QueryStr As String
        Dim nField() As String
        Dim sList() As String
        Dim iLoop As Integer
        Dim aDeptTemp As ArrayList

        Try
            QueryStr = "SELECT DISTINCT DeptTag, DeptDesc FROM Department ORDER BY DeptTag"

            aDeptTemp = New ArrayList
            cboRptSort_PersonDeptStart.Items.Clear()
            cboRptSort_PersonDeptEnd.Items.Clear()
            ' aDept is cleared together with the combos so the index mapping never mixes rows from
            ' an earlier load with the new ones.
            aDept.Clear()

            If Not SQL.ExecuteSQLQuery(QueryStr, aDeptTemp) Then
                MsgBox("Unable to retrieve department data from the database", MsgBoxStyle.Exclamation, "MAIS - Report Sort")
                LOG.WriteErrLog(LogFile.Errlog, "frmRptSort - GetDept : Faild to retrieve info from Department table <" & _
                                QueryStr & ">")
                Exit Sub
            End If

            If aDeptTemp.Count > 0 Then
                ' sList is sized to the row count so each description lands at the same index as
                ' its code in aDept.
                ReDim sList(aDeptTemp.Count - 1)

                For iLoop = 0 To aDeptTemp.Count - 1
                    nField = Split(aDeptTemp.Item(iLoop), "|")
                    ' Column 1, the description, is what the user sees; column 0, the code, is
                    ' stored in aDept as returned, without trimming.
                    sList(iLoop) = Trim(nField(1))
                    aDept.Add(nField(0))
                Next

                cboRptSort_PersonDeptStart.Items.AddRange(sList)
                cboRptSort_PersonDeptEnd.Items.AddRange(sList)

                ' Both ends start on the first department, so ticking the department filter
                ' without changing anything selects that single department.
                cboRptSort_PersonDeptStart.SelectedIndex = 0
                cboRptSort_PersonDeptEnd.SelectedIndex = 0
            End If
        Catch ex As Exception
            LOG.WriteErrLog(LogFile.Errlog, "frmRptSort - GetDept : " & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Follows the GetDept pattern for positions: descriptions go to the two position combo boxes
    ''' and trimmed codes go to aPost in the same order, so CreatePersonnelQuery can turn a selected
    ''' index back into a PostTag.
    ''' </summary>
    Private Sub GetPost()
        Dim QueryStr As String
        Dim sList() As String
        Dim iLoop As Integer
        Dim nField() As String
        Dim aPostTemp As ArrayList

        Try
            QueryStr = "SELECT DISTINCT PostTag, PostDesc FROM Position ORDER BY PostTag"

            aPostTemp = New ArrayList
            cboRptSort_PersonPostStart.Items.Clear()
            cboRptSort_PersonPostEnd.Items.Clear()
            aPost.Clear()

            If Not SQL.ExecuteSQLQuery(QueryStr, aPostTemp) Then
                MsgBox("Unable to retrieve position data from the database", MsgBoxStyle.Exclamation, "MAIS - Report Sort")
                LOG.WriteErrLog(LogFile.Errlog, "frmRptSort - GetPost : Failed to retrieve info from Position table <" & _
                                QueryStr & ">")
                Exit Sub
            End If

            If aPostTemp.Count > 0 Then
                ReDim sList(aPostTemp.Count - 1)

                For iLoop = 0 To aPostTemp.Count - 1
                    nField = Split(aPostTemp.Item(iLoop), "|")
                    sList(iLoop) = Trim(nField(1))
                    aPost.Add(Trim(nField(0)))
                Next

                cboRptSort_PersonPostStart.Items.AddRange(sList)
                cboRptSort_PersonPostEnd.Items.AddRange(sList)

                ' Both ends preselect the first position, giving a one-position range by default.
                cboRptSort_PersonPostStart.SelectedIndex = 0
                cboRptSort_PersonPostEnd.SelectedIndex = 0
            End If
        Catch ex As Exception
            LOG.WriteErrLog(LogFile.Errlog, "frmRptSort - GetPost : " & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Each check box enables its pair of range controls only while ticked; CreatePersonnelQuery
    ''' reads the same check boxes to decide which conditions to add.
    ''' </summary>
    Private Sub chkRptSort_PersonStfNo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkRptSort_PersonStfNo.CheckedChanged
        cboRptSort_PersonStfNoStart.Enabled = chkRptSort_PersonStfNo.Checked
        cboRptSort_PersonStfNoEnd.Enabled = chkRptSort_PersonStfNo.Checked
    End Sub


    Private Sub chkRptSort_PersonName_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkRptSort_PersonName.CheckedChanged
        cboRptSort_PersonNameStart.Enabled = chkRptSort_PersonName.Checked
        cboRptSort_PersonNameEnd.Enabled = chkRptSort_PersonName.Checked
    End Sub


    Private Sub chkRptSort_PersonDept_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkRptSort_PersonDept.CheckedChanged
        cboRptSort_PersonDeptStart.Enabled = chkRptSort_PersonDept.Checked
        cboRptSort_PersonDeptEnd.Enabled = chkRptSort_PersonDept.Checked
    End Sub


    Private Sub chkRptSort_PersonPost_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkRptSort_PersonPost.CheckedChanged
        cboRptSort_PersonPostStart.Enabled = chkRptSort_PersonPost.Checked
        cboRptSort_PersonPostEnd.Enabled = chkRptSort_PersonPost.Checked
    End Sub


    Private Sub chkRptSort_PersonDateJoined_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkRptSort_PersonDateJoined.CheckedChanged
        dtpRptSort_PersonJoinedStart.Enabled = chkRptSort_PersonDateJoined.Checked
        dtpRptSort_PersonJoinedEnd.Enabled = chkRptSort_PersonDateJoined.Checked
    End Sub


    Private Sub chkRptSort_PersonWorkSchd_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkRptSort_PersonWorkSchd.CheckedChanged
        nudRptSort_PersonWorkStart.Enabled = chkRptSort_PersonWorkSchd.Checked
        nudRptSort_PersonWorkEnd.Enabled = chkRptSort_PersonWorkSchd.Checked
    End Sub


    ''' <summary>
    ''' Shared by the start and end staff number boxes; the sender's Name tells which one changed.
    ''' The other box is moved only when the order would break, so the start index never ends up
    ''' above the end index.
    ''' </summary>
    Private Sub PersonStfNoSelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRptSort_PersonStfNoStart.SelectedIndexChanged, cboRptSort_PersonStfNoEnd.SelectedIndexChanged
        Dim cbo As ComboBox

        cbo = CType(sender, ComboBox)
        If cbo.Name = cboRptSort_PersonStfNoStart.Name Then
            ' Setting the end raises this handler again for the end box, but the indexes are then
            ' equal and neither test passes, so it stops. Example: end at 2, start picked at 5,
            ' end becomes 5.
            If cbo.SelectedIndex > cboRptSort_PersonStfNoEnd.SelectedIndex Then cboRptSort_PersonStfNoEnd.SelectedIndex = cbo.SelectedIndex
        ElseIf cbo.Name = cboRptSort_PersonStfNoEnd.Name Then
            If cbo.SelectedIndex < cboRptSort_PersonStfNoStart.SelectedIndex Then cboRptSort_PersonStfNoStart.SelectedIndex = cbo.SelectedIndex
        End If
    End Sub


    ''' <summary>
    ''' Same ordering rule as the staff number handler, applied to the name pair; GetName relies on
    ''' it when it first selects the start.
    ''' </summary>
    Private Sub PersonNameSelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRptSort_PersonNameStart.SelectedIndexChanged, cboRptSort_PersonNameEnd.SelectedIndexChanged
        Dim cbo As ComboBox

        cbo = CType(sender, ComboBox)
        If cbo.Name = cboRptSort_PersonNameStart.Name Then
            If cbo.SelectedIndex > cboRptSort_PersonNameEnd.SelectedIndex Then cboRptSort_PersonNameEnd.SelectedIndex = cbo.SelectedIndex
        ElseIf cbo.Name = cboRptSort_PersonNameEnd.Name Then
            If cbo.SelectedIndex < cboRptSort_PersonNameStart.SelectedIndex Then cboRptSort_PersonNameStart.SelectedIndex = cbo.SelectedIndex
        End If
    End Sub


    ''' <summary>
    ''' Same ordering rule applied to the department pair, so the two aDept codes looked up later
    ''' come from a start index no greater than the end index.
    ''' </summary>
    Private Sub PersonDeptSelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRptSort_PersonDeptStart.SelectedIndexChanged, cboRptSort_PersonDeptEnd.SelectedIndexChanged
        Dim cbo As ComboBox

        cbo = CType(sender, ComboBox)
        If cbo.Name = cboRptSort_PersonDeptStart.Name Then
            If cbo.SelectedIndex > cboRptSort_PersonDeptEnd.SelectedIndex Then cboRptSort_PersonDeptEnd.SelectedIndex = cbo.SelectedIndex
        ElseIf cbo.Name = cboRptSort_PersonDeptEnd.Name Then
            If cbo.SelectedIndex < cboRptSort_PersonDeptStart.SelectedIndex Then cboRptSort_PersonDeptStart.SelectedIndex = cbo.SelectedIndex
        End If
    End Sub


    ''' <summary>
    ''' Same ordering rule applied to the position pair.
    ''' </summary>
    Private Sub PersonPostSelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRptSort_PersonPostStart.SelectedIndexChanged, cboRptSort_PersonPostEnd.SelectedIndexChanged
        Dim cbo As ComboBox

        cbo = CType(sender, ComboBox)
        If cbo.Name = cboRptSort_PersonPostStart.Name Then
            If cbo.SelectedIndex > cboRptSort_PersonPostEnd.SelectedIndex Then cboRptSort_PersonPostEnd.SelectedIndex = cbo.SelectedIndex
        ElseIf cbo.Name = cboRptSort_PersonPostEnd.Name Then
            If cbo.SelectedIndex < cboRptSort_PersonPostStart.SelectedIndex Then cboRptSort_PersonPostStart.SelectedIndex = cbo.SelectedIndex
        End If
    End Sub


    ''' <summary>
    ''' Keeps the joined-date range ordered by comparing full DateTime values, time of day included;
    ''' picking a start later than the end moves the end to that same value.
    ''' </summary>
    Private Sub PersonJoinedEndValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpRptSort_PersonJoinedStart.ValueChanged, dtpRptSort_PersonJoinedEnd.ValueChanged
        Dim dtp As DateTimePicker

        dtp = CType(sender, DateTimePicker)
        If dtp.Name = dtpRptSort_PersonJoinedStart.Name Then
            If dtp.Value > dtpRptSort_PersonJoinedEnd.Value Then dtpRptSort_PersonJoinedEnd.Value = dtp.Value
        ElseIf dtp.Name = dtpRptSort_PersonJoinedEnd.Name Then
            If dtp.Value < dtpRptSort_PersonJoinedStart.Value Then dtpRptSort_PersonJoinedStart.Value = dtp.Value
        End If
    End Sub


    ''' <summary>
    ''' Same ordering rule for the work schedule numbers: if the start is set to 7 while the end is
    ''' 4, the end becomes 7.
    ''' </summary>
    Private Sub PersonWorkEndValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRptSort_PersonWorkStart.ValueChanged, nudRptSort_PersonWorkEnd.ValueChanged
        Dim nud As NumericUpDown

        nud = CType(sender, NumericUpDown)
        If nud.Name = nudRptSort_PersonWorkStart.Name Then
            If nud.Value > nudRptSort_PersonWorkEnd.Value Then nudRptSort_PersonWorkEnd.Value = nud.Value
        ElseIf nud.Name = nudRptSort_PersonWorkEnd.Name Then
            If nud.Value < nudRptSort_PersonWorkStart.Value Then nudRptSort_PersonWorkStart.Value = nud.Value
        End If
    End Sub


    ''' <summary>
    ''' Reads BirthDate and DateJoined for every personnel row and looks for values stored
    ''' month-first instead of year-first.
    ''' </summary>
    Private Sub CheckDate()
        SQL.DBServer = DBPath

        Dim QueryString As String
        Dim aDate As ArrayList
        Dim nFields() As String
        Dim iLoop As Integer

        Try
            QueryString = "SELECT BirthDate, DateJoined FROM Personnel"

            aDate = New ArrayList

            If Not SQL.ExecuteSQLQuery(QueryString, aDate) Then
                MsgBox("Unable to retrieve data from database", MsgBoxStyle.Exclamation)
                LOG.WriteErrLog(LogFile.Errlog, "frmRptSort - CheckDate : Failed to retrieve info from Personnel table <" & _
                                QueryString & ">")

                Exit Sub
            End If

            If aDate.Count > 0 Then
                For iLoop = 0 To aDate.Count - 1
                    nFields = Split(aDate.Item(iLoop), "|")

                    ' This is a text comparison: a year-first value after 1800 such as "19990412"
                    ' compares greater than "18000101", while month-first values compare smaller
                    ' because they begin with "0" or with "1" followed by a digit below "8".
                    If nFields(0) <= "18000101" Or nFields(1) <= "18000101" Then
                        ' Reorders MMDDYYYY into YYYYMMDD by taking characters 5 to 8, then 1 to
                        ' 2, then 3 to 4, so "03152001" becomes "20010315". Both fields are
                        ' reordered whenever either one matched.
                        nFields(0) = Mid$(nFields(0), 5, 4) & Mid$(nFields(0), 1, 2) & Mid$(nFields(0), 3, 2)
                        nFields(1) = Mid$(nFields(1), 5, 4) & Mid$(nFields(1), 1, 2) & Mid$(nFields(1), 3, 2)
                        QueryString = "UPDATE Personnel SET BirthDate = '" & nFields(0) & "', DateJoined = '" & _
                                      nFields(1) & "'"
                    End If
                Next
            End If
        Catch ex As Exception
            LOG.WriteErrLog(LogFile.Errlog, "frmRptSort - CheckDate : " & ex.Message)
        Finally
            ' Runs on every path, including the early exit after a failed query, because Exit Sub
            ' inside Try still passes through Finally.
            SQL.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Builds the personnel report SELECT into the form-level QueryString, adding one bracketed
    ''' range condition per ticked filter. Each condition checks all earlier check boxes to decide
    ''' whether it needs an AND prefix, so the first ticked filter never gets one and later ones
    ''' always do.
    ''' </summary>
    Private Sub CreatePersonnelQuery()
        Dim Cond1 As String
        Dim Cond2 As String
        Dim Cond3 As String
        Dim Cond4 As String
        Dim Cond5 As String


        Try
            QueryString = "SELECT Personnel.StaffNo, Personnel.Name, Personnel.BirthDate, Personnel.ICNo, " & _
                          "Personnel.Address, Personnel.MobileNo, Personnel.BusinessNo, Personnel.EmailAddr, " & _
                          "Personnel.DeptTag, Personnel.PostTag, Personnel.DateJoined, Personnel.PhotoTag, " & _
                          "Personnel.WorkSchd_Set FROM Personnel"

            ' WHERE is appended only when at least one filter is ticked, so with none the query
            ' returns every personnel row.
            If chkRptSort_PersonStfNo.Checked Or chkRptSort_PersonName.Checked Or chkRptSort_PersonDept.Checked Or _
               chkRptSort_PersonPost.Checked Or chkRptSort_PersonDateJoined.Checked Or chkRptSort_PersonWorkSchd.Checked Then QueryString = QueryString & _
                " WHERE"

            ' Single quotes in the typed text are doubled so the value stays inside its SQL string
            ' literal; O'Neil becomes O''Neil.
            If chkRptSort_PersonStfNo.Checked Then QueryString = QueryString & " (Personnel.StaffNo >= '" & _
                                                                    Replace(cboRptSort_PersonStfNoStart.Text, "'", "''") & "' AND Personnel.StaffNo <= '" & _
                                                                    Replace(cboRptSort_PersonStfNoEnd.Text, "'", "''") & "')"


            If chkRptSort_PersonName.Checked Then
                Cond1 = ""
                If chkRptSort_PersonStfNo.Checked Then Cond1 = " AND "
                QueryString = QueryString & Cond1 & " (Personnel.Name >= '" & Replace(cboRptSort_PersonNameStart.Text, "'", "''") & "' AND " & _
                              "Personnel.Name <= '" & Replace(cboRptSort_PersonNameEnd.Text, "'", "''") & "')"
            End If
            If chkRptSort_PersonDept.Checked Then
                Cond2 = ""
                If chkRptSort_PersonStfNo.Checked Or chkRptSort_PersonName.Checked Then Cond2 = " AND "
                ' The codes come from aDept by selected index, relying on GetDept having filled
                ' aDept in combo order. With only department and position ticked the result reads
                ' " WHERE (DeptTag range) AND (PostTag range)". A box with no selection gives
                ' index -1, the lookup throws, and the exception is only logged.
                QueryString = QueryString & Cond2 & " (Personnel.DeptTag >= '" & aDept.Item(cboRptSort_PersonDeptStart.SelectedIndex) & _
                              "' AND Personnel.DeptTag <= '" & aDept.Item(cboRptSort_PersonDeptEnd.SelectedIndex) & "')"
            End If
            If chkRptSort_PersonPost.Checked Then
                Cond3 = ""
                If chkRptSort_PersonStfNo.Checked Or chkRptSort_PersonName.Checked Or chkRptSort_PersonDept.Checked Then Cond3 = " AND "
                ' Position codes come from aPost by selected index, in the same way as the
                ' department codes.
                QueryString = QueryString & Cond3 & " (Personnel.PostTag >= '" & aPost.Item(cboRptSort_PersonPostStart.SelectedIndex) & _
                              "' AND Personnel.PostTag <= '" & aPost.Item(cboRptSort_PersonPostEnd.SelectedIndex) & "')"
            End If
            If chkRptSort_PersonDateJoined.Checked Then
                Cond4 = ""
                If chkRptSort_PersonStfNo.Checked Or chkRptSort_PersonName.Checked Or chkRptSort_PersonDept.Checked Or _
                   chkRptSort_PersonPost.Checked Then Cond4 = " AND "
                ' Dates are written as yyyyMMdd text, so 5 March 2010 becomes '20100305';
                ' fixed-width year-first strings compare in the same order as the dates they stand
                ' for.
                QueryString = QueryString & Cond4 & " (Personnel.DateJoined >= '" & _
                              dtpRptSort_PersonJoinedStart.Value.ToString("yyyyMMdd") & "' AND " & _
                              "Personnel.DateJoined <= '" & dtpRptSort_PersonJoinedEnd.Value.ToString("yyyyMMdd") & "')"
            End If
            If chkRptSort_PersonWorkSchd.Checked Then
                Cond5 = ""
                If chkRptSort_PersonStfNo.Checked Or chkRptSort_PersonName.Checked Or chkRptSort_PersonDept.Checked Or _
                   chkRptSort_PersonPost.Checked Or chkRptSort_PersonDateJoined.Checked Then Cond5 = " AND "
                QueryString = QueryString & Cond5 & " (Personnel.WorkSchd_Set >= '" & nudRptSort_PersonWorkStart.Value.ToString() & _
                              "' AND Personnel.WorkSchd_Set <= '" & nudRptSort_PersonWorkEnd.Value.ToString() & "')"
            End If

            ' Results are sorted by staff number whichever filters are used.
            QueryString = QueryString & " ORDER BY Personnel.StaffNo"
        Catch ex As Exception
            LOG.WriteErrLog(LogFile.Errlog, "frmRptSort - CreatePersonnelQuery : " & ex.Message)
        End Try
    End Sub

#End Region

#Region "Config values - Cards"

    ''' <summary>
    ''' Loads every card filter list in turn, then selects the first entry of the access and
    ''' order-by boxes. Those two boxes must already hold items when this runs, or setting index 0
    ''' throws, and nothing here catches that.
    ''' </summary>
    Private Sub GetCardValues()
        GetCardNo()
        GetCardType()
        GetCardStaffNo()
        GetCardName()
        GetCardDept()
        GetCardPost()
        GetCardAcc()
        GetCardLiftAcc()

        cboRptSort_CPAcc.SelectedIndex = 0
        cboCardRptOrderBy.SelectedIndex = 0
    End Sub


    ''' <summary>
    ''' Fills both card number boxes with card numbers in number order and preselects the full
    ''' range, first card to last.
    ''' </summary>
    Private Sub GetCardNo()
        SQL.DBServer = DBPath

        Dim QueryStr As String
        Dim aCardNo As ArrayList
        Dim nFields() As String
        Dim sList() As String
        Dim iLoop As Integer

        Try
            ' DISTINCT applies to the number and type together, so a card number held under two
            ' types would be listed twice.
            QueryStr = "SELECT DISTINCT CardNo, CardType FROM Cards ORDER BY CardNo"
            aCardNo = New ArrayList
            cboRptSort_CardsCardStart.Items.Clear()
            cboRptSort_CardsCardEnd.Items.Clear()

            If Not SQL.ExecuteSQLQuery(QueryStr, aCardNo) Then
                MsgBox("Unable to retrieve card no data from the database", MsgBoxStyle.Exclamation, "MAIS - Report Sort")
                LOG.WriteErrLog(LogFile.Errlog, "frmRptSort - GetCardNo : Failed to retrieve info from Cards table <" & _
                                QueryStr & ">")

                Exit Sub
            End If

            If aCardNo.Count > 0 Then
                ReDim sList(aCardNo.Count - 1)
                For iLoop = 0 To aCardNo.Count - 1
                    nFields = Split(aCardNo.Item(iLoop), "|")
                    sList(iLoop) = Trim(nFields(0))
                Next

                cboRptSort_CardsCardStart.Items.AddRange(sList)
                cboRptSort_CardsCardEnd.Items.AddRange(sList)
                ' The end goes to the last card and the start to the first, covering every card by
                ' default.
                cboRptSort_CardsCardEnd.SelectedIndex = cboRptSort_CardsCardEnd.Items.Count - 1
                cboRptSort_CardsCardStart.SelectedIndex = 0
            End If
        Catch ex As Exception
            LOG.WriteErrLog(LogFile.Errlog, "frmRptSort - GetCardNo : " & ex.Message)
        Finally
            ' Closes the connection on success, failure and early exit alike.
            SQL.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the descriptions of card types that cards actually use, leaving out 'TMP', into both
    ''' category boxes, and the matching codes into the form-level CardType list, index for index.
    ''' </summary>
    Private Sub GetCardType()
        SQL.DBServer = DBPath

        Dim QueryStr As String
        Dim aCat As ArrayList
        Dim aCatDesc As ArrayList
        Dim iLoop As Integer
        Dim nField() As String

        Try
            QueryStr = "SELECT DISTINCT Cards.CardType, CardType.Description " & _
                       "FROM Cards INNER JOIN " & _
                       "CardType ON " & _
                       "Cards.CardType = CardType.CardType " & _
                       "WHERE Cards.CardType <> 'TMP' " & _
                       "ORDER BY Cards.CardType"
            aCat = New ArrayList
            cboRptSort_CardCategoryS.Items.Clear()
            cboRptSort_CardCategoryE.Items.Clear()

            If Not SQL.ExecuteSQLQuery(QueryStr, aCat) Then
                MsgBox("Unable to retrieve card type data from the database", MsgBoxStyle.Exclamation, "MAIS - Report Sort")
                LOG.WriteErrLog(LogFile.Errlog, "frmRptSort - GetCardType : Failed to retrieve info from Cards table <" & _
                                QueryStr & ">")

                Exit Sub
            End If

            If aCat.Count > 0 Then
                ' CardType is replaced only when rows are returned; with no rows it keeps whatever
                ' it held before while the boxes stay empty.
                CardType = New ArrayList
                aCatDesc = New ArrayList
                For iLoop = 0 To aCat.Count - 1
                    nField = Split(aCat.Item(iLoop), "|")
                    CardType.Add(nField(0))
                    aCatDesc.Add(nField(1))
                Next

                cboRptSort_CardCategoryS.Items.AddRange(aCatDesc.ToArray)
                cboRptSort_CardCategoryE.Items.AddRange(aCatDesc.ToArray)
                ' End selects the last category and start the first, so the default range covers
                ' every listed type.
                cboRptSort_CardCategoryE.SelectedIndex = cboRptSort_CardCategoryE.Items.Count - 1
                cboRptSort_CardCategoryS.SelectedIndex = 0
            End If
        Catch ex As Exception
            LOG.WriteErrLog(LogFile.Errlog, "frmRptSort - GetCardType : " & ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Lists, in both staff number boxes, the staff numbers that have a card and also exist in
    ''' Personnel, because the inner join drops card rows without a matching person.
    ''' </summary>
    Private Sub GetCardStaffNo()
        SQL.DBServer = DBPath

        Dim QueryStr As String
        Dim aCardStaffNo As ArrayList
        Dim sList() As String
        Dim iLoop As Integer
        Dim nField() As String

        Try
            QueryStr = "SELECT DISTINCT Cards.StaffNo FROM Cards INNER JOIN Personnel ON " & _
                       "Cards.StaffNo = Personnel.StaffNo ORDER BY StaffNo"
            aCardStaffNo = New ArrayList
            cboRptSort_CardsStfNoStart.Items.Clear()
            cboRptSort_CardsStfNoEnd.Items.Clear()

            If Not SQL.ExecuteSQLQuery(QueryStr, aCardStaffNo) Then
                MsgBox("Unable to retrieve staff no data from the database", MsgBoxStyle.Exclamation, "MAIS - Report Sort")
                LOG.WriteErrLog(LogFile.Errlog, "frmRptSort - GetCardStaffNo : Failed to retrieve info from Cards table <" & _
                                QueryStr & ">")
                Exit Sub
            End If

            If aCardStaffNo.Count > 0 Then
                ReDim sList(aCardStaffNo.Count - 1)

                For iLoop = 0 To aCardStaffNo.Count - 1
                    nField = Split(aCardStaffNo.Item(iLoop), "|")
                    sList(iLoop) = Trim(nField(0))
                Next

                cboRptSort_CardsStfNoStart.Items.AddRange(sList)
                cboRptSort_CardsStfNoEnd.Items.AddRange(sList)
                ' Both ends start at the first staff number, giving a one-person range by default.
                cboRptSort_CardsStfNoEnd.SelectedIndex = 0
                cboRptSort_CardsStfNoStart.SelectedIndex = 0
            End If
        Catch ex As Exception
            LOG.WriteErrLog(LogFile.Errlog, "frmRptSort - GetCardNo: " & ex.Message)
        End Try
    End Sub

#End Region

End Class
