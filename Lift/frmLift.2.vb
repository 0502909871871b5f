' Drives the lift screen's three tabs, and on show enables floor-zone editing only when the Lift
' string contains "LFT11", then opens the tab chosen by SelTab. The floor-zone tab fills a grid
' with one row per lift reader tag plus its floor zones, read by a separate query per tag with the
' expected visitor-floor zones left out. CurrentSelectLiftTag follows the grid's current row and
' is handed to the zone-selection dialog, after which the grid is rebuilt from the database. The
' report button passes this form's query filters and database path to a report viewer.
Imports cConfigFile
Imports clsDB
Imports LORVARENSecureClientConfig

Partial Public Class frmLift
    Inherits System.Windows.Forms.Form

    Private Sub frmLift_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        If Lift.IndexOf("LFT11") >= 0 Then
            btnFloorzone_Edit.Enabled = True
        Else
            btnFloorzone_Edit.Enabled = False
        End If

        ' Setting SelectedIndex to the value it already holds raises no SelectedIndexChanged, so
        ' the floor-zone case calls the handler directly while the other two cases rely on the
        ' index change to raise it.
        If SelTab = 1 Then
            ' floor zone
            tabLift_SelectedIndexChanged(tabLift, e)

        ElseIf SelTab = 2 Then
            ' visitor lift access
            tabLift.SelectedIndex = 1

        ElseIf SelTab = 3 Then
            ' secure release floor
            tabLift.SelectedIndex = 2
        End If
    End Sub

    Private Sub tabLift_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabLift.SelectedIndexChanged
        If tabLift.SelectedIndex = tabLift.TabPages.IndexOf(tpgLift_LiftZone) Then
            PopulateLiftZone()
        ElseIf tabLift.SelectedIndex = tabLift.TabPages.IndexOf(tpgLift_Acc) Then
            SetControl("D"c)
            IsVisitorLiftAccExisted()
        ElseIf tabLift.SelectedIndex = tabLift.TabPages.IndexOf(tpgLift_FlrRelease) Then
            LoadLiftDevices2()
            cboFlrRel_Security.SelectedIndex = 0
        End If
    End Sub

    Private Sub PopulateLiftZone()
        Dim db As clsDatabase
        Dim sSql As String
        Dim arrResults As ArrayList
        Dim sRow As String()
        Dim i As Integer
        Dim sLiftZone As String

        ' QueryCtrlType_L is joined into the WHERE clause as it stands, so it must be a complete
        ' SQL condition.
        sSql = "SELECT ReaderTag " & _
               "FROM Reader " & _
               "WHERE " & QueryCtrlType_L

        arrResults = New ArrayList
        db = New clsDatabase
        db.DBServer = DBPath

        Try
            ' The grid is cleared before the query, so a failed load or an empty result leaves it
            ' empty rather than stale.
            dgvLiftzone.Rows.Clear()
            If Not db.ExecuteSQLQuery(sSql, arrResults) Then
                MsgBox("Unable to load reader tag information from the database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(LogType.GeneralErrLog, "frmFlrZone_SelectFlr - PopulateLiftZone : " & _
                                "Failed to retrieve info from Reader table <" & sSql & ">")
                Exit Sub
            End If

            If arrResults.Count > 0 Then
                For i = 0 To arrResults.Count - 1
                    sRow = Split(arrResults(i), "|")
                    sLiftZone = ""
                    ' sLiftZone is reset for each tag because GetLiftZone appends to whatever
                    ' value it is given.
                    GetLiftZone(sRow(0), sLiftZone)
                    dgvLiftzone.Rows.Add(sRow(0), sLiftZone)
                Next
                ' Moving to the first displayed cell makes the first tag current after each
                ' reload, so CurrentSelectLiftTag always points at the first row after this loop.
                dgvLiftzone.CurrentCell = dgvLiftzone.FirstDisplayedCell
                CurrentSelectLiftTag = dgvLiftzone.CurrentRow.Cells(0).Value.ToString

            Else
                MsgBox("There are no lift controller found in the database", MsgBoxStyle.Exclamation, FrmTitle)
                Exit Sub
            End If

        Catch ex As Exception
            LOG.WriteErrLog(LogType.GeneralErrLog, "frmLift - PopulateLiftZone : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub
    Private Sub GetLiftZone(ByVal LiftTag As String, ByRef LiftZone As String)
        Dim db As clsDatabase
        Dim sSql As String
        Dim arrResults As ArrayList
        Dim sRow As String()
        Dim i As Integer

        Dim conf As New LORVARENSecureClientConfig
        Dim LORVARENConf As LORVARENSecureClientConfig.LORVARENCliParam

        LORVARENConf = conf.LoadConfigParam(Application.StartupPath)
        sSql = "SELECT FlrZoneTag " & _
               "FROM LiftFlrZone " & _
               "WHERE LiftTag = '" & Replace(LiftTag, "'", "''") & "'"

        arrResults = New ArrayList
        db = New clsDatabase
        db.DBServer = DBPath

        ' Visitor zones are numbered from the floor after the building's last floor: with the
        ' Visitor module and BuildingFloor = 3 the first expected name is FZ_VisitorLV04; without
        ' it the count starts at 1.
        Dim count As Integer = 0
        If arrModule.IndexOf("Visitor") >= 0 Then
            count = LORVARENConf.BuildingFloor
        End If

        count = count + 1
        Try
            If Not db.ExecuteSQLQuery(sSql, arrResults) Then
                MsgBox("Unable to retrieve the floor zone tag information from the database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(LogType.GeneralErrLog, "frmFlrZone_SelectFlr - GetLiftZone : " & _
                                "Failed to retrieve info from LiftFlrZone table <" & sSql & ">")
                Exit Sub
            End If

            If arrResults.Count > 0 Then
                For i = 0 To arrResults.Count - 1
                    sRow = Split(arrResults(i), "|")
                    ' A row is hidden only when it contains the next expected number, padded to
                    ' two digits, and that number then advances. With count = 4 and rows
                    ' FZ_VisitorLV04, FZ_VisitorLV05, ZoneA, only ZoneA is shown. A visitor zone
                    ' out of sequence stays visible.
                    If sRow(0).IndexOf("FZ_VisitorLV" & String.Format("{0:00}", count)) >= 0 Then
                        count = count + 1
                    Else
                        If LiftZone = "" Then
                            LiftZone = sRow(0)
                        Else
                            ' The ", " separator must match the one btnFloorzone_Edit_Click splits
                            ' on.
                            LiftZone = LiftZone & ", " & sRow(0)
                        End If
                    End If
                Next
            Else
                MsgBox("No lift zone information is found in the database", MsgBoxStyle.Exclamation, FrmTitle)
            End If
        Catch ex As Exception
            LOG.WriteErrLog(LogType.GeneralErrLog, "frmLift - GetLiftZone : " & ex.Message)
        Finally
            db.Close()
        End Try

    End Sub

    Private Sub dgvLiftzone_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvLiftzone.CellClick
        If dgvLiftzone.RowCount > 0 Then
            ' Keeps the shared tag in step with a clicked row, so the edit dialog opens on that
            ' lift.
            CurrentSelectLiftTag = dgvLiftzone.CurrentRow.Cells(0).Value.ToString
        End If
    End Sub

    Private Sub btnFloorzone_Close_Click(sender As System.Object, e As System.EventArgs) Handles btnFloorzone_Close.Click
        Me.Close()
    End Sub

    Private Sub btnFloorzone_Report_Click(sender As System.Object, e As System.EventArgs) Handles btnFloorzone_Report.Click
        Dim frmReportViewer As New frmReport.frmReportViewer

        frmReportViewer.WhichReport = 21
        frmReportViewer.arrModule = arrModule
        frmReportViewer.QueryCtrlType_MF = QueryCtrlType_MF
        frmReportViewer.QueryCtrlType_L = QueryCtrlType_L
        frmReportViewer.DBPath = DBPath

        frmReportViewer.ShowDialog(Me)
        frmReportViewer.Dispose()
    End Sub

    Private Sub btnFloorzone_Edit_Click(sender As System.Object, e As System.EventArgs) Handles btnFloorzone_Edit.Click
        Dim frmSelLiftZone As frmLiftzoneSelect
        Dim arrLift As String()
        Try
            If dgvLiftzone.RowCount > 0 Then
                ' An empty zone cell splits into a single empty string, so the dialog then
                ' receives one blank entry.
                arrLift = Split(dgvLiftzone.CurrentRow.Cells(1).Value.ToString, ", ")
                CurrentSelectLiftTag = dgvLiftzone.CurrentRow.Cells(0).Value.ToString
                frmSelLiftZone = New frmLiftzoneSelect
                frmSelLiftZone.DBPath = DBPath
                frmSelLiftZone.CurrentLiftTag = CurrentSelectLiftTag
                For i As Integer = 0 To arrLift.Length - 1
                    frmSelLiftZone.Liftzone.Add(arrLift(i))
                Next
                frmSelLiftZone.arrModule = arrModule
                frmSelLiftZone.ShowDialog(Me)
                frmSelLiftZone.Dispose()

                ' The grid is rebuilt after the dialog closes so saved changes appear, which also
                ' moves the current row back to the first tag.
                PopulateLiftZone()
            End If
        Catch ex As Exception
            LOG.WriteErrLog(LogType.GeneralErrLog, "frmLift - btnFloorzone_Edit_Click: " & ex.Message())
        End Try
    End Sub
End Class
