' Handles the personnel tab of frmCards. Staff records are listed in dgvPersonnel_Info and copied
' into the detail controls when a row is clicked or keyed. They are edited, saved, deleted or
' reported through the toolbar. SetPersonnelControl switches the tab between three modes by a
' single character, stores it in fCurrentPersonnelMode, and enables or disables controls to match;
' the save handler later reads that mode to decide whether to check for a duplicate staff number.
' Each database method creates its own clsDB.clsDatabase pointed at DBPath, closes it in a Finally
' block, and writes failures with LOG.WriteErrLog.
Imports System
Imports ITGSW01CliConfig.LORVARENSecureClientConfig
Imports cIMXcess.clsIM3Xcess
Imports LORVARENHotelAccessV2.clsAccess
Partial Public Class frmCards
    Inherits System.Windows.Forms.Form

#Region "Declaration"

    ''' <summary>
    ''' Holds the mode character last passed to SetPersonnelControl ("N", "E" or "D" from the
    ''' toolbar handlers); tsbtnPersonnel_Save_Click runs its duplicate staff number scan only while
    ''' it is "N".
    ''' </summary>
    Private fCurrentPersonnelMode As Char

#End Region

#Region "Personnel"
#Region "Post"


#Region "Staff Owner"
    ''' <summary>
    ''' Stores the clicked row index in PostCol before LoadPostInfo runs, so the loader reads the
    ''' row the user picked; the RowCount check keeps CurrentCell from being read on an empty grid.
    ''' </summary>
    Private Sub dgvPost_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPost.CellClick
        If dgvPost.RowCount > 0 Then
            PostCol = dgvPost.CurrentCell.RowIndex
            LoadPostInfo()
        End If
    End Sub

    ''' <summary>
    ''' Wired to both KeyDown and KeyUp, so each key press reloads the details twice, once per
    ''' event, from whatever row is current at that moment.
    ''' </summary>
    Private Sub dgvPost_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvPost.KeyDown, dgvPost.KeyUp
        If dgvPost.RowCount > 0 Then
            PostCol = dgvPost.CurrentCell.RowIndex
            LoadPostInfo()
        End If
    End Sub
#End Region

#End Region

#Region "Personnel Information"

#Region "Form Control"

    ''' <summary>
    ''' Closes the form and then disposes it, so its controls and resources are released within this
    ''' handler.
    ''' </summary>
    Private Sub tsbtnPersonnel_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnPersonnel_Close.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Prompts only when PersonnelInformationChange reports an edited field. Answering No keeps the
    ''' form in its current mode, while Yes, or no pending edits, returns it to "D", which
    ''' re-enables and reloads the grid.
    ''' </summary>
    Private Sub tsbtnPersonnel_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnPersonnel_Cancel.Click
        If PersonnelInformationChange() Then

            If MsgBox("Cancel changes?", MsgBoxStyle.YesNo, FrmTitle) = MsgBoxResult.No Then
                Exit Sub
            End If

        End If

        SetPersonnelControl("D")
    End Sub

    ''' <summary>
    ''' Edit mode needs a current row to edit, so an empty grid gives a message instead of switching
    ''' to "E".
    ''' </summary>
    Private Sub tsbtnPersonnel_StfEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnPersonnel_StfEdit.Click

        If dgvPersonnel_Info.RowCount > 0 Then
            SetPersonnelControl("E")
        Else
            MsgBox("No personnel(s) is available for editing.", MsgBoxStyle.OkOnly, FrmTitle)
        End If

    End Sub

    ''' <summary>
    ''' Passes the database path and the CPersonnel, CPosition, CStaff and CDepartment values into
    ''' the viewer; ShowDialog blocks until the viewer closes, after which it is disposed.
    ''' </summary>
    Private Sub tsbtnPersonnel_StfReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnPersonnel_StfReport.Click

        Dim fr As New frmReport.frmReportViewer

        fr.DBPath = DBPath
        fr.WhichReport = frmReport.eReports.Personnel
        fr.CPersonnel = CPersonnel
        fr.CPosition = CPosition
        fr.CStaff = CStaff
        fr.CDepartment = CDepartment
        fr.ShowDialog(Me)
        fr.Dispose()

    End Sub

    ''' <summary>
    ''' Deletion runs only when the dialog returns OK and its StartDelPart reads "Personnel", the
    ''' same tag passed in through GetProcessPart; any other result leaves the record untouched, and
    ''' the dialog is disposed on both paths.
    ''' </summary>
    Private Sub tsbtnPersonnel_StfDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnPersonnel_StfDel.Click
        Dim Del As New frmDelProcess

        Del.GetProcessPart = "Personnel"
        If Del.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If Del.StartDelPart = "Personnel" Then
                DeletePersonnelInfo()
            End If
        End If
        Del.Dispose()

    End Sub


    ''' <summary>
    ''' Switching to "N" clears the detail fields and unlocks the staff number box so a new record
    ''' can be entered.
    ''' </summary>
    Private Sub tsbtnPersonnel_StfNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnPersonnel_StfNew.Click
        SetPersonnelControl("N")
    End Sub

    Private Sub btnPersonnel_SelPost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPersonnel_SelPost.Click
    End Sub

    Private Sub btnPersonnel_SelDept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPersonnel_SelDept.Click
    End Sub
#End Region

#Region "Common Control"

    ''' <summary>
    ''' Validates the detail fields in a fixed order and stops at the first failure, so the user
    ''' sees one message at a time.
    ''' </summary>
    Private Sub tsbtnPersonnel_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnPersonnel_Save.Click

        Try

            Dim i As Integer

            ' The duplicate check applies only to new records, since outside "N" the staff number
            ' box is disabled. It compares the raw text against column 0 of every grid row, so it
            ' covers the rows the grid currently shows.
            If fCurrentPersonnelMode = "N" Then
                For i = 0 To dgvPersonnel_Info.RowCount - 1
                    If dgvPersonnel_Info.Rows(i).Cells(0).Value = txtPersonnel_StfNo.Text Then
                        MsgBox("The specified Staff Number has been used. Please specify another Staff Number.")
                        txtPersonnel_StfNo.Clear()
                        txtPersonnel_StfNo.Focus()
                        Exit Sub
                    End If
                Next
            End If

            ' Removes error icons left by an earlier failed save before the checks below set new
            ' ones.
            ErrPro_Personnel.Clear()
            ' Trim makes an entry of only spaces count as empty. Department and position failures
            ' also place an error icon beside the combo box, which stays until the next save
            ' attempt clears it.
            If Trim(txtPersonnel_StfNo.Text) = "" Then
                MsgBox("Staff No. cannot be left empty, please enter a valid staff no.", MsgBoxStyle.Exclamation, FrmTitle)
                txtPersonnel_StfNo.Focus()
                Exit Sub
            ElseIf Trim(txtPersonnel_StfName.Text) = "" Then
                MsgBox("Staff Name cannot be left empty, please enter a staff name", MsgBoxStyle.Exclamation, FrmTitle)
                txtPersonnel_StfName.Focus()
                Exit Sub
            ElseIf Trim(cbbPersonnel_Department.Text) = "" Then
                MsgBox("Please select a department from the list. If the list is empty, kindly create a department to attach to this user", _
                       MsgBoxStyle.Exclamation, FrmTitle)
                Me.ErrPro_Personnel.SetError(cbbPersonnel_Department, "Department cannot be blank")
                Exit Sub
            ElseIf Trim(cbbPersonnel_Position.Text) = "" Then
                MsgBox("Please select a position from the list. If the list is empty, kindly create a position to attach to this user", _
                       MsgBoxStyle.Exclamation, FrmTitle)
                Me.ErrPro_Personnel.SetError(cbbPersonnel_Position, "Position cannot be blank")
                Exit Sub
            End If

            ' The photo is saved before the record. Neither is saved if any check above failed.
            ' Exceptions are logged and shown to the user.
            SavePersonnelPhoto()
            SavePersonnelInformation()


        Catch ex As Exception
            MsgBox("Unable to save personnel information <" & ex.Message & ">", MsgBoxStyle.Exclamation, FrmTitle)
            LOG.WriteErrLog(ActLog, "frmCards - tsbtnPersonnel_Save_Click : " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Lets the user pick an image file and shows it in picboxPersonnel_StfPhoto; nothing is
    ''' written to the database in this handler.
    ''' </summary>
    Private Sub btnPersonnel_StfPhoto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPersonnel_StfPhoto.Click

        Try

            Dim dstream As System.IO.Stream = Nothing
            opfdlgPersonnel_Photo.InitialDirectory = Application.ExecutablePath
            opfdlgPersonnel_Photo.Title = "Load Photo"
            opfdlgPersonnel_Photo.RestoreDirectory = True

            If opfdlgPersonnel_Photo.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' OpenFile returns the selected file as a stream, which the inner Finally closes
                ' whether decoding succeeds or not, including on the Exit Sub path.
                dstream = opfdlgPersonnel_Photo.OpenFile()
                If Not (dstream Is Nothing) Then
                    Try
                        Using img As Image = Image.FromStream(dstream)
                            ' GDI+ needs the source stream to stay open for the life of an Image
                            ' made by FromStream, so a separate Bitmap copy is kept and the
                            ' original is disposed by the Using block before the stream closes.
                            Me.picboxPersonnel_StfPhoto.Image = New Bitmap(img)
                        End Using
                    Catch ex As Exception
                        ' A file that cannot be decoded as an image lands here, and the picture
                        ' box keeps whatever photo it had.
                        MsgBox("Error loading photo image <" & ex.Message & ">", MsgBoxStyle.Exclamation, "Error loading photo")
                        LOG.WriteErrLog(ActLog, "frmCards - btnPersonnel_StfPhoto_Click : Failed to load photo image <" & _
                                        ex.Message & ">")
                        Exit Sub
                    Finally
                        dstream.Close()
                    End Try
                End If
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ActLog, "frmCards - btnPersonnel_StfPhoto_Click : " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Toggles the optional information panel. Showing it turns on scrolling for the personnel
    ''' panel and loads the extra fields through LoadMiscInfo, while hiding it loads nothing; the
    ''' button text flips between "&lt;&lt;" and "&gt;&gt;" to show the next action.
    ''' </summary>
    Private Sub btnPersonn_Optional_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPersonn_Optional.Click

        Try
            If pnlPersonn_Optional.Visible = False Then
                pnlPersonnel.AutoScroll = True
                pnlPersonn_Optional.Visible = True
                LoadMiscInfo()
                btnPersonn_Optional.Text = "<<"
            Else
                pnlPersonnel.AutoScroll = False
                pnlPersonn_Optional.Visible = False
                btnPersonn_Optional.Text = ">>"
            End If
            ' The selection buttons are reset to 20 by 24 after every toggle, the same size
            ' SetPersonnelControl applies at the end of each mode change.
            Me.btnPersonnel_SelDept.Height = 20
            Me.btnPersonnel_SelDept.Width = 24
            Me.btnPersonnel_SelPost.Height = 20
            Me.btnPersonnel_SelPost.Width = 24
        Catch ex As Exception
            LOG.WriteErrLog(ActLog, "frmCards - btnPersonn_Optional_Click : " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the schedule detail dialog for the entry chosen in cboPersonnel_WrkSchd, passing a
    ''' 1-based set number and a FIX or FLEX type; FIX uses a dialog width of 645 and FLEX 246.
    ''' </summary>
    Private Sub btnPersonnel_SchdDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPersonnel_SchdDetails.Click

        Dim fr As New frmSchdDetails
        fr.DBPath = DBPath
        fr.LOG = LOG

        Select Case cboPersonnel_WrkSchd.SelectedIndex
            ' Indexes 0 and 1 are always treated as FIX, so index 1 opens set 2 as FIX.
            Case 0, 1   ' FIX SCHEDULE

                fr.ScheduleSet = cboPersonnel_WrkSchd.SelectedIndex + 1
                fr.ScheduleType = "FIX"
                fr.Width = 645

            Case 2, 3   ' FLEXIBLE SCHEDULE

                fr.ScheduleSet = cboPersonnel_WrkSchd.SelectedIndex + 1
                fr.ScheduleType = "FLEX"
                fr.Width = 246

            ' Indexes 4 to 9 take their type from ScheduleType at the 1-based position: index 6
            ' reads ScheduleType(7) and opens set 7 as FIX only if that entry compares equal to
            ' "FIX", otherwise as FLEX. Any other index, such as -1 with nothing selected, sets
            ' none of these properties before the dialog opens.
            Case 4, 5, 6, 7, 8, 9

                If StrComp(ScheduleType(cboPersonnel_WrkSchd.SelectedIndex + 1), "FIX") = 0 Then
                    fr.ScheduleSet = cboPersonnel_WrkSchd.SelectedIndex + 1
                    fr.ScheduleType = "FIX"
                    fr.Width = 645
                Else
                    fr.ScheduleSet = cboPersonnel_WrkSchd.SelectedIndex + 1
                    fr.ScheduleType = "FLEX"
                    fr.Width = 246
                End If

        End Select

        fr.ShowDialog(Me)
        fr.Dispose()

    End Sub

#End Region

#Region "Database Control"

    ''' <summary>
    ''' Puts the personnel tab into one of three modes and records it in fCurrentPersonnelMode. "N"
    ''' and "E" lock the grid and unlock the detail fields, differing in whether the staff number
    ''' can be typed and in what gets loaded; "D" does the reverse and applies per-button
    ''' permissions. An unrecognised character only resizes the selection buttons, and an exception
    ''' is logged, leaving controls as far as the switch got.
    ''' </summary>
    Private Sub SetPersonnelControl(ByVal Mode As Char)
        Try
            fCurrentPersonnelMode = Mode

            Select Case Mode
                Case "N"
                    dgvPersonnel_Info.Enabled = False
                    txtPersonnel_StfNo.Enabled = True
                    cboPersonnel_WrkSchd.Enabled = True
                    txtPersonnel_StfName.Enabled = True
                    btnPersonnel_SelDept.Enabled = True
                    btnPersonnel_SelPost.Enabled = True
                    dtpPersonnel_DOB.Enabled = True
                    txtPersonnel_StfICNo.Enabled = True
                    txtPersonnel_StfAdd.Enabled = True
                    txtPersonnel_StfCon1.Enabled = True
                    txtPersonnel_StfMobile.Enabled = True
                    txtPersonnel_StfEmail.Enabled = True
                    dtpPersonnel_StfDateJoined.Enabled = True

                    btnPersonnel_StfPhoto.Enabled = True
                    btnPersonnel_SchdDetails.Enabled = True

                    ' Search, list, report and close actions are disabled while entering, so the
                    ' user must save or cancel to leave this mode.
                    PnlSearch_Cards.Visible = False
                    cbbPersonnel_Department.Enabled = True
                    cbbPersonnel_Position.Enabled = True
                    tsbtnPersonnel_Search.Enabled = False
                    tsbtnPersonnel_Save.Enabled = True
                    tsbtnPersonnel_StfNew.Enabled = False
                    tsbtnPersonnel_StfDel.Enabled = False
                    tsbtnPersonnel_StfEdit.Enabled = False
                    tsbtnPersonnel_StfReport.Enabled = False
                    tsbtnDelStaff.Enabled = False
                    tsbtnPersonnel_Sorting.Enabled = False
                    tsbtnPersonnel_Close.Enabled = False
                    tsbtnPersonnel_Cancel.Enabled = True

                    ' The client config is read from the startup folder on every switch into this
                    ' mode; a nonzero EnableMyCardReader shows btnPersonnel_GetMyKad and zero
                    ' hides it.
                    Dim oLORVARENSecureClientConfig As New LORVARENSecureClientConfig
                    Dim tLORVARENSecureClientConfig As LORVARENSecureClientConfig.LORVARENCliParam

                    tLORVARENSecureClientConfig = oLORVARENSecureClientConfig.LoadConfigParam(Application.StartupPath)

                    Dim bEnableMyCardReader As Boolean = If(tLORVARENSecureClientConfig.EnableMyCardReader = 0, False, True)

                    If bEnableMyCardReader = True Then
                        btnPersonnel_GetMyKad.Visible = True
                    ElseIf bEnableMyCardReader = False Then
                        btnPersonnel_GetMyKad.Visible = False
                    End If

                    ' Fields are cleared before the department and position lists are reloaded, so
                    ' the new record starts blank with current list contents.
                    ClearPersonnelInfo()
                    RetrieveDeptInfo()
                    RetrievePostInfo()

                Case "E"
                    dgvPersonnel_Info.Enabled = False
                    ' The staff number stays read-only here; it is the value matched in the
                    ' StaffNo WHERE clauses in this file, and the save handler skips its duplicate
                    ' check outside "N".
                    txtPersonnel_StfNo.Enabled = False
                    cboPersonnel_WrkSchd.Enabled = True
                    txtPersonnel_StfName.Enabled = True
                    btnPersonnel_SelDept.Enabled = True
                    btnPersonnel_SelPost.Enabled = True
                    dtpPersonnel_DOB.Enabled = True
                    txtPersonnel_StfICNo.Enabled = True
                    txtPersonnel_StfAdd.Enabled = True
                    txtPersonnel_StfCon1.Enabled = True
                    txtPersonnel_StfMobile.Enabled = True
                    txtPersonnel_StfEmail.Enabled = True
                    dtpPersonnel_StfDateJoined.Enabled = True

                    btnPersonnel_StfPhoto.Enabled = True
                    btnPersonnel_SchdDetails.Enabled = True

                    PnlSearch_Cards.Visible = False
                    cbbPersonnel_Department.Enabled = True
                    cbbPersonnel_Position.Enabled = True
                    tsbtnPersonnel_Search.Enabled = False
                    tsbtnPersonnel_Save.Enabled = True
                    tsbtnPersonnel_StfNew.Enabled = False
                    tsbtnPersonnel_StfDel.Enabled = False
                    tsbtnPersonnel_StfEdit.Enabled = False
                    tsbtnPersonnel_StfReport.Enabled = False
                    tsbtnDelStaff.Enabled = False
                    tsbtnPersonnel_Sorting.Enabled = False
                    tsbtnPersonnel_Close.Enabled = False
                    tsbtnPersonnel_Cancel.Enabled = True

                    Dim oLORVARENSecureClientConfig As New LORVARENSecureClientConfig
                    Dim tLORVARENSecureClientConfig As LORVARENSecureClientConfig.LORVARENCliParam

                    tLORVARENSecureClientConfig = oLORVARENSecureClientConfig.LoadConfigParam(Application.StartupPath)

                    Dim bEnableMyCardReader As Boolean = If(tLORVARENSecureClientConfig.EnableMyCardReader = 0, False, True)

                    If bEnableMyCardReader = True Then
                        btnPersonnel_GetMyKad.Visible = True
                    ElseIf bEnableMyCardReader = False Then
                        btnPersonnel_GetMyKad.Visible = False
                    End If

                    ' Unlike "N", the fields are not cleared; the lists and the grid are reloaded
                    ' using Condition, and GetCurrentInformation runs after the grid is
                    ' repopulated.
                    RetrieveDeptInfo()
                    RetrievePostInfo()
                    PopulatePersonnelGrid(Condition)
                    GetCurrentInformation()
                Case "D"
                    ' Returns the schedule combo to its first entry, and further down hides the
                    ' card reader button whatever the config says.
                    cboPersonnel_WrkSchd.SelectedIndex = 0
                    dgvPersonnel_Info.Enabled = True
                    txtPersonnel_StfNo.Enabled = False
                    cboPersonnel_WrkSchd.Enabled = False
                    txtPersonnel_StfName.Enabled = False
                    btnPersonnel_SelDept.Enabled = False
                    btnPersonnel_SelPost.Enabled = False
                    dtpPersonnel_DOB.Enabled = False
                    txtPersonnel_StfICNo.Enabled = False
                    txtPersonnel_StfAdd.Enabled = False
                    txtPersonnel_StfCon1.Enabled = False
                    txtPersonnel_StfMobile.Enabled = False
                    txtPersonnel_StfEmail.Enabled = False
                    dtpPersonnel_StfDateJoined.Enabled = False

                    btnPersonnel_StfPhoto.Enabled = False
                    btnPersonnel_SchdDetails.Enabled = False

                    PnlSearch_Cards.Visible = False
                    cbbPersonnel_Department.Enabled = False
                    cbbPersonnel_Position.Enabled = False
                    tsbtnPersonnel_Search.Enabled = True
                    btnPersonnel_GetMyKad.Visible = False
                    tsbtnPersonnel_StfReport.Enabled = True
                    tsbtnDelStaff.Enabled = True
                    tsbtnPersonnel_Sorting.Enabled = True
                    tsbtnPersonnel_Save.Enabled = False
                    tsbtnPersonnel_Close.Enabled = True
                    tsbtnPersonnel_Cancel.Enabled = False

                    ' New, Edit and Delete are each enabled only when the Card string contains
                    ' that button's code (CRD21, CRD22, CRD23), matched as a substring with
                    ' IndexOf.
                    If Card.IndexOf("CRD21") >= 0 Then
                        tsbtnPersonnel_StfNew.Enabled = True
                    Else
                        tsbtnPersonnel_StfNew.Enabled = False
                    End If

                    If Card.IndexOf("CRD22") >= 0 Then
                        tsbtnPersonnel_StfEdit.Enabled = True
                    Else
                        tsbtnPersonnel_StfEdit.Enabled = False
                    End If

                    If Card.IndexOf("CRD23") >= 0 Then
                        tsbtnPersonnel_StfDel.Enabled = True
                    Else
                        tsbtnPersonnel_StfDel.Enabled = False
                    End If

                    RetrieveDeptInfo()
                    RetrievePostInfo()
                    PopulatePersonnelGrid(Condition)
                    btn_Refresh.Visible = False

            End Select

            ' Applied after every mode so the two selection buttons keep a fixed 20 by 24 size.
            btnPersonnel_SelDept.Height = 20
            btnPersonnel_SelDept.Width = 24
            btnPersonnel_SelPost.Height = 20
            btnPersonnel_SelPost.Width = 24
        Catch ex As Exception
            LOG.WriteErrLog(ActLog, "frmCards - SetPersonnelControl : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the Personnel row for the staff number in column 0 of the current grid row. Single
    ''' quotes in the number are doubled so it stays inside the SQL string literal. An audit trail
    ''' entry is written only when the command reports success, while failure shows a message and
    ''' logs the full SQL text.
    ''' </summary>
    Private Sub DeletePersonnelInformation()

        Dim StaffNo As String = dgvPersonnel_Info.CurrentRow.Cells(0).Value
        Dim db As New clsDB.clsDatabase
        db.DBServer = DBPath

        Try

            Dim SQLCmd As String
            SQLCmd = "DELETE " & _
                     "FROM Personnel " & _
                     "WHERE StaffNo = '" & Replace(StaffNo, "'", "''") & "'"

            If db.ExecuteSQLCommand(SQLCmd) = False Then
                MsgBox("Unable to delete personnel record from database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(ActLog, "frmCards - DeletePersonnelInfomation : Failed to delete info from Personnel table <" & SQLCmd & ">")
            Else
                AuditTrail(eCardType.PersonnelInf, eTrailMode.Be_Deleted, StaffNo)
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ActLog, "frmCards - DeletePersonnelInformation : " & ex.Message)
        Finally
            db.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Reports whether any row in Cards carries the given staff number. A failed query shows a
    ''' message and returns False, the same answer as no match; an exception is logged and the
    ''' function ends with the Boolean default, also False.
    ''' </summary>
    Private Function IsPersonnelUsed(ByVal StaffNo As String) As Boolean

        Dim Value As Boolean = False
        Dim SQLQuery As String = "SELECT StaffNo " & _
                                 "FROM Cards " & _
                                 "WHERE StaffNo = '" & Replace(StaffNo, "'", "''") & "'"
        Dim rsTemp As New ArrayList
        Dim db As New clsDB.clsDatabase
        db.DBServer = DBPath

        Try

            If db.ExecuteSQLQuery(SQLQuery, rsTemp) = False Then
                MsgBox("Unable to retrieve staff information from Cards", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(ActLog, "frmCards - IsPersonnelUsed : Failed to retrieve info from Cards table <" & SQLQuery & ">")
                Return False
            Else
                If rsTemp.Count > 0 Then
                    Value = True
                Else
                    Value = False
                End If
                Return Value
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ActLog, "frmCards - IsPersonnelUsed : " & ex.Message)
        Finally
            db.Close()
        End Try

    End Function

    ''' <summary>
    ''' Blanks the detail fields for a new entry; both date pickers are set to the current date and
    ''' time.
    ''' </summary>
    Private Sub ClearPersonnelInfo()
        Try
            Me.picboxPersonnel_StfPhoto.Image = Nothing
            Me.txtPersonnel_StfNo.Text = ""
            Me.txtPersonnel_StfName.Text = ""
            Me.dtpPersonnel_DOB.Value = Date.Now
            Me.txtPersonnel_StfICNo.Text = ""
            Me.txtPersonnel_StfAdd.Text = ""
            Me.txtPersonnel_StfCon1.Text = ""
            Me.txtPersonnel_StfMobile.Text = ""
            Me.txtPersonnel_StfEmail.Text = ""
            Me.cboPersonnel_WrkSchd.Text = ""
            Me.cbbPersonnel_Department.Text = ""
            Me.cbbPersonnel_Position.Text = ""
            Me.dtpPersonnel_StfDateJoined.Value = Date.Now
            ' Setting SelectedIndex after the Text reset leaves the first schedule selected, which
            ' needs the combo to hold at least one item.
            Me.cboPersonnel_WrkSchd.SelectedIndex = 0
        Catch ex As Exception
            LOG.WriteErrLog(ActLog, "frmCards - ClearPersonnelInfo : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' PersonnelCol receives the row index, and LoadPersonnelInformation then fills the detail
    ''' controls from the grid's current row.
    ''' </summary>
    Private Sub dgvPersonnel_Info_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPersonnel_Info.CellClick
        If dgvPersonnel_Info.Rows.Count > 0 Then
            PersonnelCol = Me.dgvPersonnel_Info.CurrentCell.RowIndex

            LoadPersonnelInformation()
        End If

    End Sub

    ''' <summary>
    ''' Handles both KeyDown and KeyUp, so arrowing through the grid reloads the details, including
    ''' a database query for the photo tag, on each event.
    ''' </summary>
    Private Sub dgvPersonnel_Info_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvPersonnel_Info.KeyDown, dgvPersonnel_Info.KeyUp
        If dgvPersonnel_Info.Rows.Count > 0 Then
            PersonnelCol = Me.dgvPersonnel_Info.CurrentCell.RowIndex

            LoadPersonnelInformation()
        End If
    End Sub

    ''' <summary>
    ''' Returns True when any of entries 0 to 11 of bPersonnelInfoChange is set. If reading them
    ''' throws, the error is logged and the function returns the Boolean default False, so Cancel
    ''' then proceeds without asking.
    ''' </summary>
    Private Function PersonnelInformationChange() As Boolean
        Try
            If bPersonnelInfoChange(0) = True OrElse
                bPersonnelInfoChange(1) = True OrElse
                bPersonnelInfoChange(2) = True OrElse
                bPersonnelInfoChange(3) = True OrElse
                bPersonnelInfoChange(4) = True OrElse
                bPersonnelInfoChange(5) = True OrElse
                bPersonnelInfoChange(6) = True OrElse
                bPersonnelInfoChange(7) = True OrElse
                bPersonnelInfoChange(8) = True OrElse
                bPersonnelInfoChange(9) = True OrElse
                bPersonnelInfoChange(10) = True OrElse
                bPersonnelInfoChange(11) = True Then

                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ActLog, "frmCards - PersonnelInformationChange : " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Copies the current grid row into the detail controls, then loads the photo and the optional
    ''' fields. Column 0 is the staff number, 1 the name, 2 the schedule text, 3 the join date, 4
    ''' the department and 5 the position. Any exception stops the remaining steps and is logged.
    ''' </summary>
    Private Sub LoadPersonnelInformation()

        'Load personnel info
        Dim db As New clsDB.clsDatabase
        db.DBServer = DBPath

        Try

            txtPersonnel_StfNo.Text = dgvPersonnel_Info.CurrentRow.Cells(0).Value
            txtPersonnel_StfName.Text = dgvPersonnel_Info.CurrentRow.Cells(1).Value
            cbbPersonnel_Department.Text = dgvPersonnel_Info.CurrentRow.Cells(4).Value
            cbbPersonnel_Position.Text = dgvPersonnel_Info.CurrentRow.Cells(5).Value
            ' The schedule is matched by its trimmed text; text not found in the list gives
            ' IndexOf -1, which clears the selection.
            cboPersonnel_WrkSchd.SelectedIndex = cboPersonnel_WrkSchd.Items.IndexOf(Trim(dgvPersonnel_Info.CurrentRow.Cells(2).Value))

            '_______________________________________DATE JOINED________________________________

            Dim DTFormat As System.Globalization.DateTimeFormatInfo = New System.Globalization.CultureInfo("en-US", False).DateTimeFormat

            ' The join date cell is read as day/month/year text: characters 4-5, 1-2 and 7-10 are
            ' rearranged into month/day/year and parsed with the en-US format. A cell starting
            ' 07/11 becomes 11/07, month 11 and day 7, so two-digit day and month are expected.
            ' The parsed date is held as a string before IsDate checks it.
            Dim DateJoined As String = Convert.ToDateTime(Mid(dgvPersonnel_Info.CurrentRow.Cells(3).Value, 4, 2) + "/" + Mid(dgvPersonnel_Info.CurrentRow.Cells(3).Value, 1, 2) + "/" _
                                                          + Mid(dgvPersonnel_Info.CurrentRow.Cells(3).Value, 7, 4), DTFormat)

            If IsDate(DateJoined) Then
                dtpPersonnel_StfDateJoined.Value = DateJoined
            Else
                dtpPersonnel_StfDateJoined.Value = Date.Now.Date
            End If
            '__________________________________________________________________________________

            Dim SQLCmd As String
            ' Only PhotoTag is read from the database; the other fields come straight from the
            ' grid.
            SQLCmd = "SELECT  PhotoTag " + _
                     "FROM Personnel " + _
                     "WHERE StaffNo = '" & Replace(CStr(dgvPersonnel_Info.CurrentRow.Cells(0).Value), "'", "''") & "'"

            Dim rsTemp As New ArrayList
            Dim strAryTemp() As String = Nothing

            If db.ExecuteSQLQuery(SQLCmd, rsTemp) Then
                If rsTemp.Count > 0 Then
                    ' The first returned row is split on "|", and its first field, trimmed, is
                    ' passed to LoadPersonnelPhoto.
                    strAryTemp = Split(rsTemp(0), "|")
                End If
            End If

            LoadPersonnelPhoto(Trim(strAryTemp(0)))

            ' LoadMiscInfo runs last, after the photo, to fill the optional fields for the same
            ' record.
            LoadMiscInfo()

        Catch ex As Exception
            LOG.WriteErrLog(ActLog, "frmCards - LoadPersonnelInformation : " & ex.Message)
        Finally
            db.Close()
        End Try

    End Sub

#End Region

#End Region 'Personnel Information

#End Region 'Personnel
End Class
