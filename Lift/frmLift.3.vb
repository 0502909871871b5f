' Runs the lift-accessibility tab of the lift form and a button that opens the liftzone details
' dialog. SetControl switches the tab between new, edit and default modes: default mode rebuilds
' the accessibility tree through GetLiftAcc, while new and edit call LoadLiftDevices to list lift
' readers. Selecting a reader loads its lift zones, and selecting a zone loads its eight day and
' holiday floor selections through LoadFloorSelection, DisplayTreeViewFlrSelection and
' GetFloorsValue. Add and Remove move readers between the reader list and the assignment grid.
' Each database routine creates its own clsDB.clsDatabase on DBPath, reads pipe-delimited rows
' into an ArrayList and closes the connection in a Finally block.
Imports ITGSW01CliConfig

Partial Public Class frmLift
    Inherits System.Windows.Forms.Form

#Region "Edit LiftDetails - part of LiftZone"
    ''' <summary>
    ''' Opens the liftzone details dialog for the lift tag in the first cell of the current liftzone
    ''' row. The RowCount check means CurrentRow is only read when the grid has rows.
    ''' </summary>
    Private Sub btnFloorzone_Details_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFloorzone_Details.Click

        If dgvLiftzone.RowCount > 0 Then

            Dim frmLiftzoneDetails As New frmLiftzoneDetails

            frmLiftzoneDetails.DBPath = DBPath
            frmLiftzoneDetails.arrModule = arrModule
            frmLiftzoneDetails.LiftTag = dgvLiftzone.CurrentRow.Cells(0).Value.ToString

            frmLiftzoneDetails.ShowDialog(Me)
            ' A form shown with ShowDialog is only hidden when it closes, so it is disposed here
            ' explicitly.
            frmLiftzoneDetails.Dispose()

        End If

    End Sub
#End Region

