' Drives the holiday tab of the device settings form, along with the form's load, tab switching,
' shared reader checklist and user access lookup. Holiday tags are child nodes under the tree's
' first root node. Selecting one loads its date and description. SetHolidayControl switches
' between modes N (new entry), E (edit) and D (display), recording the mode in CurrentHolMode,
' which the save path reads to choose INSERT or UPDATE. Holiday dates are stored as four-character
' month-then-day strings, built from the picker text on save and parsed back on load. On load,
' tabs are removed or disabled according to arrModule and the Device rights string.
Imports System.Globalization
Imports ProcessFile
Imports GlobalFunctions
Imports clsDB
Imports cLogs.LOG
Imports System.Windows.Forms
Imports System.Convert
Imports System.Threading.Thread
Imports frmReport

Partial Public Class frmDeviceSettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the holiday report modally with this form as owner; a form shown with ShowDialog is
    ''' not disposed when closed, so Dispose is called once it returns.
    ''' </summary>
    Private Sub btnDevSet_Hol_Report_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDevSet_Hol_Report.Click
        Dim frmRptDevSet As New frmReportViewer
        frmRptDevSet.DBPath = DBPath
        frmRptDevSet.WhichReport = eReports.RptHolidayDev
        frmRptDevSet.ShowDialog(Me)
        frmRptDevSet.Dispose()
    End Sub
    ''' <summary>
    ''' An empty name is rejected in every mode; the tag and date uniqueness checks run only when
    ''' adding (mode N).
    ''' </summary>
    Private Sub btnDevSet_Hol_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDevSet_Hol_Save.Click
        If txtDevSet_Hol_Tag.Text = "" Then
            MsgBox("Please specify a name.", MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        If CurrentHolMode = "N" Then
            ' IsHolTagUsed also returns True when its query fails, so a lookup error blocks the
            ' save as if the name were taken.
            If IsHolTagUsed(txtDevSet_Hol_Tag.Text) = True Then
                MsgBox("The specified name has been used.", MsgBoxStyle.OkOnly)
                Exit Sub
            End If
            ' IsHolDateUsed returns True on a failed query or an exception, so any lookup error
            ' blocks the save here too.
            If IsHolDateUsed(dtpDevSet_Hol_Date.Text) = True Then

                MsgBox("The specified date has been used.", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If

        ' The save is followed by a reload of the tree so a new tag appears, then by a return to
        ' display mode, which reselects CurrentHol or the first tag.
        SaveHoliday()
        LoadHoliday()
        SetHolidayControl("D")

    End Sub

#Region "Holiday"
    ''' <summary>
    ''' Stores Mode in CurrentHolMode for SaveHoliday and the save handler. N clears the fields and
    ''' unlocks tag, description and date. E unlocks only description and date. Both lock the tree
    ''' and action buttons and raise Cancel over Close. D locks the fields, raises Close and
    ''' reselects a node. Any other value changes only CurrentHolMode.
    ''' </summary>
    Private Sub SetHolidayControl(ByVal Mode As Char)
        CurrentHolMode = Mode
        If Mode = "N" Then
            txtDevSet_Hol_Tag.Text = ""
            txtDevSet_Hol_Desc.Text = ""

            tvDevSet_Hol.Enabled = False
            txtDevSet_Hol_Tag.Enabled = True
            txtDevSet_Hol_Desc.Enabled = True
            dtpDevSet_Hol_Date.Enabled = True
            dtpDevSet_Hol_Date.Value = Now

            btnDevSet_Hol_Add.Enabled = False
            btnDevSet_Hol_Edit.Enabled = False
            btnDevSet_Hol_Del.Enabled = False
            btnDevSet_Hol_Report.Enabled = False

            btnDevSet_Hol_Save.Enabled = True
            btnDevSet_Hol_Cancel.BringToFront()

            txtDevSet_Hol_Tag.Focus()

        ElseIf Mode = "E" Then

            tvDevSet_Hol.Enabled = False
            ' The tag stays locked while editing because SaveHoliday uses the tag text as the
            ' UPDATE key.
            txtDevSet_Hol_Tag.Enabled = False
            txtDevSet_Hol_Desc.Enabled = True
            dtpDevSet_Hol_Date.Enabled = True

            btnDevSet_Hol_Add.Enabled = False
            btnDevSet_Hol_Edit.Enabled = False
            btnDevSet_Hol_Del.Enabled = False
            btnDevSet_Hol_Report.Enabled = False

            btnDevSet_Hol_Save.Enabled = True
            btnDevSet_Hol_Cancel.BringToFront()

        ElseIf Mode = "D" Then

            tvDevSet_Hol.Enabled = True
            txtDevSet_Hol_Tag.Enabled = False
            txtDevSet_Hol_Desc.Enabled = False
            dtpDevSet_Hol_Date.Enabled = False

            btnDevSet_Hol_Report.Enabled = True

            btnDevSet_Hol_Save.Enabled = False
            btnDevSet_Hol_Close.BringToFront()

            ' Add, Edit and Delete are each enabled only when Device contains "DEV91", "DEV92" and
            ' "DEV93" respectively; IndexOf gives -1 when the text is absent.
            If Device.IndexOf("DEV91") >= 0 Then
                btnDevSet_Hol_Add.Enabled = True
            Else
                btnDevSet_Hol_Add.Enabled = False
            End If
            If Device.IndexOf("DEV92") >= 0 Then
                btnDevSet_Hol_Edit.Enabled = True
            Else
                btnDevSet_Hol_Edit.Enabled = False
            End If
            If Device.IndexOf("DEV93") >= 0 Then
                btnDevSet_Hol_Del.Enabled = True
            Else
                btnDevSet_Hol_Del.Enabled = False
            End If

            tvDevSet_Hol.Focus()
            ' Setting SelectedNode raises AfterSelect, which fills the detail fields. Both
            ' branches assume the tree has at least one root node.
            If Not CurrentHol.Text.Equals("") Then
                tvDevSet_Hol.SelectedNode = CurrentHol
            ElseIf tvDevSet_Hol.Nodes.Item(0).Nodes.Count > 0 Then
                tvDevSet_Hol.SelectedNode = tvDevSet_Hol.Nodes.Item(0).Nodes.Item(0)
            End If

        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the children of the first root node from HolidayTag, sorted by tag. If the query
    ''' fails, it returns before clearing, so the old list and the current mode stay as they were.
    ''' </summary>
    Private Sub LoadHoliday()
        Dim strSQL As String
        Dim arrList As ArrayList
        Dim db As New clsDatabase
        strSQL = "SELECT HolidayTag FROM Holiday ORDER BY HolidayTag"
        arrList = New ArrayList
        db.DBServer = DBPath
        Try
            If Not db.ExecuteSQLQuery(strSQL, arrList) Then
                MsgBox("Unable to load holiday from database.")
                WriteErrLog(ErrType.Err_, "frmDeviceSettings - LoadHoliday : Failed to retrieve info from Holiday table <" & strSQL & ">")
                Exit Sub
            End If

            ' The clear happens only after a successful query, so a failed read never leaves an
            ' empty tree.
            tvDevSet_Hol.Nodes.Item(0).Nodes.Clear()

            If arrList.Count > 0 Then
                Dim str() As String
                For i As Integer = 0 To arrList.Count - 1
                    ' Each returned row is a pipe-separated string. Only the first field, the tag,
                    ' is used.
                    str = Split(arrList(i), "|")
                    tvDevSet_Hol.Nodes.Item(0).Nodes.Add(str(0))
                    ' DoEvents keeps the form responsive during long lists, but other event
                    ' handlers may run between added nodes.
                    Application.DoEvents()
                Next

            End If
            SetHolidayControl("D")
        Catch ex As Exception
            WriteErrLog(ErrType.Err_, "frmDeviceSettings - LoadHoliday : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Reads the stored date and description for the selected node's tag, doubling single quotes
    ''' inside the SQL literal. Only the first row is used. When no row matches, the fields keep
    ''' whatever AfterSelect left, which is the cleared state.
    ''' </summary>
    Private Sub LoadHolInfo()
        Dim strSQL As String
        Dim arrList As ArrayList
        Dim db As New clsDatabase
        strSQL = "SELECT SDate, Description FROM Holiday WHERE HolidayTag = '" & Replace(tvDevSet_Hol.SelectedNode.Text, "'", "''") & "'"
        arrList = New ArrayList
        db.DBServer = DBPath
        Try
            If Not db.ExecuteSQLQuery(strSQL, arrList) Then
                MsgBox("Unable to load holiday information from database.")
                WriteErrLog(ErrType.Err_, "frmDeviceSettings - LoadHolInfo : Failed to retrieve info from Holiday table <" & strSQL & ">")
                Exit Sub
            End If

            If arrList.Count > 0 Then
                Dim str() As String
                Dim strDate As String

                str = Split(arrList(0), "|")

                ' Worked example: a stored "1225" becomes "12/25". No year is present, so parsing
                ' uses the current year.
                strDate = Mid(str(0), 1, 2) & "/" & Mid(str(0), 3, 2)

                ' en-US reads the text as month/day whatever the machine's regional settings are,
                ' which matches the month-then-day order SaveHoliday writes.
                Dim dtf As DateTimeFormatInfo = New CultureInfo("en-US", False).DateTimeFormat
                Me.dtpDevSet_Hol_Date.Value = Convert.ToDateTime(strDate, dtf)
                ' Requires the query to return both columns; str(1) is the description.
                txtDevSet_Hol_Desc.Text = str(1)

            End If

        Catch ex As Exception
            WriteErrLog(ErrType.Err_, "frmDeviceSettings - LoadHolInfo : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the row keyed by the selected node's tag. An audit entry is written only on success.
    ''' The detail fields are cleared whether or not the delete worked. The tree itself is not
    ''' changed here.
    ''' </summary>
    Private Sub DeleteHoliday()

        Dim strSQL As String
        Dim db As New clsDatabase

        strSQL = "DELETE FROM Holiday WHERE HolidayTag = '" & Replace(tvDevSet_Hol.SelectedNode.Text, "'", "''") & "'"
        db.DBServer = DBPath
        Try

            If Not db.ExecuteSQLCommand(strSQL) Then
                MsgBox("Unable to delete holiday.")
                WriteErrLog(ErrType.Err_, "frmDeviceSettings - DeleteHoliday : Failed to delete info from Holiday table <" & strSQL & ">")
            Else
                AuditTrail("Delete holiday <" & tvDevSet_Hol.SelectedNode.Text & ">", "Holiday", "Delete Holiday")
            End If
            ClearHolidayInfo()

        Catch ex As Exception
            WriteErrLog(ErrType.Err_, "frmDeviceSettings - DeleteHoliday : " & ex.Message)
        Finally
            db.Close()
        End Try

    End Sub
    Private Sub SaveHoliday()
        Dim strSQL As String = ""
        ' Takes characters 4-5 and then 1-2 of the picker text. For text laid out as DD/MM/YYYY
        ' this yields MMDD, the order LoadHolInfo parses back. The year is not stored.
        Dim strDate As String = Mid(dtpDevSet_Hol_Date.Text, 4, 2) & Mid(dtpDevSet_Hol_Date.Text, 1, 2)
        Dim db As New clsDatabase

        db.DBServer = DBPath
        Try

            If CurrentHolMode = "N" Then
                ' The INSERT lists values by position (tag, date, description), so it depends on
                ' the Holiday table's column order.
                strSQL = "INSERT INTO Holiday VALUES ('" & Replace(txtDevSet_Hol_Tag.Text, "'", "''") & "', '" & strDate & "', '" & Replace(txtDevSet_Hol_Desc.Text, "'", "''") & "')"
            ElseIf CurrentHolMode = "E" Then
                ' The WHERE clause uses the tag box, which is locked in mode E and so still holds
                ' the loaded record's tag.
                strSQL = "UPDATE Holiday SET SDate = '" & strDate & "', " & _
                         "Description = '" & Replace(txtDevSet_Hol_Desc.Text, "'", "''") & "' " & _
                         "WHERE HolidayTag = '" & Replace(txtDevSet_Hol_Tag.Text, "'", "''") & "'"
            End If

            ' A failed command only shows a message. On success, the audit text follows the mode:
            ' add for N, edit for E.
            If Not db.ExecuteSQLCommand(strSQL) Then
                MsgBox("Unable to save or update holiday.")
            Else
                If CurrentHolMode = "N" Then
                    AuditTrail("Add new holiday <" & txtDevSet_Hol_Tag.Text & ">", "Holiday", "Save New Holiday")
                ElseIf CurrentHolMode = "E" Then
                    AuditTrail("Edit holiday <" & txtDevSet_Hol_Tag.Text & ">", "Holiday", "Edit Holiday")
                End If
            End If

        Catch ex As Exception
            WriteErrLog(ErrType.Err_, "frmDeviceSettings - SaveHoliday() : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Builds the same MMDD key as SaveHoliday from the given picker text and looks for any stored
    ''' row with that date. It returns True for a match, a failed query or an exception.
    ''' </summary>
    Private Function IsHolDateUsed(ByVal HolDate As String) As Boolean
        Dim strSDate As String = Mid(HolDate, 4, 2) & Mid(HolDate, 1, 2)
        Dim strSQL As String = "SELECT Sdate FROM Holiday WHERE sDate = '" & Replace(strSDate, "'", "''") & "'"

        Dim arrList As ArrayList
        Dim db As New clsDatabase

        arrList = New ArrayList
        db.DBServer = DBPath
        Try
            If Not db.ExecuteSQLQuery(strSQL, arrList) Then
                MsgBox("Unable to check Holiday date.", MsgBoxStyle.Information)
                WriteErrLog(ErrType.Err_, "fHoliday - IsHolDateUsed : Failed to retrieve info from Holiday table <" & strSQL & ">")
                Return True
            End If

            If arrList.Count > 0 Then
                Return True

            Else
                Return False

            End If

        Catch ex As Exception
            WriteErrLog(ErrType.Err_, "fHoliday - IsHolDateUsed : " & ex.Message)
            Return True
        End Try
    End Function
    ''' <summary>
    ''' Returns True if any row has this tag or if the query fails. It returns False after an
    ''' exception.
    ''' </summary>
    Private Function IsHolTagUsed(ByVal HolTag As String) As Boolean
        Dim strSQL As String
        Dim arrList As ArrayList
        Dim db As New clsDatabase

        strSQL = "SELECT HolidayTag FROM Holiday WHERE HolidayTag = '" & Replace(HolTag, "'", "''") & "'"
        arrList = New ArrayList
        db.DBServer = DBPath
        Try
            If Not db.ExecuteSQLQuery(strSQL, arrList) Then
                MsgBox("Unable to check holiday tag.")
                WriteErrLog(ErrType.Err_, "frmDeviceSettings - IsHolTagUsed : Failed to retrieve info from Holiday table <" & strSQL & ">")
                Return True
            End If

            If arrList.Count > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            WriteErrLog(ErrType.Err_, "frmDeviceSettings - SaveHoliday : " & ex.Message)
            Return False
        Finally
            db.Close()
        End Try
    End Function
    ''' <summary>
    ''' The fields are cleared first so stale values never remain if the lookup fails or finds
    ''' nothing. Picking a child copies its text into the tag box and loads its details. Picking the
    ''' root moves the selection to the first child; that assignment raises AfterSelect again for
    ''' the child before this call continues.
    ''' </summary>
    Private Sub tvDevSet_Hol_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvDevSet_Hol.AfterSelect
        Try
            ClearHolidayInfo()

            If Not tvDevSet_Hol.SelectedNode.Equals(tvDevSet_Hol.Nodes(0)) Then
                If tvDevSet_Hol.Nodes.Item(0).Nodes.Count > 0 Then
                    txtDevSet_Hol_Tag.Text = tvDevSet_Hol.SelectedNode.Text
                    LoadHolInfo()
                End If
            Else
                If tvDevSet_Hol.Nodes.Item(0).Nodes.Count > 0 Then
                    tvDevSet_Hol.SelectedNode = tvDevSet_Hol.Nodes.Item(0).Nodes.Item(0)
                    txtDevSet_Hol_Tag.Text = tvDevSet_Hol.SelectedNode.Text
                    LoadHolInfo()
                Else
                    ' Reached when the root has no children, leaving the fields empty.
                    ClearHolidayInfo()
                End If
            End If
        Catch ex As Exception
            WriteErrLog(ErrType.Err_, "frmDeviceSettings - tvDevSet_Hol_AfterSelect : " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Resets the tag, description and date to now. The tree selection and CurrentHolMode are left
    ''' unchanged.
    ''' </summary>
    Private Sub ClearHolidayInfo()
        txtDevSet_Hol_Tag.Clear()
        txtDevSet_Hol_Desc.Clear()
        dtpDevSet_Hol_Date.Value = Date.Now
    End Sub

#End Region
    ''' <summary>
    ''' Each tab reloads its own data when entered. Pages are matched with IndexOf on the page
    ''' object rather than fixed positions, because Load removes pages and shifts the later ones
    ''' left.
    ''' </summary>
    Private Sub tabDevSet_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabDevSet.SelectedIndexChanged
        Try

            If tabDevSet.SelectedIndex = tabDevSet.TabPages.IndexOf(tbDevSet_RdrParam) Then
                ' The binding source is positioned on sReaderTag if that tag is in aReaderTag,
                ' otherwise on the first record. The navigator handler is then invoked directly,
                ' with the first-record button as sender.
                If aReaderTag.IndexOf(sReaderTag) >= 0 Then
                    ReaderBindSrc.Position = aReaderTag.IndexOf(sReaderTag)
                Else
                    ReaderBindSrc.MoveFirst()
                End If
                DevInfo_RdrNavigator_Click(Me.bnmfirstDevInfo_Rdr, e)
                SetRdrControl("D")

            ElseIf tabDevSet.SelectedIndex = tabDevSet.TabPages.IndexOf(tbDevSet_Settings) Then
                LoadParamReaderList()
                'call defaultparamcontrol not loadparamcontrol
                DefaultParamControl()

                ' The Send button on the settings tab depends on Device containing "DEV21".
                If Device.IndexOf("DEV21") >= 0 Then
                    btnDevSet_Dev_Send.Enabled = True
                Else
                    btnDevSet_Dev_Send.Enabled = False
                End If

            ElseIf tabDevSet.SelectedIndex = tabDevSet.TabPages.IndexOf(tbDevSet_PIN) Then
                SetPINControl("D")
                LoadPINCodes()
                LoadPINReaderList()

            ElseIf tabDevSet.SelectedIndex = tabDevSet.TabPages.IndexOf(tbDevSet_DoorAcc) Then
                LoadAcc()
                SetDoorAccControl("D")
                IsVisitorLiftAccExisted()

            ElseIf tabDevSet.SelectedIndex = tabDevSet.TabPages.IndexOf(tbDevSet_RdrTZ) Then
                LoadDoorTZ()

            ElseIf tabDevSet.SelectedIndex = tabDevSet.TabPages.IndexOf(tbDevSet_Hol) Then
                ' LoadHoliday already ends in display mode; the explicit call also covers the case
                ' where its query fails and it returns early.
                ClearHolidayInfo()
                LoadHoliday()
                SetHolidayControl("D")

            End If

            'if user close the form, the focus should be on label then button, otherwise there will be an infinite loop of close confirmation when user click on the x (top right "close window" button)
            tabDevSet.TabPages.Item(tabDevSet.SelectedIndex).CausesValidation = True

        Catch ex As Exception
            WriteErrLog(ErrType.Err_, "frmDeviceSettings - tabDevSet_SelectedIndexChanged : " & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Shared by both reader checklists. ItemCheck is raised before the new state is applied, so
    ''' CheckedItems does not yet include the item being changed. Each SetItemChecked call inside
    ''' raises ItemCheck again for that item.
    ''' </summary>
    Private Sub Reader_ItemCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles clbDevSet_Dev_Rdr.ItemCheck, clbDevSet_PIN_Rdr.ItemCheck

        '1. All checkbox (0th index)
        '2. Reader 1-4 (1st - 4th index)
        '3. Lift (5th index)

        Try

            ' The branch tests the highlighted item (SelectedIndex), not e.Index. Cascading to
            ' every item happens only when item 0 is highlighted. The nested event from
            ' SetItemChecked(0, …) in the other branch therefore does not spread to the rest.
            If sender.SelectedIndex = 0 Then
                'when user check all checkbox, reader 1-4 checkbox will also be checked

                If e.NewValue = CheckState.Checked And e.Index = 0 Then
                    For i As Integer = 1 To sender.Items.Count - 1
                        ' With Demo, LiftLimit or CarParkLimit in arrModule, items 1-4 get ticked,
                        ' then the loop stops at index 5 with a message. With six items, the lift
                        ' entry stays unticked while the All box still takes its new checked
                        ' state.
                        If arrModule.IndexOf("Demo") >= 0 Or arrModule.IndexOf("LiftLimit") >= 0 Or arrModule.IndexOf("CarParkLimit") >= 0 Then
                            If i >= 5 Then
                                MsgBox("Demo version only send FOUR door device to controller.", MsgBoxStyle.Critical, FrmTitle)
                                Exit Sub
                            End If
                        End If
                        sender.SetItemChecked(i, True)
                    Next

                    'when user uncheck all checkbox, reader 1-4 checkbox will also be unchecked
                ElseIf e.NewValue = CheckState.Unchecked And e.Index = 0 Then
                    For i As Integer = 1 To sender.Items.Count - 1
                        sender.SetItemChecked(i, False)
                    Next
                End If

            Else

                ' Worked example: six items (All, four readers, lift) with four others ticked.
                ' Ticking the fifth sees CheckedItems.Count 4 = 6 - 2, because the new tick is not
                ' counted yet, so All is ticked as well.
                If e.NewValue = CheckState.Unchecked And e.Index <> 0 Then
                    'when user uncheck 1 or all checkbox, all checkbox (0th index) will also be unchecked
                    sender.SetItemChecked(0, False)

                ElseIf e.NewValue = CheckState.Checked And e.Index <> 0 Then
                    'when user check all reader 1-4 or lift checkbox, all checkboxes will also be checked

                    If sender.CheckedItems.Count = sender.Items.Count - 2 Then
                        'if only all checkbox (0th index) is unchecked, when user check all others checkbox, the all checkbox will be checked
                        sender.SetItemChecked(0, True)
                    End If
                End If

            End If

        Catch ex As Exception
            WriteErrLog(ErrType.Err_, "frmDeviceSettings - Reader_ItemCheck : " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Looks up the current User's SysGroupTag and stores the first column of the first row in
    ''' UserAccessRights. If the query fails or no row is found, the previous value is kept.
    ''' </summary>
    Private Sub GetUserAccessRights()

        Dim strSQL As String
        Dim arrList As ArrayList
        Dim db As New clsDatabase
        strSQL = "SELECT SysGroupTag FROM SystemUser WHERE Username = '" & Replace(User, "'", "''") & "'"
        arrList = New ArrayList
        db.DBServer = DBPath
        Try
            If Not db.ExecuteSQLQuery(strSQL, arrList) Then
                MsgBox("Unable to get user's access rights", , FrmTitle)
                WriteErrLog(ErrType.Err_, "frmDeviceSettings - GetUserAccessRights : Failed to retrieve info from SystemUser table <" & strSQL & ">")
                Exit Sub
            End If
            If arrList.Count > 0 Then
                Dim str() As String
                str = Split(arrList(0), "|")
                UserAccessRights = str(0) 'get user' access level
            End If

        Catch ex As Exception
            WriteErrLog(ErrType.Err_, "frmDeviceSettings - GetUserAccessRights : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub
    Private Sub frmDeviceSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Pages are removed from the highest index down, so each RemoveAt still points at the
        ' intended page. Removing a lower index first would shift the later pages left.
        tabDevSet.TabPages.RemoveAt(6) 'remove holiday tab
        If arrModule.IndexOf("CarParkLimit") >= 0 Then
            tabDevSet.TabPages.RemoveAt(5) 'remove reader tz tab
            tabDevSet.TabPages.RemoveAt(4) 'remove door access tab
            tabDevSet.TabPages.RemoveAt(3) 'remove pin tab
            tabDevSet.TabPages.RemoveAt(2) 'remove settings (first lift) tab
        ElseIf arrModule.IndexOf("LiftLimit") >= 0 Then
            tabDevSet.TabPages.RemoveAt(2) 'remove settings (first lift) tab
        End If  '"LiftLimit" is only remove settings tab


        ' If the reader dataset cannot load, the form sets Abort, closes, disposes itself and
        ' skips the rest of setup.
        If Not LoadNavigatorDatasetReader() Then
            MsgBox("Unable to load form properly!", MsgBoxStyle.Exclamation, FrmTitle)
            Me.DialogResult = Windows.Forms.DialogResult.Abort
            Me.Close()
            Me.Dispose()
            Exit Sub
        End If

        'add the parameters check here.
        '-> all values are set to true because first they dont need to send, they may still has chance to be checked, but if they are not in current params after that, to disable checkbox
        For i As Integer = 0 To 127
            ' Covers indexes 0 to 127, so bDevSetChanges must hold at least 128 entries.
            bDevSetChanges(i).bAutoLRTZ = True
            bDevSetChanges(i).bCardPIN = True
            bDevSetChanges(i).bCardDBCheck = True
            bDevSetChanges(i).bDoorOpenTime = True
            bDevSetChanges(i).bEnableAutoLRTZ = True
            bDevSetChanges(i).bEnableDoorSensor = True
            bDevSetChanges(i).bEnableLAPB = True
            bDevSetChanges(i).bEventDuration = True
            bDevSetChanges(i).bEventType = True
            bDevSetChanges(i).bKeypadType = True
            bDevSetChanges(i).bLRT = True
            bDevSetChanges(i).bPDTZ = True
            bDevSetChanges(i).benabledPushBtn = True
            bDevSetChanges(i).bPushBtnTZ = False 'only this one need to check whether controller capability can send this parameter
            Application.DoEvents()
        Next

        ' Runs before the first tab is loaded below, so UserAccessRights is set by then.
        GetUserAccessRights()

        ' Pages without their Device code stay visible in the tab strip but are disabled.
        If Device.IndexOf("DEV10") < 0 Then
            tbDevSet_RdrParam.Enabled = False
        End If
        If Device.IndexOf("DEV20") < 0 Then
            tbDevSet_Settings.Enabled = False
        End If
        If Device.IndexOf("DEV30") < 0 Then
            tbDevSet_PIN.Enabled = False
        End If
        If Device.IndexOf("DEV50") < 0 Then
            tbDevSet_RdrTZ.Enabled = False
        End If
        If Device.IndexOf("DEV70") < 0 Then
            tbDevSet_DoorAcc.Enabled = False
        End If
        If Device.IndexOf("DEV90") < 0 Then
            tbDevSet_Hol.Enabled = False
        End If
        If SelTab = 0 Then
            ' SelectedIndex is already 0 at load, and assigning 0 would not raise
            ' SelectedIndexChanged, so the handler is called directly. Any other value raises the
            ' event through the assignment.
            tabDevSet_SelectedIndexChanged(Me.tabDevSet.Name, e)
        Else
            tabDevSet.SelectedIndex = SelTab
        End If

        ' Runs after the chosen tab has loaded its data.
        getUnitNoParam()
        BindParametersInfo(Idx)

    End Sub
    Private Sub chkDevSet_Dev_Sec_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDevSet_Dev_Sec.CheckedChanged
        ' The on/off choice can be edited only while the checkbox is ticked.
        cboDevSet_Dev_Sec_OnOff.Enabled = chkDevSet_Dev_Sec.Checked

    End Sub


End Class
