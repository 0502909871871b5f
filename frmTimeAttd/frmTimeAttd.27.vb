Partial Public Class frmTimeAttd
    Inherits System.Windows.Forms.Form

    ' Edit puts the attendance editor into edit mode and keeps the grid's values for Cancel.
    Private Sub btnTA_AttdEditor_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTA_AttdEditor_Edit.Click
        SetAttdEditorControl("E"c)
        StoreAllCurrentValue()
    End Sub

    ' The report type picks the filter panel its report routine reads (btnTA_Rpt_View_Click
    ' order): 0 time sheet; 1, 2, 6 daily; 3, 5, 7 monthly; 4 monthly summary. The calendar
    ' is the date filter of the time sheet and the daily reports.
    Private Sub cboTA_Rpt_Type_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTA_Rpt_Type.SelectedIndexChanged
        Dim idx As Integer = cboTA_Rpt_Type.SelectedIndex
        pnlTA_Rpt_TimeSheet.Visible = (idx = 0)
        pnlTA_Rpt_Daily.Visible = (idx = 1 Or idx = 2 Or idx = 6)
        pnlTA_Rpt_MonthlyAttd.Visible = (idx = 3 Or idx = 5 Or idx = 7)
        pnlTA_Rpt_MonthlySumm.Visible = (idx = 4)
        mtcTA_Rpt_Filter.Enabled = (idx = 0 Or idx = 1 Or idx = 2 Or idx = 6)
    End Sub

    ' A "From" pick past the "To" one moves "To" up to it; a "To" pick before the "From" one
    ' moves "From" down to it, so each range stays From <= To.
    Private Sub cboTA_Rpt_From_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        cboTA_Rpt_Daily_Department_From.SelectedIndexChanged, cboTA_Rpt_Daily_Name_From.SelectedIndexChanged,
        cboTA_Rpt_Daily_Remarks_From.SelectedIndexChanged, cboTA_Rpt_Daily_StaffNo_From.SelectedIndexChanged,
        cboTA_Rpt_MonthSumm_Department_From.SelectedIndexChanged, cboTA_Rpt_MonthSumm_StaffNo_From.SelectedIndexChanged,
        cboTA_Rpt_Monthly_Dept_From.SelectedIndexChanged, cboTA_Rpt_Monthly_StaffNo_From.SelectedIndexChanged,
        cboTA_Rpt_TS_Department_From.SelectedIndexChanged, cboTA_Rpt_TS_Name_From.SelectedIndexChanged,
        cboTA_Rpt_TS_StaffNo_From.SelectedIndexChanged, cboTA_Rpt_TS_UnitFrom.SelectedIndexChanged
        Dim cboFrom As ComboBox = sender
        Dim cboTo As ComboBox = RangePartner(cboFrom)
        If cboTo.SelectedIndex < cboFrom.SelectedIndex AndAlso cboFrom.SelectedIndex < cboTo.Items.Count Then
            cboTo.SelectedIndex = cboFrom.SelectedIndex
        End If
    End Sub

    Private Sub cboTA_Rpt_To_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        cboTA_Rpt_Daily_Department_To.SelectedIndexChanged, cboTA_Rpt_Daily_Name_To.SelectedIndexChanged,
        cboTA_Rpt_Daily_Remarks_To.SelectedIndexChanged, cboTA_Rpt_Daily_StaffNo_To.SelectedIndexChanged,
        cboTA_Rpt_MonthSumm_Department_To.SelectedIndexChanged, cboTA_Rpt_MonthSumm_StaffNo_To.SelectedIndexChanged,
        cboTA_Rpt_Monthly_Dept_To.SelectedIndexChanged, cboTA_Rpt_Monthly_StaffNo_To.SelectedIndexChanged,
        cboTA_Rpt_TS_Department_To.SelectedIndexChanged, cboTA_Rpt_TS_Name_To.SelectedIndexChanged,
        cboTA_Rpt_TS_StaffNo_To.SelectedIndexChanged, cboTA_Rpt_TS_UnitTo.SelectedIndexChanged
        Dim cboTo As ComboBox = sender
        Dim cboFrom As ComboBox = RangePartner(cboTo)
        If cboTo.SelectedIndex >= 0 AndAlso cboFrom.SelectedIndex > cboTo.SelectedIndex Then
            cboFrom.SelectedIndex = cboTo.SelectedIndex
        End If
    End Sub

    ' The other end of a From/To pair: the control whose name has From and To swapped.
    Private Function RangePartner(ByVal cbo As ComboBox) As ComboBox
        Dim sName As String = cbo.Name
        If sName.EndsWith("From") Then
            sName = sName.Substring(0, sName.Length - 4) & "To"
        Else
            sName = sName.Substring(0, sName.Length - 2) & "From"
        End If
        Return cbo.Parent.Controls(sName)
    End Function

    ' Name or staff number: the report filters on the ticked one (TimeSheetReport, DailyReport,
    ' the daily attendance reports), so only that pair of lists is open.
    Private Sub rdoTA_Rpt_Daily_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        rdoTA_Rpt_Daily_Name.CheckedChanged, rdoTA_Rpt_Daily_StaffNo.CheckedChanged
        cboTA_Rpt_Daily_Name_From.Enabled = rdoTA_Rpt_Daily_Name.Checked
        cboTA_Rpt_Daily_Name_To.Enabled = rdoTA_Rpt_Daily_Name.Checked
        cboTA_Rpt_Daily_StaffNo_From.Enabled = rdoTA_Rpt_Daily_StaffNo.Checked
        cboTA_Rpt_Daily_StaffNo_To.Enabled = rdoTA_Rpt_Daily_StaffNo.Checked
    End Sub

    Private Sub rdoTA_Rpt_TS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        rdoTA_Rpt_TS_Name.CheckedChanged, rdoTA_Rpt_TS_StaffNo.CheckedChanged
        cboTA_Rpt_TS_Name_From.Enabled = rdoTA_Rpt_TS_Name.Checked
        cboTA_Rpt_TS_Name_To.Enabled = rdoTA_Rpt_TS_Name.Checked
        cboTA_Rpt_TS_StaffNo_From.Enabled = rdoTA_Rpt_TS_StaffNo.Checked
        cboTA_Rpt_TS_StaffNo_To.Enabled = rdoTA_Rpt_TS_StaffNo.Checked
    End Sub

End Class
