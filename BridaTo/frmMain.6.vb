' Manages the main form's floor-plan map: it builds a tree of floor plans and their devices from
' the FloorPlan and FloorDeviceMap tables, shows the selected plan's image in picboxMain with
' device icons on it, and keeps a history dropdown of up to ten visited plans driven by the
' back/forward buttons. CurrentFlrPlan, CurrentMapIndex, CurrentMode, DevStat and bBackFwdButton
' are shared by the methods and must stay in step. LoadDevStat has to run before LoadDeviceIcon,
' because each icon's status is read from DevStat. Each database method makes its own clsDatabase
' on SQL.DBServer and closes it in a Finally block, and failures are logged rather than thrown.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub tsmProperties_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmProperties.Click
        ' Closing a shown default-instance form disposes it, so the assignments below go to a
        ' fresh instance built from the current device's fields.
        If frmDeviceProperties.Visible Then frmDeviceProperties.Close()
        frmDeviceProperties.DoorTag = CurrentDevTag
        frmDeviceProperties.DBPath = SQL.DBServer
        frmDeviceProperties.ReaderTag = ReaderTag
        frmDeviceProperties.UnitNo = UnitNo
        frmDeviceProperties.ControllerType = ControllerType
        frmDeviceProperties.CommunicationType = CommunicationType
        frmDeviceProperties.TerminalServer = TerminalServer
        frmDeviceProperties.IPAddress = IPAddress
        frmDeviceProperties.Show()
    End Sub

    Private Sub FuncBack_Forward()
        Try
            ' The caller must already have moved CurrentMapIndex to the wanted history entry; an
            ' index outside the dropdown throws here and is only logged, leaving the map
            ' unchanged.
            CurrentFlrPlan = tsddbtn_History.DropDownItems(CurrentMapIndex).Text.Trim

            CheckButtonBF()

            ProcSelEvent()

            ' Only first-level nodes under the root are searched; if none has the plan's text,
            ' CurrentFlrPlan has changed but the image, statuses and icons are not reloaded.
            For i As Integer = 0 To tvMain_Map.Nodes(0).Nodes.Count - 1
                If tvMain_Map.Nodes(0).Nodes(i).Text.Trim = CurrentFlrPlan Then
                    ' The tree follows the plan; AfterSelect does not record it in the history again.
                    bBackFwdButton = True
                    tvMain_Map.SelectedNode = tvMain_Map.Nodes(0).Nodes(i)
                    bBackFwdButton = False
                    If Not CurrentFlrPlan Is Nothing Then
                        ' Order matters: the image first, then LoadDevStat refills DevStat, which
                        ' LoadDeviceIcon reads to pick each icon's status.
                        RetrieveFloorPlanMap(CurrentFlrPlan)
                        LoadDevStat()
                        LoadDeviceIcon()
                    End If
                    Exit For
                End If
            Next
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmMain - FuncBack_Forward : " & ex.Message)
        End Try
    End Sub

    Private Sub tsddbtn_History_DropDownItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsddbtn_History.DropDownItemClicked
        Try
            ' GetMenuItem finds the highlighted dropdown entry, marks it and moves CurrentMapIndex
            ' to it; it returns an empty string when no entry is highlighted.
            Dim CurrentHistory As String = GetMenuItem()
            ' Reselects the entry at CurrentMapIndex so the dropdown highlight matches the history
            ' position.
            tsddbtn_History.DropDownItems.Item(CurrentMapIndex).Select()
            If Not CurrentHistory Is Nothing Then
                For i As Integer = 0 To tvMain_Map.Nodes(0).Nodes.Count - 1
                    If tvMain_Map.Nodes(0).Nodes(i).Text.Trim = CurrentHistory Then
                        bBackFwdButton = True
                        tvMain_Map.SelectedNode = tvMain_Map.Nodes(0).Nodes(i)
                        bBackFwdButton = False
                        RetrieveFloorPlanMap(CurrentHistory)
                        LoadDevStat()
                        LoadDeviceIcon()
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmMain - tsddbtn_History_DropDownItemClicked : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Scans every history entry. The Selected one (the last, if several are) gets the
    ''' current-position image, becomes CurrentMapIndex and updates the buttons, and every other
    ''' entry loses its image. Returns the trimmed text, or "" when none is selected.
    ''' </summary>
    Private Function GetMenuItem() As String
        Dim MenuName As String = ""

        Try
            For i As Integer = 0 To tsddbtn_History.DropDownItems.Count - 1
                If tsddbtn_History.DropDownItems.Item(i).Selected Then
                    MenuName = tsddbtn_History.DropDownItems.Item(i).Text.Trim
                    tsddbtn_History.DropDownItems.Item(i).ImageScaling = ToolStripItemImageScaling.None
                    tsddbtn_History.DropDownItems.Item(i).Image = My.Resources.CurrentSelect
                    tsddbtn_History.DropDownItems.Item(i).Select()
                    CurrentMapIndex = i
                    CheckButtonBF()
                Else
                    tsddbtn_History.DropDownItems.Item(i).Image = Nothing
                End If
            Next
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmMain - GetMenuItem : " & ex.Message)
        End Try
        Return MenuName
    End Function

    ''' <summary>
    ''' Appends CurrentFlrPlan as the newest entry and makes it current. The list holds at most ten:
    ''' with ten entries the oldest, at index 0, is removed first, so 10 → 9 → 10. Entries after an
    ''' earlier position are kept, and the new one always goes last.
    ''' </summary>
    Private Sub SaveHistory()
        Try
            If tsddbtn_History.DropDownItems.Count > 9 Then
                tsddbtn_History.DropDownItems.RemoveAt(0)
            End If
            tsddbtn_History.DropDownItems.Add(CurrentFlrPlan)
            tsddbtn_History.DropDownItems.Item(tsddbtn_History.DropDownItems.Count - 1).ImageScaling = ToolStripItemImageScaling.None
            tsddbtn_History.DropDownItems.Item(tsddbtn_History.DropDownItems.Count - 1).Image = My.Resources.CurrentSelect
            tsddbtn_History.DropDownItems.Item(tsddbtn_History.DropDownItems.Count - 1).Select()
            ' Only in mode 0 are the back/forward buttons touched; at the newest entry Back is on
            ' and Forward off.
            If CurrentMode = 0 Then
                picMain_Map_Back.Enabled = True
                picMain_Map_Forward.Enabled = False
            End If
            CurrentMapIndex = tsddbtn_History.DropDownItems.Count - 1

            ' Stops at Count - 2 so the new last entry keeps its marker image.
            For i As Integer = 0 To tsddbtn_History.DropDownItems.Count - 2
                tsddbtn_History.DropDownItems.Item(i).Image = Nothing
            Next
        Catch ex As Exception
            Dim objLogs As New clsLogs.clsLogs
            objLogs.WriteErrLog(0, "frmMain - SaveHistory : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sets Back/Forward from CurrentMapIndex, only in mode 0. With 3 entries: index 0 gives Back
    ''' off and Forward on, 1 gives both on, 2 gives Back on and Forward off. With 0 or 1 entries
    ''' both are off, and an index outside 0..Count-1 leaves them as they were.
    ''' </summary>
    Private Sub CheckButtonBF()
        Try
            If CurrentMode <> 0 Then Exit Sub
            If tsddbtn_History.DropDownItems.Count > 1 Then
                If CurrentMapIndex > 0 And CurrentMapIndex < tsddbtn_History.DropDownItems.Count - 1 Then
                    picMain_Map_Forward.Enabled = True
                    picMain_Map_Back.Enabled = True
                ElseIf CurrentMapIndex = 0 Then
                    picMain_Map_Back.Enabled = False
                    picMain_Map_Forward.Enabled = True
                ElseIf CurrentMapIndex = tsddbtn_History.DropDownItems.Count - 1 Then
                    picMain_Map_Forward.Enabled = False
                    picMain_Map_Back.Enabled = True
                End If
            Else
                picMain_Map_Back.Enabled = False
                picMain_Map_Forward.Enabled = False
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmMain - CheckButtonBF : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' "N" clears and unlocks both map fields, "E" unlocks only the description, and "D" locks both
    ''' and restores Add/Edit/Delete. The mode is stored in CurrentFlrPlanMode; any other character
    ''' only stores it and changes no control.
    ''' </summary>
    Private Sub SetFlrPlanControl(ByVal mode As Char)
        CurrentFlrPlanMode = mode
        Select Case mode
            Case "N"c
                txtMain_TV_MapID.Enabled = True
                txtMain_TV_MapDesc.Enabled = True
                btnMain_TV_Add.Enabled = False
                btnMain_TV_Edit.Enabled = False
                btnMain_TV_Del.Enabled = False
                btnMain_TV_Save.Enabled = True
                btnMain_TV_SelImg.Enabled = True
                btnMain_TV_Cancel.Enabled = True
                btnMain_TV_Exit.Enabled = False
                picMain_Map_Back.Enabled = False
                picMain_Map_Forward.Enabled = False
                btnMain_Map_Home.Enabled = False
                btnMain_Map_NewDoor.Enabled = False
                txtMain_TV_MapID.Text = ""
                txtMain_TV_MapID.Focus()
                txtMain_TV_MapDesc.Text = ""
                ' Removes the icons without disposing them. The While repeats passes until the box
                ' is empty, so any control one pass leaves is taken by a later one.
                While picboxMain.Controls.Count > 0
                    For Each ctr As Control In picboxMain.Controls
                        picboxMain.Controls.Remove(ctr)
                    Next
                End While
            Case "E"c
                txtMain_TV_MapID.Enabled = False
                txtMain_TV_MapDesc.Enabled = True
                btnMain_TV_Add.Enabled = False
                btnMain_TV_Edit.Enabled = False
                btnMain_TV_Del.Enabled = False
                btnMain_TV_Save.Enabled = True
                btnMain_TV_SelImg.Enabled = True
                btnMain_TV_Cancel.Enabled = True
                btnMain_TV_Exit.Enabled = False
                picMain_Map_Back.Enabled = False
                picMain_Map_Forward.Enabled = False
                btnMain_Map_Home.Enabled = False
                btnMain_Map_NewDoor.Enabled = False
            Case "D"c
                txtMain_TV_MapID.Enabled = False
                txtMain_TV_MapDesc.Enabled = False
                btnMain_TV_Add.Enabled = True
                btnMain_TV_Edit.Enabled = True
                btnMain_TV_Del.Enabled = True
                btnMain_TV_Save.Enabled = False
                btnMain_TV_SelImg.Enabled = False
                btnMain_TV_Cancel.Enabled = False
                btnMain_TV_Exit.Enabled = True
                ' "D" leaves the back/forward buttons as they are, while "N" and "E" switch them
                ' off.
                btnMain_Map_Home.Enabled = True
                btnMain_Map_NewDoor.Enabled = True
                tsmUserDevice.Visible = False     'without floorplan, user devices cannot be inserted
                ' Refreshes DevStat, then rebuilds the whole floor-plan tree, its door nodes and
                ' its selection.
                LoadDevStat()
                LoadFloorPlan()
        End Select
    End Sub

    ''' <summary>
    ''' Replaces any stored plan with the same tag. DeleteFloorPlan runs first, with its own audit
    ''' entry and its own message on failure, and then the row is inserted through SaveMapToDB with
    ''' the three named parameters. The insert is attempted even when the delete failed, and if the
    ''' insert fails the old row is already gone.
    ''' </summary>
    Private Sub SaveFloorPlan(ByVal FloorPlan As String, ByVal Description As String, ByRef FloorImage() As Byte)
        Dim sqlCmd As New SqlClient.SqlCommand
        Dim SqlStmt As String = "INSERT INTO FloorPlan (FlrPlanTag, FlrPlanDesc, FlrPlanMap) VALUES " & _
            "(" & "@FlrPlanTag" & ", " & _
         "@FlrPlanDesc" & ", " & _
         "@FlrPlanMap" & ")"
        Dim objDB As New clsDB.clsDatabase()


        objDB.DBServer = SQL.DBServer
        Try
            DeleteFloorPlan(FloorPlan)

            If Not objDB.SaveMapToDB(SqlStmt, FloorPlan, Description, FloorImage) Then
                MsgBox("Unable to save floor plan map.")
                LOG.WriteErrLog(0, "frmMain - SaveFloorPlan : Failed to insert info to FloorPlan table <" & SqlStmt & ">")
                Exit Sub
            End If

            ' Audited only after a successful insert.
            AuditTrail("User save floor plan <" & FloorPlan & ">", "Main Form", "SAVE")

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmMain - SaveFloorPlan : " & ex.Message & vbCrLf & "Query String : " & SqlStmt)
        Finally
            objDB.Close()
        End Try
    End Sub

    Private Sub LoadFloorPlan()
        ' The root node is itself named "FloorPlan", so a row with that tag is left out of the
        ' children.
        Dim SqlStmt As String = "SELECT FlrPlanTag FROM FloorPlan WHERE FlrPlanTag <> 'FloorPlan'"
        Dim arrMapID() As String = Nothing
        Dim colFlrPlan As New ArrayList()
        Dim objDB As New clsDB.clsDatabase()

        objDB.DBServer = SQL.DBServer

        Try
            If Not objDB.ExecuteSQLQuery(SqlStmt, colFlrPlan) Then
                MsgBox("Unable to load floorplan from the database", MsgBoxStyle.Exclamation, "")
                LOG.WriteErrLog(0, "frmMain - LoadFloorPlan : Failed to retrieve info from FloorPlan table <" & SqlStmt & ">")
                Exit Sub
            End If

            With tvMain_Map
                ' Rebuilds from scratch: the root "FloorPlan", then one child per row that uses
                ' the first "|"-separated column as both text and Name, so later lookups by key
                ' such as Nodes(tag) work.
                .Nodes.Clear()
                .Nodes.Add("FloorPlan")
                .Nodes.Item(0).Name = "FloorPlan"

                If colFlrPlan.Count > 0 Then
                    For i As Integer = 0 To colFlrPlan.Count - 1
                        arrMapID = Split(colFlrPlan.Item(i), "|")
                        .Nodes.Item(0).Nodes.Add(arrMapID(0))
                        .Nodes(0).Nodes.Item(i).Name = arrMapID(0)
                    Next

                    ' In VB an empty string equals Nothing, so "" also selects the root. When
                    ' CurrentFlrPlan names no child, the key lookup gives Nothing and no node is
                    ' selected. With zero rows the tree is only the root and the selection is not
                    ' set.
                    If CurrentFlrPlan = Nothing Or CurrentFlrPlan = "FloorPlan" Then
                        .SelectedNode = .Nodes(0)
                    Else
                        .SelectedNode = .Nodes(0).Nodes(CurrentFlrPlan)
                    End If
                End If
            End With
            LoadFlrPlanDoorList()
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmMain - LoadFloorPlan : " & ex.Message)
        Finally
            objDB.Close()
        End Try
    End Sub


    Private Sub LoadFlrPlanDoorList()
        ' Each row gives a floor tag and a device tag, "|"-separated, used as columns 0 and 1
        ' below.
        Dim SqlStmt As String = "SELECT FlrPlanTag, DeviceTag FROM FloorDeviceMap"
        Dim arrQueryResult() As String
        Dim colQueryResult As New ArrayList()
        Dim objDB As New clsDB.clsDatabase()

        objDB.DBServer = SQL.DBServer

        Try
            If Not objDB.ExecuteSQLQuery(SqlStmt, colQueryResult) Then
                MsgBox("Unable to load floor plan door list", , FrmTitle)
                LOG.WriteErrLog(0, "frmMain - LoadFlrPlanDoorList : Failed to retrieve info from FloorDeviceMap table <" & SqlStmt & ">")
                Exit Sub
            End If

            ' With no rows the existing door nodes are left in place; after LoadFloorPlan's
            ' rebuild there are none.
            If colQueryResult.Count > 0 Then
                ' A selected door node is cleared below, and Mono then moves the selection on to the
                ' next node or to none: its floor plan is selected first.
                If Not tvMain_Map.SelectedNode Is Nothing AndAlso tvMain_Map.SelectedNode.Level = 2 Then tvMain_Map.SelectedNode = tvMain_Map.SelectedNode.Parent
                With tvMain_Map.Nodes(0).Nodes
                    For i As Integer = 0 To .Count - 1
                        ' All door nodes are cleared first so repeated loads do not duplicate
                        ' them.
                        .Item(i).Nodes.Clear()
                    Next

                    For i As Integer = 0 To colQueryResult.Count - 1
                        arrQueryResult = Split(colQueryResult.Item(i), "|")
                        ' A device is added under every floor node whose Name equals its tag; rows
                        ' whose tag matches no node are dropped.
                        For j As Integer = 0 To .Count - 1
                            If .Item(j).Name = arrQueryResult(0) Then
                                .Item(j).Nodes.Add(arrQueryResult(1))
                            End If
                        Next
                    Next

                    For i As Integer = 0 To .Count - 1
                        For j As Integer = 0 To .Item(i).Nodes.Count - 1
                            ' The door context menu follows CurrentMode: 0 gets cmsFlrPlanDoor, 1
                            ' gets cmsMain_ConfigDev, and any other mode sets none.
                            If CurrentMode = 0 Then
                                .Item(i).Nodes(j).ContextMenuStrip = cmsFlrPlanDoor
                            ElseIf CurrentMode = 1 Then
                                .Item(i).Nodes(j).ContextMenuStrip = cmsMain_ConfigDev
                            End If
                        Next
                    Next
                End With
                tvMain_Map.ExpandAll()
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmMain - LoadFlrPlanDoorList : " & ex.Message)
        Finally
            objDB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the plan's stored image into picboxMain. The tag is quoted by doubling single quotes,
    ''' so Lvl'2 becomes 'Lvl''2'.
    ''' </summary>
    Private Sub RetrieveFloorPlanMap(ByVal FloorPlan As String)
        Dim dbo As New clsDB.clsDatabase()
        dbo.DBServer = SQL.DBServer

        Try
            Dim SqlStmt As String = "SELECT FlrPlanMap FROM FloorPlan WHERE FlrPlanTag = '" & Replace(FloorPlan, "'", "''") & "'"
            Dim BinaryStream As New IO.MemoryStream()

            If Not dbo.ExecuteSQLImage(SqlStmt, BinaryStream) Then
                MsgBox("Unable to load particular floor plan map from the database. Please edit the default floor plan map", MsgBoxStyle.Exclamation, "")
                LOG.WriteErrLog(0, "frmMain - RetrieveFloorPlanMap : Failed to retrieve info from FloorPlan table <" & SqlStmt & ">")
                ' When the query fails, MAIN_MAP.JPG from the startup folder is shown instead; if
                ' that file cannot be loaded, the exception is caught below.
                picboxMain.Image = Drawing.Image.FromFile(Application.StartupPath & "\MAIN_MAP.JPG")
                Exit Sub
            End If
            ' The stream is not disposed, since a Bitmap built from a stream relies on it for its
            ' lifetime. Invalid image data throws here and is both logged and shown.
            picboxMain.Image = New Bitmap(BinaryStream)

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmMain - RetrieveFloorPlanMap : " & ex.Message)
            MsgBox("Error loading floor map : " & ex.Message)
        Finally
            dbo.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Only the FloorPlan row is deleted; this method does not touch the plan's FloorDeviceMap
    ''' rows. The audit entry is written only when the command succeeds.
    ''' </summary>
    Private Sub DeleteFloorPlan(ByVal FloorPlan As String)
        Dim SqlStmt As String = "DELETE FROM FloorPlan WHERE FlrPlanTag = '" & Replace(FloorPlan, "'", "''") & "'"
        Dim dbo As New clsDB.clsDatabase

        dbo.DBServer = SQL.DBServer
        Try
            If Not dbo.ExecuteSQLCommand(SqlStmt) Then
                MsgBox("Unable to delete floor plan from database", MsgBoxStyle.Exclamation, "")
                LOG.WriteErrLog(0, "frmMain - DeleteFloorPlan : Failed to delete info from FloorPlan table <" & SqlStmt & ">")
                Exit Sub
            End If

            AuditTrail("User delete FloorPlan <" & FloorPlan & ">", "Main Form", "DELETE")
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmMain - DeleteFloorPlan : " & ex.Message)
            MsgBox("Error loading floor map : " & ex.Message)
        Finally
            dbo.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the ID and description boxes from the first matching row, columns 0 and 1. With no row
    ''' the boxes keep their previous text.
    ''' </summary>
    Private Sub RetrieveFloorMapInfo(ByVal MapName As String)
        Dim arrMapID() As String = Nothing
        Dim SqlStmt As String = "SELECT FlrPlanTag, FlrPlanDesc FROM FloorPlan WHERE FlrPlanTag = '" & Replace(MapName, "'", "''") & "'"
        Dim colFlrPlan As New ArrayList()
        Dim objDB As New clsDB.clsDatabase()

        objDB.DBServer = SQL.DBServer

        Try
            If Not objDB.ExecuteSQLQuery(SqlStmt, colFlrPlan) Then
                MsgBox("Unable to load information from database", MsgBoxStyle.Exclamation, "")
                LOG.WriteErrLog(0, "frmMain - RetrieveFloorMapInfo : Failed to retrieve info from FloorPlan table <" & SqlStmt & ">")
                Exit Sub
            End If
            If colFlrPlan.Count > 0 Then
                arrMapID = Split(colFlrPlan.Item(0), "|")
                txtMain_TV_MapID.Text = arrMapID(0)
                txtMain_TV_MapDesc.Text = arrMapID(1)
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmMain - RetrieveFloorMapInfo : " & ex.Message)
            MsgBox("Error loading floor map : " & ex.Message)
        Finally
            objDB.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Removes every control from the floor plan box, repeating the pass until none is left, and
    ''' disposes each one except the form's own position marker, which ShowHere reuses. DoEvents
    ''' lets queued window messages run between removals.
    ''' </summary>
    Private Sub ClearMapControls()
        While picboxMain.Controls.Count > 0
            For Each ctr As Control In picboxMain.Controls
                picboxMain.Controls.Remove(ctr)
                If ctr IsNot picboxMain_Here Then ctr.Dispose()
                Application.DoEvents()
            Next
        End While
    End Sub

    ''' <summary>
    ''' Redraws the device icons of CurrentFlrPlan. When called off the UI thread it queues itself
    ''' with BeginInvoke and returns at once without waiting. It needs DevStat to have been filled
    ''' by LoadDevStat first.
    ''' </summary>
    Private Sub LoadDeviceIcon()
        Dim SqlStmt As String = "SELECT * FROM FloorDeviceMap"
        Dim colQueryResult As New ArrayList()
        Dim arrResult() As String
        Dim iPos As Point = Nothing

        Dim objDB As New clsDB.clsDatabase()
        Dim mode As Char = Nothing
        Dim Name As String = Nothing
        Dim DevStatus As Char = Nothing
        Dim iControllerType As Integer = 0

        If Me.InvokeRequired Then
            Dim d As New LoadDeviceIconDelegate(AddressOf Me.LoadDeviceIcon)
            Me.BeginInvoke(d)
        Else
            objDB.DBServer = SQL.DBServer

            Try
                ' If the query fails, the old icons stay, because ClearMapControls runs only after
                ' a successful query.
                If Not objDB.ExecuteSQLQuery(SqlStmt, colQueryResult) Then
                    MsgBox("Unable to load device icons from the database", MsgBoxStyle.Exclamation, FrmTitle)
                    LOG.WriteErrLog(0, "frmMain - LoadDeviceIcon : Failed to retrieve info from FloorDeviceMap table <" & SqlStmt & ">")
                    Exit Sub
                End If

                ClearMapControls()

                If colQueryResult.Count > 0 Then
                    For i As Integer = 0 To colQueryResult.Count - 1
                        ' Columns are read by position: 0 is the floor tag, 1 the mode (its first
                        ' character), 2 the device name, and 3 and 4 the x and y. A non-numeric
                        ' position makes CInt throw, which ends the loop with only the icons drawn
                        ' so far.
                        arrResult = Split(colQueryResult.Item(i), "|")

                        If arrResult(0) = CurrentFlrPlan Then
                            mode = CType(arrResult(1), Char)
                            Name = arrResult(2)
                            iPos = New Point(CInt(arrResult(3)), CInt(arrResult(4)))

                            iControllerType = 0

                            If mode = "R" Then
                                iControllerType = GetControllerType(Name)

                                If iControllerType = ControllerTypes.ITG Or iControllerType = ControllerTypes.VTG Or iControllerType = ControllerTypes.IVTG Then
                                    If arrModule.IndexOf("Demo") >= 0 Then
                                        DevStatus = "1"
                                    ElseIf arrModule.IndexOf("CarPark") >= 0 Then
                                    Else
                                        DevStatus = "0"
                                    End If

                                ElseIf iControllerType = ControllerTypes.ITGL Or iControllerType = ControllerTypes.VTGL Or iControllerType = ControllerTypes.IVTGL Then
                                    If arrModule.IndexOf("Demo") >= 0 Then
                                        DevStatus = "1"
                                    ElseIf arrModule.IndexOf("Lift") >= 0 Then
                                    Else
                                        DevStatus = "0"
                                    End If
                                End If

                            End If

                            ' The status passed to DisplayIcon is "0" only when DevStat holds an
                            ' entry equal to Name|0|, and "1" otherwise. For example, if DevStat
                            ' holds "D01|0|", D01 is drawn with "0".
                            If DevStat.IndexOf(Name & "|0|") >= 0 Then
                                DevStatus = "0"
                            Else
                                DevStatus = "1"
                            End If

                            DisplayIcon(picboxMain, mode, Name, iPos, DevStatus)

                            ChangeCMS()
                        End If
                        ' DoEvents on each row lets the form keep handling messages while many
                        ' rows are processed.
                        Application.DoEvents()
                    Next
                End If

            Catch ex As Exception
                LOG.WriteErrLog(0, "frmMain - LoadDeviceIcon : " & ex.Message)
                MsgBox("Error loading device icon : " & ex.Message)
            Finally
                objDB.Close()
            End Try
        End If


    End Sub

    ''' <summary>
    ''' Rebuilds DevStat with one "|"-joined entry per FloorDeviceMap row. It then sets the entry to
    ''' "tag|0|" for any device whose Reader UnitNo exceeds MaxReader, so LoadDeviceIcon draws it
    ''' with "0". For example, with MaxReader 8 and UnitNo 12, "D01|1|" becomes "D01|0|".
    ''' </summary>
    Private Sub LoadDevStat()
        Dim objDB As New clsDB.clsDatabase()

        objDB.DBServer = SQL.DBServer
        ' DevStat is cleared before the query, so a failed query leaves it empty and every icon
        ' then gets "1".
        DevStat.Clear()
        Try
            Dim SqlStmt As String = "SELECT DeviceTag, DevEnable FROM FloorDeviceMap"
            If Not objDB.ExecuteSQLQuery(SqlStmt, DevStat) Then
                MsgBox("Unable to load device status from database.")
                LOG.WriteErrLog(0, "frmMain - LoadDevStat : Failed to retrieve info from FloorDeviceMap table <" & SqlStmt & ">")
                Exit Sub
            End If
            If DevStat.Count > 0 Then
                Dim DevID As ArrayList
                Dim arrDevStat() As String
                Dim arrDevID() As String
                For i As Integer = 0 To DevStat.Count - 1
                    DevID = New ArrayList()
                    arrDevStat = Split(DevStat(i), "|")
                    ' The same objDB is reused for each lookup and is closed once in Finally.
                    SqlStmt = "SELECT UnitNo FROM Reader WHERE ReaderTag = '" & Replace(arrDevStat(0), "'", "''") & "'"

                    If Not objDB.ExecuteSQLQuery(SqlStmt, DevID) Then
                        MsgBox("Unable to load device status from database.")
                        LOG.WriteErrLog(0, "frmMain - LoadDevStat : Failed to retrieve info from Reader table <" & SqlStmt & ">")
                    Else
                        ' When the tag has no Reader row, DevID(0) throws; the catch ends the
                        ' loop, and the remaining entries keep their DevEnable value.
                        arrDevID = Split(DevID(0), "|")
                        If CInt(arrDevID(0)) > MaxReader Then
                            DevStat(i) = arrDevStat(0) & "|0|"
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmMain - LoadDevStat : " & ex.Message)
        Finally
            objDB.Close()
        End Try
    End Sub

End Class
