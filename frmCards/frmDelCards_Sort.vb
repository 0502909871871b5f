' Builds optional range filters for one of four lists (cards, personnel, departments or
' positions), chosen by [Type], and hands the resulting SQL WHERE text to the form that owns this
' one. On load it fills pairs of start/end combo boxes from the database through clsDatabase.
' DeptTagList and PostTagList are kept in the same order as the description combos, so a selected
' index can be mapped back to its tag. Each check box enables its pair of controls, and the paired
' change handlers keep the start value at or before the end value. When Done is clicked, a
' frmCards owner receives the condition and runs its own query, while for a frmDelCards owner the
' query runs here and its rows are copied into that owner's grid; the form then closes and
' disposes itself.
Option Explicit On

Imports System.Data.SqlClient
Imports clsDB

Public Class frmDelCards_Sort
    ''' <summary>
    ''' Every Catch block, and most failed queries, report through this logger at the
    ''' application-log level.
    ''' </summary>
    Dim LOG As New clsLogs.clsLogs
    ''' <summary>
    ''' [Type] selects the filter set both in WhichType and in BtnDone_Click: 0 is cards, 1
    ''' personnel, 2 departments and 3 positions. DBPath is copied into each clsDatabase's DBServer,
    ''' so the caller must set it before the form loads, because Load already queries.
    ''' </summary>
    Public [Type], Col, DBPath As String
    ''' <summary>
    ''' These caption words are put into the check box labels and the window title in WhichType, so
    ''' the owner's own terms are shown.
    ''' </summary>
    Public CPersonnel, CStaff, CPosition, CDepartment As String

    Dim DeptTagList, PostTagList As New ArrayList
    ''' <summary>
    ''' Used as the caption of every message box the form shows.
    ''' </summary>
    Dim FrmTitle As String = "MAIS 2 Client"

    Private Sub frmDelCards_Sort_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The department and position combos are filled first, for every type, because they feed
        ' controls on several pages as well as the two tag lists that the condition builders index
        ' into.
        PopulateComboBoxDepartment()
        PopulateComboBoxPosition()
        ' Clears every filter check box, so no range applies until the user ticks one; the
        ' CheckedChanged handlers tie each pair's Enabled state to its box.
        SetControl()
        ' Runs last, so the captions and type-specific lists are set up after the shared lists and
        ' check boxes are ready.
        WhichType()

    End Sub

    ''' <summary>
    ''' Only values 0 to 3 are handled; any other [Type] leaves the title, labels and type-specific
    ''' lists untouched.
    ''' </summary>
    Private Sub WhichType()
        Select Case [Type]
            Case 0
                Text = "Sorting : Card"
                ChkStfNoCard.Text = CStaff + " No"
                ChkStfNameCard.Text = CStaff + " Name"
                chkCards_Dept.Text = CDepartment
                chkCards_Post.Text = CPosition
                ' Only the card page needs the card, staff, type and access lists; the personnel
                ' page loads its own lists in GetPersonnelValue.
                GetCardValue()
            Case 1
                Text = "Sorting : " + CPersonnel
                ChkStfnoPer.Text = CPersonnel + " No"
                ChkStfnamePer.Text = CStaff + " Name"
                ChkDeptTagPer.Text = CDepartment
                ChkPostTagPer.Text = CPosition
                GetPersonnelValue()
            Case 2
                ' The department and position pages load nothing more here, because their tag
                ' combos were already filled by the Populate calls in Load.
                Text = "Sorting : " + CDepartment
                ChkDeptTagDept.Text = CDepartment
            Case 3
                Text = "Sorting : " + CPosition
                ChkPostTagPost.Text = CPosition
        End Select


    End Sub

    Private Sub GetCardValue()

        PopulateCardno_Card()
        PopulateStaffno_Card()
        PopulateStaffName_Card()

        PopulateCardType_Card()

        PopulateDoorAcc()
        PopulateLiftAcc()

        ' Both pickers start at the current moment, so ticking the expiry box without changing
        ' them gives a range whose start and end are the same eight-digit year-month-day text,
        ' matching only today's expiry.
        DtpExpDateS.Value = Date.Now
        DtpExpDateE.Value = Date.Now

    End Sub

    ''' <summary>
    ''' Fills both door-access combos with the distinct AccTag values. Each returned entry is split
    ''' on "|" and its first field is used.
    ''' </summary>
    Private Sub PopulateDoorAcc()
        Dim Query As String = ""
        Query = "SELECT DISTINCT AccTag FROM Accessibility"
        Dim CardInfoArr As String()

        Dim strReturnedArray As New ArrayList
        Dim DBConn As New clsDatabase

        DBConn.DBServer = DBPath
        Try
            ' A false return shows the message and leaves through Exit Try. The Finally block
            ' still closes the connection on this path and when an exception is thrown.
            If Not DBConn.ExecuteSQLQuery(Query, strReturnedArray) Then
                MsgBox("Unable to retrieve accessibility tag from database.", MsgBoxStyle.Critical, FrmTitle)
                Exit Try
            End If

            ' An empty result leaves both combos with no items and SelectedIndex -1.
            If strReturnedArray.Count > 0 Then
                For i As Integer = 0 To strReturnedArray.Count - 1
                    CardInfoArr = Split(strReturnedArray(i), "|")
                    cbbDoorAccS.Items.Add(CardInfoArr(0))
                    cbbDoorAccE.Items.Add(CardInfoArr(0))
                Next
                ' Start goes to the first item and end to the last, so by default the range spans
                ' every value. Setting start to 0 while end is still -1 makes
                ' cbbDoorAccS_SelectedIndexChanged copy 0 into end; the next line then moves end
                ' to the last index.
                cbbDoorAccS.SelectedIndex = 0
                cbbDoorAccE.SelectedIndex = cbbDoorAccE.Items.Count - 1
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorClass.clsEnumErrLvl.eAPPLog, "frmDelCards_Sort - PopulateDoorAcc : " & ex.Message)
        Finally
            DBConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as PopulateDoorAcc, for the distinct LiftAccTag values; a failed query is also
    ''' logged along with the query text.
    ''' </summary>
    Private Sub PopulateLiftAcc()
        Dim Query As String = ""
        Query = "SELECT DISTINCT LiftAccTag FROM LiftAccessibility"
        Dim CardInfoArr As String()

        Dim strReturnedArray As New ArrayList
        Dim DBConn As New clsDatabase

        DBConn.DBServer = DBPath
        Try
            If Not DBConn.ExecuteSQLQuery(Query, strReturnedArray) Then
                MsgBox("Unable to retrieve lift accessibility tag from database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(ErrorClass.clsEnumErrLvl.eAPPLog, "frmDelCards_Sort - PopulateLiftAcc : Failed to retrieve info from LiftAccTag table <" & Query & ">")
                Exit Try
            End If

            If strReturnedArray.Count > 0 Then
                For i As Integer = 0 To strReturnedArray.Count - 1
                    CardInfoArr = Split(strReturnedArray(i), "|")
                    cbbLiftAccS.Items.Add(CardInfoArr(0))
                    cbbLiftAccE.Items.Add(CardInfoArr(0))
                Next
                cbbLiftAccS.SelectedIndex = 0
                cbbLiftAccE.SelectedIndex = cbbLiftAccE.Items.Count - 1
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorClass.clsEnumErrLvl.eAPPLog, "frmDelCards_Sort - PopulateLiftAcc : " & ex.Message)
        Finally
            DBConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Card numbers are listed without DISTINCT, in CardNo order, into the start/end card-number
    ''' pair.
    ''' </summary>
    Private Sub PopulateCardno_Card()
        Dim Query As String = ""
        Query = "SELECT CardNo FROM Cards ORDER BY CardNo"

        Dim CardInfoArr As String()
        Dim strReturnedArray As New ArrayList
        Dim DBConn As New clsDatabase

        DBConn.DBServer = DBPath

        Try
            If Not DBConn.ExecuteSQLQuery(Query, strReturnedArray) Then
                MsgBox("Unable to retrieve card no from database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(ErrorClass.clsEnumErrLvl.eAPPLog, "frmDelCards_Sort - PopulateCardno_Card : Failed to retrieve info from Cards table <" & Query & ">")
                Exit Try
            End If

            If strReturnedArray.Count > 0 Then
                For i As Integer = 0 To strReturnedArray.Count - 1
                    CardInfoArr = Split(strReturnedArray(i), "|")
                    CbbCardnoS.Items.Add(CardInfoArr(0))
                    CbbCardnoE.Items.Add(CardInfoArr(0))
                Next
                CbbCardnoS.SelectedIndex = 0
                CbbCardnoE.SelectedIndex = CbbCardnoE.Items.Count - 1
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorClass.clsEnumErrLvl.eAPPLog, "frmDelCards_Sort - PopulateCardno_Card : " & ex.Message)
        Finally
            DBConn.Close()
        End Try

    End Sub

    Private Sub PopulateStaffno_Card()
        Dim Query As String = ""
        ' DISTINCT with the StaffNo <> '' test lists each non-empty staff number held on a card
        ' only once.
        Query = "SELECT DISTINCT StaffNo FROM Cards WHERE (StaffNo <> '') ORDER BY StaffNo"

        Dim CardInfoArr As String()
        Dim strReturnedArray As New ArrayList
        Dim DBConn As New clsDatabase

        DBConn.DBServer = DBPath

        Try
            If Not DBConn.ExecuteSQLQuery(Query, strReturnedArray) Then
                MsgBox("Unable to retrieve staff no from database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(ErrorClass.clsEnumErrLvl.eAPPLog, "frmDelCards_Sort - PopulateStaffno_Card : Failed to retrieve info from Cards table <" & Query & ">")
                Exit Try
            End If

            If strReturnedArray.Count > 0 Then
                For i As Integer = 0 To strReturnedArray.Count - 1
                    CardInfoArr = Split(strReturnedArray(i), "|")
                    CbbStfnoCardS.Items.Add(CardInfoArr(0))
                    CbbStfnoCardE.Items.Add(CardInfoArr(0))
                Next
                CbbStfnoCardS.SelectedIndex = 0
                CbbStfnoCardE.SelectedIndex = CbbStfnoCardE.Items.Count - 1
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorClass.clsEnumErrLvl.eAPPLog, "frmDelCards_Sort - PopulateStaffno_Card : " & ex.Message)
        Finally
            DBConn.Close()
        End Try

    End Sub

    Private Sub PopulateStaffName_Card()
        Dim Query As String = ""
        ' The inner join keeps only personnel who hold at least one card, and DISTINCT shows a
        ' name shared by several cards once.
        Query = "SELECT DISTINCT Personnel.Name FROM Personnel INNER JOIN Cards ON Personnel.StaffNo = Cards.StaffNO ORDER BY Personnel.Name"

        Dim CardInfoArr As String()
        Dim strReturnedArray As New ArrayList
        Dim DBConn As New clsDatabase

        DBConn.DBServer = DBPath

        Try
            If Not DBConn.ExecuteSQLQuery(Query, strReturnedArray) Then
                MsgBox("Unable to retrieve staff name from database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(ErrorClass.clsEnumErrLvl.eAPPLog, "frmDelCards_Sort - PopulateStaffName_Card : Failed to retrieve info from Personnel table <" & Query & ">")
                Exit Try
            End If

            If strReturnedArray.Count > 0 Then
                For i As Integer = 0 To strReturnedArray.Count - 1
                    CardInfoArr = Split(strReturnedArray(i), "|")
                    CbbStfNameCardS.Items.Add(CardInfoArr(0))
                    CbbStfNameCardE.Items.Add(CardInfoArr(0))
                Next
                CbbStfNameCardS.SelectedIndex = 0
                CbbStfNameCardE.SelectedIndex = CbbStfNameCardE.Items.Count - 1
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorClass.clsEnumErrLvl.eAPPLog, "frmDelCards_Sort - PopulateStaffName_Card : " & ex.Message)
        Finally
            DBConn.Close()
        End Try


    End Sub

    Private Sub PopulateCardType_Card()
        Dim Query As String = ""
        ' Each card type appears once, sorted, in both the start and end card-type combos.
        Query = "SELECT DISTINCT CardType FROM Cards ORDER BY CardType"

        Dim CardInfoArr As String()
        Dim strReturnedArray As New ArrayList
        Dim DBConn As New clsDatabase

        DBConn.DBServer = DBPath

        Try
            If Not DBConn.ExecuteSQLQuery(Query, strReturnedArray) Then
                MsgBox("Unable to retrieve card type from database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(ErrorClass.clsEnumErrLvl.eAPPLog, "frmDelCards_Sort - PopulateCardType : Failed to retrieve info from Cards table <" & Query & ">")
                Exit Try
            End If

            If strReturnedArray.Count > 0 Then
                For i As Integer = 0 To strReturnedArray.Count - 1
                    CardInfoArr = Split(strReturnedArray(i), "|")
                    CbbCardTypeS.Items.Add(CardInfoArr(0))
                    CbbCardTypeE.Items.Add(CardInfoArr(0))
                Next
                CbbCardTypeS.SelectedIndex = 0
                CbbCardTypeE.SelectedIndex = CbbCardTypeE.Items.Count - 1
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorClass.clsEnumErrLvl.eAPPLog, "frmDelCards_Sort - PopulateCardType_Card : " & ex.Message)
        Finally
            DBConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Used when the owner is a frmDelCards. It builds the card condition, runs a join of Cards and
    ''' Personnel, and copies the rows into the owner's dgvActualCards_Info.
    ''' </summary>
    Public Sub ShowInDgvCard()
        Dim Query, Condition As String
        Dim FRmCard As frmDelCards = Owner
        Dim _dataset As DataSet
        Condition = Nothing
        _dataset = New DataSet()


        Dim DBConn As New clsDatabase
        DBConn.DBServer = DBPath
        Try
            Call GetCardCondition(Condition)
            ' The LEFT OUTER JOIN keeps cards with no matching Personnel row. Condition always
            ' ends in a space, so "ORDER BY" can follow it directly; when it is Nothing the
            ' concatenation adds no WHERE, and every card is returned.
            Query = "SELECT Cards.CardNo as [Card No], Cards.StaffNo as [Staff No], Personnel.Name as [Staff Name] FROM Cards LEFT OUTER JOIN Personnel ON Cards.StaffNo = Personnel.StaffNo " & Condition & "ORDER BY Cards.CardNo"

            If Not DBConn.ExecuteSQLTable(Query, _dataset) Then
                MsgBox("Unable to Retrieve card info from database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(ErrorClass.clsEnumErrLvl.eAPPLog, "frmDelCards_Sort - ShowInDgvCard : Failed to retrieve info from Cards table <" & Query & ">")
                Exit Try
            End If

            ' Existing rows are removed first, so each Done replaces the owner's list instead of
            ' adding to it.
            FRmCard.dgvActualCards_Info.Rows.Clear()

            ' Clear the Columns
            With FRmCard.dgvRmvCards_Info
                ' Removes every column by taking index 0 once for each column counted at the
                ' start. This happens only when the helper grid has more than two columns.
                If .ColumnCount > 2 Then
                    For i As Integer = 0 To .ColumnCount - 1
                        .Columns.RemoveAt(0)
                    Next
                End If

                ' The helper grid is bound only so the result can be read by column position: 0
                ' card number, 1 staff number and 2 staff name, in the order of the SELECT
                ' aliases.
                .DataSource = _dataset.Tables(0)

                For i As Integer = 0 To .RowCount - 1
                    Dim CardNo As String = Trim(.Item(0, i).Value)
                    Dim StaffNo As String = Trim(.Item(1, i).Value)
                    Dim StaffName As String = Nothing
                    ' Staff number "000000", or a name that is DBNull because no Personnel row
                    ' matched, is shown as the text "NULL". AndAlso stops Trim from being called
                    ' on the DBNull value.
                    If StaffNo <> "000000" AndAlso Not IsDBNull(.Item(2, i).Value) Then
                        StaffName = Trim(.Item(2, i).Value)
                    Else
                        StaffName = "NULL"
                    End If
                    FRmCard.dgvActualCards_Info.Rows.Add(CardNo, StaffNo, StaffName)
                Next

                ' Unbinding empties the helper grid again once its rows have been copied.
                .DataSource = Nothing
            End With

            ' Reached only after a successful query and copy; the failure paths skip this owner
            ' call.
            FRmCard.SetDelCardsControl()

        Catch ex As Exception
            LOG.WriteErrLog(ErrorClass.clsEnumErrLvl.eAPPLog, "frmDelCards_Sort - ShowInDgvCard : " & ex.Message)
        Finally
            DBConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Used when the owner is a frmCards: only the WHERE text is built here, and the owner runs its
    ''' own query. The text names Cards. and Personnel. columns, so it fits only a query that joins
    ''' both tables under those names.
    ''' </summary>
    Private Sub ShowInCardDgv_Info()
        Dim FrmOwner As frmCards = Owner
        Dim Condition As String = Nothing

        GetCardCondition(Condition)
        FrmOwner.PopulateCardGrid(Condition)
    End Sub

    Private Sub ChkCardNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkCardNo.CheckedChanged
        '   Cards Card No
        CbbCardnoS.Enabled = ChkCardNo.Checked
        CbbCardnoE.Enabled = ChkCardNo.Checked
    End Sub

    Private Sub ChkStfNoCard_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkStfNoCard.CheckedChanged
        '   Check Staff No of Cards form
        CbbStfnoCardS.Enabled = ChkStfNoCard.Checked
        CbbStfnoCardE.Enabled = ChkStfNoCard.Checked
    End Sub

    Private Sub ChkStaffNameCard_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkStfNameCard.CheckedChanged
        '   Card Staff Name
        CbbStfNameCardS.Enabled = ChkStfNameCard.Checked
        CbbStfNameCardE.Enabled = ChkStfNameCard.Checked
    End Sub

    Private Sub ChkExpiryDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkExpiryDate.CheckedChanged
        '   Card Expiry Date
        DtpExpDateS.Enabled = ChkExpiryDate.Checked
        DtpExpDateE.Enabled = ChkExpiryDate.Checked
    End Sub

    Private Sub ChkCardType_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkCardType.CheckedChanged
        '   Card Type
        CbbCardTypeS.Enabled = ChkCardType.Checked
        CbbCardTypeE.Enabled = ChkCardType.Checked
    End Sub

    ''' <summary>
    ''' Keeps the start index at or below the end index. For example, moving start to 5 while end is
    ''' 3 sets end to 5. That assignment raises this handler again for the end combo, but 5 &lt; 5
    ''' is false, so it stops after one pass.
    ''' </summary>
    Private Sub CbbCardno_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CbbCardnoE.SelectedIndexChanged, CbbCardnoS.SelectedIndexChanged
        Dim ComboBox As ComboBox
        ComboBox = sender

        If ComboBox.Name = CbbCardnoS.Name And CbbCardnoS.SelectedIndex > CbbCardnoE.SelectedIndex Then
            CbbCardnoE.SelectedIndex = ComboBox.SelectedIndex
        ElseIf ComboBox.Name = CbbCardnoE.Name And CbbCardnoE.SelectedIndex < CbbCardnoS.SelectedIndex Then
            CbbCardnoS.SelectedIndex = ComboBox.SelectedIndex
        End If

    End Sub

    Private Sub CbbStfnoCard_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CbbStfnoCardS.SelectedIndexChanged, CbbStfnoCardE.SelectedIndexChanged
        Dim ComboBox As ComboBox
        ComboBox = sender

        If ComboBox.Name = CbbStfnoCardS.Name And CbbStfnoCardS.SelectedIndex > CbbStfnoCardE.SelectedIndex Then
            CbbStfnoCardE.SelectedIndex = ComboBox.SelectedIndex
        ElseIf ComboBox.Name = CbbStfnoCardE.Name And CbbStfnoCardE.SelectedIndex < CbbStfnoCardS.SelectedIndex Then
            CbbStfnoCardS.SelectedIndex = ComboBox.SelectedIndex
        End If

    End Sub

    Private Sub CbbStfNameCard_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CbbStfNameCardE.SelectedIndexChanged, CbbStfNameCardS.SelectedIndexChanged
        Dim ComboBox As ComboBox
        ComboBox = sender

        If ComboBox.Name = CbbStfNameCardS.Name And CbbStfNameCardS.SelectedIndex > CbbStfNameCardE.SelectedIndex Then
            CbbStfNameCardE.SelectedIndex = ComboBox.SelectedIndex
        ElseIf ComboBox.Name = CbbStfNameCardE.Name And CbbStfNameCardE.SelectedIndex < CbbStfNameCardS.SelectedIndex Then
            CbbStfNameCardS.SelectedIndex = ComboBox.SelectedIndex
        End If

    End Sub

    ''' <summary>
    ''' The same ordering rule for the expiry pickers, comparing full DateTime values. Moving start
    ''' past end drags end to the same value, and moving end before start drags start back to it.
    ''' </summary>
    Private Sub DtpExpDateS_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtpExpDateS.ValueChanged, DtpExpDateE.ValueChanged
        Dim DateTimePicker As DateTimePicker
        DateTimePicker = sender

        If DateTimePicker.Name = DtpExpDateS.Name And DtpExpDateS.Value > DtpExpDateE.Value Then
            DtpExpDateE.Value = DateTimePicker.Value
        ElseIf DateTimePicker.Name = DtpExpDateE.Name And DtpExpDateE.Value < DtpExpDateS.Value Then
            DtpExpDateS.Value = DateTimePicker.Value
        End If

    End Sub

    ''' <summary>
    ''' Keeps the card-type start index at or below the end index, in the same way as the
    ''' card-number pair.
    ''' </summary>
    Private Sub CbbCardType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CbbCardTypeS.SelectedIndexChanged, CbbCardTypeE.SelectedIndexChanged
        Dim ComboBox As ComboBox
        ComboBox = sender

        If ComboBox.Name = CbbCardTypeS.Name And CbbCardTypeS.SelectedIndex > CbbCardTypeE.SelectedIndex Then
            CbbCardTypeE.SelectedIndex = ComboBox.SelectedIndex
        ElseIf ComboBox.Name = CbbCardTypeE.Name And CbbCardTypeE.SelectedIndex < CbbCardTypeS.SelectedIndex Then
            CbbCardTypeS.SelectedIndex = ComboBox.SelectedIndex
        End If

    End Sub

    ' Personnel Management
    ' Get Value Array
    Private Sub GetPersonnelValue()

        ' Fills the personnel-page staff number and name pairs; the department and position pairs
        ' on that page were filled at load.
        PopulateStaffno_Personnel()
        PopulateStaffname_Personnel()

    End Sub

    Private Sub PopulateStaffno_Personnel()
        Dim Query As String = ""
        ' All staff numbers are listed, without DISTINCT, in StaffNo order.
        Query = "SELECT StaffNo FROM Personnel ORDER BY StaffNo"

        Dim PersonnelInfoArr As String()
        Dim strReturnedArray As New ArrayList
        Dim DBConn As New clsDatabase

        DBConn.DBServer = DBPath

        Try
            If Not DBConn.ExecuteSQLQuery(Query, strReturnedArray) Then
                MsgBox("Unable to retrieve staff no from database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(ErrorClass.clsEnumErrLvl.eAPPLog, "frmDelCards_Sort - PopulateStaffno_Personnel : Failed to retrieve info from Cards table <" & Query & ">")
                Exit Try
            End If

            If strReturnedArray.Count > 0 Then
                For i As Integer = 0 To strReturnedArray.Count - 1
                    PersonnelInfoArr = Split(strReturnedArray(i), "|")
                    CbbStfnoPerS.Items.Add(PersonnelInfoArr(0))
                    CbbStfnoPerE.Items.Add(PersonnelInfoArr(0))
                Next
                CbbStfnoPerS.SelectedIndex = 0
                CbbStfnoPerE.SelectedIndex = CbbStfnoPerE.Items.Count - 1
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorClass.clsEnumErrLvl.eAPPLog, "frmDelCards_Sort - PopulateStaffno_Personnel : " & ex.Message)
        Finally
            DBConn.Close()
        End Try


    End Sub

    Private Sub PopulateStaffname_Personnel()
        Dim Query As String = ""
        ' All personnel names are listed, sorted, without DISTINCT, so a repeated name appears
        ' once per person.
        Query = "SELECT Name FROM Personnel ORDER BY Name"

        Dim PersonnelInfoArr As String()
        Dim strReturnedArray As New ArrayList
        Dim DBConn As New clsDatabase

        DBConn.DBServer = DBPath

        Try
            If Not DBConn.ExecuteSQLQuery(Query, strReturnedArray) Then
                MsgBox("Unable to retrieve staff name from database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(ErrorClass.clsEnumErrLvl.eAPPLog, "frmDelCards_Sort - PopulateStaffname_Personnel : Failed to retrieve info from Personnel table <" & Query & ">")
                Exit Try
            End If

            If strReturnedArray.Count > 0 Then
                For i As Integer = 0 To strReturnedArray.Count - 1
                    PersonnelInfoArr = Split(strReturnedArray(i), "|")
                    CbbStfnamePerS.Items.Add(PersonnelInfoArr(0))
                    CbbStfnamePerE.Items.Add(PersonnelInfoArr(0))
                Next
                CbbStfnamePerS.SelectedIndex = 0
                CbbStfnamePerE.SelectedIndex = CbbStfnoPerE.Items.Count - 1
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorClass.clsEnumErrLvl.eAPPLog, "frmDelCards_Sort - PopulateStaffname_Personnel : " & ex.Message)
        Finally
            DBConn.Close()
        End Try

    End Sub


    ''' <summary>
    ''' Used when the owner is a frmDelCards. It runs the personnel query with the built condition
    ''' and copies staff number and name into the owner's dgvActualPersonnel_Info.
    ''' </summary>
    Private Sub ShowInDgvPersonnel()
        Dim FrmPersonnel As frmDelCards = Owner
        Dim Query, Condition, StaffNo, StaffName As String
        Dim _dataset As New DataSet()
        Condition = Nothing
        Query = Nothing

        Dim DBConn As New clsDatabase
        DBConn.DBServer = DBPath

        Try
            Call GetPersonnelCondition(Condition)

            ' The condition qualifies its columns with Personnel., which matches the single table
            ' named in FROM; a missing condition returns every person.
            Query = "SELECT StaffNo AS [Staff No], Name AS [Staff Name] FROM Personnel " & Condition & "ORDER BY StaffNo"

            If Not DBConn.ExecuteSQLTable(Query, _dataset) Then
                MsgBox("Unable to retrieve personnel info from database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(ErrorClass.clsEnumErrLvl.eAPPLog, "frmDelCards_Sort - Failed to retrieve info from Personnel table <" & Query & ">")
                Exit Try
            End If

            FrmPersonnel.dgvActualPersonnel_Info.Rows.Clear()

            ' Clear the Columns
            With FrmPersonnel.dgvRmvPersonnel_Info
                ' Here the columns are cleared only when the helper grid has more than one column,
                ' using the same remove-index-0 loop as the card grid.
                If .ColumnCount > 1 Then
                    For i As Integer = 0 To .ColumnCount - 1
                        .Columns.RemoveAt(0)
                    Next
                End If

                .DataSource = _dataset.Tables(0)

                ' Each bound row is read by position (0 staff number, 1 name), trimmed and added
                ' to the owner's visible grid.
                For i As Integer = 0 To .RowCount - 1
                    StaffNo = Trim(.Item(0, i).Value)
                    StaffName = Trim(.Item(1, i).Value)
                    FrmPersonnel.dgvActualPersonnel_Info.Rows.Add(StaffNo, StaffName)
                Next

                .DataSource = Nothing

            End With


            ' Reached only when the query and copy succeed.
            FrmPersonnel.SetDelPersonnelControl()

        Catch ex As Exception
            LOG.WriteErrLog(ErrorClass.clsEnumErrLvl.eAPPLog, "frmDelCards_Sort - ShowInDgvPersonnel : " & ex.Message)
        Finally
            DBConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' For a frmCards owner, only the condition text is passed to PopulatePersonnelGrid, which runs
    ''' the query itself.
    ''' </summary>
    Private Sub ShowInPersonnelDgv_Info()
        Dim Condition As String = Nothing

        Dim FrmPersonnel As frmCards = Owner
        GetPersonnelCondition(Condition)
        FrmPersonnel.PopulatePersonnelGrid(Condition)
    End Sub

    Private Sub ChkStffnoPer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkStfnoPer.CheckedChanged
        '   Personnel Staff No
        CbbStfnoPerS.Enabled = ChkStfnoPer.Checked
        CbbStfnoPerE.Enabled = ChkStfnoPer.Checked
    End Sub

    Private Sub ChkStfnamePer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkStfnamePer.CheckedChanged
        '   Personnel Staff Name
        CbbStfnamePerS.Enabled = ChkStfnamePer.Checked
        CbbStfnamePerE.Enabled = ChkStfnamePer.Checked
    End Sub

    Private Sub ChkDeptTagPer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkDeptTagPer.CheckedChanged
        '   Personnel Department Tag
        CbbDeptTagPerS.Enabled = ChkDeptTagPer.Checked
        CbbDeptTagPerE.Enabled = ChkDeptTagPer.Checked
    End Sub

    Private Sub ChkPostTagPer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkPostTagPer.CheckedChanged
        '   Personnel Position Tag
        CbbPostTagPerS.Enabled = ChkPostTagPer.Checked
        CbbPostTagPerE.Enabled = ChkPostTagPer.Checked
    End Sub

    Private Sub CbbStfnoPer_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CbbStfnoPerS.SelectedIndexChanged, CbbStfnoPerE.SelectedIndexChanged
        Dim ComboBox As ComboBox
        ComboBox = sender

        If ComboBox.Name = CbbStfnoPerS.Name And CbbStfnoPerS.SelectedIndex > CbbStfnoPerE.SelectedIndex Then
            CbbStfnoPerE.SelectedIndex = ComboBox.SelectedIndex
        ElseIf ComboBox.Name = CbbStfnoPerE.Name And CbbStfnoPerE.SelectedIndex < CbbStfnoPerS.SelectedIndex Then
            CbbStfnoPerS.SelectedIndex = ComboBox.SelectedIndex
        End If

    End Sub

    Private Sub CbbStfnamePer_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CbbStfnamePerS.SelectedIndexChanged, CbbStfnamePerE.SelectedIndexChanged
        Dim ComboBox As ComboBox
        ComboBox = sender

        If ComboBox.Name = CbbStfnamePerS.Name And CbbStfnamePerS.SelectedIndex > CbbStfnamePerE.SelectedIndex Then
            CbbStfnamePerE.SelectedIndex = ComboBox.SelectedIndex
        ElseIf ComboBox.Name = CbbStfnamePerE.Name And CbbStfnamePerE.SelectedIndex < CbbStfnamePerS.SelectedIndex Then
            CbbStfnamePerS.SelectedIndex = ComboBox.SelectedIndex
        End If

    End Sub

    ''' <summary>
    ''' Indexes are compared instead of values. The items were added in DeptTagList order, which
    ''' follows the tags sorted by the query, so a larger index always means a later tag.
    ''' </summary>
    Private Sub CbbDeptTagPer_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CbbDeptTagPerE.SelectedIndexChanged, CbbDeptTagPerS.SelectedIndexChanged
        Dim ComboBox As ComboBox
        ComboBox = sender

        If ComboBox.Name = CbbDeptTagPerS.Name And CbbDeptTagPerS.SelectedIndex > CbbDeptTagPerE.SelectedIndex Then
            CbbDeptTagPerE.SelectedIndex = ComboBox.SelectedIndex
        ElseIf ComboBox.Name = CbbDeptTagPerE.Name And CbbDeptTagPerE.SelectedIndex < CbbDeptTagPerS.SelectedIndex Then
            CbbDeptTagPerS.SelectedIndex = ComboBox.SelectedIndex
        End If
    End Sub

    ''' <summary>
    ''' The same index ordering for the position pair on the personnel page; its items follow
    ''' PostTagList order.
    ''' </summary>
    Private Sub CbbPostTagPer_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CbbPostTagPerS.SelectedIndexChanged, CbbPostTagPerE.SelectedIndexChanged
        Dim ComboBox As ComboBox
        ComboBox = sender

        If ComboBox.Name = CbbPostTagPerS.Name And CbbPostTagPerS.SelectedIndex > CbbPostTagPerE.SelectedIndex Then
            CbbPostTagPerE.SelectedIndex = ComboBox.SelectedIndex
        ElseIf ComboBox.Name = CbbPostTagPerE.Name And CbbPostTagPerE.SelectedIndex < CbbPostTagPerS.SelectedIndex Then
            CbbPostTagPerS.SelectedIndex = ComboBox.SelectedIndex
        End If

    End Sub

    ' Departement Management
    Private Sub PopulateComboBoxDepartment()
        ' Reads tag and description pairs, ordered by tag, for all department pickers on every
        ' page.
        Dim Query As String = ""
        Query = "SELECT DeptTag, DeptDesc FROM Department ORDER BY DeptTag"

        Dim DeptInfoArr As String()
        Dim strReturnedArray As New ArrayList
        Dim DBConn As New clsDatabase

        DBConn.DBServer = DBPath
        Try
            If Not DBConn.ExecuteSQLQuery(Query, strReturnedArray) Then
                MsgBox("Unable to retrieve department tag from database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(ErrorClass.clsEnumErrLvl.eAPPLog, "frmDelCards_Sort - PopulateComboBoxDepartment : Failed to retrieve info from Department table <" & Query & ">")
                Exit Try
            End If

            If strReturnedArray.Count > 0 Then
                For i As Integer = 0 To strReturnedArray.Count - 1
                    ' For entries "D1|Admin" and "D2|Sales", DeptTagList becomes D1, D2. The card
                    ' and personnel combos show Admin and Sales, and the department-page combos
                    ' show D1 and D2, so index 1 maps to tag D2 everywhere.
                    DeptInfoArr = Split(strReturnedArray(i), "|")
                    DeptTagList.Add(DeptInfoArr(0))
                    cbbCards_DeptS.Items.Add(DeptInfoArr(1))
                    cbbCards_DeptE.Items.Add(DeptInfoArr(1))
                    CbbDeptTagPerS.Items.Add(DeptInfoArr(1))
                    CbbDeptTagPerE.Items.Add(DeptInfoArr(1))
                    CbbDeptTagDeptS.Items.Add(DeptInfoArr(0))
                    CbbDeptTagDeptE.Items.Add(DeptInfoArr(0))
                Next

                cbbCards_DeptS.SelectedIndex = 0
                cbbCards_DeptE.SelectedIndex = cbbCards_DeptE.Items.Count - 1
                CbbDeptTagPerS.SelectedIndex = 0
                ' The row count equals the number of items added, so this also selects the last
                ' entry.
                CbbDeptTagPerE.SelectedIndex = strReturnedArray.Count - 1
                CbbDeptTagDeptS.SelectedIndex = 0
                CbbDeptTagDeptE.SelectedIndex = CbbDeptTagDeptE.Items.Count - 1
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorClass.clsEnumErrLvl.eAPPLog, "frmDelCards_Sort - PopulateDeptTag_Dept : " & ex.Message)
        Finally
            DBConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Used when the owner is a frmDelCards. It filters Department by tag range and copies tag and
    ''' description into the owner's dgvActualDept_Info.
    ''' </summary>
    Private Sub ShowInDgvDept()
        Dim FrmDept As frmDelCards = Owner
        Dim Query, Condition, DeptTag, DeptDesc As String
        Condition = Nothing

        Dim _dataset As New DataSet()
        Dim DBConn As New clsDatabase
        DBConn.DBServer = DBPath

        Try
            If ChkDeptTagDept.Checked Then
                ' The department-page combos hold the tags themselves, so SelectedItem can be
                ' quoted directly. The bounds are inclusive and compared by SQL text ordering.
                Condition = "WHERE (DeptTag >= '" & SqlText(CbbDeptTagDeptS.SelectedItem) & "' AND DeptTag <= '" & SqlText(CbbDeptTagDeptE.SelectedItem) & "') "
            End If

            Query = "SELECT DeptTag AS [Department Tag], DeptDesc AS [Description] FROM Department " & Condition & "ORDER BY DeptTag"

            If Not DBConn.ExecuteSQLTable(Query, _dataset) Then
                MsgBox("Unable to retrieve department info from database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(ErrorClass.clsEnumErrLvl.eAPPLog, "frmDelCards_Sort - ShowInDgvDept : Failed to retrieve info from Department table <" & Query & ">")
                Exit Try
            End If

            ' Clear it First
            FrmDept.dgvActualDept_Info.Rows.Clear()


            ' Clear the Columns
            With FrmDept.dgvRmvDept_Info
                If .ColumnCount > 1 Then
                    For i As Integer = 0 To .ColumnCount - 1
                        .Columns.RemoveAt(0)
                    Next
                End If

                ' Column 0 is the tag and column 1 the description, following the SELECT aliases.
                .DataSource = _dataset.Tables(0)

                For i As Integer = 0 To .RowCount - 1
                    DeptTag = Trim(.Item(0, i).Value)
                    DeptDesc = Trim(.Item(1, i).Value)
                    FrmDept.dgvActualDept_Info.Rows.Add(DeptTag, DeptDesc)
                Next

                .DataSource = Nothing

            End With


            ' Skipped when the query fails, because Exit Try jumps past it.
            FrmDept.SetDeldeptControl()

        Catch ex As Exception
            LOG.WriteErrLog(ErrorClass.clsEnumErrLvl.eAPPLog, "frmDelCards_Sort - ShowInDgvDept : " & ex.Message)
        Finally
            DBConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' For a frmCards owner. The tag is read through DeptTagList by index, which gives the same
    ''' value as SelectedItem because both were filled from the same row in the same order. Any
    ''' exception here is only logged, and the owner grid is left as it was.
    ''' </summary>
    Private Sub ShowInDeptDgv_Info()
        Try
            Dim FrmDept As frmCards = Owner
            Dim Condition As String = Nothing
            If ChkDeptTagDept.Checked Then
                Condition = "WHERE (DeptTag >= '" & SqlText(DeptTagList.Item(CbbDeptTagDeptS.SelectedIndex)) & "' AND DeptTag <= '" & SqlText(DeptTagList(CbbDeptTagDeptE.SelectedIndex)) & "') "
            End If
            FrmDept.PopulateDeptDataGrid(Condition)
        Catch ex As Exception
            LOG.WriteErrLog(ErrorClass.clsEnumErrLvl.eAPPLog, "frmDelCards_Sort() - ShowInDeptDgv_Info: " & ex.Message)
        End Try
    End Sub

    Private Sub ChkDeptTagDept_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkDeptTagDept.CheckedChanged
        '   Department Department Tag
        CbbDeptTagDeptS.Enabled = ChkDeptTagDept.Checked
        CbbDeptTagDeptE.Enabled = ChkDeptTagDept.Checked
    End Sub

    ''' <summary>
    ''' Keeps the department-tag start index at or below the end index, using the same re-entrant
    ''' pattern as the card-number pair.
    ''' </summary>
    Private Sub CbbDeptTagDept_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CbbDeptTagDeptE.SelectedIndexChanged, CbbDeptTagDeptS.SelectedIndexChanged
        Dim ComboBox As ComboBox
        ComboBox = sender

        If ComboBox.Name = CbbDeptTagDeptS.Name And CbbDeptTagDeptS.SelectedIndex > CbbDeptTagDeptE.SelectedIndex Then
            CbbDeptTagDeptE.SelectedIndex = ComboBox.SelectedIndex
        ElseIf ComboBox.Name = CbbDeptTagDeptE.Name And CbbDeptTagDeptE.SelectedIndex < CbbDeptTagDeptS.SelectedIndex Then
            CbbDeptTagDeptS.SelectedIndex = ComboBox.SelectedIndex
        End If

    End Sub

    Private Sub PopulateComboBoxPosition()
        Dim Query As String = ""
        ' The same scheme as the department load: PostTagList receives the tags, the card and
        ' personnel position combos show descriptions, and the position-page combos show tags.
        Query = "SELECT PostTag, PostDesc FROM Position ORDER BY PostTag"

        Dim PostInfoArr As String()
        Dim strReturnedArray As New ArrayList
        Dim DBConn As New clsDatabase

        DBConn.DBServer = DBPath
        Try
            If Not DBConn.ExecuteSQLQuery(Query, strReturnedArray) Then
                MsgBox("Unable to retrieve position tag from database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(ErrorClass.clsEnumErrLvl.eAPPLog, "frmDelCards_Sort - PopulateComboBoxPosition : Failed to retrieve info from Position table <" & Query & ">")
                Exit Try
            End If

            If strReturnedArray.Count > 0 Then
                For i As Integer = 0 To strReturnedArray.Count - 1
                    PostInfoArr = Split(strReturnedArray(i), "|")
                    PostTagList.Add(PostInfoArr(0))
                    cbbCards_PostS.Items.Add(PostInfoArr(1))
                    cbbCards_PostE.Items.Add(PostInfoArr(1))
                    CbbPostTagPerS.Items.Add(PostInfoArr(1))
                    CbbPostTagPerE.Items.Add(PostInfoArr(1))
                    CbbPostTagPostS.Items.Add(PostInfoArr(0))
                    CbbPostTagPostE.Items.Add(PostInfoArr(0))
                Next
                cbbCards_PostS.SelectedIndex = 0
                cbbCards_PostE.SelectedIndex = cbbCards_PostE.Items.Count - 1
                CbbPostTagPerS.SelectedIndex = 0
                CbbPostTagPerE.SelectedIndex = strReturnedArray.Count - 1
                CbbPostTagPostS.SelectedIndex = 0
                CbbPostTagPostE.SelectedIndex = CbbPostTagPostE.Items.Count - 1
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorClass.clsEnumErrLvl.eAPPLog, "frmDelCards_Sort - PopulatePostTag_Post : " & ex.Message)
        Finally
            DBConn.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Used when the owner is a frmDelCards. It filters Position by tag range and copies tag and
    ''' description into the owner's dgvActualPost_Info.
    ''' </summary>
    Private Sub ShowInDgvPost()
        Dim FrmPost As frmDelCards = Owner
        Dim Query, Condition, PostTag, PostDesc As String
        Condition = Nothing

        Dim _DataSet As New DataSet()
        Dim DBConn As New clsDatabase
        DBConn.DBServer = DBPath

        Try
            If ChkPostTagPost.Checked Then
                ' The position-page combo items are the tags themselves, so SelectedItem gives the
                ' bound directly.
                Condition = "WHERE (PostTag >= '" & SqlText(CbbPostTagPostS.SelectedItem) & "' AND PostTag <= '" & SqlText(CbbPostTagPostE.SelectedItem) & "') "
            End If

            Query = "SELECT PostTag AS [Position Tag], PostDesc AS [Description] FROM Position " & Condition & "ORDER BY PostTag"

            If Not DBConn.ExecuteSQLTable(Query, _DataSet) Then
                MsgBox("Unable to retrieve position info from database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(ErrorClass.clsEnumErrLvl.eAPPLog, "frmDelCards_Sort - ShowInDgvPost : Failed to retrieve info from Position table <" & Query & ">")
                Exit Try
            End If

            FrmPost.dgvActualPost_Info.Rows.Clear()

            ' Clear the Columns
            With FrmPost.dgvRmvPost_Info
                If .ColumnCount > 1 Then
                    For i As Integer = 0 To .ColumnCount - 1
                        .Columns.RemoveAt(0)
                    Next
                End If

                .DataSource = _DataSet.Tables(0)

                For i As Integer = 0 To .RowCount - 1
                    PostTag = Trim(.Item(0, i).Value)
                    PostDesc = Trim(.Item(1, i).Value)
                    FrmPost.dgvActualPost_Info.Rows.Add(PostTag, PostDesc)
                Next

                .DataSource = Nothing

            End With

            FrmPost.SetDelPostControl()

        Catch ex As Exception
            LOG.WriteErrLog(ErrorClass.clsEnumErrLvl.eAPPLog, "frmDelCards_Sort - ShowInDgvPost : " & ex.Message)
        Finally
            DBConn.Close()
        End Try


    End Sub

    ''' <summary>
    ''' For a frmCards owner. The tags are read from PostTagList by index. Unlike the department
    ''' variant there is no Try here, so an exception reaches the button handler.
    ''' </summary>
    Private Sub ShowInPostDgv_Info()
        Dim FrmPos As frmCards = Owner
        Dim Condition As String = Nothing

        If ChkPostTagPost.Checked Then
            Condition = "WHERE (PostTag >= '" & SqlText(PostTagList(CbbPostTagPostS.SelectedIndex)) & "' AND PostTag <= '" & SqlText(PostTagList(CbbPostTagPostE.SelectedIndex)) & "') "
        End If
        FrmPos.PopulateDataGridPosition(Condition)
    End Sub

    Private Sub ChkPostTagPost_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkPostTagPost.CheckedChanged
        '   Position Position Tag
        CbbPostTagPostS.Enabled = ChkPostTagPost.Checked
        CbbPostTagPostE.Enabled = ChkPostTagPost.Checked
    End Sub

    ''' <summary>
    ''' Keeps the position-tag start index at or below the end index.
    ''' </summary>
    Private Sub CbbPostTagPost_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CbbPostTagPostS.SelectedIndexChanged, CbbPostTagPostE.SelectedIndexChanged
        Dim ComboBox As ComboBox
        ComboBox = sender

        If ComboBox.Name = CbbPostTagPostS.Name And CbbPostTagPostS.SelectedIndex > CbbPostTagPostE.SelectedIndex Then
            CbbPostTagPostE.SelectedIndex = ComboBox.SelectedIndex
        ElseIf ComboBox.Name = CbbPostTagPostE.Name And CbbPostTagPostE.SelectedIndex < CbbPostTagPostS.SelectedIndex Then
            CbbPostTagPostS.SelectedIndex = ComboBox.SelectedIndex
        End If

    End Sub

    Private Sub BtnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDone.Click
        ' The owner's Name chooses the path, and [Type] chooses the list. An owner with any other
        ' name gets nothing applied, but the form still closes.
        If Owner.Name = "frmCards" Then
            Select Case [Type]
                Case 0
                    ShowInCardDgv_Info()
                Case 1
                    ShowInPersonnelDgv_Info()
                Case 2
                    ShowInDeptDgv_Info()
                Case 3
                    ShowInPostDgv_Info()
            End Select
        ElseIf Owner.Name = "frmDelCards" Then
            Select Case [Type]
                Case 0
                    ShowInDgvCard()
                Case 1
                    ShowInDgvPersonnel()
                Case 2
                    ShowInDgvDept()
                Case 3
                    ShowInDgvPost()
            End Select
        End If
        ' Disposing after Close releases the form, so the caller needs a new instance for the next
        ' sort.
        Me.Close()
        Me.Dispose()
    End Sub

    ' Control
    Private Sub SetControl()
        ' Cards
        ChkCardNo.Checked = False
        ChkStfNoCard.Checked = False
        ChkStfNameCard.Checked = False
        ChkExpiryDate.Checked = False
        ChkCardType.Checked = False

        ' Personnel
        ChkStfnoPer.Checked = False
        ChkStfnamePer.Checked = False
        ChkDeptTagPer.Checked = False
        ChkPostTagPer.Checked = False

        ' Department
        ChkDeptTagDept.Checked = False
        ChkPostTagPost.Checked = False
    End Sub

    ' Cards
    Private Sub cbbCards_DeptS_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbbCards_DeptS.SelectedIndexChanged, cbbCards_DeptE.SelectedIndexChanged
        ' sender is an Object here, so Name and SelectedIndex are resolved at run time and matched
        ' against literal control names. A renamed control would no longer match either case, and
        ' the pair would stop being kept in order.
        Select Case sender.name
            Case "cbbCards_DeptS"
                If sender.selectedindex > cbbCards_DeptE.SelectedIndex Then
                    cbbCards_DeptE.SelectedIndex = sender.selectedindex
                End If
            Case "cbbCards_DeptE"
                If sender.selectedindex < cbbCards_DeptS.SelectedIndex Then
                    cbbCards_DeptS.SelectedIndex = sender.selectedindex
                End If
        End Select
    End Sub

    Private Sub cbbCards_PostS_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbbCards_PostS.SelectedIndexChanged, cbbCards_PostE.SelectedIndexChanged
        ' Keeps the card-page position start index at or below the end index; the index order
        ' follows PostTagList.
        Select Case sender.name
            Case "cbbCards_PostS"
                If sender.selectedindex > cbbCards_PostE.SelectedIndex Then
                    cbbCards_PostE.SelectedIndex = cbbCards_PostS.SelectedIndex
                End If
            Case "cbbCards_PostE"
                If sender.selectedindex < cbbCards_PostS.SelectedIndex Then
                    cbbCards_PostS.SelectedIndex = cbbCards_PostE.SelectedIndex
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Enables the department range pair only while its box is ticked; GetCardCondition reads the
    ''' same box to decide whether the range is applied.
    ''' </summary>
    Private Sub chkCards_Dept_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCards_Dept.CheckedChanged
        cbbCards_DeptS.Enabled = chkCards_Dept.Checked
        cbbCards_DeptE.Enabled = chkCards_Dept.Checked
    End Sub

    Private Sub chkCards_Post_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCards_Post.CheckedChanged
        cbbCards_PostS.Enabled = chkCards_Post.Checked
        cbbCards_PostE.Enabled = chkCards_Post.Checked
    End Sub

    ''' <summary>
    ''' Builds the WHERE text for cards from every ticked box, in a fixed order: card number, staff
    ''' number, name, expiry, type, department, door, lift, position. For example, ticking only card
    ''' number and card type gives "WHERE (Cards.CardNo &gt;= 'a' AND Cards.CardNo &lt;= 'b') AND
    ''' (Cards.CardType &gt;= 'x' AND Cards.CardType &lt;= 'y') ". With nothing ticked, Condition is
    ''' left as the caller passed it.
    ''' </summary>
    Private Sub GetCardCondition(ByRef Condition As String)
        Dim [Operator] As String = Nothing
        Try
            ' Or evaluates every box; "WHERE " is written only if at least one filter is active,
            ' so an empty WHERE clause is never produced.
            If ChkCardNo.Checked Or _
            ChkStfNoCard.Checked Or _
            ChkStfNameCard.Checked Or _
            ChkExpiryDate.Checked Or _
            ChkCardType.Checked Or _
            chkCards_Dept.Checked Or _
            chkCards_Post.Checked Or _
            chkDoorAcc.Checked Or _
            chkLiftAcc.Checked Then

                Condition = "WHERE "

                If ChkCardNo.Checked Then
                    Condition = Condition & "(Cards.CardNo >= '" & SqlText(CbbCardnoS.SelectedItem) & "' AND Cards.CardNo <= '" & SqlText(CbbCardnoE.SelectedItem) & "') "
                End If

                If ChkStfNoCard.Checked Then
                    ' [Operator] starts as Nothing, which concatenates as empty text, and becomes
                    ' "AND " once any earlier filter in the order is ticked. Each block tests only
                    ' the boxes that come before it, so the first clause has no leading AND.
                    If ChkCardNo.Checked Then
                        [Operator] = "AND "
                    End If

                    Condition = Condition & [Operator] & "(Cards.StaffNo >= '" & SqlText(CbbStfnoCardS.SelectedItem) & "' AND Cards.StaffNo <= '" & SqlText(CbbStfnoCardE.SelectedItem) & "') "
                End If

                If ChkStfNameCard.Checked Then

                    If ChkCardNo.Checked Or ChkStfNoCard.Checked Then
                        [Operator] = "AND "
                    End If
                    Condition = Condition & [Operator] & "(Personnel.Name >= '" & SqlText(CbbStfNameCardS.SelectedItem) & "' AND Personnel.Name <= '" & SqlText(CbbStfNameCardE.SelectedItem) & "') "
                End If

                If ChkExpiryDate.Checked Then

                    If (ChkCardNo.Checked Or ChkStfNoCard.Checked Or ChkStfNameCard.Checked) Then
                        [Operator] = "AND "
                    End If
                    ' The expiry bounds are written as eight-digit year-month-day text, so the
                    ' column is compared against that text form.
                    Condition = String.Concat(Condition, [Operator], "(Cards.Expiry_Date >= '", DtpExpDateS.Value.ToString("yyyyMMdd"), "' AND Cards.Expiry_Date <= '", DtpExpDateE.Value.ToString("yyyyMMdd"), "') ")
                End If

                If ChkCardType.Checked Then
                    If ChkCardNo.Checked Or ChkStfNoCard.Checked Or ChkStfNameCard.Checked Or ChkExpiryDate.Checked Then
                        [Operator] = "AND "
                    End If
                    Condition = Condition & [Operator] & "(Cards.CardType >= '" & SqlText(CbbCardTypeS.SelectedItem) & "' AND Cards.CardType <= '" & SqlText(CbbCardTypeE.SelectedItem) & "') "
                End If


                If chkCards_Dept.Checked Then
                    If ChkCardNo.Checked Or ChkStfNoCard.Checked Or ChkStfNameCard.Checked Or ChkExpiryDate.Checked Or ChkCardType.Checked Then
                        [Operator] = "AND "
                    End If
                    ' Department bounds are tags taken from DeptTagList by the selected index,
                    ' while the combos themselves show descriptions.
                    Condition = Condition & [Operator] & "(Personnel.DeptTag >= '" & SqlText(DeptTagList(cbbCards_DeptS.SelectedIndex)) & "' AND Personnel.DeptTag <= '" & SqlText(DeptTagList(cbbCards_DeptE.SelectedIndex)) & "') "
                End If

                If chkDoorAcc.Checked Then
                    If ChkCardNo.Checked Or ChkStfNoCard.Checked Or ChkStfNameCard.Checked Or ChkExpiryDate.Checked Or ChkCardType.Checked Or chkCards_Dept.Checked Then
                        [Operator] = "AND "
                    End If
                    ' The door-access items are trimmed before quoting, so padded values from the
                    ' tag table compare without their spaces.
                    Condition = String.Concat(Condition, [Operator], "(Cards.AccTag >= '", SqlText(Trim(cbbDoorAccS.SelectedItem)), "' AND Cards.AccTag <= '", SqlText(Trim(cbbDoorAccE.SelectedItem)), "') ")
                End If

                If chkLiftAcc.Checked Then
                    If ChkCardNo.Checked Or ChkStfNoCard.Checked Or ChkStfNameCard.Checked Or ChkExpiryDate.Checked Or ChkCardType.Checked Or chkCards_Dept.Checked Or chkDoorAcc.Checked Then
                        [Operator] = "AND "
                    End If
                    Condition = String.Concat(Condition, [Operator], "(Cards.LiftAccTag >= '", SqlText(Trim(cbbLiftAccS.SelectedItem)), "' AND Cards.LiftAccTag <= '", SqlText(Trim(cbbLiftAccE.SelectedItem)), "') ")
                End If


                ' The position filter is appended last, so its operator test covers every other
                ' box, including door and lift access.
                If chkCards_Post.Checked Then
                    If ChkCardNo.Checked Or ChkStfNoCard.Checked Or ChkStfNameCard.Checked Or ChkExpiryDate.Checked Or ChkCardType.Checked Or chkCards_Dept.Checked Or chkDoorAcc.Checked Or chkLiftAcc.Checked Then
                        [Operator] = "AND "
                    End If

                    Condition = Condition & [Operator] & "(Personnel.PostTag >= '" & SqlText(PostTagList(cbbCards_PostS.SelectedIndex)) & "' AND Personnel.PostTag <= '" & SqlText(PostTagList(cbbCards_PostE.SelectedIndex)) & "') "
                End If
            End If
        Catch ex As Exception
            ' On an exception, Condition keeps whatever text had been built up to that point, and
            ' the exception is only logged.
            LOG.WriteErrLog(ErrorClass.clsEnumErrLvl.eAPPLog, "frmDelCards_Sort() - GetCardCondition(): " & ex.Message)
        End Try
    End Sub

    ' Personnel
    Private Function GetPersonnelCondition(ByRef Condition As String)
        ' Builds the personnel WHERE text in the order staff number, name, department, position,
        ' with the same leading-AND rule as GetCardCondition; all columns are qualified with
        ' Personnel.
        Dim [Operator] As String = Nothing
        Try
            If ChkStfnoPer.Checked Or _
            ChkStfnamePer.Checked Or _
            ChkDeptTagPer.Checked Or _
            ChkPostTagPer.Checked Then
                Condition = "WHERE "

                If ChkStfnoPer.Checked Then
                    Condition = Condition & "(Personnel.StaffNo >= '" & SqlText(CbbStfnoPerS.SelectedItem) & "' AND Personnel.StaffNo <= '" & SqlText(CbbStfnoPerE.SelectedItem) & "') "
                End If

                If ChkStfnamePer.Checked Then
                    If ChkStfnoPer.Checked Then
                        [Operator] = "AND "
                    End If
                    Condition = Condition & [Operator] & "(Personnel.Name >= '" & SqlText(CbbStfnamePerS.SelectedItem) & "' AND Personnel.Name <= '" & SqlText(CbbStfnamePerE.SelectedItem) & "') "
                End If

                If ChkDeptTagPer.Checked Then
                    If ChkStfnamePer.Checked Or ChkStfnoPer.Checked Then
                        [Operator] = "AND "
                    End If
                    ' The department and position bounds are mapped from combo index to tag
                    ' through the shared lists, as on the card page.
                    Condition = Condition & [Operator] & "(Personnel.DeptTag >= '" & SqlText(DeptTagList(CbbDeptTagPerS.SelectedIndex)) & "' AND Personnel.DeptTag <= '" & SqlText(DeptTagList(CbbDeptTagPerE.SelectedIndex)) & "') "
                End If

                If ChkPostTagPer.Checked Then
                    If ChkDeptTagPer.Checked Or ChkStfnamePer.Checked Or ChkStfnoPer.Checked Then
                        [Operator] = "AND "
                    End If

                    Condition = Condition & [Operator] & "(Personnel.PostTag >= '" & SqlText(PostTagList(CbbPostTagPerS.SelectedIndex)) & "' AND Personnel.PostTag <= '" & SqlText(PostTagList(CbbPostTagPerE.SelectedIndex)) & "') "
                End If

            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorClass.clsEnumErrLvl.eAPPLog, "frmDelCards_Sort() - GetPersonnelCondition(): " & ex.Message)
        End Try

        ' The same text is also written back through the ByRef parameter, and that parameter is
        ' what the callers use.
        Return Condition
    End Function

    ' Quotes a value for use inside a SQL string literal
    Private Function SqlText(ByVal Value As Object) As String
        ' CStr turns the combo item object into text, and each single quote is doubled, so "it's"
        ' becomes "it''s" inside the quoted bound.
        Return Replace(CStr(Value), "'", "''")
    End Function

    ' Staff Accessibility Tag
    Private Sub cbbDoorAccS_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbbDoorAccS.SelectedIndexChanged, cbbDoorAccE.SelectedIndexChanged
        ' Keeps the door-access start index at or below the end index, matching the sender by its
        ' literal control name.
        Select Case sender.Name
            Case "cbbDoorAccS"
                If cbbDoorAccS.SelectedIndex > cbbDoorAccE.SelectedIndex Then
                    cbbDoorAccE.SelectedIndex = cbbDoorAccS.SelectedIndex
                End If
            Case "cbbDoorAccE"
                If cbbDoorAccE.SelectedIndex < cbbDoorAccS.SelectedIndex Then
                    cbbDoorAccS.SelectedIndex = cbbDoorAccE.SelectedIndex
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Keeps the lift-access start index at or below the end index, in the same way as the door
    ''' pair.
    ''' </summary>
    Private Sub cbbLiftAccS_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbbLiftAccS.SelectedIndexChanged, cbbLiftAccE.SelectedIndexChanged
        Select Case sender.Name
            Case "cbbLiftAccS"
                If cbbLiftAccS.SelectedIndex > cbbLiftAccE.SelectedIndex Then
                    cbbLiftAccE.SelectedIndex = cbbLiftAccS.SelectedIndex
                End If
            Case "cbbLiftAccE"
                If cbbLiftAccE.SelectedIndex < cbbLiftAccS.SelectedIndex Then
                    cbbLiftAccS.SelectedIndex = cbbLiftAccE.SelectedIndex
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Enables the door-access pair only while its box is ticked; GetCardCondition adds the AccTag
    ''' range only when this box is checked.
    ''' </summary>
    Private Sub chkDoorAcc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDoorAcc.CheckedChanged
        cbbDoorAccS.Enabled = chkDoorAcc.Checked
        cbbDoorAccE.Enabled = chkDoorAcc.Checked
    End Sub

    Private Sub chkLiftAcc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLiftAcc.CheckedChanged
        cbbLiftAccS.Enabled = chkLiftAcc.Checked
        cbbLiftAccE.Enabled = chkLiftAcc.Checked
    End Sub

End Class
