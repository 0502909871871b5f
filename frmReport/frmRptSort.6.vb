' Fills the report-sort form's start and end filter combo boxes from the database, then turns the
' ticked filters into the SQL text held in QueryString for the cards report. Each Get routine
' points the shared SQL helper at DBPath and runs one query into an ArrayList of pipe-delimited
' rows. It then loads the same array into a start combo and an end combo, so their indexes line
' up. The department and position loaders also fill aDept and aPost with the tag behind each
' displayed description, which CreateCardsQuery later reads by combo index. Checkbox handlers
' enable each filter's controls, and paired SelectedIndexChanged handlers keep every start
' selection at or before its end selection.
Option Strict Off
Option Explicit On

Imports ITGSW01CliConfig
Imports cLogs
Imports System.Data.SqlClient
Imports Microsoft.Reporting.WinForms

Partial Public Class frmRptSort
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the distinct names of personnel who hold at least one card into both name range
    ''' combos, sorted by name; the inner join leaves out staff who have no card.
    ''' </summary>
    Private Sub GetCardName()
        SQL.DBServer = DBPath
        Try
            Dim sSQL As String
            Dim Name() As String
            Dim asRecSet As ArrayList

            sSQL = "SELECT DISTINCT Personnel.Name FROM Cards INNER JOIN Personnel ON Cards.StaffNo = Personnel.StaffNo ORDER BY Personnel.Name"
            asRecSet = New ArrayList
            ' Both lists are emptied before the query runs, so a failed query or an empty result
            ' leaves them empty with no selection.
            cboRptSort_CardsNameStart.Items.Clear()
            cboRptSort_CardsNameEnd.Items.Clear()

            ' ExecuteSQLQuery reports failure through its return value; the user is warned, the
            ' query text is logged and the method returns without filling anything.
            If Not SQL.ExecuteSQLQuery(sSQL, asRecSet) Then
                MsgBox("Unable to retrieve card no data from the database", MsgBoxStyle.Exclamation, "MAIS - Report Sort")
                LOG.WriteErrLog(LOG_Level.Err, "frmRptSort - GetCardName : Failed to retrieve info from Cards table >" & sSQL & ">")
                Exit Sub
            End If

            ' With zero rows nothing is added and no index is set, so the name range handlers
            ' never see an item.
            If asRecSet.Count > 0 Then
                Dim iCnt As Integer
                Dim ID() As String
                ReDim Name(asRecSet.Count - 1)

                For iCnt = 0 To asRecSet.Count - 1

                    ' Each row arrives as one string with its columns separated by '|'; field 0 is
                    ' the name, which is trimmed before display.
                    ID = Split(asRecSet.Item(iCnt), "|")
                    Name(iCnt) = Trim(ID(0))

                Next

                ' Start and end get the same array in the same order, which the range handlers
                ' rely on when they compare SelectedIndex values.
                cboRptSort_CardsNameStart.Items.AddRange(Name)
                cboRptSort_CardsNameEnd.Items.AddRange(Name)

                ' End is set before start. After Clear both indexes are -1, so selecting end 0
                ' leaves start untouched, then start 0 equals end and the range handler changes
                ' nothing.
                cboRptSort_CardsNameEnd.SelectedIndex = 0
                cboRptSort_CardsNameStart.SelectedIndex = 0
            End If
        Catch ex As Exception
            ' Exceptions are logged and not rethrown; the combos keep whatever they held at that
            ' point.
            LOG.WriteErrLog(LOG_Level.Err, "frmRptSort - GetCardName : " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Loads department descriptions into both department combos while aDept collects the matching
    ''' tags, in tag order rather than description order.
    ''' </summary>
    Private Sub GetCardDept()
        SQL.DBServer = DBPath
        Try
            Dim sSQL As String
            Dim Deptdesc() As String
            Dim Dept() As String
            Dim asRecSet As ArrayList

            sSQL = "SELECT DISTINCT DeptTag, DeptDesc FROM Department ORDER BY DeptTag"
            asRecSet = New ArrayList
            cboRptSort_CardsDeptStart.Items.Clear()
            cboRptSort_CardsDeptEnd.Items.Clear()
            ' aDept is cleared together with the combos so its positions keep matching the combo
            ' items; a leftover entry would shift every tag lookup in CreateCardsQuery.
            aDept.Clear()

            If Not SQL.ExecuteSQLQuery(sSQL, asRecSet) Then
                MsgBox("Unable to retrieve department data from the database", MsgBoxStyle.Exclamation, "MAIS - Report Sort")
                LOG.WriteErrLog(LOG_Level.Err, "frmRptSort - GetCardDept : Failed to retrieve info from Department table <" & sSQL & ">")
                Exit Sub
            End If

            If asRecSet.Count > 0 Then
                Dim iCnt As Integer

                ReDim Deptdesc(asRecSet.Count - 1)

                For iCnt = 0 To asRecSet.Count - 1
                    ' Field 0 is the tag and field 1 the description. Each pass adds one combo
                    ' text and one aDept entry, so item i and aDept(i) describe the same
                    ' department. The description is trimmed, while the tag is stored as returned.
                    Dept = Split(asRecSet(iCnt), "|")
                    Deptdesc(iCnt) = Trim(Dept(1))
                    aDept.Add(Dept(0))
                Next

                cboRptSort_CardsDeptStart.Items.AddRange(Deptdesc)
                cboRptSort_CardsDeptEnd.Items.AddRange(Deptdesc)
                cboRptSort_CardsDeptEnd.SelectedIndex = 0
                cboRptSort_CardsDeptStart.SelectedIndex = 0
            End If

        Catch ex As Exception
            LOG.WriteErrLog(LOG_Level.Err, "frmRptSort - GetCardDept : " & ex.Message)
        Finally
            ' The Finally block closes the SQL helper whether the query succeeded, failed or
            ' threw.
            SQL.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Follows the same pattern as GetCardDept for positions: descriptions go to both position
    ''' combos and aPost keeps the PostTag at the same index, sorted by tag.
    ''' </summary>
    Private Sub GetCardPost()
        SQL.DBServer = DBPath
        Try
            Dim sSQL As String
            Dim PostDesc() As String
            Dim Post() As String
            Dim asRecSet As ArrayList

            sSQL = "SELECT DISTINCT PostTag, PostDesc FROM Position ORDER BY PostTag"
            asRecSet = New ArrayList
            cboRptSort_CardsPostStart.Items.Clear()
            cboRptSort_CardsPostEnd.Items.Clear()
            aPost.Clear()

            If Not SQL.ExecuteSQLQuery(sSQL, asRecSet) Then
                MsgBox("Unable to retrieve position data from the database", MsgBoxStyle.Exclamation, "MAIS - Report Sort")
                LOG.WriteErrLog(LOG_Level.Err, "frmRptSort - GetCardPost : Failed to retrieve info Position table <" & sSQL & ">")
                Exit Sub
            End If

            If asRecSet.Count > 0 Then
                Dim iCnt As Integer
                ReDim PostDesc(asRecSet.Count - 1)

                For iCnt = 0 To asRecSet.Count - 1
                    Post = Split(asRecSet(iCnt), "|")
                    PostDesc(iCnt) = Trim(Post(1))
                    ' aPost(i) holds the tag for combo item i; CreateCardsQuery turns the selected
                    ' indexes back into tags through this list.
                    aPost.Add(Post(0))
                Next

                cboRptSort_CardsPostStart.Items.AddRange(PostDesc)
                cboRptSort_CardsPostEnd.Items.AddRange(PostDesc)
                cboRptSort_CardsPostEnd.SelectedIndex = 0
                cboRptSort_CardsPostStart.SelectedIndex = 0
            End If
        Catch ex As Exception
            LOG.WriteErrLog(LOG_Level.Err, "frmRptSort - GetCardPost : " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Loads the distinct accessibility tags, sorted, into both access combos. Unlike department
    ''' and position, the tag itself is shown, and its combo text is later used directly in the
    ''' query.
    ''' </summary>
    Private Sub GetCardAcc()
        SQL.DBServer = DBPath
        Try
            Dim sSQL As String
            Dim Acc() As String
            Dim asRecSet As ArrayList

            sSQL = "SELECT DISTINCT AccTag FROM Accessibility ORDER BY AccTag"
            asRecSet = New ArrayList
            cboRptSort_CardsAccStart.Items.Clear()
            cboRptSort_CardsAccEnd.Items.Clear()

            If Not SQL.ExecuteSQLQuery(sSQL, asRecSet) Then
                MsgBox("Unable to retrieve accessibility data from the database", MsgBoxStyle.Exclamation, "MAIS - Report Sort")
                LOG.WriteErrLog(LOG_Level.Err, "frmRptSort - GetCardAcc : Failed to retrieve info from Accessibility table <" & sSQL & ">")
                Exit Sub
            End If

            If asRecSet.Count > 0 Then
                Dim iCnt As Integer
                Dim ID() As String
                ReDim Acc(asRecSet.Count - 1)

                For iCnt = 0 To asRecSet.Count - 1

                    ID = Split(asRecSet.Item(iCnt), "|")
                    Acc(iCnt) = Trim(ID(0))

                Next

                cboRptSort_CardsAccStart.Items.AddRange(Acc)
                cboRptSort_CardsAccEnd.Items.AddRange(Acc)
                cboRptSort_CardsAccEnd.SelectedIndex = 0
                cboRptSort_CardsAccStart.SelectedIndex = 0
            End If

        Catch ex As Exception
            LOG.WriteErrLog(LOG_Level.Err, "frmRptSort - GetCardAcc : " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Each checkbox handler enables its pair of range combos only while the filter is ticked.
    ''' CreateCardsQuery reads the checkbox, not the enabled state, to decide whether to filter.
    ''' </summary>
    Private Sub chkRptSort_CardsCard_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRptSort_CardsCard.CheckedChanged
        cboRptSort_CardsCardStart.Enabled = chkRptSort_CardsCard.Checked
        cboRptSort_CardsCardEnd.Enabled = chkRptSort_CardsCard.Checked

    End Sub

    Private Sub chkRptSort_CardsStaff_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRptSort_CardsStaff.CheckedChanged
        cboRptSort_CardsStfNoStart.Enabled = chkRptSort_CardsStaff.Checked
        cboRptSort_CardsStfNoEnd.Enabled = chkRptSort_CardsStaff.Checked

    End Sub

    Private Sub chkRptSort_CardsName_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRptSort_CardsName.CheckedChanged
        cboRptSort_CardsNameStart.Enabled = chkRptSort_CardsName.Checked
        cboRptSort_CardsNameEnd.Enabled = chkRptSort_CardsName.Checked

    End Sub

    Private Sub chkRptSort_CardsDept_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRptSort_CardsDept.CheckedChanged
        cboRptSort_CardsDeptStart.Enabled = chkRptSort_CardsDept.Checked
        cboRptSort_CardsDeptEnd.Enabled = chkRptSort_CardsDept.Checked

    End Sub

    Private Sub chkRptSort_CardsPost_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRptSort_CardsPost.CheckedChanged
        cboRptSort_CardsPostStart.Enabled = chkRptSort_CardsPost.Checked
        cboRptSort_CardsPostEnd.Enabled = chkRptSort_CardsPost.Checked

    End Sub

    Private Sub chkRptSort_CardsAcc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRptSort_CardsAcc.CheckedChanged
        cboRptSort_CardsAccStart.Enabled = chkRptSort_CardsAcc.Checked
        cboRptSort_CardsAccEnd.Enabled = chkRptSort_CardsAcc.Checked

    End Sub

    ''' <summary>
    ''' Shared by both card-number combos, with the sender's Name telling which one moved. Moving
    ''' start past end drags end along, and moving end before start drags start back. For example,
    ''' with start 2 and end 5, picking start 7 makes end 7; then picking end 1 makes start 1.
    ''' </summary>
    Private Sub CardCardNoSelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRptSort_CardsCardStart.SelectedIndexChanged, cboRptSort_CardsCardEnd.SelectedIndexChanged
        Dim oCbo As ComboBox = CType(sender, ComboBox)
        If oCbo.Name = cboRptSort_CardsCardStart.Name Then
            If oCbo.SelectedIndex > cboRptSort_CardsCardEnd.SelectedIndex Then
                ' Setting the other combo raises this handler again for that combo, but the
                ' indexes are now equal, so neither test passes and the chain stops.
                cboRptSort_CardsCardEnd.SelectedIndex = oCbo.SelectedIndex
            End If
        ElseIf oCbo.Name = cboRptSort_CardsCardEnd.Name Then
            If oCbo.SelectedIndex < cboRptSort_CardsCardStart.SelectedIndex Then
                cboRptSort_CardsCardStart.SelectedIndex = oCbo.SelectedIndex
            End If
        End If

    End Sub

    ''' <summary>
    ''' Applies the same start-not-after-end rule to the staff number combos.
    ''' </summary>
    Private Sub CardStaffNoSelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRptSort_CardsStfNoStart.SelectedIndexChanged, cboRptSort_CardsStfNoEnd.SelectedIndexChanged
        Dim oCbo As ComboBox = CType(sender, ComboBox)
        If oCbo.Name = cboRptSort_CardsStfNoStart.Name Then
            If oCbo.SelectedIndex > cboRptSort_CardsStfNoEnd.SelectedIndex Then
                cboRptSort_CardsStfNoEnd.SelectedIndex = oCbo.SelectedIndex
            End If
        ElseIf oCbo.Name = cboRptSort_CardsStfNoEnd.Name Then
            If oCbo.SelectedIndex < cboRptSort_CardsStfNoStart.SelectedIndex Then
                cboRptSort_CardsStfNoStart.SelectedIndex = oCbo.SelectedIndex
            End If
        End If

    End Sub

    ''' <summary>
    ''' Applies the same rule to the name combos, whose items are sorted by name, so the range stays
    ''' alphabetical.
    ''' </summary>
    Private Sub CardNameSelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRptSort_CardsNameStart.SelectedIndexChanged, cboRptSort_CardsNameEnd.SelectedIndexChanged
        Dim oCbo As ComboBox = CType(sender, ComboBox)
        If oCbo.Name = cboRptSort_CardsNameStart.Name Then
            If oCbo.SelectedIndex > cboRptSort_CardsNameEnd.SelectedIndex Then
                cboRptSort_CardsNameEnd.SelectedIndex = oCbo.SelectedIndex
            End If
        ElseIf oCbo.Name = cboRptSort_CardsNameEnd.Name Then
            If oCbo.SelectedIndex < cboRptSort_CardsNameStart.SelectedIndex Then
                cboRptSort_CardsNameStart.SelectedIndex = oCbo.SelectedIndex
            End If
        End If

    End Sub

    ''' <summary>
    ''' For departments the indexes also pick the aDept entries, so this keeps the tag range start
    ''' at or before its end in the loaded tag order.
    ''' </summary>
    Private Sub CardDeptSelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRptSort_CardsDeptStart.SelectedIndexChanged, cboRptSort_CardsDeptEnd.SelectedIndexChanged
        Dim oCbo As ComboBox = CType(sender, ComboBox)
        If oCbo.Name = cboRptSort_CardsDeptStart.Name Then
            If oCbo.SelectedIndex > cboRptSort_CardsDeptEnd.SelectedIndex Then
                cboRptSort_CardsDeptEnd.SelectedIndex = oCbo.SelectedIndex
            End If
        ElseIf oCbo.Name = cboRptSort_CardsDeptEnd.Name Then
            If oCbo.SelectedIndex < cboRptSort_CardsDeptStart.SelectedIndex Then
                cboRptSort_CardsDeptStart.SelectedIndex = oCbo.SelectedIndex
            End If
        End If

    End Sub

    ''' <summary>
    ''' Applies the same rule to positions, whose indexes map to aPost tags in tag order.
    ''' </summary>
    Private Sub CardPostSelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRptSort_CardsPostStart.SelectedIndexChanged, cboRptSort_CardsPostEnd.SelectedIndexChanged
        Dim oCbo As ComboBox = CType(sender, ComboBox)
        If oCbo.Name = cboRptSort_CardsPostStart.Name Then
            If oCbo.SelectedIndex > cboRptSort_CardsPostEnd.SelectedIndex Then
                cboRptSort_CardsPostEnd.SelectedIndex = oCbo.SelectedIndex
            End If
        ElseIf oCbo.Name = cboRptSort_CardsPostEnd.Name Then
            If oCbo.SelectedIndex < cboRptSort_CardsPostStart.SelectedIndex Then
                cboRptSort_CardsPostStart.SelectedIndex = oCbo.SelectedIndex
            End If
        End If

    End Sub

    ''' <summary>
    ''' Applies the same rule to the access tag combos.
    ''' </summary>
    Private Sub CardAccSelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRptSort_CardsAccStart.SelectedIndexChanged, cboRptSort_CardsAccEnd.SelectedIndexChanged
        Dim oCbo As ComboBox = CType(sender, ComboBox)
        If oCbo.Name = cboRptSort_CardsAccStart.Name Then
            If oCbo.SelectedIndex > cboRptSort_CardsAccEnd.SelectedIndex Then
                cboRptSort_CardsAccEnd.SelectedIndex = oCbo.SelectedIndex
            End If
        ElseIf oCbo.Name = cboRptSort_CardsAccEnd.Name Then
            If oCbo.SelectedIndex < cboRptSort_CardsAccStart.SelectedIndex Then
                cboRptSort_CardsAccStart.SelectedIndex = oCbo.SelectedIndex
            End If
        End If

    End Sub

    ''' <summary>
    ''' Enables the single CPAcc combo while its checkbox is ticked; CreateCardsQuery maps its
    ''' selection to the CPAcc value.
    ''' </summary>
    Private Sub chkRptSort_CPAcc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRptSort_CPAcc.CheckedChanged
        cboRptSort_CPAcc.Enabled = chkRptSort_CPAcc.Checked

    End Sub

    ''' <summary>
    ''' Rebuilds QueryString from scratch for the cards report: a fixed join of Cards and Personnel,
    ''' one bracketed range clause per ticked filter, then an ORDER BY chosen by cboCardRptOrderBy.
    ''' CPAcc is also set here but is not written into the SQL text.
    ''' </summary>
    Private Sub CreateCardsQuery()

        Dim sOrderBy As String = ""
        Dim sStaffNo As String
        Dim sName As String
        Dim sDept As String
        Dim sPost As String
        Dim sAcc As String
        Dim sLiftAcc As String
        Dim sCardType As String

        QueryString = "SELECT Cards.CardNo, Cards.StaffNo, Personnel.Name, Personnel.DeptTag, Personnel.PostTag, Cards.Start_Date, Cards.Expiry_Date, " & _
                             "Cards.AccTag, Cards.LiftAccTag FROM Cards INNER JOIN Personnel ON Cards.StaffNo = Personnel.StaffNo"

        ' WHERE is added when at least one of the eight range filters is ticked, so an unfiltered
        ' report selects every card that has a matching personnel row.
        If chkRptSort_CardsCard.Checked _
        Or chkRptSort_CardsStaff.Checked _
        Or chkRptSort_CardsName.Checked _
        Or chkRptSort_CardCategory.Checked _
        Or chkRptSort_CardsDept.Checked _
        Or chkRptSort_CardsPost.Checked _
        Or chkRptSort_CardsAcc.Checked _
        Or chkRptSort_LiftAcc.Checked _
        Then
            QueryString = QueryString & " WHERE"
        End If

        If chkRptSort_CardsCard.Checked Then
            ' Values are embedded as quoted literals with single quotes doubled, so an apostrophe
            ' in the text stays inside the literal. Ranges compare as strings and include both
            ' ends.
            QueryString = QueryString & " (Cards.CardNo >= '" & Replace(cboRptSort_CardsCardStart.Text, "'", "''") & "' AND Cards.CardNo <= '" & Replace(cboRptSort_CardsCardEnd.Text, "'", "''") & "')"

        End If

        If chkRptSort_CardsStaff.Checked Then

            ' Each later clause gets an AND prefix exactly when some filter earlier in this fixed
            ' order is ticked. With card and department ticked, for example, the text becomes
            ' WHERE (Cards.CardNo ...) AND (Personnel.DeptTag ...).
            sStaffNo = ""
            If chkRptSort_CardsCard.Checked Then
                sStaffNo = " AND "
            End If
            QueryString = QueryString & sStaffNo & " (Cards.StaffNo >= '" & Replace(cboRptSort_CardsStfNoStart.Text, "'", "''") & _
                          "' AND Cards.StaffNo <= '" & Replace(cboRptSort_CardsStfNoEnd.Text, "'", "''") & "')"
        End If

        If chkRptSort_CardsName.Checked Then

            sName = ""
            If chkRptSort_CardsCard.Checked _
            Or chkRptSort_CardsStaff.Checked Then
                sName = " AND "
            End If
            QueryString = QueryString & sName & " (Personnel.Name >= '" & Replace(cboRptSort_CardsNameStart.Text, "'", "''") & _
                          "' AND Personnel.Name <= '" & Replace(cboRptSort_CardsNameEnd.Text, "'", "''") & "')"

        End If


        If chkRptSort_CardsDept.Checked Then

            sDept = ""
            If chkRptSort_CardsCard.Checked _
            Or chkRptSort_CardsStaff.Checked _
            Or chkRptSort_CardsName.Checked Then
                sDept = " AND "
            End If
            ' Department and position ranges use the tag from aDept or aPost at the selected
            ' index, not the description shown. Each combo therefore needs a selection, and the
            ' list must still match its combo.
            QueryString = QueryString & sDept & " (Personnel.DeptTag >= '" & Replace(aDept(cboRptSort_CardsDeptStart.SelectedIndex), "'", "''") & _
                          "' AND Personnel.DeptTag <= '" & Replace(aDept(cboRptSort_CardsDeptEnd.SelectedIndex), "'", "''") & "')"

        End If


        If chkRptSort_CardsPost.Checked Then

            sPost = ""
            If chkRptSort_CardsCard.Checked _
            Or chkRptSort_CardsStaff.Checked _
            Or chkRptSort_CardsName.Checked _
            Or chkRptSort_CardsDept.Checked Then
                sPost = " AND "
            End If
            QueryString = QueryString & sPost & " (Personnel.PostTag >= '" & Replace(aPost(cboRptSort_CardsPostStart.SelectedIndex), "'", "''") & _
                          "' AND Personnel.PostTag <= '" & Replace(aPost(cboRptSort_CardsPostEnd.SelectedIndex), "'", "''") & "')"

        End If


        If chkRptSort_CardsAcc.Checked Then

            sAcc = ""
            If chkRptSort_CardsCard.Checked _
            Or chkRptSort_CardsStaff.Checked _
            Or chkRptSort_CardsName.Checked _
            Or chkRptSort_CardsDept.Checked _
            Or chkRptSort_CardsPost.Checked Then
                sAcc = " AND "
            End If
            ' Access bounds are the combo text itself, since those combos show the tags directly.
            QueryString = QueryString & sAcc & " (Cards.AccTag >= '" & Replace(cboRptSort_CardsAccStart.Text, "'", "''") & _
                          "' AND Cards.AccTag <= '" & Replace(cboRptSort_CardsAccEnd.Text, "'", "''") & "')"

        End If

        If chkRptSort_LiftAcc.Checked Then
            sLiftAcc = ""
            If chkRptSort_CardsCard.Checked _
            Or chkRptSort_CardsStaff.Checked _
            Or chkRptSort_CardsName.Checked _
            Or chkRptSort_CardsDept.Checked _
            Or chkRptSort_CardsPost.Checked _
            Or chkRptSort_CardsAcc.Checked Then
                sLiftAcc = " AND "
            End If
            ' Lift access bounds come from the text of the LiftAccS and LiftAccE combos.
            QueryString = QueryString & sLiftAcc & " (Cards.LiftAccTag >= '" & Replace(cboRptSort_LiftAccS.Text, "'", "''") & _
                          "' AND Cards.LiftAccTag <= '" & Replace(cboRptSort_LiftAccE.Text, "'", "''") & "')"
        End If

        ' Card category comes last, so its AND test covers all seven earlier filters; its bounds
        ' come from CardType at each combo's selected index.
        If chkRptSort_CardCategory.Checked Then
            sCardType = ""
            If chkRptSort_CardsCard.Checked _
            Or chkRptSort_CardsStaff.Checked _
            Or chkRptSort_CardsName.Checked _
            Or chkRptSort_CardsDept.Checked _
            Or chkRptSort_CardsPost.Checked _
            Or chkRptSort_CardsAcc.Checked _
            Or chkRptSort_LiftAcc.Checked Then
                sCardType = " AND "
            End If
            QueryString = QueryString & sCardType & " (Cards.CardType >= '" & Replace(CardType(cboRptSort_CardCategoryS.SelectedIndex), "'", "''") & _
                          "' AND Cards.CardType <= '" & Replace(CardType(cboRptSort_CardCategoryE.SelectedIndex), "'", "''") & "')"
        End If

        ' Index 0 sets CPAcc to Access and index 1 sets it to NoAccess. An unticked box clears it
        ' to Nothing, while any other index leaves CPAcc as it was.
        If chkRptSort_CPAcc.Checked Then
            If cboRptSort_CPAcc.SelectedIndex = 0 Then
                CPAcc = "Access"
            ElseIf cboRptSort_CPAcc.SelectedIndex = 1 Then
                CPAcc = "NoAccess"
            End If
        Else
            CPAcc = Nothing
        End If

        ' The department and position orders add Name as a second key, so people sharing one tag
        ' are listed alphabetically.
        Select Case cboCardRptOrderBy.SelectedIndex
            Case Is = 0
                sOrderBy = "Cards.CardNo"
            Case Is = 1
                sOrderBy = "Cards.StaffNo"
            Case Is = 2
                sOrderBy = "Personnel.Name"
            Case Is = 3
                sOrderBy = "Personnel.DeptTag, Personnel.Name"
            Case Is = 4
                sOrderBy = "Personnel.PostTag, Personnel.Name"
        End Select

        ' The ordering is appended last, after every WHERE clause.
        QueryString = QueryString & " ORDER BY " & sOrderBy

    End Sub

    ''' <summary>
    ''' Fills the temporary-card staff number combos first and the card number combos second; each
    ''' routine runs and closes its own query.
    ''' </summary>
    Private Sub GetTempCardValues()
        GetTempCardStaffNo()
        GetTempCardCardNo()
    End Sub

    ''' <summary>
    ''' Lists every distinct staff number from Personnel, not only card holders, into both
    ''' temporary-card staff combos.
    ''' </summary>
    Private Sub GetTempCardStaffNo()

        SQL.DBServer = DBPath
        Try
            Dim sSQL As String
            Dim StaffNo() As String
            Dim asRecSet As ArrayList

            sSQL = "SELECT DISTINCT StaffNo FROM Personnel ORDER BY StaffNo"
            asRecSet = New ArrayList
            cboRptSort_TmpCardStaffNoStart.Items.Clear()
            cboRptSort_TmpCardStaffNoEnd.Items.Clear()

            If Not SQL.ExecuteSQLQuery(sSQL, asRecSet) Then
                MsgBox("Unable to retrieve staff no data from the database", MsgBoxStyle.Exclamation, "MAIS - Report Sort")
                LOG.WriteErrLog(LOG_Level.Err, "frmRptSort - GetTempcardStaffNo : Failed to retrieve info from Personnel table <" & sSQL & ">")
                Exit Sub
            End If

            If asRecSet.Count > 0 Then
                Dim iCnt As Integer
                Dim ID() As String
                ReDim StaffNo(asRecSet.Count - 1)

                For iCnt = 0 To asRecSet.Count - 1

                    ID = Split(asRecSet.Item(iCnt), "|")
                    StaffNo(iCnt) = Trim(ID(0))

                Next

                cboRptSort_TmpCardStaffNoStart.Items.AddRange(StaffNo)
                cboRptSort_TmpCardStaffNoEnd.Items.AddRange(StaffNo)

                ' Here start is selected before end, and both begin at index 0.
                cboRptSort_TmpCardStaffNoStart.SelectedIndex = 0
                cboRptSort_TmpCardStaffNoEnd.SelectedIndex = 0
            End If

        Catch ex As Exception
            LOG.WriteErrLog(LOG_Level.Err, "frmRptSort - GetTempCardStaffNo : " & ex.Message)
        Finally
            SQL.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Lists card numbers whose CardType is TMP into both temporary-card number combos, in card
    ''' number order.
    ''' </summary>
    Private Sub GetTempCardCardNo()

        SQL.DBServer = DBPath

        Try
            Dim sSQL As String
            Dim CardNo() As String
            Dim asRecSet As ArrayList

            ' Without DISTINCT, each matching Cards row gives one item.
            sSQL = "SELECT CardNo FROM Cards WHERE CardType = 'TMP' ORDER BY CardNo"
            asRecSet = New ArrayList
            cboRptSort_TmpCardNoStart.Items.Clear()
            cboRptSort_TmpCardNoEnd.Items.Clear()

            If Not SQL.ExecuteSQLQuery(sSQL, asRecSet) Then
                MsgBox("Unable to retrieve temporary card no. data from the database", MsgBoxStyle.Exclamation, "MAIS - Report Sort")
                LOG.WriteErrLog(LOG_Level.Err, "frmRptSort - GetTempCard : Failed to retrieve info from Cards table <" & sSQL & ">")
                Exit Sub
            End If

            If asRecSet.Count > 0 Then
                Dim iCnt As Integer
                Dim ID() As String
                ReDim CardNo(asRecSet.Count - 1)

                For iCnt = 0 To asRecSet.Count - 1

                    ID = Split(asRecSet.Item(iCnt), "|")
                    CardNo(iCnt) = Trim(ID(0))

                Next

                cboRptSort_TmpCardNoStart.Items.AddRange(CardNo)
                cboRptSort_TmpCardNoEnd.Items.AddRange(CardNo)

                cboRptSort_TmpCardNoStart.SelectedIndex = 0
                cboRptSort_TmpCardNoEnd.SelectedIndex = 0
            End If

        Catch ex As Exception
            LOG.WriteErrLog(LOG_Level.Err, "frmRptSort - GetTempCardCardNo : " & ex.Message)
        Finally
            SQL.Close()
        End Try

    End Sub

    ''' <summary>
    ''' The temporary-card filters follow the same pattern, with each checkbox enabling its pair of
    ''' combos or date pickers.
    ''' </summary>
    Private Sub chkRptSort_TmpCardStaffNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRptSort_TmpCardStaffNo.CheckedChanged
        cboRptSort_TmpCardStaffNoStart.Enabled = chkRptSort_TmpCardStaffNo.Checked
        cboRptSort_TmpCardStaffNoEnd.Enabled = chkRptSort_TmpCardStaffNo.Checked
    End Sub

    Private Sub chkRptSort_TmpCardNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRptSort_TmpCardNo.CheckedChanged
        cboRptSort_TmpCardNoStart.Enabled = chkRptSort_TmpCardNo.Checked
        cboRptSort_TmpCardNoEnd.Enabled = chkRptSort_TmpCardNo.Checked
    End Sub

    ''' <summary>
    ''' Enables the two date pickers that bound the temporary card start date.
    ''' </summary>
    Private Sub chkRptSort_TmpCardStartDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRptSort_TmpCardStartDate.CheckedChanged
        dtpRptSort_TmpCardSDateStart.Enabled = chkRptSort_TmpCardStartDate.Checked
        dtpRptSort_TmpCardSDateEnd.Enabled = chkRptSort_TmpCardStartDate.Checked
    End Sub

    ''' <summary>
    ''' Enables the two date pickers that bound the temporary card expiry date.
    ''' </summary>
    Private Sub chkRptSort_TmpCardExpDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRptSort_TmpCardExpDate.CheckedChanged
        dtpRptSort_TmpCardEDateStart.Enabled = chkRptSort_TmpCardExpDate.Checked
        dtpRptSort_TmpCardEDateEnd.Enabled = chkRptSort_TmpCardExpDate.Checked
    End Sub

End Class
