' Lets the user pick a start and end tag for a device-setting report and hands back the matching
' SQL text. The caller sets ViewType, DBPath and, for the reader view, QueryCtrlType_MF before
' showing the form. On load, ViewType picks a panel, and that panel's two combo boxes are filled
' from one database query. Paired SelectedIndexChanged handlers keep the start index no higher
' than the end index. On View, the SQL is stored in SearchStr and the form closes with
' DialogResult.OK for the caller to read.
Imports clsDB

Public Class frmDevSetRptSort
    ''' <summary>
    ''' Only 1 (door accessibility) and 3 (reader timezone) choose a panel; any other value leaves
    ''' both panels as designed.
    ''' </summary>
    Public ViewType As Integer
    Private SQL As New clsDatabase
    Private LOG As New clsLogs.clsLogs
    Public DBPath As String

    Public SearchStr As String
    ''' <summary>
    ''' Spliced between "FROM Reader " and "ORDER BY", so a non-empty value must end with a space.
    ''' </summary>
    Public QueryCtrlType_MF As String
    Private Sub frmDevSetRptSort_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Set before DisplaySearchCriteria because its loaders query the database straight away.
        SQL.DBServer = DBPath
        DisplaySearchCriteria()
    End Sub

    Private Sub DisplaySearchCriteria()
        Select Case ViewType
            Case 1 'door accessibility
                GetDoorAccValues()
                Me.pnlRptSort_DoorAcc.Visible = True
                Me.pnlRptSort_DoorTZ.Visible = False
            Case 3 'reader timezone
                GetDoorTag()
                Me.pnlRptSort_DoorAcc.Visible = False
                Me.pnlRptSort_DoorTZ.Visible = True
        End Select
    End Sub
    ''' <summary>
    ''' Fills both accessibility combo boxes with the same sorted AccTag list, so an index means the
    ''' same tag in each box, which the range handlers rely on.
    ''' </summary>
    Private Sub GetDoorAccValues()
        SQL.DBServer = DBPath
        Try
            Dim str As String
            Dim strArr() As String, CboValue() As String
            Dim lst As ArrayList

            str = "SELECT DISTINCT AccTag FROM Accessibility ORDER BY AccTag"
            'create arraylist
            lst = New ArrayList
            'clear combobox items
            Me.cboRptSort_DoorAccStart.Items.Clear()
            Me.cboRptSort_DoorAccUntil.Items.Clear()
            'query database
            If SQL.ExecuteSQLQuery(str, lst) = False Then
                MsgBox("Unable to retrieve Door Accessibility from database", MsgBoxStyle.Exclamation, "MAIS - Device Setting Report")
                LOG.WriteErrLog(0, "frmDevSetRptSort - GetDoorAccValues : Failed to retrieve info from Accessibility table <" & str & ">")
            End If
            If lst.Count > 0 Then
                ReDim strArr(lst.Count - 1)
                For i As Integer = 0 To lst.Count - 1
                    ' Only the first "|"-separated field of each row is kept, trimmed, so "A01 |x"
                    ' becomes "A01".
                    CboValue = Split(CStr(lst.Item(i)), "|")
                    strArr(i) = Trim(CboValue(0))
                Next
                Me.cboRptSort_DoorAccStart.Items.AddRange(strArr)
                Me.cboRptSort_DoorAccUntil.Items.AddRange(strArr)
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmDevSetRptSort - GetDoorAccValues : " & ex.Message)
        Finally
            ' Runs after success, failure or an exception, so the connection never stays open
            ' after loading.
            SQL.Close()
        End Try
    End Sub

    Private Sub chkRptSort_DoorAccShowAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkRptSort_DoorAccShowAll.CheckedChanged
        ' The item-count guard is needed because setting SelectedIndex to 0 on an empty list
        ' throws; unchecking does not change the selection.
        If Me.chkRptSort_DoorAccShowAll.Checked = True AndAlso Me.cboRptSort_DoorAccStart.Items.Count > 0 Then
            Me.cboRptSort_DoorAccStart.SelectedIndex = 0
            Me.cboRptSort_DoorAccUntil.SelectedIndex = Me.cboRptSort_DoorAccUntil.Items.Count - 1
        End If
    End Sub

    ''' <summary>
    ''' Same steps as GetDoorAccValues but for ReaderTag on the timezone panel, with no DISTINCT in
    ''' the query.
    ''' </summary>
    Private Sub GetDoorTag()
        SQL.DBServer = DBPath
        Try
            Dim str As String
            Dim strArr() As String, CboValue() As String
            Dim lst As ArrayList

            str = "SELECT ReaderTag FROM Reader " & QueryCtrlType_MF & "ORDER BY ReaderTag"
            'create arraylist
            lst = New ArrayList
            'clear combobox items
            Me.cboRptSort_DoorTZStart.Items.Clear()
            Me.cboRptSort_DoorTZEnd.Items.Clear()
            'query database
            If SQL.ExecuteSQLQuery(str, lst) = False Then
                MsgBox("Unable to retrieve Door Tag from database", MsgBoxStyle.Exclamation, "MAIS - Device Setting Report")
                LOG.WriteErrLog(0, "frmDevSetRptSort - GetDoorTag : Failed to retrieve info from Reader table <" & str & ">")
            End If
            If lst.Count > 0 Then
                ReDim strArr(lst.Count - 1)
                For i As Integer = 0 To lst.Count - 1
                    CboValue = Split(CStr(lst.Item(i)), "|")
                    strArr(i) = Trim(CboValue(0))
                Next
                Me.cboRptSort_DoorTZStart.Items.AddRange(strArr)
                Me.cboRptSort_DoorTZEnd.Items.AddRange(strArr)
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmDevSetRptSort - GetDoorTag : " & ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub
 
    Private Sub chkRptSort_DoorTZShowAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkRptSort_DoorTZShowAll.CheckedChanged
        If Me.chkRptSort_DoorTZShowAll.Checked = True AndAlso Me.cboRptSort_DoorTZStart.Items.Count > 0 Then
            Me.cboRptSort_DoorTZStart.SelectedIndex = 0
            Me.cboRptSort_DoorTZEnd.SelectedIndex = Me.cboRptSort_DoorTZEnd.Items.Count - 1
        End If
    End Sub

    Private Sub btnRptSort_View_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRptSort_View.Click
        Dim sStr As String = ""

        Select Case ViewType
            Case 1 'door accessibility
                ' Selects the inclusive range of AccTag values between the two boxes by string
                ' comparison, using their Text so typed values also count; doubling single quotes
                ' keeps a quote inside the SQL literal.
                sStr = "SELECT Accessibility.AccTag, Accessibility.Description, Accessibility.DoorTag, ReaderTimezone.TZTag, Timezone.MonTmr, " & _
                    "Timezone.TueTmr, Timezone.WedTmr, Timezone.ThuTmr, Timezone.FriTmr, Timezone.SatTmr, Timezone.SunTmr, Timezone.HolTmr" & _
                    " FROM Timezone INNER JOIN ReaderTimezone ON Timezone.TZTag = ReaderTimezone.TZTag INNER JOIN Accessibility ON ReaderTimezone.ReaderTag =" & _
                    " Accessibility.DoorTag AND ReaderTimezone.SetNo = Accessibility.SetNo WHERE (Accessibility.AccTag >= '" & _
                     Replace(Me.cboRptSort_DoorAccStart.Text, "'", "''") & "' AND Accessibility.AccTag <= '" & _
                     Replace(Me.cboRptSort_DoorAccUntil.Text, "'", "''") & "')"
            Case 2
        End Select
        SearchStr = sStr
        ' Setting OK before Close lets the caller tell a View click apart from the form being
        ' dismissed.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shared by both accessibility boxes and told apart by the late-bound sender.name. If Start
    ''' moves past Until, Until follows it: Start 4 with Until 2 sets Until to 4. That change
    ''' re-enters this handler, but 4 &lt; 4 is false, so it stops. A first choice also pulls the
    ''' other box along, since an unselected box has index -1.
    ''' </summary>
    Private Sub cboRptSort_DoorAccStart_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRptSort_DoorAccStart.SelectedIndexChanged, cboRptSort_DoorAccUntil.SelectedIndexChanged
        Select Case sender.name
            Case "cboRptSort_DoorAccStart"
                If Me.cboRptSort_DoorAccStart.SelectedIndex > Me.cboRptSort_DoorAccUntil.SelectedIndex Then
                    Me.cboRptSort_DoorAccUntil.SelectedIndex = Me.cboRptSort_DoorAccStart.SelectedIndex
                End If
            Case "cboRptSort_DoorAccUntil"
                If Me.cboRptSort_DoorAccUntil.SelectedIndex < Me.cboRptSort_DoorAccStart.SelectedIndex Then
                    Me.cboRptSort_DoorAccStart.SelectedIndex = Me.cboRptSort_DoorAccUntil.SelectedIndex
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Keeps the same start-not-after-end rule for the timezone boxes, so a first pick of Start 0
    ''' against End -1 sets End to 0.
    ''' </summary>
    Private Sub cboRptSort_DoorTZStart_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRptSort_DoorTZStart.SelectedIndexChanged, cboRptSort_DoorTZEnd.SelectedIndexChanged
        Select Case sender.name
            Case "cboRptSort_DoorTZStart"
                If Me.cboRptSort_DoorTZStart.SelectedIndex > Me.cboRptSort_DoorTZEnd.SelectedIndex Then
                    Me.cboRptSort_DoorTZEnd.SelectedIndex = Me.cboRptSort_DoorTZStart.SelectedIndex
                End If
            Case "cboRptSort_DoorTZEnd"
                If Me.cboRptSort_DoorTZEnd.SelectedIndex < Me.cboRptSort_DoorTZStart.SelectedIndex Then
                    Me.cboRptSort_DoorTZStart.SelectedIndex = Me.cboRptSort_DoorTZEnd.SelectedIndex
                End If
        End Select
    End Sub

End Class
