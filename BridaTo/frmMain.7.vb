' These frmMain methods keep the floor-plan map, its device icons and the device rows in the
' database in step, and queue a release command for the selected reader. DisplayIcon builds each
' icon as a PictureBox and a Label that share the device tag as their Tag. DeleteDevice finds both
' controls by that tag, removes them, then calls DeleteDeviceFromDatabase to clear the related
' rows. SaveDeviceIcon, SaveMap and the delete path each write through clsDB.clsDatabase (SaveMap
' by way of SaveFloorPlan), pointed at SQL.DBServer. CheckDevStatus and SendPLR act on the shared
' CurrentDevTag and rely on ReaderTag, ControllerType and UnitNo being parallel lists that share
' one index.
Imports System.Data.SqlClient
Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    '************************
    '* FORM DEVICE CONTROL  *
    '************************
    Public Sub SaveDeviceIcon(ByVal FloorPlan As String, ByVal DeviceTag As String, ByVal Location As Point)
        ' Single quotes in the plan and the tag are doubled inside the literals, so a tag A'1 is
        ' sent as A''1. X and Y are written as quoted text. An UPDATE that matches no DeviceTag
        ' row changes nothing and does not add a row.
        Dim SQLcmd As String = "UPDATE FloorDeviceMap SET " &
                                    "FlrPlanTag = '" & Replace(FloorPlan, "'", "''") & "', " &
                                    "FlrCoX = '" & Location.X & "', " &
                                    "FlrCoY = '" & Location.Y & "' " &
                                    "WHERE DeviceTag = '" & Replace(DeviceTag, "'", "''") & "'"

        Dim DB As New clsDB.clsDatabase
        DB.DBServer = SQL.DBServer

        Try
            ' A False return is both shown to the user and logged with the full SQL text, while an
            ' exception is only logged and no message box appears.
            If Not DB.ExecuteSQLCommand(SQLcmd) Then
                MsgBox("Unable to save new device location to the database", MsgBoxStyle.Exclamation, "")
                LOG.WriteErrLog(0, "frmMain - SaveDeviceIcon : Failed to update info to FloorDeviceMap table <" & SQLcmd & ">")
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmMain - SaveDeviceIcon : " & ex.Message)
        Finally
            ' Close is in Finally so the connection is released on success, on a False return and
            ' on an exception alike.
            DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Sets the Enable/Disable caption and DeviceEn for CurrentDevTag. The device counts as
    ''' disabled when DevStat contains the text "tag|0|". For example, with tag D1 and DevStat
    ''' holding "D1|0|", the caption becomes "Enable Device" and DeviceEn is False.
    ''' </summary>
    Private Sub CheckDevStatus()
        ' GetControllerType returns a decimal string. VB's Or does not short-circuit, so all three
        ' calls run on every pass.
        If GetControllerType(CurrentDevTag) = CpDeviceType.CarParkReader Or GetControllerType(CurrentDevTag) = CpDeviceType.ParkingBarrier Or GetControllerType(CurrentDevTag) = CpDeviceType.Transmitter Then
            If DevStat.IndexOf(CurrentDevTag & "|0|") >= 0 Then
                tsmiMain2_DisableOrEnable.Text = "Enable Device"
                tsmiMain2_PLRelease.Enabled = False
                tsmiMain2_PLRelease2.Enabled = False
                DeviceEn = False
            Else
                tsmiMain2_DisableOrEnable.Text = "Disable Device"
                tsmiMain2_PLRelease.Enabled = True
                tsmiMain2_PLRelease2.Enabled = True
                DeviceEn = True
            End If
        ElseIf GetControllerType(CurrentDevTag) = CpDeviceType.LiftReader Or GetControllerType(CurrentDevTag) = CpDeviceType.LiftButton Or GetControllerType(CurrentDevTag) = CpDeviceType.LiftController Then
            If DevStat.IndexOf(CurrentDevTag & "|0|") >= 0 Then
                tsmiMain3_DisableOrEnable.Text = "Enable Device"
                DeviceEn = False
            Else
                tsmiMain3_DisableOrEnable.Text = "Disable Device"
                DeviceEn = True
            End If
        Else
            If DevStat.IndexOf(CurrentDevTag & "|0|") >= 0 Then
                tsmiMain_DisableOrEnable.Text = "Enable Device"
                tsmiMain_PLRelease.Enabled = False
                DeviceEn = False
            Else
                tsmiMain_DisableOrEnable.Text = "Disable Device"
                tsmiMain_PLRelease.Enabled = True
                DeviceEn = True
            End If
        End If


    End Sub

    '************************
    '* FORM MAP CONTROL    *
    '************************
    Private Sub SaveMap()
        ' Renders the current map image to bytes and passes them to SaveFloorPlan together with
        ' the tag and description taken from the text boxes.
        Try
            Dim Stream As New MemoryStream

            Dim FlrPlan() As Byte = Nothing


            If CurrentFlrPlanMode = "N" Then
                ' Nodes(key) gives Nothing for an unknown key (Mono's IndexOf(Nothing) finds an empty
                ' slot), so only an existing tag blocks a new map. Edit mode skips the check and overwrites.
                If tvMain_Map.Nodes(txtMain_TV_MapID.Text) IsNot Nothing Then
                    MsgBox("Floor plan is already been used! Please use another tag name.", MsgBoxStyle.Exclamation, "")
                    Exit Sub
                End If
            End If


            ' If picboxMain.Image is Nothing, this throws, and the catch below only logs it, so
            ' nothing is saved and no message is shown.
            picboxMain.Image.Save(Stream, System.Drawing.Imaging.ImageFormat.Bmp)
            ' ToArray returns every byte written, whatever the stream position, so the stream does
            ' not need rewinding.
            FlrPlan = Stream.ToArray

            SaveFloorPlan(txtMain_TV_MapID.Text, txtMain_TV_MapDesc.Text, FlrPlan)
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmMain  - SaveMap: " & ex.Message)
        End Try
    End Sub

    '* mode = 1 -> Door Only  ; mode = 2 -> Release Door for PLR
    Private Sub SendPLR(ByVal mode As Integer)
        ' The queued text is the high priority value, a comma, the 3-digit unit number, CPR (mode
        ' 1) or CP2 (mode 2), the padding and the user name. Any other mode, or a tag that is not
        ' in ReaderTag, leaves st empty, and the empty string is still passed to QueueCommand.
        Dim st As String = ""
        Dim sPadding As String = ""
        Dim sUnitNo As String

        Try
            ' The loop runs ExpLen + 1 times. For example, User "admin" (5 characters) gives
            ' ExpLen 19 and 20 spaces, so padding plus user is 25 characters. A 25-character user
            ' gets no padding, and longer names are not cut.
            Dim ExpLen As Integer = 24 - User.Length

            For i = 0 To ExpLen
                sPadding = sPadding + " "
            Next

            If mode = 1 Then
                If ReaderTag.IndexOf(CurrentDevTag) >= 0 Then
                    ' UnitNo is read at the same index as the tag in ReaderTag. Short values are
                    ' left-padded with zeros, so "7" becomes "007", and values already 3 or more
                    ' characters long are kept unchanged.
                    sUnitNo = UnitNo(ReaderTag.IndexOf(CurrentDevTag))
                    If sUnitNo.Length < 3 Then sUnitNo = sUnitNo.PadLeft(3, "0")
                    st = QueuePrio.HghPrio & "," & sUnitNo & "CPR" & sPadding & User
                End If
            ElseIf mode = 2 Then
                If ReaderTag.IndexOf(CurrentDevTag) >= 0 Then
                    sUnitNo = UnitNo(ReaderTag.IndexOf(CurrentDevTag))
                    If sUnitNo.Length < 3 Then sUnitNo = sUnitNo.PadLeft(3, "0")
                    st = QueuePrio.HghPrio & "," & sUnitNo & "CP2" & sPadding & User
                End If
            End If

            QueueCommand(st)

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmMain - SendPLR : " & ex.Message)
        End Try
    End Sub

    '************************
    '* FORM OBJECT CONTROL *
    '************************
    Private Sub DeleteDeviceFromDatabase(DeviceType As Char, ByVal DeviceTag As String)
        ' Only type "R" does any work. Any other type falls to the empty Case Else, and the
        ' connection is just closed.
        Dim sSQLcmd As String = Nothing
        Dim DB As New clsDB.clsDatabase
        Dim DevTSTag As String

        DB.DBServer = SQL.DBServer
        ' GetTSTag runs before the Try and before any row is deleted, so a throw here reaches
        ' DeleteDevice's handler instead of this one.
        DevTSTag = GetTSTag(DeviceTag)

        Try
            Select Case DeviceType

                Case "R" 'DOOR

                    ' The bay group and fire evacuation rows are keyed by the unit number from
                    ' GetUnitNo, and the later tables are keyed by the device tag. Each statement
                    ' runs on its own, so rows already deleted stay deleted when a later statement
                    ' fails.
                    sSQLcmd = "DELETE FROM CP_Bay_Group WHERE DevUnitNo = '" & Replace(GetUnitNo(DeviceTag), "'", "''") & "'"
                    If Not DB.ExecuteSQLCommand(sSQLcmd) Then
                        MsgBox("Unable to remove door device attached to parking bay configuration.", MsgBoxStyle.Critical, FrmTitle)
                        LOG.WriteErrLog(0, "frmMain - DeleteDeviceFromDatabase : Failed to delete info to CP_Bay_Group table <" & sSQLcmd & ">")
                    End If

                    sSQLcmd = "DELETE FROM FireEvacDeviceGroup WHERE UnitNo = '" & Replace(GetUnitNo(DeviceTag), "'", "''") & "'"
                    If Not DB.ExecuteSQLCommand(sSQLcmd) Then
                        MsgBox("Unable to remove door device attached to Fire Evacuate Device Group Configuration", MsgBoxStyle.Critical, FrmTitle)
                        LOG.WriteErrLog(0, "frmMain - DeleteDeviceFromDatabase : Failed to delete info to FireEvacDeviceGroup table <" & sSQLcmd & ">")
                    End If

                    sSQLcmd = "DELETE FROM FloorDeviceMap WHERE DeviceTag = '" & Replace(DeviceTag, "'", "''") & "'"
                    If Not DB.ExecuteSQLCommand(sSQLcmd) Then
                        MsgBox("Unable to delete device icon from database", MsgBoxStyle.Exclamation, FrmTitle)
                        LOG.WriteErrLog(0, "frmMain - DeleteDeviceFromDatabase : Failed to delete info to FloorDeviceMap table <" & sSQLcmd & ">")
                    End If

                    ' Up to the visitor door step, a failure shows a message and the method
                    ' continues with the next table.
                    sSQLcmd = "DELETE FROM Reader Where ReaderTag ='" & Replace(DeviceTag, "'", "''") & "'"
                    If Not DB.ExecuteSQLCommand(sSQLcmd) Then
                        MsgBox("Unable to delete reader from database", MsgBoxStyle.Exclamation, FrmTitle)
                        LOG.WriteErrLog(0, "frmMain - DeleteDeviceFromDatabase : Failed to delete info to Reader table <" & sSQLcmd & ">")
                    End If

                    sSQLcmd = "DELETE FROM ReaderTimer WHERE ReaderTag = '" & Replace(DeviceTag, "'", "''") & "'"
                    If Not DB.ExecuteSQLCommand(sSQLcmd) Then
                        MsgBox("Unable to remove timezone attached to reader!", MsgBoxStyle.Exclamation, FrmTitle)
                        LOG.WriteErrLog(0, "frmMain - DeleteDeviceFromDatabase : Failed to delete info to ReaderTimer table <" & sSQLcmd & ">")
                    End If

                    sSQLcmd = "DELETE FROM ReaderTimezone WHERE ReaderTag = '" & Replace(DeviceTag, "'", "''") & "'"
                    If Not DB.ExecuteSQLCommand(sSQLcmd) Then
                        MsgBox("Unable to remove timezone attached to reader!", MsgBoxStyle.Exclamation, FrmTitle)
                        LOG.WriteErrLog(0, "frmMain - DeleteDeviceFromDatabase : Failed to delete info to ReaderTimezone table <" & sSQLcmd & ">")
                    End If

                    sSQLcmd = "DELETE FROM Accessibility WHERE DoorTag = '" & Replace(DeviceTag, "'", "''") & "'"
                    If Not DB.ExecuteSQLCommand(sSQLcmd) Then
                        MsgBox("Unable to remove the door assigned to the door accessibility", MsgBoxStyle.Exclamation, FrmTitle)
                        LOG.WriteErrLog(0, "frmMain - DeleteDeviceFromDatabase : Failed to delete info to Accessibility table <" & sSQLcmd & ">")
                    End If

                    sSQLcmd = "DELETE FROM LiftFlrZone WHERE LiftTag = '" & Replace(DeviceTag, "'", "''") & "'"
                    If Not DB.ExecuteSQLCommand(sSQLcmd) Then
                        MsgBox("Unable to lift floor zone attached to reader!", MsgBoxStyle.Exclamation, FrmTitle)
                        LOG.WriteErrLog(0, "frmMain - DeleteDeviceFromDatabase : Failed to delete info to LiftFlrZone table <" & sSQLcmd & ">")
                    End If

                    sSQLcmd = "DELETE FROM LiftFlrSelection WHERE LiftTag = '" & Replace(DeviceTag, "'", "''") & "'"
                    If Not DB.ExecuteSQLCommand(sSQLcmd) Then
                        MsgBox("Unable to remove lift floor selection attached to reader!", MsgBoxStyle.Exclamation, FrmTitle)
                        LOG.WriteErrLog(0, "frmMain - DeleteDeviceFromDatabase : Failed to delete info to LiftFlrSelection table <" & sSQLcmd & ">")
                    End If

                    sSQLcmd = "DELETE FROM LiftAccessibility WHERE LiftTag = '" & Replace(DeviceTag, "'", "''") & "'"
                    If Not DB.ExecuteSQLCommand(sSQLcmd) Then
                        MsgBox("Unable to remove the lift assigned to the lift accessibility", MsgBoxStyle.Exclamation, FrmTitle)
                        LOG.WriteErrLog(0, "frmMain - DeleteDeviceFromDatabase : Failed to delete info to LiftAccessibility table <" & sSQLcmd & ">")
                    End If

                    sSQLcmd = "DELETE FROM FloorRelease WHERE ReaderTag = '" & Replace(DeviceTag, "'", "''") & "'"
                    If Not DB.ExecuteSQLCommand(sSQLcmd) Then
                        MsgBox("Unable to remove the floor release database from FloorRelease", MsgBoxStyle.Exclamation, FrmTitle)
                        LOG.WriteErrLog(0, "frmMain - DeleteDeviceFromDatabase : Failed to delete info from Floor Release table <" & sSQLcmd & ">")
                    End If

                    ' The visitor lift table is emptied only when no Reader rows with controller
                    ' type '04', '07' or '0A' remain. This has to come after the Reader delete
                    ' above, so the count leaves out the device being removed.
                    sSQLcmd = "IF (SELECT COUNT(*) FROM Reader WHERE  " &
                                "(ControllerType = '04' OR ControllerType = '07' OR ControllerType = '0A')  ) = 0 " &
                                "BEGIN DELETE FROM Visitor_LiftAccessibility END"

                    If Not DB.ExecuteSQLCommand(sSQLcmd) Then
                        MsgBox("Unable to remove the lift assigned to the visitor lift accessibility", MsgBoxStyle.Exclamation, FrmTitle)
                        LOG.WriteErrLog(0, "frmMain - DeleteDeviceFromDatabase : Failed to delete info to Visitor_LiftAccessibility table <" & sSQLcmd & ">")
                    End If

                    sSQLcmd = "IF (SELECT COUNT(*) FROM Reader WHERE  " &
                                " (ControllerType = '04' OR ControllerType = '07' OR ControllerType = '0A')  ) = 0 " &
                                "BEGIN DELETE FROM Visitor_DoorAccessibility END"

                    If Not DB.ExecuteSQLCommand(sSQLcmd) Then
                        MsgBox("Unable to delete visitor time accessibility into the database.", MsgBoxStyle.Critical, FrmTitle)
                        LOG.WriteErrLog(0, "frmMain - DeleteDeviceFromDatabase : Failed to delete info to Visitor_DoorAccessibility table <" & sSQLcmd & ">")
                        ' From this step on, a failure exits the method and skips every remaining
                        ' delete, including the TerminalServer row.
                        Exit Sub
                    End If

                    ' The floor selection and floor zone cleanup runs only when "Visitor" is
                    ' absent from arrModule. The AllFloors/NoFloors and AllFloorZone/NoFloorZone
                    ' rows are always kept.
                    If arrModule.IndexOf("Visitor") < 0 Then
                        sSQLcmd = "IF (SELECT COUNT(*) FROM Reader WHERE  " &
                                " (ControllerType = '04' OR ControllerType = '07' OR ControllerType = '0A')  ) = 0 " &
                                "BEGIN DELETE FROM FlrSelection WHERE (FlrSelTag <> 'AllFloors' AND FlrSelTag <> 'NoFloors') END"
                        If Not DB.ExecuteSQLCommand(sSQLcmd) Then
                            MsgBox("Unable to delete floor selection into the database.", MsgBoxStyle.Critical, FrmTitle)
                            LOG.WriteErrLog(0, "frmMain - DeleteDeviceFromDatabase : Failed to delete info to FlrSelection table <" & sSQLcmd & ">")
                            Exit Sub
                        End If


                        sSQLcmd = "IF (SELECT COUNT(*) FROM Reader WHERE  " &
                                " (ControllerType = '04' OR ControllerType = '07' OR ControllerType = '0A')  ) = 0 " &
                                "BEGIN DELETE FROM FlrZone WHERE (FlrZoneTag <> 'AllFloorZone' AND FlrZoneTag <> 'NoFloorZone') END"
                        If Not DB.ExecuteSQLCommand(sSQLcmd) Then
                            MsgBox("Unable to delete floor zone into the database.", MsgBoxStyle.Critical, FrmTitle)
                            LOG.WriteErrLog(0, "frmMain - DeleteDeviceFromDatabase : Failed to delete info to FlrZone table <" & sSQLcmd & ">")
                            Exit Sub
                        End If
                    End If

                    ' DevTSTag was fetched before any delete ran.
                    sSQLcmd = "DELETE FROM TerminalServer WHERE TermSvrTag = '" & Replace(DevTSTag, "'", "''") & "'"
                    If Not DB.ExecuteSQLCommand(sSQLcmd) Then
                        MsgBox("Unable to delete default terminal server from the database.", MsgBoxStyle.Critical, FrmTitle)
                        LOG.WriteErrLog(0, "frmMain - DeleteDeviceFromDatabase : Failed to delete info to TerminalServer table <" & sSQLcmd & ">")
                        Exit Sub
                    End If

                Case Else

            End Select
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmMain - DeleteDeviceFromDatabase : " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Removes the device's icon and label from the map, matched by the Tag that DisplayIcon set on
    ''' both, and then deletes its database rows.
    ''' </summary>
    Private Sub DeleteDevice(DeviceType As Char, ByVal DeviceTag As String)
        Try
            If picboxMain.Controls.Count > 0 Then

                For Each ctl As Object In picboxMain.Controls
                    If TypeOf ctl Is PictureBox Then
                        If CType(ctl, PictureBox).Tag = DeviceTag Then
                            picboxMain.Controls.Remove(ctl)
                            CType(ctl, PictureBox).Dispose()
                        End If
                    End If
                Next

                ' A second pass over the controls handles the labels after the picture boxes are
                ' gone.
                For Each ctl As Object In picboxMain.Controls
                    If TypeOf ctl Is Label Then
                        If CType(ctl, Label).Tag = DeviceTag Then
                            picboxMain.Controls.Remove(ctl)
                            CType(ctl, Label).Dispose()
                        End If
                    End If
                Next

            End If

            ' The database delete runs even when the map has no controls or no control matched the
            ' tag.
            DeleteDeviceFromDatabase(DeviceType, DeviceTag)
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmMain - DeleteDevice : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Each call creates a new 25x25 icon and a label on picMap and stores them in the form fields
    ''' DevIcon and DevLabel, so those fields only hold the most recent icon.
    ''' </summary>
    Private Sub DisplayIcon(ByVal picMap As PictureBox, DeviceType As Char, ByVal DeviceTag As String, ByVal DevicePosition As Point, DeviceStatus As Char)
        Dim DevLblLocation As Point

        Try

            DevIcon = New PictureBox
            picMap.Controls.Add(DevIcon)
            DevIcon.SizeMode = PictureBoxSizeMode.StretchImage
            DevIcon.Size = New Size(25, 25)
            DevIcon.Location = DevicePosition
            DevIcon.BackColor = Color.Transparent

            DevLabel = New Label
            picMap.Controls.Add(DevLabel)
            DevLabel.AutoSize = True
            DevLabel.Text = DeviceTag
            DevLabel.Font = New Font("Tahoma", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            DevLabel.ForeColor = Color.NavajoWhite
            DevLabel.BackColor = Color.ForestGreen

            ' The label is shifted left by 30 for tags longer than 10 characters and by 15
            ' otherwise. It is then moved 5 lower, plus the 25-pixel icon height for readers. For
            ' example, a reader at (100,200) with tag DOOR1 gets its label at (85,230).
            If DeviceTag.Length > 10 Then
                DevicePosition.X = DevicePosition.X - 30
            Else
                DevicePosition.X = DevicePosition.X - 15
            End If

            DevLblLocation = New Point(DevicePosition.X, DevicePosition.Y + 5)

            If DeviceType = "R" Then
                DevIcon.Name = "Rdr_" & DeviceTag
                DevLabel.Name = "LblRdr_" & DeviceTag
            ElseIf DeviceType = "I" Then
                DevIcon.Name = "Ip_" & DeviceTag
                DevLabel.Name = "LblIp_" & DeviceTag
            ElseIf DeviceType = "O" Then
                DevIcon.Name = "Op_" & DeviceTag
                DevLabel.Name = "LblOp_" & DeviceTag
            End If

            DevLabel.Tag = DeviceTag
            DevIcon.Tag = DeviceTag

            Select Case DeviceType
                Case "R"
                    ' Status "1" uses image 0 and any other status uses image 3. Only readers have
                    ' their label moved to the computed point.
                    If DeviceStatus = "1" Then
                        DevIcon.Image = imglstMain_Door.Images(0)
                    Else
                        DevIcon.Image = imglstMain_Door.Images(3)
                    End If
                    DevLblLocation.Y += DevIcon.Size.Height
                    DevLabel.Location = DevLblLocation
                Case "I"
                    DevIcon.Name = "Ip_" & DeviceTag
                Case "O"
                    DevIcon.Name = "Op_" & DeviceTag
                Case Else
            End Select

            ' Each icon gets its own drag and mouse handlers.
            AddHandler DevIcon.DragEnter, AddressOf DevIconDragEnter
            AddHandler DevIcon.DragDrop, AddressOf DevIconDragDrop
            AddHandler DevIcon.MouseUp, AddressOf DevIconMouseUp
            AddHandler DevIcon.MouseDown, AddressOf DevIconMouseDown

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmMain - DisplayIcon : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the tag's entry in ControllerType, reads it as hexadecimal and returns the decimal
    ''' text, so "0A" gives "10" and "04" gives "4". An unknown tag, a ReaderTag that is Nothing, or
    ''' text that is not valid hex all give "1".
    ''' </summary>
    Private Function GetControllerType(ByVal sReaderTag As String) As String
        Dim iControllerType As Integer
        Try
            If ReaderTag IsNot Nothing Then
                If Not ReaderTag.IndexOf(sReaderTag) < 0 Then
                    iControllerType = Convert.ToInt32(ControllerType(ReaderTag.IndexOf(sReaderTag)), 16)
                    Return CStr(iControllerType)
                End If
            End If
            GetControllerType = "1"
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmMain - GetControllerType : " & ex.Message)
            GetControllerType = "1"
        Finally

        End Try
    End Function

End Class
