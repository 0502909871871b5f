' Keeps the floor-plan view, its device icons and the form's lookup lists in step with the
' database and the device status feed. UpdateIcon and Logout_ShutDown re-post themselves to the UI
' thread with BeginInvoke, so worker threads can call them before any control is touched. Each
' Load method runs one query through clsDB.clsDatabase, clears a set of parallel ArrayLists shared
' with the rest of the form and refills them row by row, so index i in each list describes the
' same card or reader. The floor-plan buttons move SetFlrPlanControl between its "N", "E" and "D"
' states and reload the map with LoadFloorPlan after a change. Logout is split in two:
' Logout_ShutDown hides this form and shows the login, and PerformRelogin then either reruns
' StartUp or closes the program.
Imports System.Threading
Imports Microsoft.VisualBasic
Imports GetLastInputTime
Imports Label = System.Windows.Forms.Label
Imports LinkLabel = System.Windows.Forms.LinkLabel
Imports System.Data.SqlClient
Imports System.Xml
Imports ImpExpTool.FileImportExport

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Main Floor Layout"
    'Thread safe controls refresh

    ''' <summary>
    ''' Updates main menu device icons
    ''' </summary>
    ''' <param name="DeviceTag">Device tag ID</param>
    ''' <param name="DevStatus">Device current status</param>
    Private Sub UpdateIcon(ByVal DeviceTag As String, ByVal DevStatus As Char)
        Try
            ' From a non-UI thread the call is re-posted to the UI thread with the same arguments
            ' and returns at once; the posted call then takes the Else branch.
            If InvokeRequired Then
                Dim cb As New UpdateIconDelegate(AddressOf UpdateIcon)
                BeginInvoke(cb, DeviceTag, DevStatus)
            Else
                ' Icons change only while CurrentMode is 0, the value btnMain_TV_Exit_Click
                ' restores on leaving map design; in any other mode the status update is dropped,
                ' not queued.
                If CurrentMode = 0 Then
                    If picboxMain.Controls.Count > 0 Then
                        Dim x As Object
                        ' Scans the map picture box's child controls for the PictureBox whose Tag
                        ' equals DeviceTag; Tag is an Object, so this comparison is late-bound.
                        For Each x In picboxMain.Controls
                            ' check if the contrl is a PictureBox
                            If TypeOf x Is PictureBox Then

                                ' check if the Tag matches the device tag
                                If DirectCast(x, PictureBox).Tag = DeviceTag Then
                                    ' When CheckDevStat's result converts to False the icon keeps
                                    ' its current image, and because Exit For sits inside this
                                    ' block the scan goes on to later controls.
                                    If CBool(CheckDevStat(DeviceTag)) = True Then
                                        ' Each status character picks a fixed index in
                                        ' imglstMain_Door, and any character not listed leaves the
                                        ' image unchanged. The indexes do not follow the codes:
                                        ' "3" uses index 5 and "X" index 4.
                                        Select Case DevStatus

                                                ' display green door to reflect online and closed door status
                                            Case "0"c    'Controller online
                                                DirectCast(x, PictureBox).Image = imglstMain_Door.Images(0)

                                                ' display red door to reflect door opened status
                                            Case "1"c    'Door Open
                                                DirectCast(x, PictureBox).Image = imglstMain_Door.Images(1)

                                                ' display red door to reflect door opened status
                                            Case "2"c    'Door Open
                                                DirectCast(x, PictureBox).Image = imglstMain_Door.Images(2)

                                                ' display red door to reflect door forcefully opened status
                                            Case "3"c    'Door Forced Open
                                                DirectCast(x, PictureBox).Image = imglstMain_Door.Images(5)

                                                ' display white door to reflect device lost of connection with server
                                            Case "X"c    'Device offline
                                                DirectCast(x, PictureBox).Image = imglstMain_Door.Images(4)

                                        End Select

                                        ' Stops at the first matching icon, so when two icons
                                        ' share a tag only the first is updated.
                                        Exit For
                                    End If
                                End If
                            End If
                        Next
                    End If
                    Application.DoEvents()
                Else
                    'do nothing at the moment
                End If
            End If
            ' Pumps pending messages so the new image paints at once; skipped on the worker-thread
            ' path, where nothing has changed yet.
            If Not InvokeRequired Then Application.DoEvents()
        Catch ex As Exception
            ' Errors are only logged; the caller gets no sign that the icon was not updated.
            WriteErrLog(0, "frmMain - UpdateIcon : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Handles the click event by hiding "Here" icon
    ''' </summary>
    Private Sub picboxMain_Here_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picboxMain_Here.Click
        picboxMain_Here.Visible = False
    End Sub

    ''' <summary>
    ''' Show current location of the user
    ''' </summary>
    ''' <param name="Location">Point class location on screen</param>
    Public Sub ShowHere(ByVal Location As Point)
        Dim pt As Point

        ' Offsets the marker 10 px left and 35 px up from the given point; for Location (200, 300)
        ' its top-left lands at (190, 265).
        pt = New Point(Location.X - 10, Location.Y - 35)

        ' Reparenting to picboxMain makes the location relative to the map image and not to the
        ' form.
        picboxMain_Here.Parent = picboxMain
        picboxMain_Here.Location = pt
        picboxMain_Here.Visible = True
        picboxMain_Here.BringToFront()
        ' The marker is also hidden when the user clicks it, through picboxMain_Here_Click.
        tmrShowHere.Enabled = True

    End Sub

    ''' <summary>
    ''' Refreshes tree view color
    ''' </summary>
    ''' <param name="CList">Arraylist class of color</param>
    ''' <param name="IndiColor">Boolean of yes or no</param>
    Private Sub RefreshColor(ByVal CList As ArrayList, ByVal IndiColor As Boolean)
        ' Only stores the values in the form's shared fields; nothing is redrawn here, so the
        ' colours take effect only when other code reads ColorList and IndividualColor.
        ColorList = CList
        IndividualColor = IndiColor
    End Sub

#End Region

    ''' <summary>
    ''' Soft shut down and restarts the program
    ''' </summary>
    ''' <param name="mode">'L' logout, 'X' shutdown</param>
    Public Sub Logout_ShutDown(ByVal mode As Char)
        Try
            ' From a worker thread the logout is only queued; this thread returns after a 10 ms
            ' pause, not after the logout has run.
            If InvokeRequired Then
                Dim cb As New Logout_ShutDownDelegate(AddressOf Logout_ShutDown)
                BeginInvoke(cb, mode)
                Thread.Sleep(10)
            Else
                'remove user credentials
                RemoveUserLogin()

                ' Credentials are removed before the branch, so every mode clears them; a mode
                ' other than "L" or "X" does nothing more.
                Select Case mode
                    Case "L"c    'logout and restart
                        ' Both flags are cleared for a logout, whereas the "X" branch and
                        ' PerformRelogin's cancel path set Shutdown to True.
                        SysRunning = False
                        Shutdown = False

                        ' The client socket is closed before the form is hidden and the other
                        ' forms are closed.
                        wsckClient.Close()
                        Me.Visible = False

                        ' Immediately close these forms
                        frmDeviceProperties.Close()
                        frmTranSummary.Close()

                        ' close all the owned forms if existing
                        Dim forms() As Form = OwnedForms
                        Dim form As Form

                        ' Every form owned by this one is closed, including any shown elsewhere
                        ' with Show(Me).
                        For Each form In forms
                            form.Close()
                        Next

                        ' Both are shown with this form as owner, so the main form stays alive but
                        ' hidden while the user logs in again.
                        frmSplash.Show(Me)
                        frmLogin.Show(Me)

                    Case "X"c    'shut down program
                        Shutdown = True
                        ' Closed once the logout dialog's loop has returned: under Mono a main form
                        ' closed inside a modal loop posts no quit to the program's own loop.
                        BeginInvoke(New MethodInvoker(AddressOf Close))

                End Select
            End If
        Catch ex As Exception
            WriteErrLog(0, "frmMain - Logout_ShutDown : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Completes the logout cycle from the login dialog's result: OK reruns StartUp on this same
    ''' form instance, and any other result ends the program.
    ''' </summary>
    Public Sub PerformRelogin(ByVal DlgRsltType As DialogResult)
        If DlgRsltType = Windows.Forms.DialogResult.OK Then
            StartUp()

        Else
            'Reset parameter to purposely not to reload initial data
            Shutdown = True

            ' The splash is closed and disposed first, then this form itself.
            frmSplash.Close()
            frmSplash.Dispose()

            Me.Close()
            Me.Dispose()

            ' Nothing may run after this point because the form has just been disposed.
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Loads all the CP_Card information
    ''' </summary>
    Private Sub LoadCPCard()
        Dim strSQL As String = "SELECT CardNo from CP_Card"
        Dim db As New clsDB.clsDatabase
        db.DBServer = SQL.DBServer

    End Sub

    ''' <summary>
    ''' Loads all the cards and personnel dataset
    ''' </summary>
    Private Sub LoadCardsPersonnel()

        ' The column order fixes the item indexes read below: 0 CardNo, 1 StaffNo, 2 Name, 3
        ' CardType, 4 to 6 Car1 to Car3, 7 PhotoTag, 8 DeptDesc, 9 LiftAccTag, 10 CP_Card.CardNo.
        ' The INNER JOINs drop any card whose personnel or department row is missing.
        Dim strSQL As String = _
            "SELECT Cards.CardNo, Cards.StaffNo, Personnel.Name, Cards.CardType, CP_Card.Car1, CP_Card.Car2, CP_Card.Car3, Personnel.PhotoTag, Department.DeptDesc, Cards.LiftAccTag, CP_Card.CardNo FROM Cards INNER JOIN Personnel ON Cards.StaffNo = Personnel.StaffNo LEFT OUTER JOIN CP_Card ON Cards.CardNo = CP_Card.CardNo INNER JOIN Department ON Personnel.DeptTag = Department.DeptTag "
        Dim ds As New DataSet
        Dim arlPIN_Codes As New ArrayList
        Dim db As New clsDB.clsDatabase
        db.DBServer = SQL.DBServer

        Try
            ' On failure the lists keep their previous contents, since they are cleared only after
            ' the query succeeds.
            If Not db.ExecuteSQLTable(strSQL, ds) Then
                MsgBox("Failed to load cards and personnel information", , FrmTitle)
                WriteErrLog(0, "frmMain - LoadCardsPersonnel : Failed to retrieve info from Cards table <" & strSQL & ">")
                Exit Sub
            End If

            ' The eleven per-card lists are cleared together so they restart at index 0 in step;
            ' CPCards is cleared too but is filled by its own rule.
            CardNo.Clear()
            CardType.Clear()
            StaffNo.Clear()
            StaffName.Clear()
            PINCode.Clear()
            Car1.Clear()
            Car2.Clear()
            Car3.Clear()
            PhotoTag.Clear()
            DeptDesc.Clear()
            FlrAcc.Clear()
            CPCards.Clear()

            If ds.Tables(0).Rows.Count > 0 Then

                ' PIN codes are queried only when at least one card exists; a failed PIN query is
                ' reported but does not stop the card load.
                strSQL = "SELECT StaffNo, PINCode FROM PIN_Codes"
                If Not db.ExecuteSQLQuery(strSQL, arlPIN_Codes) Then
                    MsgBox("Unable to load Staff No. and PIN code", , FrmTitle)
                    WriteErrLog(0, "frmMain - LoadCardsPersonnel : Failed to retrieve info from PIN_Codes table <" & strSQL & ">")
                End If

                Dim i, j As Integer

                For i = 0 To ds.Tables(0).Rows.Count - 1
                    CardNo.Add(Trim(CStr(ds.Tables(0).Rows(i).Item(0))))
                    StaffNo.Add(Trim(CStr(ds.Tables(0).Rows(i).Item(1))))
                    StaffName.Add(Trim(CStr(ds.Tables(0).Rows(i).Item(2))))
                    CardType.Add(Trim(CStr(ds.Tables(0).Rows(i).Item(3))))

                    ' The LEFT OUTER JOIN on CP_Card leaves the Car columns DBNull for cards
                    ' without a CP_Card row, and PhotoTag, DeptDesc and LiftAccTag may be DBNull
                    ' too; CStr would throw on DBNull, so they are replaced with "" in the dataset
                    ' first and the lists stay index-aligned.
                    For c As Integer = 4 To 9
                        If ds.Tables(0).Rows(i).Item(c) Is DBNull.Value Then ds.Tables(0).Rows(i).Item(c) = ""
                    Next

                    Car1.Add(Trim(CStr(ds.Tables(0).Rows(i).Item(4))))
                    Car2.Add(Trim(CStr(ds.Tables(0).Rows(i).Item(5))))
                    Car3.Add(Trim(CStr(ds.Tables(0).Rows(i).Item(6))))
                    PhotoTag.Add(Trim(CStr(ds.Tables(0).Rows(i).Item(7))))
                    DeptDesc.Add(Trim(CStr(ds.Tables(0).Rows(i).Item(8))))
                    FlrAcc.Add(Trim(CStr(ds.Tables(0).Rows(i).Item(9))))

                    ' Item(10) is DBNull when the outer join found no CP_Card row, and
                    ' DBNull.ToString() is empty, so CPCards receives only cards that have a row
                    ' and is not index-aligned with CardNo.
                    If Not ds.Tables(0).Rows(i).Item(10).ToString() = "" Then
                        CPCards.Add(ds.Tables(0).Rows(i).Item(10).ToString.Trim())
                    End If

                    ' Linear search on StaffNo in entries split on "|": field 0 is compared and
                    ' field 1 is taken as the PIN. A match adds that PIN and exits; without one,
                    ' the last pass adds "". Example: three entries and no match, j reaches 2 =
                    ' Count - 1 and "" is added, so each card gets exactly one PIN.
                    If arlPIN_Codes.Count > 0 Then
                        For j = 0 To arlPIN_Codes.Count - 1
                            Dim str() As String = Split(CStr(arlPIN_Codes(j)), "|")
                            If str(0) = ds.Tables(0).Rows(i).Item(1) Then
                                PINCode.Add(str(1))
                                Exit For
                            End If

                            If j = arlPIN_Codes.Count - 1 Then
                                PINCode.Add("")
                            End If
                        Next
                    Else
                        PINCode.Add("")
                    End If

                    ' Queued UI events run between rows, so handlers reading these lists may see
                    ' them partly filled.
                    Application.DoEvents()
                Next

            End If

        Catch ex As Exception
            ' Logged as LoadCardsDataSet; the lists keep whatever rows were added before the
            ' exception.
            WriteErrLog(0, "frmMain - LoadCardsDataSet : " & ex.Message)
            Exit Sub
        Finally
            ' The connection is closed on every path, including the early Exit Sub after a failed
            ' query.
            db.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Loads reader information from the database and stores it into arraylist variables
    ''' </summary>
    Private Sub LoadFloorPlanReader()
        ' Item indexes below follow this column order: 0 UnitNo, 1 FlrPlanTag, 2 DeviceTag, 3
        ' ControllerType, 4 CommType, 5 TermSvrTag, 6 IPAddr.
        Dim strSQL As String = "SELECT Reader.UnitNo, FloorDeviceMap.FlrPlanTag, FloorDeviceMap.DeviceTag, Reader.ControllerType, Reader.CommType, Reader.TermSvrTag, TerminalServer.IPAddr FROM FloorDeviceMap INNER JOIN Reader ON FloorDeviceMap.DeviceTag = Reader.ReaderTag FULL OUTER JOIN TerminalServer ON Reader.TermSvrTag = TerminalServer.TermSvrTag"
        Dim ds As New DataSet
        Dim db As New clsDB.clsDatabase
        db.DBServer = SQL.DBServer


        Try
            If Not db.ExecuteSQLTable(strSQL, ds) Then
                MsgBox("Failed to load floor plan and device information", , FrmTitle)
                WriteErrLog(0, "frmMain - LoadFloorPlanReader : Failed to retrieve info from FloorDeviceMap table <" & strSQL & ">")
                Exit Sub
            End If

            ' The seven reader lists are cleared only after the query succeeds and are filled in
            ' the same order, so index i in each describes one mapped reader.
            UnitNo.Clear()
            ControllerType.Clear()
            FloorPlanTag.Clear()
            ReaderTag.Clear()
            ControllerType.Clear()
            CommunicationType.Clear()
            TerminalServer.Clear()
            IPAddress.Clear()


            If ds.Tables(0).Rows.Count > 0 Then
                Dim i As Integer
                For i = 0 To ds.Tables(0).Rows.Count - 1
                    ' The outer join also returns terminal servers that no mapped reader uses.
                    If ds.Tables(0).Rows(i).Item(2) Is DBNull.Value Then Continue For
                    UnitNo.Add(Trim(CStr(ds.Tables(0).Rows(i).Item(0))))
                    FloorPlanTag.Add(Trim(CStr(ds.Tables(0).Rows(i).Item(1))))
                    ReaderTag.Add(Trim(CStr(ds.Tables(0).Rows(i).Item(2))))
                    ControllerType.Add(Trim(CStr(ds.Tables(0).Rows(i).Item(3))))
                    CommunicationType.Add(Trim(CStr(ds.Tables(0).Rows(i).Item(4))))
                    TerminalServer.Add(Trim(CStr(ds.Tables(0).Rows(i).Item(5))))
                    ' IPAddress always gets one entry per kept row to stay aligned: the terminal
                    ' server's address when CommType is "3" and the join found one, otherwise an
                    ' empty string.
                    If Trim(CStr(ds.Tables(0).Rows(i).Item(4))) = "3" Then
                        If Not ds.Tables(0).Rows(i).Item(6) Is DBNull.Value Then
                            IPAddress.Add(Trim(CStr(ds.Tables(0).Rows(i).Item(6))))
                        Else
                            IPAddress.Add("")
                        End If
                    Else
                        IPAddress.Add("")
                    End If
                Next
            End If

        Catch ex As Exception
            WriteErrLog(0, "frmMain - LoadFloorPlanReaderDataSet : " & ex.Message)
            Exit Sub
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Takes the display names for the personnel, staff, position and department terms from
    ''' CPResource.xml in the startup folder, creating the file with the default terms when it is
    ''' absent, then relabels the toolbar, menus and grid headers.
    ''' </summary>
    Public Sub LoadCPTagResource()
        Dim cpr As New CPTagResource
        Dim tr As New CPTagResource.TagResource
        Try
            If Not My.Computer.FileSystem.FileExists(Application.StartupPath & "\CPResource.xml") Then
                If Not cpr.CreateCPTagResource(Application.StartupPath) Then
                    MsgBox("Unable to create application's configuration file!", MsgBoxStyle.Critical, "")
                    Exit Sub
                End If

                If Not cpr.SaveCPResource(Application.StartupPath, "Personnel", "Staff", "Department", "Position") Then
                    MsgBox("Unable to save settings!")
                    Exit Sub
                End If
            End If

            tr = cpr.LoadCPResource(Application.StartupPath)

            ' Each If/Else gives tr's value either way, since the default branch assigns the very
            ' string it was compared with, so CPersonnel, CStaff, CPosition and CDepartment end up
            ' equal to the loaded names.
            If tr.Personnel <> "Personnel" Then
                CPersonnel = tr.Personnel
            Else
                CPersonnel = "Personnel"
            End If
            If tr.Staff <> "Staff" Then
                CStaff = tr.Staff
            Else
                CStaff = "Staff"
            End If
            If tr.Position <> "Position" Then
                CPosition = tr.Position
            Else
                CPosition = "Position"
            End If
            If tr.Department <> "Department" Then
                CDepartment = tr.Department
            Else
                CDepartment = "Department"
            End If

            tsbtnPersonnel.Text = CPersonnel
            tsmMain_Personnel.Text = CPersonnel
            tsbtnPersonnel.ToolTipText = CPersonnel

            tsmMain_Position.Text = CPosition
            tsmMain_Department.Text = CDepartment

            ' Columns 3 and 4 of all four transaction grids take the staff term; for a staff term
            ' of "Employee" they read "Employee No" and "Employee Name".
            dgvMain_Trans_All.Columns(4).HeaderText = CStaff & " Name"
            dgvMain_Trans_Door.Columns(4).HeaderText = CStaff & " Name"
            dgvMain_Trans_System.Columns(4).HeaderText = CStaff & " Name"
            dgvMain_Trans_Alert.Columns(4).HeaderText = CStaff & " Name"
            dgvMain_Trans_All.Columns(3).HeaderText = CStaff & " No"
            dgvMain_Trans_Door.Columns(3).HeaderText = CStaff & " No"
            dgvMain_Trans_System.Columns(3).HeaderText = CStaff & " No"
            dgvMain_Trans_Alert.Columns(3).HeaderText = CStaff & " No"

        Catch ex As Exception
            WriteErrLog(0, "frmMain - LoadCPTagResource : " & ex.Message)
        End Try
    End Sub

    Private Sub btnMain_TV_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMain_TV_Add.Click

        SetFlrPlanControl("N"c)
    End Sub

    Private Sub btnMain_TV_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMain_TV_Edit.Click
        SetFlrPlanControl("E"c)

    End Sub

    Private Sub btnMain_TV_Del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMain_TV_Del.Click
        ' The user confirms first; the main-map check and the device check come after.
        If MsgBox("Delete the floor plan <" & Trim(txtMain_TV_MapID.Text) & "> from the map?", MsgBoxStyle.YesNo, FrmTitle) = MsgBoxResult.No Then
            Exit Sub
        End If

        ' Single quotes in the tag are doubled before it goes into the SQL literal.
        Dim strSQL = "SELECT * FROM FloorDeviceMap WHERE FlrPlanTag = '" & Replace(Trim(txtMain_TV_MapID.Text), "'", "''") & "'"
        Dim arlFlrPlanDoor As New ArrayList
        Dim strFlrTag As String = Trim(txtMain_TV_MapID.Text)

        ' The map whose tag is exactly "FloorPlan" can never be deleted.
        If txtMain_TV_MapID.Text = "FloorPlan" Then
            MsgBox("Main map cannot be deleted.")
            WriteErrLog(0, "frmMain - btnMain_TV_Del_Click : Failed to retrieve info from FloorDeviceMap table <" & strSQL & ">")
            Exit Sub
        End If
        Dim db As New clsDB.clsDatabase
        db.DBServer = SQL.DBServer

        Try
            ' Checks if any doors are still is on the floor plan
            If db.ExecuteSQLQuery(strSQL, arlFlrPlanDoor) Then

                ' Deletion proceeds only when no FloorDeviceMap row still points at this plan, and
                ' a failed query also stops it.
                If arlFlrPlanDoor.Count > 0 Then
                    MsgBox("Floor plan cannot be deleted! There are still devices located on it", MsgBoxStyle.Exclamation, "")
                    Exit Sub
                End If
            Else
                MsgBox("Unable to retrieve Floor Plan information from database", MsgBoxStyle.Exclamation, "")
                Exit Sub
            End If

            DeleteFloorPlan(txtMain_TV_MapID.Text)

            ' After deleting, the view falls back to the tree's first root node and the map is
            ' reloaded.
            CurrentFlrPlan = tvMain_Map.Nodes(0).Text
            LoadFloorPlan()

        Catch ex As Exception
            WriteErrLog(0, "frmMain - btnMain_TV_Del_Click : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Check if the floor plan is existed
    ''' </summary>
    ''' <param name="strFlrPlanTag">The tag of the floor plan</param>
    ''' <returns>True if the floor plan is existed, else return false</returns>
    Private Function IsFlrPlanExisted(ByVal strFlrPlanTag As String) As Boolean
        Dim db As New clsDB.clsDatabase
        db.DBServer = SQL.DBServer

        Dim strSQL = "SELECT FlrPlanTag FROM FloorPlan WHERE FlrPlanTag = '" & Replace(strFlrPlanTag, "'", "''") & "'"
        Dim arlFlrPlan As New ArrayList
        Try
            ' A failed query returns True, so the plan counts as existing and
            ' btnMain_TV_Save_Click refuses to add it.
            If Not db.ExecuteSQLQuery(strSQL, arlFlrPlan) Then
                MsgBox("Unable to retrieve floor plan tag from the database.", MsgBoxStyle.Critical, FrmTitle)
                WriteErrLog(0, "frmMain - IsFlrPlanExisted : Failed to retrieve info from FloorPlan table <" & strSQL & ">")
                Return True
            End If

            If arlFlrPlan.Count > 0 Then
                Return True
            End If

            Return False
        Catch ex As Exception
            WriteErrLog(0, "frmMain - IsFlrPlanExisted : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Function

    Private Sub btnMain_TV_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMain_TV_Save.Click
        If txtMain_TV_MapID.Text = "" Then
            MsgBox("Please give a map name", , FrmTitle)
            txtMain_TV_MapID.Focus()
            Exit Sub
        End If

        ' VB's And does not short-circuit, so the database check runs in every mode, but only in
        ' mode "N" can an existing tag block the save.
        If CurrentFlrPlanMode = "N" And IsFlrPlanExisted(txtMain_TV_MapID.Text.Trim) Then
            MsgBox("The floor plan tag is already existed", MsgBoxStyle.Critical, FrmTitle)
            txtMain_TV_MapID.Focus()
            Exit Sub
        End If

        ' Adds the map or saves the edited map
        SaveMap()
        ' The map is reloaded before the editor returns to the same "D" state that Cancel uses.
        LoadFloorPlan()

        SetFlrPlanControl("D"c)


    End Sub

    Private Sub btnMain_TV_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMain_TV_Cancel.Click
        SetFlrPlanControl("D"c)
        LoadFloorPlan()
        btnMain_Map_NewDoor.Enabled = False
    End Sub

    Private Sub btnMain_TV_SelImg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMain_TV_SelImg.Click
        Try
            ofdMain_Map.FileName = ""
            ofdMain_Map.InitialDirectory = Application.StartupPath

            Dim imgSize As Size

            ' Resizes the image to fit into the picture box
            If ofdMain_Map.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The image is opened in a Using block only to read its size. Width under 600
                ' prompts when height is under 450 or over 768; width over 1024 prompts when
                ' height is anything but 768. Every other size loads without a prompt: 800x600
                ' loads silently, while 500x400 and 1280x1024 both ask.
                Using imgCheck As Image = Image.FromFile(ofdMain_Map.FileName)
                    imgSize = imgCheck.Size
                End Using
                ' Recommended size is 1024 x 768
                If imgSize.Width < 600 Then
                    If imgSize.Height < 450 Then
                        If MsgBox("The size of the selected image is smaller than the recommended size(1024*768). " & vbCrLf & "The floor plan will be streched and might get distorted. Are you sure you want to continue?", MsgBoxStyle.YesNo, FrmTitle) = MsgBoxResult.No Then
                            Exit Sub
                        End If
                    ElseIf imgSize.Height > 768 Then
                        If MsgBox("The width is shorter and the height is longer than the recommended size(1024*768). " & vbCrLf & "The floor plan will be streched and might get distorted. Are you sure you want to continue?", MsgBoxStyle.YesNo, FrmTitle) = MsgBoxResult.No Then
                            Exit Sub
                        End If
                    End If
                ElseIf imgSize.Width > 1024 Then
                    If imgSize.Height > 768 Then
                        If MsgBox("The size of the selected image is larger than the recommended size(1024*768). " & vbCrLf & "The floor plan will be strecthed to fit the map area. Do you wish to continue?", MsgBoxStyle.YesNo, FrmTitle) = MsgBoxResult.No Then
                            Exit Sub
                        End If
                    ElseIf imgSize.Height < 768 Then
                        If MsgBox("The width of the selected image is wider than the recommended size(1024*768). " & vbCrLf & "The floor plan will be strecthed to fit the map area. Do you wish to continue?", MsgBoxStyle.YesNo, FrmTitle) = MsgBoxResult.No Then
                            Exit Sub
                        End If
                    End If
                End If

                ' The image loaded here stays tied to its file while picboxMain shows it; the
                ' previous image is not disposed at this point.
                picboxMain.Image = Image.FromFile(ofdMain_Map.FileName)
            End If

        Catch ex As Exception
            WriteErrLog(0, "frmMain - btnMain_TV_SelImg_Click : " & ex.Message)
        End Try
    End Sub

    Private Sub btnMain_Map_NewDoor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMain_Map_NewDoor.Click

        ' cursorLocation is set to (13, 3) before CreateReader, and the plan's door list is
        ' reloaded afterwards.
        cursorLocation.X = 13
        cursorLocation.Y = 3
        CreateReader()

        LoadFlrPlanDoorList()
    End Sub

    Private Sub btnMain_TV_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMain_TV_Exit.Click
        ' Leaves map design: shows the transactions view, restores buttons and menus and sets
        ' CurrentMode back to 0 so UpdateIcon resumes, then reloads device icons, reader lists and
        ' the map.
        tsmMain_Trans_Click(tsmMain_Trans.Name, e)

        btnMain_Map_NewDoor.Visible = False
        btnMain_TV_Exit.Visible = False
        btnMain_Map_Refresh.Enabled = True
        btnMain_Map_DesignMap.Enabled = True
        tsMain.Enabled = True
        msMain.Enabled = True
        tsbtnHistory.Visible = True

        CurrentMode = 0
        CheckButtonBF()
        ChangeCMS()

        LoadDeviceIcon()
        LoadFloorPlanReader()
        LoadFloorPlan()
    End Sub

    Private Sub PicMain_Map_Forward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picMain_Map_Forward.Click

        ' CurrentMapIndex stays between 0 and the history drop-down's item count minus 1; with 5
        ' history entries Forward stops at index 4.
        If CurrentMapIndex < tsddbtn_History.DropDownItems.Count - 1 Then
            CurrentMapIndex = CurrentMapIndex + 1
            FuncBack_Forward()
        End If

    End Sub

    Private Sub PicMain_Map_Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picMain_Map_Back.Click

        If CurrentMapIndex > 0 Then
            CurrentMapIndex = CurrentMapIndex - 1
            FuncBack_Forward()
        End If

    End Sub

    ''' <summary>
    ''' Handles the event by going back to the main entry point
    ''' </summary>
    Private Sub btnMain_Map_Home_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMain_Map_Home.Click

        tvMain_Map.SelectedNode = tvMain_Map.Nodes(0)

    End Sub

    Private Sub PicMain_Map_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picMain_Map_Back.EnabledChanged, picMain_Map_Forward.EnabledChanged

        ' Both arrows share this handler, and each change reapplies both images, so each arrow's
        ' picture matches its own Enabled state.
        If picMain_Map_Back.Enabled Then
            picMain_Map_Back.BackgroundImage = My.Resources.Back
        Else
            picMain_Map_Back.BackgroundImage = My.Resources.BackDis
        End If

        If picMain_Map_Forward.Enabled Then
            picMain_Map_Forward.BackgroundImage = My.Resources.Forward
        Else
            picMain_Map_Forward.BackgroundImage = My.Resources.ForwardDis
        End If
    End Sub

    Private Sub tsmShowDoorLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmShowDoorLocation.Click
        ' A node must be selected in the tree, since its text names the location to show.
        ShowLocation(tvMain_Map.SelectedNode.Text)
    End Sub
End Class
