' Drives part of the device settings form: several tab pages cannot lose focus unless their mode
' field is "D", and key filters keep certain characters out of text boxes. Audit rows and visitor
' lift-access tags go through a clsDB.clsDatabase connection opened on DBPath and closed in every
' path, with rows read back as pipe-joined strings. EnableCheckBoxControl sets which
' reader-parameter boxes are enabled, and their default ticks, from the reader type. IsSelectAll
' and SelectAll_CheckedChanged then keep the select-all box and that group in step, all keyed on
' the same sReaderType lookup. GenerateUserCmdData pads the user name for device commands.
Partial Public Class frmDeviceSettings
    Inherits System.Windows.Forms.Form

#Region "Variables Declaration"
#End Region

    ''' <summary>
    ''' Cancelling a tab page's Validating event keeps focus from leaving it, so the door access tab
    ''' can only be left while CurrentDoorAccMode is "D"; any other mode value holds the user there.
    ''' The holiday, PIN and reader parameter tabs below follow the same rule, each with its own
    ''' mode field.
    ''' </summary>
    Private Sub tbDevSet_DoorAcc_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbDevSet_DoorAcc.Validating
        ' Validate only when it is not in display mode
        If CurrentDoorAccMode <> "D" Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' An empty handler never cancels, so the floor access tab can always be left whatever mode is
    ''' set.
    ''' </summary>
    Private Sub tbDevSet_FlrAcc_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbDevSet_FlrAcc.Validating
    End Sub

    Private Sub tbDevSet_Hol_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbDevSet_Hol.Validating
        ' Validate only when it is not in display mode
        If CurrentHolMode <> "D" Then
            e.Cancel = True
        End If
    End Sub

    Private Sub tbDevSet_PIN_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbDevSet_PIN.Validating
        ' Validate only when it is not in display mode
        If PINMode <> "D" Then
            e.Cancel = True
        End If
    End Sub

    Private Sub tbDevSet_RdrParam_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbDevSet_RdrParam.Validating
        ' Validate only when it is not in display mode
        If CurrentRdrMode <> "D" Then
            e.Cancel = True
        End If
    End Sub

    Private Sub tbDevSet_Settings_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbDevSet_Settings.Validating
        ' Setting Cancel to False explicitly means the settings tab can always be left.
        e.Cancel = False
    End Sub

    ''' <summary>
    ''' Writes one row recording who acted, from which machine and form. The values go in this
    ''' order: date as yyyyMMdd, time as HHmmss, User, Data, host name, Form, Action. Because the
    ''' INSERT names no columns, this order must match the AuditTrail table's column order.
    ''' </summary>
    Private Sub AuditTrail(ByVal Data As String, ByVal Form As String, ByVal Action As String)
        Dim myDBCon As clsDB.clsDatabase
        Dim SQLCmd, HostName As String

        HostName = My.Computer.Name
        ' Each text value has its single quotes doubled so it stays inside its SQL literal; for
        ' example, ab'c is sent as 'ab''c'.
        SQLCmd = "INSERT INTO AuditTrail VALUES ('" & DateTime.Now.ToString("yyyyMMdd") & "', '" & DateTime.Now.ToString("HHmmss") & "', '" & Replace(User, "'", "''") & "', '" & Replace(Data, "'", "''") & "','" & Replace(HostName, "'", "''") & "','" & Replace(Form, "'", "''") & "','" & Replace(Action, "'", "''") & "')"

        myDBCon = New clsDB.clsDatabase
        myDBCon.DBServer = DBPath

        Try
            ' A False return shows a message box and logs the full statement. An exception is only
            ' logged, with no message to the user.
            If myDBCon.ExecuteSQLCommand(SQLCmd) = False Then
                MsgBox("Unable to insert data into Audit Trail", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(0, "frmMain - AuditTrail : Failed to insert info to AuditTrail table <" & SQLCmd & ">")
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmMain - AuditTrail : " & ex.Message)
        Finally
            ' Closing in Finally releases the connection on success, on a False return and on an
            ' exception alike.
            myDBCon.Close()
        End Try

    End Sub

    Private Sub dgvDevSet_DoorTZ_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDevSet_DoorTZ.DoubleClick
        ' Double-clicking the door time zone grid reuses the Edit button's handler. PerformClick
        ' does nothing while that button is disabled or hidden, so the button's state also governs
        ' editing from the grid.
        btnDevSet_DoorTZ_Edit.PerformClick()
    End Sub

    Private Sub btnDevSet_DoorTZ_Report_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDevSet_DoorTZ_Report.Click
        ' The viewer receives the database path, the four controller-type query strings and the
        ' module list, then is told which report to build.
        Dim Report As New frmReport.frmReportViewer
        Report.DBPath = DBPath
        Report.QueryCtrlType_L = QueryCtrlType_L
        Report.QueryCtrlType_MF = QueryCtrlType_MF
        Report.QueryCtrlType_MFR = QueryCtrlType_MFR
        Report.QueryCtrlType_CP = QueryCtrlType_CP
        Report.arrModule = arrModule
        Report.WhichReport = frmReport.eReports.DoorTimezone
        ' ShowDialog blocks until the viewer closes, and Dispose then frees it; a new viewer is
        ' created on each click.
        Report.ShowDialog(Me)
        Report.Dispose()
    End Sub

    ''' <summary>
    ''' Digits are let through and other printable characters are dropped. Control characters such
    ''' as Backspace fail both tests, so Handled stays as it came and editing keys still work.
    ''' Having no Handles clause, this runs only for controls attached to it with AddHandler.
    ''' </summary>
    Private Sub txtBoxNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If IsNumeric(e.KeyChar) Then
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) = False Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDevSet_PIN_StaffName.KeyPress, txtDevSet_DoorAcc_Tag.KeyPress, txtDevSet_DoorAcc_Desc.KeyPress, txtDevSet_Hol_Tag.KeyPress, txtDevSet_Hol_Desc.KeyPress

        ' Chr(124), Chr(39) and Chr(42) are the pipe, single quote and asterisk, and typing them
        ' into these name, tag and description boxes is suppressed. Records read back through
        ' clsDatabase are split on the pipe, as in IsVisitorLiftAccExisted, so a stored pipe would
        ' shift the fields.
        If e.KeyChar = Chr(124) Or e.KeyChar = Chr(39) Or e.KeyChar = Chr(42) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Returns nothing; its result is the AccTag of every row in Visitor_DoorAccessibility,
    ''' appended to sLiftAcc.
    ''' </summary>
    Private Sub IsVisitorLiftAccExisted()
        'Purpose : Retrieve the lift accessibility tag from the database.
        Dim myDBCon As clsDB.clsDatabase
        Dim SQLCmd As String
        Dim RecordSet As ArrayList
        Dim RecordSub() As String
        myDBCon = New clsDB.clsDatabase
        myDBCon.DBServer = DBPath
        SQLCmd = "SELECT AccTag FROM Visitor_DoorAccessibility"

        RecordSet = New ArrayList

        Try
            ' ExecuteSQLQuery fills RecordSet with one string per row, fields joined by pipes. It
            ' returns False on failure, which is shown to the user and logged.
            If myDBCon.ExecuteSQLQuery(SQLCmd, RecordSet) = False Then
                MsgBox("Unable to retrieve lift accessibility tag from the database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(0, "frmDeviceSettings - IsVisitorLiftAccExisted : Failed to retrieve info from Visitor_DoorAccessibility table <" & SQLCmd & ">")
            Else
                If RecordSet.Count > 0 Then
                    For iRecord As Integer = 0 To RecordSet.Count - 1
                        ' Only the first field, trimmed, is kept. sLiftAcc is appended to and
                        ' never cleared here, so a second call adds every tag again, and an empty
                        ' table leaves the list unchanged.
                        RecordSub = Split(RecordSet(iRecord), "|")
                        sLiftAcc.Add(RecordSub(0).Trim)
                    Next
                End If
            End If

        Catch ex As Exception
            ' Exceptions are only logged, so sLiftAcc keeps whatever tags were added before the
            ' failure.
            LOG.WriteErrLog(0, "frmDeviceSettings - IsVisitorLiftAcc : " & ex.Message)
        Finally
            myDBCon.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Right-aligns User in a 25-character field by prefixing spaces.
    ''' </summary>
    Private Function GenerateUserCmdData() As String

        'Purpose    : Generate user data for sending command to the device

        Dim sTemp As String = ""

        ' The loop runs 25 - User.Length times. A 5-character user gives Count 0 to 19, so 20
        ' spaces and 25 characters in all; an empty user gives 25 spaces. From 25 characters up
        ' the range is empty, so a 30-character user comes back unpadded and untruncated at 30.
        For Count As Integer = 0 To 24 - User.Length
            sTemp = sTemp & " "
        Next

        GenerateUserCmdData = sTemp & User
    End Function

    ''' <summary>
    ''' Door enables and ticks every parameter box and the push button. Lift leaves only LRT,
    ''' DBCheck, AutoLRTZ and LRTZ enabled and ticked. Every other type leaves only LRT, DBCheck and
    ''' LAP. In each case the disabled boxes are also unticked.
    ''' </summary>
    Private Sub EnableCheckBoxControl()
        If sReaderType(Trim(txtDevSet_Param_CType.Text)) = "Door" Then
            chkDevSet_Param_KeyPType.Enabled = True
            chkDevSet_Param_LRT.Enabled = True
            chkDevSet_Param_PDTZ.Enabled = True
            chkDevSet_Param_DBCheck.Enabled = True
            chkDevSet_Param_LAP.Enabled = True
            chkDevSet_Param_EventType.Enabled = True
            chkDevSet_Param_DOT.Enabled = True
            chkDevSet_Param_AutoLRTZ.Enabled = True
            chkDevSet_Param_LRTZ.Enabled = True
            chkDevSet_Param_CardPIN.Enabled = True
            chkDevSet_Param_DoorSensor.Enabled = True
            chkDevSet_Param_EventDuration.Enabled = True

            cbPushButton.Enabled = True
            lblPushButton.Enabled = True

            ' Each change of Checked raises SelectAll_CheckedChanged, which recomputes the
            ' select-all box as these defaults are applied.
            chkDevSet_Param_KeyPType.Checked = True
            chkDevSet_Param_LRT.Checked = True
            chkDevSet_Param_PDTZ.Checked = True
            chkDevSet_Param_DBCheck.Checked = True
            chkDevSet_Param_LAP.Checked = True
            chkDevSet_Param_EventType.Checked = True
            chkDevSet_Param_DOT.Checked = True
            chkDevSet_Param_AutoLRTZ.Checked = True
            chkDevSet_Param_LRTZ.Checked = True
            chkDevSet_Param_CardPIN.Checked = True
            chkDevSet_Param_DoorSensor.Checked = True
            chkDevSet_Param_EventDuration.Checked = True

            cbPushButton.Checked = True
        ElseIf sReaderType(Trim(txtDevSet_Param_CType.Text)) = "Lift" Then
            chkDevSet_Param_KeyPType.Enabled = False
            chkDevSet_Param_LRT.Enabled = True
            chkDevSet_Param_PDTZ.Enabled = False
            chkDevSet_Param_DBCheck.Enabled = True
            chkDevSet_Param_LAP.Enabled = False
            chkDevSet_Param_EventType.Enabled = False
            chkDevSet_Param_DOT.Enabled = False
            chkDevSet_Param_AutoLRTZ.Enabled = True
            chkDevSet_Param_LRTZ.Enabled = True
            chkDevSet_Param_CardPIN.Enabled = False
            chkDevSet_Param_DoorSensor.Enabled = False
            chkDevSet_Param_EventDuration.Enabled = False

            ' For Lift the push button is unticked before being disabled, and its label is greyed
            ' with it.
            cbPushButton.Checked = False
            lblPushButton.Enabled = False
            cbPushButton.Enabled = False

            chkDevSet_Param_KeyPType.Checked = False
            chkDevSet_Param_LRT.Checked = True
            chkDevSet_Param_PDTZ.Checked = False
            chkDevSet_Param_DBCheck.Checked = True
            chkDevSet_Param_LAP.Checked = False
            chkDevSet_Param_EventType.Checked = False
            chkDevSet_Param_DOT.Checked = False
            chkDevSet_Param_AutoLRTZ.Checked = True
            chkDevSet_Param_LRTZ.Checked = True
            chkDevSet_Param_CardPIN.Checked = False
            chkDevSet_Param_DoorSensor.Checked = False
            chkDevSet_Param_EventDuration.Checked = False

        Else
            chkDevSet_Param_KeyPType.Enabled = False
            chkDevSet_Param_LRT.Enabled = True
            chkDevSet_Param_PDTZ.Enabled = False
            chkDevSet_Param_DBCheck.Enabled = True
            chkDevSet_Param_LAP.Enabled = True
            chkDevSet_Param_EventType.Enabled = False
            chkDevSet_Param_DOT.Enabled = False
            chkDevSet_Param_AutoLRTZ.Enabled = False
            chkDevSet_Param_LRTZ.Enabled = False
            chkDevSet_Param_CardPIN.Enabled = False
            chkDevSet_Param_DoorSensor.Enabled = False
            chkDevSet_Param_EventDuration.Enabled = False

            cbPushButton.Enabled = False
            lblPushButton.Enabled = False

            chkDevSet_Param_KeyPType.Checked = False
            chkDevSet_Param_LRT.Checked = True
            chkDevSet_Param_PDTZ.Checked = False
            chkDevSet_Param_DBCheck.Checked = True
            chkDevSet_Param_LAP.Checked = True
            chkDevSet_Param_EventType.Checked = False
            chkDevSet_Param_DOT.Checked = False
            chkDevSet_Param_AutoLRTZ.Checked = False
            chkDevSet_Param_LRTZ.Checked = False
            chkDevSet_Param_CardPIN.Checked = False
            chkDevSet_Param_DoorSensor.Checked = False
            chkDevSet_Param_EventDuration.Checked = False
            cbPushButton.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Applies the select-all state only to the boxes the current reader type allows and forces the
    ''' rest unticked. Door sets all twelve parameter boxes and the push button, Lift sets the four
    ''' that EnableCheckBoxControl enables, and CarPark sets LRT, DBCheck and LAP. For any other
    ''' type nothing changes.
    ''' </summary>
    Private Sub IsSelectAll(ByVal SelectAll As Boolean)
        If sReaderType(Trim(txtDevSet_Param_CType.Text)) = "Door" Then
            chkDevSet_Param_KeyPType.Checked = SelectAll
            chkDevSet_Param_LRT.Checked = SelectAll
            chkDevSet_Param_PDTZ.Checked = SelectAll
            chkDevSet_Param_DBCheck.Checked = SelectAll
            chkDevSet_Param_LAP.Checked = SelectAll
            chkDevSet_Param_EventType.Checked = SelectAll
            chkDevSet_Param_DOT.Checked = SelectAll
            chkDevSet_Param_AutoLRTZ.Checked = SelectAll
            chkDevSet_Param_LRTZ.Checked = SelectAll
            chkDevSet_Param_CardPIN.Checked = SelectAll
            chkDevSet_Param_DoorSensor.Checked = SelectAll
            chkDevSet_Param_EventDuration.Checked = SelectAll

            cbPushButton.Checked = SelectAll
        ElseIf sReaderType(Trim(txtDevSet_Param_CType.Text)) = "Lift" Then
            chkDevSet_Param_LRT.Checked = SelectAll
            chkDevSet_Param_DBCheck.Checked = SelectAll
            chkDevSet_Param_AutoLRTZ.Checked = SelectAll
            chkDevSet_Param_LRTZ.Checked = SelectAll

            chkDevSet_Param_KeyPType.Checked = False
            chkDevSet_Param_PDTZ.Checked = False
            chkDevSet_Param_LAP.Checked = False
            chkDevSet_Param_EventType.Checked = False
            chkDevSet_Param_CardPIN.Checked = False
            chkDevSet_Param_DoorSensor.Checked = False
            chkDevSet_Param_EventDuration.Checked = False
            chkDevSet_Param_DOT.Checked = False
            cbPushButton.Checked = False
        ElseIf sReaderType(Trim(txtDevSet_Param_CType.Text)) = "CarPark" Then
            chkDevSet_Param_LRT.Checked = SelectAll
            chkDevSet_Param_DBCheck.Checked = SelectAll
            chkDevSet_Param_LAP.Checked = SelectAll

            chkDevSet_Param_KeyPType.Checked = False
            chkDevSet_Param_PDTZ.Checked = False
            chkDevSet_Param_EventType.Checked = False
            chkDevSet_Param_DOT.Checked = False
            chkDevSet_Param_AutoLRTZ.Checked = False
            chkDevSet_Param_LRTZ.Checked = False
            chkDevSet_Param_CardPIN.Checked = False
            chkDevSet_Param_DoorSensor.Checked = False
            chkDevSet_Param_EventDuration.Checked = False
            cbPushButton.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Keeps chkDevSet_Param_SelAll ticked only while every box in the current type's group is
    ''' ticked. Any unticked member clears it and returns early; otherwise control falls through to
    ''' tick it. A type matching none of the three branches always ends ticked. cbPushButton is
    ''' neither a handled event nor tested, so it never affects the select-all box.
    ''' </summary>
    Private Sub SelectAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDevSet_Param_LAP.CheckedChanged, chkDevSet_Param_DBCheck.CheckedChanged, chkDevSet_Param_EventType.CheckedChanged, chkDevSet_Param_LRTZ.CheckedChanged, chkDevSet_Param_LRT.CheckedChanged, chkDevSet_Param_KeyPType.CheckedChanged, chkDevSet_Param_PDTZ.CheckedChanged, chkDevSet_Param_DOT.CheckedChanged, chkDevSet_Param_EventDuration.CheckedChanged, chkDevSet_Param_DoorSensor.CheckedChanged, chkDevSet_Param_CardPIN.CheckedChanged, chkDevSet_Param_AutoLRTZ.CheckedChanged
        If sReaderType(Trim(txtDevSet_Param_CType.Text)) = "Door" Then
            If chkDevSet_Param_KeyPType.Checked = False Or chkDevSet_Param_LRT.Checked = False Or chkDevSet_Param_PDTZ.Checked = False Or chkDevSet_Param_DBCheck.Checked = False Or chkDevSet_Param_LAP.Checked = False Or chkDevSet_Param_EventType.Checked = False Or chkDevSet_Param_DOT.Checked = False Or chkDevSet_Param_AutoLRTZ.Checked = False Or chkDevSet_Param_LRTZ.Checked = False Or chkDevSet_Param_CardPIN.Checked = False Or chkDevSet_Param_DoorSensor.Checked = False Or chkDevSet_Param_EventDuration.Checked = False Then
                chkDevSet_Param_SelAll.Checked = False
                Exit Sub
            End If
        ElseIf sReaderType(Trim(txtDevSet_Param_CType.Text)) = "Lift" Then
            If chkDevSet_Param_LRT.Checked = False Or chkDevSet_Param_DBCheck.Checked = False Or chkDevSet_Param_AutoLRTZ.Checked = False Or chkDevSet_Param_LRTZ.Checked = False Then
                chkDevSet_Param_SelAll.Checked = False
                Exit Sub
            End If
        ElseIf sReaderType(Trim(txtDevSet_Param_CType.Text)) = "CarPark" Then
            If chkDevSet_Param_LRT.Checked = False Or chkDevSet_Param_DBCheck.Checked = False Or chkDevSet_Param_LAP.Checked = False Then
                chkDevSet_Param_SelAll.Checked = False
                Exit Sub
            End If
        End If
        chkDevSet_Param_SelAll.Checked = True
    End Sub

    ''' <summary>
    ''' Handling Click rather than CheckedChanged matters here. SelectAll_CheckedChanged sets
    ''' SelAll.Checked in code, which raises CheckedChanged but not Click. So unticking one box
    ''' clears the select-all box without unticking all the others, and IsSelectAll's own changes do
    ''' not re-enter this handler.
    ''' </summary>
    Private Sub chkDevSet_Param_SelAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDevSet_Param_SelAll.Click
        If chkDevSet_Param_SelAll.Checked = True Then
            IsSelectAll(True)
        Else
            IsSelectAll(False)
        End If
    End Sub
End Class
