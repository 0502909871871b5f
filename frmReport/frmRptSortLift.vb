''' <summary>
''' Lets the user pick a start and end tag, either lift tags for floor zones or lift accessibility
''' tags, and turns that range into a report SQL query for the owning report viewer. The caller sets
''' WhichLiftReport, DBPath, the query fragments, IsVisitorRpt and arrModule before showing the
''' form, because Load reads them straight away to choose a panel and fill its two combo boxes from
''' the database. The combo handlers keep the start index at or below the end index. The View button
''' builds QueryString for the current mode and writes it to the owner's RptQuery, so the owner must
''' be a frmReportViewer.
''' </summary>
Public Class frmRptSortLift

    ''' <summary>
    ''' Picks the mode: 1 is lift floor zone and 2 is lift accessibility. With any other value no
    ''' panel is set up and View hands the owner an unset QueryString.
    ''' </summary>
    Public WhichLiftReport As Integer
    Public DBPath As String
    Private SQL As New clsDB.clsDatabase
    Private LOG As New clsLogs.clsLogs
    ''' <summary>
    ''' Filled only by the two Create…ReportQuery methods and read only by the View click handler.
    ''' </summary>
    Private QueryString As String
    Public IsVisitorRpt As Boolean
    ''' <summary>
    ''' QueryCtrlType_MF is placed right after "FROM Reader" and followed by " AND ", then
    ''' QueryCtrlType_L, so MF must bring the WHERE keyword and the first condition, and L the
    ''' second condition.
    ''' </summary>
    Public QueryCtrlType_L As String
    Public QueryCtrlType_MF As String
    Public QueryCtrlType_MFR As String
    Private FrmTitle As String = "MAIS 2 Client"
    ''' <summary>
    ''' If this list holds "Visitor", the building floor from the client config shifts the floor
    ''' zone limit and which accessibility tags are hidden.
    ''' </summary>
    Public arrModule As New ArrayList

    ''' <summary>
    ''' DBPath must be set before the form loads, since the combo lists are filled here.
    ''' </summary>
    Private Sub frmRptSortLift_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SQL.DBServer = DBPath
        ShowWhichSortView()
    End Sub

    ''' <summary>
    ''' Sets the title, shows only the panel for the mode and fills that panel's combos. Other modes
    ''' change nothing.
    ''' </summary>
    Private Sub ShowWhichSortView()
        With Me
            Select Case WhichLiftReport
                Case 1
                    .Text = "Report Sorting : Lift Floor Zone"
                    pnlRptSortLift_LiftZone.Visible = True
                    pnlRptSortLift_LiftAcc.Visible = False
                    pnlRptSortLift_LiftZone.BringToFront()
                    GetLiftFloorZone()
                Case 2
                    .Text = "Report Sorting : Lift Accessibility"
                    pnlRptSortLift_LiftZone.Visible = False
                    pnlRptSortLift_LiftAcc.Visible = True
                    pnlRptSortLift_LiftAcc.BringToFront()
                    GetLiftAccessibility()
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Each row from ExecuteSQLQuery is a "|"-delimited string whose first trimmed field is a
    ''' reader tag. Both combos get the same list and start at the first entry. An empty result
    ''' leaves both combos empty without a message.
    ''' </summary>
    Private Sub GetLiftFloorZone()
        Dim SQLQuery As String
        Dim ArrList As ArrayList
        Dim ArrLiftTag() As String
        Dim ArrResults() As String

        SQL.DBServer = DBPath
        Try
            SQLQuery = "SELECT ReaderTag FROM Reader " & _
                        QueryCtrlType_MF & " AND  " & _
                        QueryCtrlType_L
            ArrList = New Collections.ArrayList

            cboRptSortLift_LiftZone_Start.Items.Clear()
            cboRptSortLift_LiftZone_Until.Items.Clear()

            ' Exit Sub still runs the Finally block, so the connection is closed on failure too.
            If Not SQL.ExecuteSQLQuery(SQLQuery, ArrList) Then
                MsgBox("Unable to retrive lift device tag from database", vbExclamation, FrmTitle)
                LOG.WriteErrLog(0, "frmRptSortLift - GetLiftFloorZone : Failed to retrieve info from Reader table <" & SQLQuery & ">")
                Exit Sub
            End If

            If ArrList.Count > 0 Then
                ReDim ArrLiftTag(ArrList.Count - 1)
                For Ctr As Integer = 0 To ArrList.Count - 1
                    ' For example, the row "L01 |x" gives the tag "L01".
                    ArrResults = Split(ArrList.Item(Ctr), "|")
                    ArrLiftTag(Ctr) = Trim(ArrResults(0))
                Next

                cboRptSortLift_LiftZone_Start.Items.AddRange(ArrLiftTag)
                cboRptSortLift_LiftZone_Until.Items.AddRange(ArrLiftTag)
                ' Setting the start index fires the shared SelectedIndexChanged handler. Since
                ' Until is still -1, the handler moves it to 0 as well.
                cboRptSortLift_LiftZone_Start.SelectedIndex = 0
                cboRptSortLift_LiftZone_Until.SelectedIndex = 0
            Else
            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmRptSortLift - GetLiftFloorZone : " & ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Checking the box selects the whole range, first to last. Those index changes fire the combo
    ''' handler, which unchecks the box, so the box is checked again at the end. That re-check fires
    ''' this handler once more and reapplies the same range.
    ''' </summary>
    Private Sub chkRptSortLift_LiftZone_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRptSortLift_LiftZone.CheckedChanged
        If (chkRptSortLift_LiftZone.Checked) AndAlso cboRptSortLift_LiftZone_Start.Items.Count > 0 Then
            cboRptSortLift_LiftZone_Start.SelectedIndex = 0
            cboRptSortLift_LiftZone_Until.SelectedIndex = cboRptSortLift_LiftZone_Until.Items.Count - 1
            chkRptSortLift_LiftZone.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Any manual change clears the select-all box. If Start moves past Until, Until follows it; if
    ''' Until drops below Start, Start follows it. Example: Start goes to 3 while Until is 1, so
    ''' Until becomes 3. That change re-enters this handler, but the check then fails, so the calls
    ''' stop.
    ''' </summary>
    Private Sub cboRptSortLift_LiftZone_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRptSortLift_LiftZone_Start.SelectedIndexChanged, cboRptSortLift_LiftZone_Until.SelectedIndexChanged
        If (chkRptSortLift_LiftZone.Checked) Then chkRptSortLift_LiftZone.Checked = False
        Dim sndr As ComboBox = CType(sender, ComboBox)

        With Me
            If (sndr.Name = cboRptSortLift_LiftZone_Start.Name) Then
                If (sndr.SelectedIndex > cboRptSortLift_LiftZone_Until.SelectedIndex) Then
                    cboRptSortLift_LiftZone_Until.SelectedIndex = sndr.SelectedIndex
                End If
            ElseIf (sndr.Name = cboRptSortLift_LiftZone_Until.Name) Then
                If (sndr.SelectedIndex < cboRptSortLift_LiftZone_Start.SelectedIndex) Then
                    cboRptSortLift_LiftZone_Start.SelectedIndex = sndr.SelectedIndex
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Limits LiftZoneSetNo to 30, or to BuildingFloor + 30 when the Visitor module is present; for
    ''' example, BuildingFloor 5 gives "&lt;= '35'". The lift tag range comes from the combo text
    ''' with single quotes doubled.
    ''' </summary>
    Private Sub CreateLiftFloorZoneReportQuery()
        Dim sAddBFlrClause As String = Nothing
        Dim lvl As Integer
        If (arrModule.IndexOf("Visitor") >= 0) Then
            Dim config As New LORVARENSecureClientConfig
            Dim cfg As LORVARENSecureClientConfig.LORVARENCliParam = config.LoadConfigParam(Application.StartupPath)
            lvl = cfg.BuildingFloor
            lvl = lvl + 30
            sAddBFlrClause = " LiftZoneSetNo <= '" & lvl & "' AND "
        Else
            sAddBFlrClause = " LiftZoneSetNo <= '30' AND "
        End If
        QueryString = "SELECT LiftFlrZone.LiftTag, LiftFlrZone.LiftZoneSetNo, LiftFlrZone.FlrZoneTag, FlrZone.MonFlrZone, FlrZone.TueFlrZone, FlrZone.WedFlrZone, FlrZone.ThuFlrZone, " & _
                            "FlrZone.FriFlrZone, FlrZone.SatFlrZone, FlrZone.SunFlrZone, FlrZone.HolFlrZone " & _
                            "FROM LiftFlrZone INNER JOIN FlrZone ON LiftFlrZone.FlrZoneTag = FlrZone.FlrZoneTag WHERE " & _
                            sAddBFlrClause & _
                            " (LiftTag >= '" & Replace(cboRptSortLift_LiftZone_Start.Text, "'", "''") & "' AND LiftTag <= '" & Replace(cboRptSortLift_LiftZone_Until.Text, "'", "''") & "') " & _
                            "ORDER BY LiftFlrZone.LiftTag"
    End Sub

    ''' <summary>
    ''' Lists distinct accessibility tags from the visitor or normal table, chosen by IsVisitorRpt.
    ''' floorlvl starts at 1, or at BuildingFloor + 1 when the Visitor module is present.
    ''' </summary>
    Private Sub GetLiftAccessibility()
        SQL.DBServer = DBPath
        Dim SQLQuery As String
        Dim ArrList As ArrayList
        Dim ArrResults() As String
        Dim floorlvl As Integer
        Dim config As New LORVARENSecureClientConfig
        Dim cfg As LORVARENSecureClientConfig.LORVARENCliParam = config.LoadConfigParam(Application.StartupPath)
        floorlvl = 0
        Dim cntr As Integer

        If (arrModule.IndexOf("Visitor") >= 0) Then
            floorlvl = cfg.BuildingFloor
        End If
        ' This is the first level number whose "FlrAcc_LevelNN" tag is kept out of the lists.
        floorlvl = floorlvl + 1

        Try
            If (IsVisitorRpt) Then
                SQLQuery = "SELECT DISTINCT LiftAccTag " & _
                            "FROM Visitor_LiftAccessibility ORDER BY LiftAccTag"
            Else
                SQLQuery = "SELECT DISTINCT LiftAccTag " & _
                            "FROM LiftAccessibility ORDER BY LiftAccTag"
            End If
            ArrList = New Collections.ArrayList
            cboRptSortLift_LiftAcc_Start.Items.Clear()
            cboRptSortLift_LiftAcc_Until.Items.Clear()

            If Not SQL.ExecuteSQLQuery(SQLQuery, ArrList) Then
                MsgBox("Unable to retrieve lift accessibility information from the database", vbExclamation, FrmTitle)
                LOG.WriteErrLog(0, "frmRptSortLift - GetLiftAccessibility : Failed to retrieve info from LiftAccessibility table <" & SQLQuery & ">")
                Exit Sub
            End If

            If ArrList.Count > 0 Then
                For cntr = 0 To ArrList.Count - 1
                    ArrResults = Split(ArrList.Item(cntr), "|")
                    ' A tag holding the expected two-digit level is skipped, and the next level is
                    ' then expected. With floorlvl 3, "FlrAcc_Level03" is skipped and
                    ' "FlrAcc_Level04" is looked for next. The check relies on the sorted order,
                    ' so a level found after a gap stays in the list.
                    If ArrResults(0).IndexOf("FlrAcc_Level" & String.Format("{0:00}", floorlvl)) >= 0 Then
                        floorlvl = floorlvl + 1
                        Continue For
                    Else
                        cboRptSortLift_LiftAcc_Start.Items.Add(ArrResults(0))
                        cboRptSortLift_LiftAcc_Until.Items.Add(ArrResults(0))
                    End If
                Next

                cboRptSortLift_LiftAcc_Start.SelectedIndex = 0
                cboRptSortLift_LiftAcc_Until.SelectedIndex = 0
            Else
                ' Unlike floor zone mode, an empty result is reported to the user.
                MsgBox("There are no lift accessibility found", vbExclamation, FrmTitle)
                Exit Sub
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmRptSortLift - GetLiftAccessibility : " & ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The accessibility combo handler never clears this box, so unlike the floor zone box it needs
    ''' no re-check.
    ''' </summary>
    Private Sub chkRptSortLift_LiftAcc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRptSortLift_LiftAcc.CheckedChanged
        If (chkRptSortLift_LiftAcc.Checked) AndAlso cboRptSortLift_LiftAcc_Start.Items.Count > 0 Then
            cboRptSortLift_LiftAcc_Start.SelectedIndex = 0
            cboRptSortLift_LiftAcc_Until.SelectedIndex = cboRptSortLift_LiftAcc_Until.Items.Count - 1
        End If
    End Sub

    ''' <summary>
    ''' Applies the same start-at-or-below-end rule as the floor zone combos.
    ''' </summary>
    Private Sub cboRptSortLift_LiftAcc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRptSortLift_LiftAcc_Start.SelectedIndexChanged, cboRptSortLift_LiftAcc_Until.SelectedIndexChanged
        Dim sndr As ComboBox = CType(sender, ComboBox)

        With Me
            If (sndr.Name = cboRptSortLift_LiftAcc_Start.Name) Then
                If (sndr.SelectedIndex > cboRptSortLift_LiftAcc_Until.SelectedIndex) Then
                    cboRptSortLift_LiftAcc_Until.SelectedIndex = sndr.SelectedIndex
                End If
            ElseIf (sndr.Name = cboRptSortLift_LiftAcc_Until.Name) Then
                If (sndr.SelectedIndex < cboRptSortLift_LiftAcc_Start.SelectedIndex) Then
                    cboRptSortLift_LiftAcc_Start.SelectedIndex = sndr.SelectedIndex
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' The first SELECT links FlrZone to LiftFlrZone and then to LiftAccessibility by lift tag and
    ''' zone set number, giving each tag's zones day by day. With the Visitor module and
    ''' IsVisitorRpt, an extra join keeps only tags also in Visitor_LiftAccessibility, and only for
    ''' this first part. The UNION adds LiftAccessibility rows with LiftZoneSetNo above '60',
    ''' putting LiftZoneSetNo in the FlrZoneTag column and LiftTag in every day column, so both
    ''' parts have the same twelve columns. UNION drops duplicate rows, and ORDER BY sorts the
    ''' combined result.
    ''' </summary>
    Private Sub CreateLiftAccReportQuery()

        Dim sAddInnerJoin As String
        Dim config As New LORVARENSecureClientConfig
        Dim cfg As LORVARENSecureClientConfig.LORVARENCliParam = config.LoadConfigParam(Application.StartupPath)
        sAddInnerJoin = Nothing

        If Not (arrModule.IndexOf("Visitor") < 0) Then
            If IsVisitorRpt Then
                sAddInnerJoin = " INNER JOIN Visitor_LiftAccessibility ON LiftAccessibility.LiftAccTag = Visitor_LiftAccessibility.LiftAccTag "

            End If
        Else

        End If
        QueryString = "SELECT LiftAccessibility.LiftAccTag, LiftAccessibility.LiftTag, FlrZone.FlrZoneTag, LiftAccessibility.Description, " & _
                                "FlrZone.MonFlrZone, FlrZone.TueFlrZone, FlrZone.WedFlrZone, FlrZone.ThuFlrZone, " & _
                                "FlrZone.FriFlrZone, FlrZone.SatFlrZone, FlrZone.SunFlrZone, FlrZone.HolFlrZone " & _
                                "FROM FlrZone INNER JOIN LiftFlrZone ON FlrZone.FlrZoneTag = LiftFlrZone.FlrZoneTag " & _
                                "INNER JOIN LiftAccessibility ON LiftFlrZone.LiftTag = LiftAccessibility.LiftTag AND LiftFlrZone.LiftZoneSetNo = LiftAccessibility.LiftZoneSetNo " & sAddInnerJoin & _
                                " WHERE (LiftAccessibility.LiftAccTag >= '" & Replace(cboRptSortLift_LiftAcc_Start.Text, "'", "''") & "' AND LiftAccessibility.LiftAccTag <= '" & Replace(cboRptSortLift_LiftAcc_Until.Text, "'", "''") & "' ) " & _
                                 "UNION SELECT LiftAccessibility.LiftAccTag,LiftAccessibility.LiftTag, LiftAccessibility.LiftZoneSetNo AS FlrZoneTag,LiftAccessibility.Description, LiftAccessibility.LiftTag AS MonFlrZone,LiftAccessibility.LiftTag AS TueFlrZone, LiftAccessibility.LiftTag AS WedFlrZone, " & _
                                "LiftAccessibility.LiftTag AS ThuFlrZone, LiftAccessibility.LiftTag AS FriFlrZone, LiftAccessibility.LiftTag AS SatFlrZone, LiftAccessibility.LiftTag AS SunFlrZone, LiftAccessibility.LiftTag AS HolFlrZone " & _
                                "FROM LiftAccessibility WHERE (LiftAccessibility.LiftAccTag >= '" & Replace(cboRptSortLift_LiftAcc_Start.Text, "'", "''") & "' AND LiftAccessibility.LiftAccTag <= '" & Replace(cboRptSortLift_LiftAcc_Until.Text, "'", "''") & "' AND LiftAccessibility.LiftZoneSetNo > '60') " & _
                                "ORDER BY LiftAccessibility.LiftAccTag"
    End Sub

    ''' <summary>
    ''' CType throws InvalidCastException if the owner is not a frmReportViewer. DialogResult OK
    ''' tells a ShowDialog caller that the query was set.
    ''' </summary>
    Private Sub btnRptSortLift_View_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRptSortLift_View.Click
        Select Case WhichLiftReport
            Case 1
                CreateLiftFloorZoneReportQuery()
            Case 2
                CreateLiftAccReportQuery()
        End Select
        CType(Owner, frmReportViewer).RptQuery = QueryString
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes without touching the owner's RptQuery.
    ''' </summary>
    Private Sub btnRptSortLift_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRptSortLift_Cancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
