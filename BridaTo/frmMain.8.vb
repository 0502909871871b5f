' Manages the main form's floor-plan map: it picks context menus for device icons, opens the
' new-reader dialog, enables or disables a door, moves icons by drag and drop, and keeps the map
' tree and the plan picture in step. Device icons are PictureBoxes whose Tag holds the device tag,
' each paired with a Label named "Lbl" plus the icon's name and placed directly below it. Mouse
' and tree handlers record shared form state (CurrentMode, CurrentFlrPlan, CurrentDevTag,
' cursorLocation), and the menu actions that follow read it. Mode 1 is the only mode that allows
' dragging, dropping and the add-device menu. After a change the plan is refreshed with
' LoadDevStat and then LoadDeviceIcon.
Imports clsDB.clsDatabase
Imports clsLogs.clsLogs
Imports ITGSW01CliConfig.ITGSW01CliConfig
Imports CarPark.CarParkProcess
Imports CarPark.FloorPlan
Imports frmDevEventConfig.frmDevEventConfig
Imports frmAlarm_Triggered.frmAlarm_Triggered
Imports frmDeviceSettings.frmDeviceSettings
Imports frmCards.frmCards
Imports frmVisitor.frmVisitor
Imports frmSysUser.frmSysUser
Imports frmSystemSetup.frmSysSetup
Imports frmSysGroupSettings.frmSysGroupSettings
Imports frmTransColor.frmTransColor
Imports frmDownloadCard.frmDownloadCard
Imports frmCardType.frmCardType
Imports frmCardLocation.frmCardLocation
Imports frmTempCard.frmTempCard
Imports frmBlockExt.frmBlockExt
Imports frmTimer.frmTimer
Imports frmTimezone.frmTimezone
Imports frmGAPB.frmGAPB
Imports LiftCtrl.LiftCtrlProcess
Imports frmTimeAttd.frmTimeAttd
Imports frmArea.frmArea
Imports frmAlarm_Ack.frmAlarm_Ack
Imports frmAlarm_Archive.frmAlarm_Archive
Imports frmTerminalSvr.frmTerminalSvr
Imports ImpExpTool.ImpExpTool
Imports frmDevReader
Imports CPTagResource.CPTagResource

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Variables Declaration "

    ''' <summary>
    ''' SQL fragment handed to the reader dialog as QueryCtrlType_L, matching rows whose
    ''' ControllerType is one of three codes; the spaces at both ends let it be joined into a WHERE
    ''' clause as is.
    ''' </summary>
    Private Const CtrlType_L As String = " (ControllerType = '04' OR ControllerType = '07' OR ControllerType = '0A') "

#End Region

    '*************************************************
    ' Change Reader Control Type to Context Menu Strip
    '*************************************************
    Private Sub ChangeCMS()
        Try
            ' Each PictureBox on the plan gets a menu chosen from its controller type, the current
            ' mode and whether arrModule lists a matching module name; "Demo" unlocks both car
            ' park and lift menus, and labels and other children are skipped.
            For Each Ctr In picboxMain.Controls
            If TypeOf Ctr Is PictureBox Then
                ' In mode 0, car park and lift devices get their transaction menus only when
                ' licensed and cmsNoMod otherwise; reader, IO controller, time attendance and
                ' terminal devices get cmsMain_Trans; any other type keeps the menu it already
                ' had.
                If CurrentMode = 0 Then
                    If GetControllerType(CType(CType(Ctr, PictureBox).Tag, String)) = CpDeviceType.CarParkReader Or _
                        GetControllerType(CType(CType(Ctr, PictureBox).Tag, String)) = CpDeviceType.ParkingBarrier Or _
                        GetControllerType(CType(CType(Ctr, PictureBox).Tag, String)) = CpDeviceType.Transmitter Then
                        If arrModule.IndexOf("CarPark") >= 0 Or arrModule.IndexOf("Demo") >= 0 Or arrModule.IndexOf("CarParkLimit") >= 0 Then
                            CType(Ctr, PictureBox).ContextMenuStrip = cmsMain_Trans2
                        Else
                            CType(Ctr, PictureBox).ContextMenuStrip = cmsNoMod
                        End If
                    ElseIf GetControllerType(CType(CType(Ctr, PictureBox).Tag, String)) = CpDeviceType.LiftReader Or _
                        GetControllerType(CType(CType(Ctr, PictureBox).Tag, String)) = CpDeviceType.LiftButton Or _
                        GetControllerType(CType(CType(Ctr, PictureBox).Tag, String)) = CpDeviceType.LiftController Then
                        If arrModule.IndexOf("Lift") >= 0 Or arrModule.IndexOf("Demo") >= 0 Or arrModule.IndexOf("LiftLimit") >= 0 Then
                            CType(Ctr, PictureBox).ContextMenuStrip = cmsMain_Trans3
                        Else
                            CType(Ctr, PictureBox).ContextMenuStrip = cmsNoMod
                        End If
                    ElseIf GetControllerType(CType(CType(Ctr, PictureBox).Tag, String)) = CpDeviceType.Reader Or _
                        GetControllerType(CType(CType(Ctr, PictureBox).Tag, String)) = CpDeviceType.IOController Or _
                        GetControllerType(CType(CType(Ctr, PictureBox).Tag, String)) = CpDeviceType.TimeAttdReader Or _
                        GetControllerType(CType(CType(Ctr, PictureBox).Tag, String)) = CpDeviceType.Terminal Then
                        CType(Ctr, PictureBox).ContextMenuStrip = cmsMain_Trans
                    End If
                Else
                    ' In any other mode, licensed car park and lift devices get cmsMain_ConfigDev
                    ' and unlicensed ones cmsMain_Trans4, while every remaining type gets
                    ' cmsMain_ConfigDev.
                    If GetControllerType(CType(CType(Ctr, PictureBox).Tag, String)) = CpDeviceType.CarParkReader Or _
                        GetControllerType(CType(CType(Ctr, PictureBox).Tag, String)) = CpDeviceType.ParkingBarrier Or _
                        GetControllerType(CType(CType(Ctr, PictureBox).Tag, String)) = CpDeviceType.Transmitter Then
                        If arrModule.IndexOf("CarPark") >= 0 Or arrModule.IndexOf("Demo") >= 0 Or arrModule.IndexOf("CarParkLimit") >= 0 Then
                            CType(Ctr, PictureBox).ContextMenuStrip = cmsMain_ConfigDev
                        Else
                            CType(Ctr, PictureBox).ContextMenuStrip = cmsMain_Trans4
                        End If
                    ElseIf GetControllerType(CType(CType(Ctr, PictureBox).Tag, String)) = CpDeviceType.LiftReader Or _
                        GetControllerType(CType(CType(Ctr, PictureBox).Tag, String)) = CpDeviceType.LiftButton Or _
                        GetControllerType(CType(CType(Ctr, PictureBox).Tag, String)) = CpDeviceType.LiftController Then
                        If arrModule.IndexOf("Lift") >= 0 Or arrModule.IndexOf("Demo") >= 0 Or arrModule.IndexOf("LiftLimit") >= 0 Then
                            CType(Ctr, PictureBox).ContextMenuStrip = cmsMain_ConfigDev
                        Else
                            CType(Ctr, PictureBox).ContextMenuStrip = cmsMain_Trans4
                        End If
                    Else
                        CType(Ctr, PictureBox).ContextMenuStrip = cmsMain_ConfigDev
                    End If
                End If
            End If

            ' Pumps pending window messages between icons so the form keeps repainting while a
            ' large plan is processed.
            Application.DoEvents()
        Next
        Catch ex As Exception
            ' The Try wraps the whole loop, so an exception on one icon stops the pass and later
            ' icons keep their previous menus.
            LOG.WriteErrLog(ErrLvl.Critical, "frmMain - GetControllerType : " & ex.Message)
        End Try

    End Sub

    '***************************
    'To open Reader configure form
    '***************************
    Private Sub CreateReader()
        Dim frmCreateReader As frmDevReader.frmDevReader

        Try
            ' Licence limit: a new reader can be created only while DevStat holds fewer entries
            ' than MaxReader; for example, with MaxReader 32 and 32 entries the message is shown
            ' instead.
            If Not DevStat.Count >= MaxReader Then
                frmCreateReader = New frmDevReader.frmDevReader
                frmCreateReader.DBPath = SQL.DBServer
                frmCreateReader.QueryCtrlType_L = CtrlType_L
                frmCreateReader.User = User
                frmCreateReader.ReaderTypeForm = "New"
                ' cursorLocation is the point where DevIconMouseDown opened the add-device menu,
                ' so the dialog can place the new icon where the user right-clicked.
                frmCreateReader.CurrentLoc = cursorLocation
                frmCreateReader.QueuePrioLow = CStr(QueuePrio.LowPrio)
                frmCreateReader.QueuePrioMed = CStr(QueuePrio.MedPrio)
                frmCreateReader.QueuePrioHigh = CStr(QueuePrio.HghPrio)
                frmCreateReader.FlrPlanTag = CurrentFlrPlan.Trim
                ' The dialog sends controller commands through this form's QueueCommand, so they
                ' share one queue and one set of priority values.
                frmCreateReader.SendCmd = AddressOf QueueCommand
                frmCreateReader.arrModule = arrModule
                frmCreateReader.MaxReader = CInt(MaxReader)
                ' Status, icons and the reader list are reloaded only when the dialog returns OK;
                ' a cancel leaves the map untouched.
                If frmCreateReader.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    LoadDevStat()
                    LoadDeviceIcon()
                    LoadFloorPlanReader()
                End If
                ' A form shown with ShowDialog is not disposed when it closes, so it is released
                ' here whichever way the dialog ended.
                frmCreateReader.Dispose()
            Else
                MsgBox("Only allow " & MaxReader & " doors to be created for this licence.")
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrLvl.Critical, "frmMain - CreateReader : " & ex.Message)
        End Try
    End Sub

    '********************************
    'Disable/Enable already Configured Reader
    '********************************
    Private Sub DoEnableDisable()
        Dim i As Integer
        Dim db As clsDB.clsDatabase
        Dim sSQL As String = Nothing
        Dim strEnableCmd As String
        Dim EnableCode As String

        strEnableCmd = Nothing
        EnableCode = Nothing
        i = 0
        db = New clsDB.clsDatabase
        db.DBServer = SQL.DBServer

        Try
            ' The method toggles the device: DeviceEn True means the device is being disabled, and
            ' False means it is being enabled.
            If DeviceEn = True Then
                'Update Device Enable Disable in FloorDeviceMap
                sSQL = "UPDATE FloorDeviceMap SET DevEnable = '0' WHERE DeviceTag = '" & Replace(CurrentDevTag, "'", "''") & "'"
                'Update Device Enable Disable in Controller Setup
                If ReaderTag.IndexOf(CurrentDevTag) >= 0 Then
                    ' ReaderTag and UnitNo are parallel lists, so the tag's position in ReaderTag
                    ' picks its unit number.
                    Dim strDisableUnit As String = UnitNo(ReaderTag.IndexOf(CurrentDevTag))
                    ' The unit is padded to three digits, so unit "7" gives the disable command
                    ' "XCCRXS00700" and the enable command "XCCRXS00701".
                    If strDisableUnit.Length < 3 Then
                        strDisableUnit = strDisableUnit.PadLeft(3, "0"c)
                    End If
                    strEnableCmd = "XCCRXS" & strDisableUnit & "00"
                End If
                EnableCode = "00"
                AuditTrail("Device <" & CurrentDevTag & "> disabled", "Main Form", "Disable Device")
            Else
                ' Enabling goes ahead only for a tag found in ReaderTag whose unit number is no
                ' greater than MaxReader; for example, unit 40 with MaxReader 32 is refused before
                ' anything is written.
                If ReaderTag.IndexOf(CurrentDevTag) >= 0 Then
                    If CInt(UnitNo(ReaderTag.IndexOf(CurrentDevTag))) > CInt(MaxReader) Then
                        MsgBox("Only allow to enable door unit within 1 to " & MaxReader & " for " & SWLicense & ".")
                        Exit Sub
                    End If
                    sSQL = "UPDATE FloorDeviceMap SET DevEnable = '1' WHERE DeviceTag = '" & Replace(CurrentDevTag, "'", "''") & "'"
                    Dim strEnableUnit As String = UnitNo(ReaderTag.IndexOf(CurrentDevTag))
                    If strEnableUnit.Length < 3 Then
                        strEnableUnit = strEnableUnit.PadLeft(3, "0"c)
                    End If
                    strEnableCmd = "XCCRXS" & strEnableUnit & "01"
                    EnableCode = "01"
                    AuditTrail("Device <" & CurrentDevTag & "> enabled", "Main Form", "Enable Device")
                End If
            End If

            ' The database row is updated first; if that fails the method returns before any
            ' command is queued, so the controller is not told something the table does not
            ' record.
            If Not db.ExecuteSQLCommand(sSQL) Then
                MsgBox("Unable to disable the selected controller.")
                LOG.WriteErrLog(ErrLvl.Critical, "frmMain - DoEnableDisable : Failed to update info to FloorDeviceMap table <" & sSQL & ">")
                Exit Sub
            End If

            ' The controller command is queued only after the FloorDeviceMap update has succeeded.
            QueueCommand(strEnableCmd)

            LoadDevStat()

            ' Only the icon whose Tag equals CurrentDevTag is repainted, with image 3 for disabled
            ' and image 0 for enabled, and the loop stops at the first match.
            For Each ctr In picboxMain.Controls
                If TypeOf ctr Is PictureBox Then
                    If CType(ctr, PictureBox).Tag = CurrentDevTag Then
                        Select Case EnableCode
                            Case "00"
                                CType(ctr, PictureBox).Image = imglstMain_Door.Images(3)
                            Case "01"
                                CType(ctr, PictureBox).Image = imglstMain_Door.Images(0)
                        End Select
                        Exit For
                    End If
                End If
                System.Windows.Forms.Application.DoEvents()
            Next
        Catch ex As Exception
            LOG.WriteErrLog(ErrLvl.Critical, "frmMain - DoEnableDisable : " & ex.Message)
        Finally
            ' Runs on every exit, including the early Exit Sub paths inside the Try, so the
            ' connection is always closed.
            db.Close()
        End Try

    End Sub

    '************************************************
    ' Set drag effect when a Reader Icon enters the floor plan
    '************************************************
    Private Sub DevIconDragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles picboxMain.DragEnter
        Try
            ' Outside mode 1 the effect is left untouched, so the plan does not take drops.
            If CurrentMode = 1 Then
                If (e.Data.GetDataPresent("System.Windows.Forms.PictureBox")) Then
                    ' KeyState bit 8 is the Ctrl key: holding Ctrl offers a copy, otherwise the
                    ' icon is moved.
                    If (e.KeyState And 8) = 8 Then
                        e.Effect = DragDropEffects.Copy
                    Else
                        e.Effect = DragDropEffects.Move
                    End If
                Else
                    e.Effect = DragDropEffects.None
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrLvl.Critical, "frmMain - DevIconDragEnter : " & ex.Message)
        End Try
    End Sub

    '#################################################
    ' Save Reader coordinate to DB when Drop Cursor
    '#################################################
    Private Sub DevIconDragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles picboxMain.DragDrop
        Dim ctr As Object
        Dim oTargetPictureBox As PictureBox

        Try
            If CurrentMode = 1 Then
                oTargetPictureBox = Nothing
                ctr = Nothing
                ' The drag payload is the icon PictureBox itself, passed to DoDragDrop by
                ' DevIconMouseDown.
                oTargetPictureBox = e.Data.GetData("System.Windows.Forms.PictureBox")

                If oTargetPictureBox.Name <> "picboxMain" Then
                    ' Drop coordinates arrive in screen space and are converted to picboxMain
                    ' client space, so the icon's top-left corner lands at the cursor.
                    oTargetPictureBox.Location = picboxMain.PointToClient(New Point(e.X, e.Y))

                    For Each ctr In picboxMain.Controls
                        If TypeOf ctr Is Label Then
                            If CType(ctr, Label).Name = "Lbl" & oTargetPictureBox.Name Then
                                ' The matching label is moved to sit directly under the icon: same
                                ' X, and Y plus the icon's height.
                                CType(ctr, Label).Location = New Point(oTargetPictureBox.Location.X, oTargetPictureBox.Location.Y + oTargetPictureBox.Size.Height)
                                Exit For
                            End If
                        End If
                    Next

                    ' The new position is saved per floor plan under the label's text, and
                    ' LoadDeviceIcon below redraws the plan from the saved positions.
                    SaveDeviceIcon(CurrentFlrPlan, CType(ctr, Label).Text, oTargetPictureBox.Location)
                End If
                ' Drop is switched off again; DevIconMouseDown switches it on just before each
                ' icon drag, so the plan takes drops only during such a drag.
                picboxMain.AllowDrop = False
                LoadDeviceIcon()
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrLvl.Critical, "frmMain - DevIconDragDrop : " & ex.Message)
        End Try
    End Sub

    '################################################################
    ' select particular node based on Flr Plan Tag in tvMain_Map
    '################################################################
    Private Sub SelNode(ByVal FlrPlanTag As String)
        Try
            ' The tree has one root, floor-plan nodes under it and device nodes under each plan.
            ' With the root selected only plan nodes are searched, otherwise only device nodes,
            ' matching trimmed text with the first match winning.
            If tvMain_Map.SelectedNode.Level = 0 Then
                For i = 0 To tvMain_Map.Nodes(0).Nodes.Count - 1
                    If tvMain_Map.Nodes(0).Nodes(i).Text.Trim = FlrPlanTag Then
                        tvMain_Map.SelectedNode = tvMain_Map.Nodes(0).Nodes(i)
                        Exit For
                    End If
                Next
            Else
                For i = 0 To tvMain_Map.Nodes(0).Nodes.Count - 1
                    For j = 0 To tvMain_Map.Nodes(0).Nodes(i).Nodes.Count - 1
                        If tvMain_Map.Nodes(0).Nodes(i).Nodes(j).Text.Trim = FlrPlanTag Then
                            ' Setting SelectedNode raises AfterSelect, which reloads the plan for
                            ' the chosen node; if nothing matches, the selection stays as it was.
                            tvMain_Map.SelectedNode = tvMain_Map.Nodes(0).Nodes(i).Nodes(j)
                            Exit Sub
                        End If
                    Next
                Next
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrLvl.Critical, "frmMain - SelNode : " & ex.Message)
        End Try
    End Sub

    '########################################
    ' Mouse up from the Door Icon in PictureBox
    '########################################
    Private Sub DevIconMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picboxMain.MouseUp
        Try
            ' While the root or the "FloorPlan" overview is shown, icons stand for floor plans,
            ' and clicking one selects that plan's node through the icon's Tag.
            If tvMain_Map.SelectedNode.Level = 0 Or CurrentFlrPlan = "FloorPlan" Then
                CurrentFlrIcon = sender
                For Each ctr In picboxMain.Controls
                    If TypeOf ctr Is Label Then
                        If CType(ctr, Label).Name = "Lbl" & CurrentFlrIcon.Name Then
                            SelNode(CStr(CurrentFlrIcon.Tag))
                            Exit For
                        End If
                    End If
                Next
            Else
                ' A right-click records the icon, its label, its tag and its position as the
                ' target for the context menu actions that follow.
                If (e.Button = Windows.Forms.MouseButtons.Right) Then
                    CurrentDevIcon = sender
                    For Each ctr In picboxMain.Controls
                        If TypeOf ctr Is Label Then
                            If CType(ctr, Label).Name = "Lbl" & CurrentDevIcon.Name Then
                                CurrentDevLabel = ctr
                                CurrentDevTag = CStr(CurrentDevIcon.Tag)
                                cursorLocation = CurrentDevIcon.Location
                                Exit For
                            End If
                        End If
                    Next

                    ' Mode 0 refreshes the device status before the menu is used.
                    If CurrentMode = 0 Then
                        CheckDevStatus()
                    End If
                End If

                ' Runs for any button; after a left click CurrentDevTag still holds the last
                ' right-clicked device, so the tree moves to that device.
                SelNode(CurrentDevTag)
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrLvl.Critical, "frmMain - DevIconMouseUp : " & ex.Message)
        End Try
    End Sub

    Private Sub DevIconMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picboxMain.MouseDown

        Dim dragImage As PictureBox

        Try
            dragImage = sender

            ' Only mode 1 reacts. A right-click on an empty plan either offers a new floor plan
            ' (on the "FloorPlan" node in mode "D") or opens the add-device menu, and a left press
            ' on an icon starts a drag.
            If CurrentMode = 1 Then
                If (e.Button = Windows.Forms.MouseButtons.Right) Then
                    If dragImage.Name = "picboxMain" And tvMain_Map.SelectedNode.Name = "FloorPlan" Then
                        If CurrentFlrPlanMode = "D" Then
                            If MsgBox("Create a new floor plan?", MsgBoxStyle.YesNo + MsgBoxStyle.Information) = MsgBoxResult.Yes Then
                                SetFlrPlanControl("N"c)
                            End If
                        End If
                    ElseIf dragImage.Name = "picboxMain" And tvMain_Map.SelectedNode.Name <> "FloorPlan" Then
                        ' Here the sender is picboxMain, so e.X and e.Y are already plan
                        ' coordinates; they are kept in cursorLocation for CreateReader.
                        cursorLocation.X = e.X
                        cursorLocation.Y = e.Y
                        cmsMain_AddDevice.Show(picboxMain, cursorLocation)
                    End If
                Else
                    If CType(sender, PictureBox).Name <> "picboxMain" Then
                        ' Drop is allowed just for this drag; DoDragDrop blocks until the drop or
                        ' cancel, and DevIconDragDrop then switches it off again.
                        picboxMain.AllowDrop = True
                        If dragImage IsNot Nothing Then
                            dragImage.DoDragDrop(dragImage, DragDropEffects.Copy Or DragDropEffects.Move)
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrLvl.Critical, "frmMain - DevIconMouseDown : " & ex.Message)
        End Try
    End Sub

    Private Sub tvMain_Map_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvMain_Map.AfterSelect
        Try
            ' The root node shows the overall map, so adding a door is disabled and the picture is
            ' cleared before DisplayFloor draws it again.
            If e.Node.Level = 0 Then
                btnMain_Map_NewDoor.Enabled = False
                CurrentFlrPlan = tvMain_Map.Nodes(0).Text.Trim
                RetrieveFloorPlanMap(CurrentFlrPlan)
                ClearMapControls()

                DisplayFloor()
                RetrieveFloorMapInfo(CurrentFlrPlan)
            ElseIf e.Node.Level = 1 Or e.Node.Level = 2 Then

                btnMain_Map_NewDoor.Enabled = True

                ' A device node loads its parent floor plan, and a plan node loads itself.
                If e.Node.Level = 2 Then
                    CurrentFlrPlan = tvMain_Map.SelectedNode.Parent.Text.Trim
                Else
                    CurrentFlrPlan = tvMain_Map.SelectedNode.Text.Trim
                End If

                GetSelectedFlrPlan()

                ' Navigation history is recorded only for ordinary selections, not those made from
                ' the history dropdown or by back/forward; the flag is then reset so the next
                ' selection is recorded.
                If tsddbtn_History.Pressed = False And bBackFwdButton = False Then
                    SaveHistory()
                End If
                bBackFwdButton = False

                CheckButtonBF()
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrLvl.Critical, "frmMain - tvMain_Map_AfterSelect : " & ex.Message)
        End Try
    End Sub

    Private Sub tvMain_Map_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvMain_Map.NodeMouseDoubleClick
        ' A double-click on a device node opens its properties by clicking the menu item in code,
        ' taking the tag from the selected node.
        If e.Node.Level = 2 Then
            CurrentDevTag = tvMain_Map.SelectedNode.Text
            tsmProperties.PerformClick()
        End If
    End Sub

    Private Sub GetSelectedFlrPlan()
        Try
            ' Does nothing until a floor plan has been chosen; floor-map details are reloaded only
            ' in mode 1.
            If Not CurrentFlrPlan Is Nothing Then
                If CurrentMode = 1 Then
                    RetrieveFloorMapInfo(CurrentFlrPlan)
                End If

                txtMain_TV_MapID.Text = CurrentFlrPlan
                RetrieveFloorPlanMap(CurrentFlrPlan)

                LoadDevStat()
                LoadDeviceIcon()
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrLvl.Critical, "frmMain - GetSelectedFlrPlan : " & ex.Message)
        End Try
    End Sub

    Private Sub tvMain_Map_TreeNodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvMain_Map.NodeMouseClick
        Dim tnc As TreeNodeCollection

        If (e.Button = Windows.Forms.MouseButtons.Right) Then
            ' A right-click does not select a TreeView node by itself, so it is selected here,
            ' which runs AfterSelect before the icon lookup below.
            tvMain_Map.SelectedNode = e.Node
            CurrentDevTag = e.Node.Text
            ' The selection has drawn the node's plan, so a door node records its own icon's position,
            ' as the icon's right-click does.
            For Each ctr As Control In picboxMain.Controls
                If TypeOf ctr Is PictureBox AndAlso CStr(ctr.Tag) = CurrentDevTag Then cursorLocation = ctr.Location
            Next

            ' Device nodes get their menu from the current mode on every right-click, so a mode
            ' change takes effect; plan nodes are not touched.
            tnc = tvMain_Map.Nodes(0).Nodes
            For i = 0 To tnc.Count - 1
                For j = 0 To tnc(i).Nodes.Count - 1
                    If CurrentMode = 0 Then
                        tnc(i).Nodes(j).ContextMenuStrip = cmsFlrPlanDoor
                    ElseIf CurrentMode = 1 Then
                        tnc(i).Nodes(j).ContextMenuStrip = cmsMain_ConfigDev
                    End If
                Next
            Next

            tnc = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Returns True when any Accessibility row references the door. A failed query or an
    ''' exception also returns True.
    ''' </summary>
    Private Function UsedByDoorAccessibility(ByVal DoorTag As String) As Boolean
        ' The tag is passed as a Unicode literal with single quotes doubled so it stays inside the
        ' quoted string.
        Dim sSQL As String = "SELECT DoorTag FROM Accessibility WHERE DoorTag = N'" & Replace(DoorTag, "'", "''") & "'"
        Dim arrData As New ArrayList
        Dim db As New clsDB.clsDatabase
        db.DBServer = SQL.DBServer
        Try

            ' A failed query shows a message and counts as in use, the same result as a matching
            ' row.
            If Not db.ExecuteSQLQuery(sSQL, arrData) Then
                MsgBox("Unable to retrieve information from Door Accessibility", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(ErrLvl.Critical, "frmMain - UsedByDoorAccessibility : Failed to retrieve info from Accessibility table <" & sSQL & ">")
                Return True
            End If

            If arrData.Count > 0 Then
                Return True
            Else : Return False
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrLvl.Critical, "frmMain - UsedByDoorAccessibility : " & ex.Message)
            Return True
        Finally
            ' Runs on every return path, including the early returns and the exception path.
            db.Close()
        End Try
    End Function

End Class