#Region "Lift Accessibility"
    Private Sub btnLiftAcc_Report_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLiftAcc_Report.Click

        ' The report viewer gets the same database path and module list as this form, so the
        ' report reads the same data.
        Dim frmReportViewer As New frmReport.frmReportViewer
        frmReportViewer.DBPath = DBPath
        frmReportViewer.arrModule = arrModule

        frmReportViewer.WhichReport = 22 'LIFT ACCESSIBILITY
        frmReportViewer.ShowDialog(Me)
        ' The modal viewer is disposed after it closes, for the same reason as the liftzone
        ' dialog.
        frmReportViewer.Dispose()
    End Sub

    Private Sub btnLiftAcc_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLiftAcc_Close.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sets the tab's controls for mode "N" (new), "E" (edit) or "D" (default) and stores the mode
    ''' in WhichFMode, which the Cancel handler reads to word its prompt. Any other character only
    ''' stores the mode.
    ''' </summary>
    Private Sub SetControl(ByVal WhichMode As Char)

        WhichFMode = WhichMode

        Select Case WhichMode
            Case "N" 'new

                btnLiftAcc_New.Enabled = False
                btnLiftAcc_Edit.Enabled = False
                btnLiftAcc_Del.Enabled = False
                btnLiftAcc_Report.Enabled = False

                btnLiftAcc_Save.Enabled = True
                ' Swapping the z-order of Cancel and Close decides which of the two buttons is on
                ' top while a record is being entered.
                btnLiftAcc_Cancel.BringToFront()
                btnLiftAcc_Close.SendToBack()

                tvLiftAcc.Enabled = False

                txtLiftAcc_Tag.Enabled = True
                txtLiftAcc_Desc.Enabled = True

                btnLiftAcc_Add.Enabled = True
                btnLiftAcc_Rem.Enabled = True

                ' Clearing comes before LoadLiftDevices so the assignment grid is empty and no
                ' reader is filtered out of the list.
                ClearControls()
                txtLiftAcc_Tag.Focus()
                LoadLiftDevices()

            Case "E" 'edit

                btnLiftAcc_New.Enabled = False
                btnLiftAcc_Edit.Enabled = False
                btnLiftAcc_Del.Enabled = False
                btnLiftAcc_Report.Enabled = False

                btnLiftAcc_Save.Enabled = True

                btnLiftAcc_Cancel.BringToFront()
                btnLiftAcc_Close.SendToBack()

                tvLiftAcc.Enabled = False

                ' The tag stays read-only in edit mode. ClearControls is not called here, so
                ' readers already in the grid are left out of the device list that LoadLiftDevices
                ' builds.
                txtLiftAcc_Tag.Enabled = False
                txtLiftAcc_Desc.Enabled = True

                btnLiftAcc_Add.Enabled = True
                btnLiftAcc_Rem.Enabled = True

                txtLiftAcc_Tag.Enabled = False
                LoadLiftDevices()

            Case "D" 'default
                ' New, Edit and Delete are each enabled only when the Lift string contains the
                ' matching token LFT12, LFT13 or LFT14. Report is always enabled.
                If Lift.IndexOf("LFT12") >= 0 Then btnLiftAcc_New.Enabled = True Else btnLiftAcc_New.Enabled = False
                If Lift.IndexOf("LFT13") >= 0 Then btnLiftAcc_Edit.Enabled = True Else btnLiftAcc_Edit.Enabled = False
                If Lift.IndexOf("LFT14") >= 0 Then btnLiftAcc_Del.Enabled = True Else btnLiftAcc_Del.Enabled = False
                btnLiftAcc_Report.Enabled = True

                btnLiftAcc_Save.Enabled = False

                btnLiftAcc_Cancel.SendToBack()
                btnLiftAcc_Close.BringToFront()

                tvLiftAcc.Enabled = True

                txtLiftAcc_Tag.Enabled = False
                txtLiftAcc_Desc.Enabled = False

                btnLiftAcc_Add.Enabled = False
                btnLiftAcc_Rem.Enabled = False

                ' The tree and the fields are cleared before GetLiftAcc rebuilds the tree, so no
                ' stale entries remain.
                ClearControls()
                GetLiftAcc()
                tvLiftAcc.Focus()
                ' The root node is selected only when GetLiftAcc added at least one child. Focus
                ' is set first so that the selection is shown.
                If tvLiftAcc.Nodes(0).Nodes.Count > 0 Then tvLiftAcc.SelectedNode = tvLiftAcc.Nodes(0)
                tvLiftAcc_FlrSel.CollapseAll()

        End Select
    End Sub

    ''' <summary>
    ''' Rebuilds the children of the root tree node from the distinct LiftAccTag values. The loop
    ''' hides a run of numbered level tags, and a failed or empty query leaves the tree cleared.
    ''' </summary>
    Private Sub GetLiftAcc()

        Dim LORVARENCliConfig As New LORVARENSecureClientConfig
        Dim LORVARENCliParam As LORVARENSecureClientConfig.LORVARENCliParam
        LORVARENCliParam = LORVARENCliConfig.LoadConfigParam(Application.StartupPath())

        Dim sSql As String = "SELECT DISTINCT LiftAccTag FROM LiftAccessibility ORDER BY LiftAccTag"
        Dim sFAArr As New ArrayList
        Dim db As New clsDB.clsDatabase
        db.DBServer = DBPath

        ' The expected level number starts at BuildingFloor + 1 when the Visitor module is loaded,
        ' and at 1 otherwise. For example, BuildingFloor 3 makes the first hidden tag one that
        ' contains "FlrAcc_Level04".
        Dim iFlrNo As Integer = 0
        If arrModule.IndexOf("Visitor") >= 0 Then iFlrNo = LORVARENCliParam.BuildingFloor
        iFlrNo = iFlrNo + 1

        Try
            tvLiftAcc.Nodes(0).Nodes.Clear()

            If db.ExecuteSQLQuery(sSql, sFAArr) = False Then
                MsgBox("Unable to retrieve lift accessibility from the database", MsgBoxStyle.Exclamation, FrmTitle)
                ' After the message and log entry the method exits, and the Finally block still
                ' closes the connection.
                LOG.WriteErrLog(0, "frmFlrZone_SelectFlr - GetLiftAcc : Failed to retrieve info from LiftAccessibility table <" & sSql & ">")
                Exit Sub
            End If

            If sFAArr.Count > 0 Then
                For i As Integer = 0 To sFAArr.Count - 1

                    Dim sFA() = Split(sFAArr.Item(i), "|")

                    ' The rows arrive sorted, so level tags come in sequence. Each tag that
                    ' contains the expected level name is skipped and the expected number moves
                    ' on. With a start of 4, the tags FlrAcc_Level04, FlrAcc_Level05 and Lobby add
                    ' only Lobby. A gap in the sequence means the later level tags are shown.
                    If sFA(0).IndexOf("FlrAcc_Level" & String.Format("{0:00}", iFlrNo)) >= 0 Then
                        iFlrNo += 1
                    Else
                        tvLiftAcc.Nodes(0).Nodes.Add(sFA(0))
                    End If
                Next
                If tvLiftAcc.Nodes(0).Nodes.Count > 0 Then
                    tvLiftAcc.SelectedNode = tvLiftAcc.Nodes(0).Nodes(0)
                End If
            Else
                MsgBox("There are no lift accessibility found", MsgBoxStyle.Exclamation, FrmTitle)
                Exit Sub
            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmLift - GetLiftAcc : " & ex.Message)
        Finally
            db.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Resets the entry fields, both lists and the grid, and empties the third-level nodes under
    ''' each of the first eight floor-selection nodes. The tree must have at least eight top nodes,
    ''' each with a child, or this throws.
    ''' </summary>
    Private Sub ClearControls()

        txtLiftAcc_Tag.Text = ""
        txtLiftAcc_Desc.Text = ""
        lstLiftAcc_Lift.Items.Clear()
        lstLiftAcc_LZone.Items.Clear()
        dgvLiftAcc_Info.Rows.Clear()
        For i As Integer = 0 To 7
            tvLiftAcc_FlrSel.Nodes(i).Nodes(0).Nodes.Clear()
        Next
    End Sub

    ''' <summary>
    ''' The reader query adds the QueryCtrlType_MF and QueryCtrlType_L fragments, joined by AND, to
    ''' select the lift readers.
    ''' </summary>
    Private Sub LoadLiftDevices()
        Dim sSql As String = "SELECT ReaderTag FROM Reader " & _
                             QueryCtrlType_MF & " AND " & _
                             QueryCtrlType_L & " ORDER BY ReaderTag"
        Dim sLiftArr As New ArrayList
        Dim db As New clsDB.clsDatabase
        db.DBServer = DBPath

        Dim bExist As Boolean

        Try
            lstLiftAcc_Lift.Items.Clear()
            If db.ExecuteSQLQuery(sSql, sLiftArr) = False Then
                MsgBox("Unable to retrieve lift devices from the database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "frmFlrZone_SelectFlr - LoadLiftDevices : Failed to retrieve info from Reader table <" & sSql & ">")
                Exit Sub
            End If

            If sLiftArr.Count > 0 Then


                For i As Integer = 0 To sLiftArr.Count - 1
                    Dim sLift() = Split(sLiftArr(i), "|")

                    ' A reader whose tag already appears in column 0 of the grid is not listed, so
                    ' each reader can be assigned only once.
                    If dgvLiftAcc_Info.RowCount > 0 Then
                        For j As Integer = 0 To dgvLiftAcc_Info.RowCount - 1
                            If sLift(0) = dgvLiftAcc_Info.Rows(j).Cells(0).Value Then
                                bExist = True
                                Exit For
                            End If
                        Next
                    End If

                    If bExist = False Then lstLiftAcc_Lift.Items.Add(sLift(0))

                    ' The flag is reset for every reader. Without this reset, one match would hide
                    ' every reader after it.
                    bExist = False
                Next

            Else
                MsgBox("There are no lift devices available", MsgBoxStyle.Exclamation, FrmTitle)
                Exit Sub
            End If

            ' Selecting the first reader raises SelectedIndexChanged, which loads that reader's
            ' lift zones at once.
            If lstLiftAcc_Lift.Items.Count > 0 Then lstLiftAcc_Lift.SelectedIndex = 0

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmLift - LoadLiftDevices : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    Private Sub lstLiftAcc_Lift_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstLiftAcc_Lift.SelectedIndexChanged

        ' Skips the load when the selection has been cleared, for example while the list is being
        ' emptied.
        If Not lstLiftAcc_Lift.SelectedItem = Nothing Then LoadLiftzone(lstLiftAcc_Lift.SelectedItem.ToString)

    End Sub

    ''' <summary>
    ''' Lists the floor zones linked to the given lift tag. It hides the numbered visitor-level
    ''' zones with the same counter method as GetLiftAcc, using the name "FZ_VisitorLV" followed by
    ''' two digits.
    ''' </summary>
    Private Sub LoadLiftzone(ByVal WhichTag As String)

        Dim LORVARENCliConfig As New LORVARENSecureClientConfig
        Dim LORVARENCliParam As LORVARENSecureClientConfig.LORVARENCliParam
        LORVARENCliParam = LORVARENCliConfig.LoadConfigParam(Application.StartupPath())

        Dim sSql As String = "SELECT FlrZoneTag FROM LiftFlrZone WHERE LiftTag = '" & Replace(WhichTag, "'", "''") & "'"
        Dim sFAArr As New ArrayList
        Dim db As New clsDB.clsDatabase
        db.DBServer = DBPath

        Dim iFlrNo As Integer = 0
        ' Counter example: with the Visitor module loaded and BuildingFloor 2, the first hidden
        ' zone contains "FZ_VisitorLV03". This query has no ORDER BY, so the skipping follows the
        ' order the rows come back in.
        If arrModule.IndexOf("Visitor") >= 0 Then iFlrNo = LORVARENCliParam.BuildingFloor
        iFlrNo = iFlrNo + 1

        Try
            lstLiftAcc_LZone.Items.Clear()
            If db.ExecuteSQLQuery(sSql, sFAArr) = False Then
                MsgBox("Unable to load the liftzone from database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "frmFlrZone_SelectFlr - LoadLiftzone : Failed to retrieve info from LiftFlrZone table <" & sSql & ">")
                Exit Sub
            End If

            If sFAArr.Count > 0 Then
                For i As Integer = 0 To sFAArr.Count - 1

                    Dim sFlrZone() = Split(sFAArr.Item(i), "|")

                    If sFlrZone(0).IndexOf("FZ_VisitorLV" & String.Format("{0:00}", iFlrNo)) >= 0 Then
                        iFlrNo += 1
                    Else
                        lstLiftAcc_LZone.Items.Add(sFlrZone(0))
                    End If
                Next
                ' Appends 30 "Prefix Floor n" entries (n from 1 to 30) after the real zones. This
                ' happens only when the reader has at least one zone. LoadFloorSelection maps each
                ' entry back to a visitor-level zone.
                For j As Integer = 1 To 30
                    lstLiftAcc_LZone.Items.Add("Prefix Floor " & j)
                Next
                ' Selecting the first zone raises SelectedIndexChanged, which fills the
                ' floor-selection tree for it.
                If lstLiftAcc_LZone.Items.Count > 0 Then lstLiftAcc_LZone.SelectedIndex = 0
            Else
                MsgBox("There are not liftzone found in the database for this lift device", MsgBoxStyle.Exclamation, FrmTitle)
                Exit Sub
            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmLift - LoadLiftzone : " & ex.Message)
        Finally
            db.Close()
        End Try

    End Sub

    Private Sub lstLiftAcc_LZone_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstLiftAcc_LZone.MouseDoubleClick
        DoubleClk()
    End Sub

    Private Sub lstLiftAcc_LZone_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstLiftAcc_LZone.SelectedIndexChanged
        If lstLiftAcc_LZone.SelectedItem IsNot Nothing Then LoadFloorSelection(lstLiftAcc_LZone.SelectedItem.ToString)
    End Sub

    ''' <summary>
    ''' Fills the eight floor-selection branches for a zone. A "Prefix Floor" entry is first turned
    ''' back into its "FZ_VisitorLV" tag.
    ''' </summary>
    Private Sub LoadFloorSelection(ByVal WhichFlrZone As String)

        Dim sTmpArr() = Split(WhichFlrZone, "|")

        If sTmpArr(0).IndexOf("Prefix Floor") >= 0 Then
            ' "Prefix Floor" is 12 characters long, so Mid from position 13 returns the number
            ' with its leading space, and Trim removes the space. For example, "Prefix Floor 7"
            ' gives "7". The comparison below converts the text to a number, so "7" becomes "07"
            ' and the tag becomes FZ_VisitorLV07, while "12" stays FZ_VisitorLV12.
            Dim sFloorZone As String = Mid(sTmpArr(0), 13).Trim
            If sFloorZone < 10 Then sFloorZone = "0" & sFloorZone
            WhichFlrZone = "FZ_VisitorLV" & sFloorZone
        End If

        Dim sSql As String = "SELECT MonFlrZone, TueFlrZone, WedFlrZone, ThuFlrZone, FriFlrZone, SatFlrZone, SunFlrZone, HolFlrZone " & _
                             "FROM FlrZone WHERE FlrZoneTag = '" & Replace(WhichFlrZone, "'", "''") & "'"
        Dim sFAArr As New ArrayList
        Dim db As New clsDB.clsDatabase
        db.DBServer = DBPath

        Try
            If db.ExecuteSQLQuery(sSql, sFAArr) = False Then
                MsgBox("Unable to retrieve floor selection information from database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "frmFlrZone_SelectFlr - LoadFloorSelection : Failed to retrieve info from FlrZone table <" & sSql & ">")
                Exit Sub
            End If

            ' An unknown zone tag returns no row, and the tree keeps its current contents.
            If sFAArr.Count <= 0 Then
                Exit Sub
            End If

            Dim sTmp() = Split(sFAArr.Item(0), "|")

            'retrieve information from FlrSelection and display
            For count As Integer = 0 To 7
                ' Columns 0 to 7 are Monday to Sunday and then Holiday. Each column holds a
                ' floor-selection tag that is shown under the tree node with the same index.
                DisplayTreeViewFlrSelection(count, sTmp(count))
            Next

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmLift - LoadFloorSelection : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Looks up a floor-selection tag, joins its Flr01 and Flr02 strings into one flag string, and
    ''' adds the readable floor list as the only child of the given node's first child.
    ''' </summary>
    Private Sub DisplayTreeViewFlrSelection(ByVal WhichNode As Integer, ByVal FloorSelection As String)
        Dim sSql As String = "SELECT Flr01, Flr02 FROM FlrSelection WHERE FlrSelTag = '" & Replace(FloorSelection, "'", "''") & "'"
        Dim sTmpFldArr As New ArrayList
        Dim db As New clsDB.clsDatabase

        db.DBServer = DBPath

        Try
            Dim sComputedFlrSel As String
            Dim sTmp() As String

            Try
                ' The node is cleared before the query, so a failed or empty lookup leaves the
                ' branch blank rather than showing old data.
                tvLiftAcc_FlrSel.Nodes(WhichNode).Nodes(0).Nodes.Clear()

                If db.ExecuteSQLQuery(sSql, sTmpFldArr) = False Then
                    MsgBox("Unable to retrieve floor selection value from database", MsgBoxStyle.Exclamation, FrmTitle)
                    LOG.WriteErrLog(0, "frmFlrZone_SelectFlr - DisplayTreeViewFlrSelection : Failed to retrieve info from FlrSelection table <" & sSql & ">")
                    Exit Sub
                End If

                If sTmpFldArr.Count <= 0 Then
                    MsgBox("No floor selection is found", MsgBoxStyle.Exclamation, FrmTitle)
                    Exit Sub
                End If

                sTmp = Split(sTmpFldArr.Item(0), "|")
                sComputedFlrSel = GetFloorsValue(sTmp(0) & sTmp(1))

                'display on treeview
                tvLiftAcc_FlrSel.Nodes(WhichNode).Nodes(0).Nodes.Add(sComputedFlrSel)
            Catch ex As Exception
                LOG.WriteErrLog(0, "frmLift - DisplayTreeViewFlrSelection : " & ex.Message)
            End Try
        Finally
            ' The outer Finally closes the connection even when the inner block leaves through
            ' Exit Sub.
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Turns a string of '0' and '1' flags into a readable floor list. The position of each '1',
    ''' counting from 1, is a floor number, and consecutive floors are joined into ranges. The
    ''' result is "0" when no flag is set.
    ''' </summary>
    Private Function GetFloorsValue(ByVal FlrSel As String) As String
        Dim db As New clsDB.clsDatabase
        Dim iCounter As Integer
        Dim sComputedFlrSel As String = "0"
        Dim sComputedTmp As String = ""
        Dim iSel As New ArrayList
        Dim iDiv As Integer = 0

        db.DBServer = DBPath

        Try
            Try
                'get the int value of the selection
                For iCounter = 0 To FlrSel.Length - 1
                    ' Example: "1110100111" gives the positions 1, 2, 3, 5, 8, 9 and 10.
                    If FlrSel.Chars(iCounter) = "1" Then
                        iSel.Add(iCounter + 1)
                    End If
                Next

                'compute the selection
                For iCounter = 0 To iSel.Count - 1
                    ' Tracing 1,2,3,5,8,9,10: the first item sets "1". Items 2 and 3 differ from
                    ' the one before by 1, so 3 is kept as the run end. Item 5 closes the run to
                    ' "1-3" and appends ", 5". Item 8 appends ", 8", and 9 becomes the run end.
                    ' The last item, 10, extends the run, giving "1-3, 5, 8-10".
                    If iCounter = 0 Then
                        sComputedFlrSel = iSel.Item(iCounter).ToString
                    ElseIf iCounter = iSel.Count - 1 Then
                        ' The last item joins a range only when a run is in progress. For the
                        ' positions 5 and 6 the result is therefore "5, 6", not "5-6".
                        If sComputedTmp <> "" And CInt(iSel.Item(iCounter)) - CInt(iSel.Item(iCounter - 1)) = 1 Then
                            sComputedFlrSel = sComputedFlrSel & "-" & iSel.Item(iCounter)
                            sComputedTmp = ""
                        Else
                            If sComputedTmp <> "" Then sComputedFlrSel = sComputedFlrSel & "-" & sComputedTmp
                            sComputedFlrSel = sComputedFlrSel & ", " & iSel.Item(iCounter)
                        End If
                    Else
                        iDiv = CInt(iSel.Item(iCounter)) - CInt(iSel.Item(iCounter - 1))
                        If iDiv = 1 Then
                            sComputedTmp = iSel.Item(iCounter)
                        ElseIf iDiv > 1 Then
                            If sComputedTmp <> "" Then
                                sComputedFlrSel = sComputedFlrSel & "-" & sComputedTmp
                                sComputedTmp = ""
                            End If
                            sComputedFlrSel = sComputedFlrSel & ", " & iSel.Item(iCounter)
                        End If
                    End If
                Next
                Application.DoEvents()

                Return sComputedFlrSel
            Catch ex As Exception
                LOG.WriteErrLog(0, "frmLift - GetFloorsValue : " & ex.Message)
                ' After an error the partly built string is returned, so the caller still has text
                ' to show.
                Return sComputedFlrSel
            End Try
        Finally
            db.Close()
        End Try
    End Function

    ''' <summary>
    ''' Moves the selected reader, paired with the selected zone, into the assignment grid. Both
    ''' selections are required, and the user is sent back to whichever list is empty.
    ''' </summary>
    Private Sub DoubleClk()
        Try
            If lstLiftAcc_Lift.SelectedItem Is Nothing Then
                MsgBox("No lift device is selected. Please select a device before continuing", MsgBoxStyle.Exclamation, FrmTitle)
                lstLiftAcc_Lift.Focus()
                Return
            End If

            If lstLiftAcc_LZone.SelectedItem Is Nothing Then
                MsgBox("No lift zone is selected. Please select a lift zone before continuing", MsgBoxStyle.Exclamation, FrmTitle)
                lstLiftAcc_LZone.Focus()
                Return
            End If

            dgvLiftAcc_Info.Rows.Add(New Object() {lstLiftAcc_Lift.SelectedItem.ToString, lstLiftAcc_LZone.SelectedItem.ToString})

            ' Removing the reader from the list keeps each reader to a single grid row. Selecting
            ' index 0 afterwards loads the zones of the next reader.
            lstLiftAcc_Lift.Items.Remove(lstLiftAcc_Lift.SelectedItem.ToString)

            If lstLiftAcc_Lift.Items.Count <> 0 Then lstLiftAcc_Lift.SelectedIndex = 0
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmLift - DoubleClk() : " & ex.Message)

        End Try
    End Sub

    Private Sub btnLiftAcc_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLiftAcc_Add.Click
        DoubleClk()
    End Sub

    ''' <summary>
    ''' Returns the reader in the current grid row to the end of the reader list and deletes that
    ''' row. Blank reader cells are left in the grid.
    ''' </summary>
    Private Sub btnLiftAcc_Rem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLiftAcc_Rem.Click
        Try
            If dgvLiftAcc_Info.Rows.Count <> 0 Then
                Dim sLift As String = dgvLiftAcc_Info.CurrentRow.Cells(0).Value.ToString
                If sLift <> "" Then
                    lstLiftAcc_Lift.Items.Add(sLift)

                    dgvLiftAcc_Info.Rows.Remove(dgvLiftAcc_Info.CurrentRow)
                    If dgvLiftAcc_Info.Rows.Count > 0 Then sLift = Trim(dgvLiftAcc_Info.CurrentRow.Cells(0).Value.ToString)
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmLift - btnLiftAcc_Rem_Click : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The prompt depends on the mode. In default mode the message is empty, but a Yes still resets
    ''' the controls.
    ''' </summary>
    Private Sub btnLiftAcc_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLiftAcc_Cancel.Click
        Dim sMsg As String = ""
        Select Case WhichFMode
            Case "N"
                sMsg = "Do you wish to cancel saving?"
            Case "E"
                sMsg = "Do you wish to cancel updating?"
        End Select
        If MsgBox(sMsg, MsgBoxStyle.YesNo, FrmTitle) = vbNo Then Exit Sub

        ' Going back to default mode clears all fields and reloads the tree, so entries that were
        ' not saved are discarded.
        SetControl("D")

    End Sub

    Private Sub btnLiftAcc_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLiftAcc_New.Click
        SetControl("N")
    End Sub

    ''' <summary>
    ''' Blocks editing of built-in tags: tags longer than 7 characters that start with "FlrAcc_",
    ''' and the tag "FlrFreeAcc". It also blocks tags found in sLiftAcc, which are edited on the
    ''' visitor form.
    ''' </summary>
    Private Sub btnLiftAcc_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLiftAcc_Edit.Click
        If txtLiftAcc_Tag.Text.Length > 7 Then
            If txtLiftAcc_Tag.Text.Substring(0, 7) = "FlrAcc_" Or txtLiftAcc_Tag.Text.Trim = "FlrFreeAcc" Then
                MsgBox("The default floor accessibility <" & txtLiftAcc_Tag.Text & "> cannot be edited.", MsgBoxStyle.Critical, FrmTitle)
                Exit Sub
            End If
        End If

        If sLiftAcc.IndexOf(txtLiftAcc_Tag.Text.Trim) >= 0 Then
            MsgBox("The current floor accessibility  <" & txtLiftAcc_Tag.Text & ">only can be edited on Visitor Lift Accessibility Form.", MsgBoxStyle.Critical, FrmTitle)
            Exit Sub
        Else
            SetControl("E")
            ' The reminder appears after the tab has switched to edit mode.
            MsgBox("Make sure to resend the new setting to all cards for changes to take effect!", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected accessibility only after four checks pass: it is not built in, it is
    ''' not found in sLiftAcc, no card uses it, and the user confirms. The tree is then rebuilt.
    ''' </summary>
    Private Sub btnLiftAcc_Del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLiftAcc_Del.Click
        If txtLiftAcc_Tag.Text.Length > 7 Then
            If txtLiftAcc_Tag.Text.Substring(0, 7) = "FlrAcc_" Or txtLiftAcc_Tag.Text.Trim = "FlrFreeAcc" Then
                MsgBox("The default floor accessibility cannot be deleted.", MsgBoxStyle.Critical, FrmTitle)
                Exit Sub
            End If
        End If

        If sLiftAcc.IndexOf(txtLiftAcc_Tag.Text.Trim) >= 0 Then
            MsgBox("The current floor accessibility  <" & txtLiftAcc_Tag.Text & ">only can be deleted on Visitor Lift Accessibility Form.", MsgBoxStyle.Critical, FrmTitle)
            Exit Sub
        End If

        ' The tree's selected node provides the tag that is checked and deleted, not the tag text
        ' box, so a node must be selected.
        If IsLiftAccUsed(tvLiftAcc.SelectedNode.Text) = True Then
            MsgBox("The selected lift accessibility cannot be deleted because it is currently in used", MsgBoxStyle.Exclamation, FrmTitle)
            Exit Sub
        End If

        If MsgBox("Are you sure want to delete selected lift accessibility?", vbQuestion + vbYesNo, FrmTitle) = vbNo Then
            SetControl("D")
            Exit Sub
        End If

        DeleteLiftAcc(tvLiftAcc.SelectedNode.Text)

        ' After the delete only the tree is reloaded. The mode and button states stay as they
        ' were.
        GetLiftAcc()
    End Sub

    ''' <summary>
    ''' Reports whether any card row references the tag. A failed query or an exception also returns
    ''' True, so a deletion is blocked whenever its status cannot be read.
    ''' </summary>
    Private Function IsLiftAccUsed(ByVal WhichLiftAcc As String) As Boolean
        Dim sSql As String = "SELECT LiftAccTag FROM Cards WHERE LiftAccTag = '" & Replace(WhichLiftAcc, "'", "''") & "'"
        Dim sTempArr As New ArrayList
        Dim db As New clsDB.clsDatabase
        db.DBServer = DBPath

        Try
            If db.ExecuteSQLQuery(sSql, sTempArr) = False Then
                MsgBox("Unable to retrieve the status of the lift accessibility", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "frmFlrZone_SelectFlr - IsLiftAccUsed : Failed to retrieve info from Cards table <" & sSql & ">")
                Return True
            End If

            If sTempArr.Count > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmLift - IsLiftAccUsed : " & ex.Message)
            Return True
        Finally
            db.Close()
        End Try
    End Function

#End Region
End Class
