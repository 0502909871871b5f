' Part of the main window that handles licensing, device commands, car park counts and some
' database lookups. LicenseKeyChecking reads the Key string, shows or hides menu items and builds
' LicenseMode as a seven-character flag string. DisplayLicenseMSG and StoreLicenseKey then read
' LicenseMode by character position. ReaderTag, ControllerType and UnitNo are treated as parallel
' lists, so the index found for a tag in ReaderTag selects that device's entry in the other two.
' Each database helper creates a clsDatabase, fills an ArrayList with "|"-delimited rows through
' ExecuteSQLQuery, and closes the connection in Finally whether the query worked or not.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub CountIOBoardValue(ByVal strTransCode As String, ByVal strDevice As String)
        Dim iAvailable, iUsed, iExceeded As Integer
        Dim bFound As Boolean

        ' IndexOf returns -1 for an unknown tag, so an unlisted device leaves every count
        ' untouched.
        bFound = ReaderTag.IndexOf(strDevice) >= 0

        If bFound = True Then
            ' Counts change only for controller types "03", "06" and "09". Any other type, like an
            ' unknown tag, skips the update.
            If ControllerType(ReaderTag.IndexOf(strDevice)) = "03" Or ControllerType(ReaderTag.IndexOf(strDevice)) = "06" _
            Or ControllerType(ReaderTag.IndexOf(strDevice)) = "09" Then
                ' The current used, exceeded and available values are read into locals, adjusted
                ' by at most one, and written back together through UpdatePB.
                iUsed = fCPark.UsedPB
                iExceeded = fCPark.ExceededPBValue
                iAvailable = fCPark.AvailableCP

                ' update the available for different transaction code
                If strTransCode = "Valid In" Then
                    ' Once used reaches the available capacity, extra entries go to the exceeded
                    ' count instead. For example, used 10, available 10 and exceeded 0 give used
                    ' 10 and exceeded 1.
                    If iUsed >= iAvailable Then
                        iExceeded = iExceeded + 1
                    Else
                        iUsed = iUsed + 1
                    End If

                    Call fCPark.UpdatePB(iUsed, iExceeded)
                ElseIf strTransCode = "Valid Out" Then
                    ' Exits reduce the exceeded count before the used count, which undoes overflow
                    ' first. From used 10 and exceeded 1, one "Valid Out" gives exceeded 0 and
                    ' used 10, and the next gives used 9. With both at zero, nothing changes, so
                    ' neither value goes below zero.
                    If iExceeded > 0 Then
                        iExceeded = iExceeded - 1
                    ElseIf iUsed > 0 And iExceeded = 0 Then
                        iUsed = iUsed - 1
                    End If

                    Call fCPark.UpdatePB(iUsed, iExceeded)
                End If
            End If
        End If

    End Sub

    Private Sub pnlMain_PicBox_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlMain_PicBox.Resize
        ' The picture box is pinned to the panel's top-left corner and made as wide as the panel.
        ' Its height is not changed here.
        picboxMain.Location = New Point(0, 0)
        picboxMain.Width = pnlMain_PicBox.Width
    End Sub

    Private Function GetTSTag(ByVal DevTag As String) As String
        Dim strTS() As String
        ' Only readers whose CommType is '3' are matched. Single quotes in the tag are doubled so
        ' the value stays inside the SQL string literal.
        Dim strSQL As String = "SELECT TermSvrTag FROM Reader WHERE CommType = '3' AND ReaderTag = '" & Replace(DevTag, "'", "''") & "'"

        Dim sqlConn As New clsDB.clsDatabase
        sqlConn.DBServer = SQL.DBServer
        Dim RSet As New ArrayList
        Dim TS As String = Nothing

        Try
            ' A failed query shows a message and writes to the log. An exception is only logged.
            ' In both cases TS stays Nothing.
            If sqlConn.ExecuteSQLQuery(strSQL, RSet) = False Then
                MsgBox("Unable to retrieve terminal server tag from the database.", MsgBoxStyle.Critical, FrmTitle)
                Call LOG.WriteErrLog(0, "frmMain - GetTSTag : Failed to retrieve info from TermSvrTag table <" & strSQL & ">")
            Else
                ' The first row's first "|"-separated field, trimmed, is the result. When no row
                ' matches, the function returns Nothing, so callers must handle that case.
                If RSet.Count > 0 Then
                    strTS = Split(RSet(0), "|")
                    TS = strTS(0).Trim
                End If
            End If
        Catch ex As Exception
            Call LOG.WriteErrLog(0, "frmMain - GetTSTag: " & ex.Message)
        Finally
            sqlConn.Close()
        End Try

        Return TS
    End Function

    ''' <summary>
    ''' Three menu items share this handler. The dialog always opens for the device in CurrentDevTag
    ''' and receives the licensed module list held in arrModule.
    ''' </summary>
    Private Sub tsmiMain_DevParam_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiMain_CPDevParameter.Click, tsmiMain_LiftDevParameter.Click, tsmiMain_DevParameter.Click
        Dim tempForm As New frmDeviceSettings.frmDeviceSettings
        Call PrepareLoadDevSet(tempForm, 0)
        tempForm.sReaderTag = CurrentDevTag
        tempForm.arrModule = Me.arrModule
        ' ShowDialog blocks until the user closes the settings form. The form is disposed only
        ' after it returns, because a form shown modally is not freed on close.
        tempForm.ShowDialog(Me)
        tempForm.Dispose()
    End Sub

    Private Sub tsmiMain_LiftSendDT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiMain_CPSendDT.Click, tsmiMain_LiftSendDT.Click, tsmiMain_SendDT.Click

        ' The unit number is taken from UnitNo at the same index that CurrentDevTag has in
        ' ReaderTag.
        SendDateTime(UnitNo(ReaderTag.IndexOf(CurrentDevTag)))

    End Sub

    Private Sub SendDateTime(ByVal ReaderUnitNo As String)
        Dim strData As String
        Dim strCmd As String

        Try
            strData = Nothing
            strCmd = Nothing

            ' Short unit numbers are zero-padded to three digits before conversion, so "5" becomes
            ' "005". Longer values are passed through unchanged.
            If ReaderUnitNo.Length < 3 Then
                ReaderUnitNo = ReaderUnitNo.PadLeft(3, "0"c)
            End If
            ReaderUnitNo = ConvertUnitNoDecToHex(ReaderUnitNo)
            ' The payload is the weekday digit, counted with Monday as 1 and Sunday as 7, followed
            ' by twelve digits of year, month, day, hour, minute and second. A Wednesday therefore
            ' gives "3" followed by the twelve date-time digits.
            strData = Weekday(Now(), FirstDayOfWeek.Monday).ToString & Date.Now().ToString("yyMMddHHmmss")
            ' The command is the queue priority, a comma, the converted unit number, "TDT" and the
            ' payload. Any exception while building or sending it is only logged.
            strCmd = QueuePrio.MedPrio & "," & ReaderUnitNo & "TDT" & strData

            Call SendDataToServer(strCmd)
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmMain - SendDateTime : " & ex.Message)
        End Try
    End Sub

    Private Sub tsbtnFireEva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnFireEva.Click
        ButtonFireEvacuation()
    End Sub

    Private Sub tmrMsgBox_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMsgBox.Tick
        Call ShowMsgForm()
    End Sub

    Private Sub ShowMsgForm()
        ' A call from a worker thread is re-posted to the UI thread with BeginInvoke and does not
        ' wait for it to finish. The short sleep only pauses the calling thread.
        If Me.InvokeRequired Then
            Dim d As New DeleShowMsgForm(AddressOf ShowMsgForm)
            Me.BeginInvoke(d)
            Threading.Thread.Sleep(50)
        Else
            ' MsgFlag runs on each pass. The form is shown only while it is hidden and its
            ' StopDisplay flag is off, so repeated ticks do not reopen a form that was stopped.
            frmMsgBox.MsgFlag()

            If frmMsgBox.Visible = False And frmMsgBox.StopDisplay = False Then
                frmMsgBox.BringToFront()
                frmMsgBox.Show()
            End If
            ' DoEvents processes pending window messages, so the newly shown form can paint before
            ' control returns.
            Application.DoEvents()
        End If
    End Sub

    ''' <summary>
    ''' The three Unblock routines only set items to visible and never hide any. Their effects add
    ''' up over the hidden state BlockModuleFeature leaves, and items such as the GAPB menus can be
    ''' turned on by more than one module.
    ''' </summary>
    Private Sub Unblock_DoorFunction()
        tsbtnUpDownLoad.Visible = True
        tsmMain_PINCode.Visible = True
        tsmiFireEvacuation.Visible = True
        tsmMain_EventSetup.Visible = True
        tsmiAlarm.Visible = True
        tsmMain_PINCode.Visible = True
        tsmMain_GAPB.Visible = True
        tsmDevGAPB.Visible = True
        tsmMain_Holiday.Visible = True
        tsmMain_DoorAcc.Visible = True
        tsmMain_DoorTZ.Visible = True
        tsmMain_Timer.Visible = True
        tsmMain_Timezone.Visible = True
        ttssMAIN_Timer.Visible = True
        tsmCardUpload_Rem.Visible = True
        tsmMain_UploadRemove.Visible = True
        tsbtnFireEva.Visible = True
        tssFireEvacualtion.Visible = True
    End Sub

    Private Sub Unblock_CarParkFunction()
        tsmMain_ModuleCarPark.Visible = True
        tsmMain_GAPB.Visible = True
        tsmDevGAPB.Visible = True
    End Sub

    Private Sub Unblock_LiftFunction()
        tsmMain_ModuleLift.Visible = True
        tsmDevLiftSep.Visible = True
        tsmMain_Holiday.Visible = True
        tsmMain_DoorAcc.Visible = True
        tsmMain_DoorTZ.Visible = True
        tsmMain_Timer.Visible = True
        tsmMain_Timezone.Visible = True
        ttssMAIN_Timer.Visible = True
        tsmCardUpload_Rem.Visible = True
        tsmMain_UploadRemove.Visible = True
        tsbtnUpDownLoad.Visible = True
    End Sub

    ''' <summary>
    ''' Hides every module-dependent menu item and toolbar button. The Unblock routines then show
    ''' only what the license enables.
    ''' </summary>
    Private Sub BlockModuleFeature()
        tsbtnUpDownLoad.Visible = False
        tsbtnFireEva.Visible = False
        tsmMain_PINCode.Visible = False
        tsmMain_UploadRemove.Visible = False
        tsmTimeAttd.Visible = False
        tsmCardUpload_Rem.Visible = False
        tsmiAlarm.Visible = False
        tsmMain_PINCode.Visible = False
        tsmMain_GAPB.Visible = False
        tsmDevGAPB.Visible = False
        tsmMain_ModuleVisitor.Visible = False
        tsmMain_Holiday.Visible = False
        tsmMain_DoorAcc.Visible = False
        tsmMain_DoorTZ.Visible = False
        tsmMain_Timer.Visible = False
        ttssMAIN_Timer.Visible = False
        tsmMain_Timezone.Visible = False
        tsmiFireEvacuation.Visible = False
        tsmMain_EventSetup.Visible = False
        tssFireEvacualtion.Visible = False
        tsmDevLiftSep.Visible = False
        tsmMain_ModuleLift.Visible = False
        tsmMain_ModuleCarPark.Visible = False
    End Sub

    Private Sub DisplayLicenseMSG()
        Dim sLicenseMode As String = ""
        ' The first character of LicenseMode selects the layout. Positions 3 to 7 are flags in the
        ' order LicenseKeyChecking writes them: car park, time attendance, lift, visitor and the
        ' last module.
        Select Case Mid(LicenseMode, 1, 1)
            Case 0
                ' Mid(LicenseMode, 3, 5) compares the five flag characters as one number, so any
                ' "1" among them makes it greater than zero and builds the module text.
                If Mid(LicenseMode, 3, 5) > 0 Then
                    sLicenseMode = " With "
                    frmSplash.PicModule.Visible = True

                    If Mid(LicenseMode, 3, 1) = "1" Then sLicenseMode = sLicenseMode & "Car Park "

                    ' Each module's connector depends on which earlier flags and later flags are
                    ' set, giving commas between items and "and " before the last. For example,
                    ' "0110100" gives " With Car Park and Lift Module".
                    If Mid(LicenseMode, 4, 1) = "1" Then
                        If Mid(LicenseMode, 3, 1) = "1" Then
                            If Mid(LicenseMode, 5, 1) = "1" Or Mid(LicenseMode, 6, 1) = "1" Or Mid(LicenseMode, 7, 1) = "1" Then
                                sLicenseMode = sLicenseMode & ", "
                            Else
                                sLicenseMode = sLicenseMode & "and "
                            End If
                        End If

                        sLicenseMode = sLicenseMode & "Time Attendance(Basic) "
                    End If

                    If Mid(LicenseMode, 5, 1) = "1" Then
                        If Mid(LicenseMode, 4, 1) = "1" Or Mid(LicenseMode, 3, 1) = "1" Then
                            If Mid(LicenseMode, 6, 1) = "1" Or Mid(LicenseMode, 7, 1) = "1" Then
                                sLicenseMode = sLicenseMode & ", "
                            Else
                                sLicenseMode = sLicenseMode & "and "
                            End If
                        End If

                        sLicenseMode = sLicenseMode & "Lift "
                    End If

                    If Mid(LicenseMode, 6, 1) = "1" Then
                        If Mid(LicenseMode, 5, 1) = "1" Or Mid(LicenseMode, 4, 1) = "1" Or Mid(LicenseMode, 3, 1) = "1" Then
                            If Mid(LicenseMode, 7, 1) = "1" Then
                                sLicenseMode = sLicenseMode & ", "
                            Else
                                sLicenseMode = sLicenseMode & "and "
                            End If
                        End If

                        sLicenseMode = sLicenseMode & "Visitor "
                    End If

                    If Mid(LicenseMode, 7, 1) = "1" Then
                        If Mid(LicenseMode, 6, 1) = "1" Or Mid(LicenseMode, 5, 1) = "1" Or Mid(LicenseMode, 4, 1) = "1" Or Mid(LicenseMode, 3, 1) = "1" Then
                            sLicenseMode = sLicenseMode & "and "
                        End If

                        sLicenseMode = sLicenseMode & "IMXcess "
                    End If

                    sLicenseMode = sLicenseMode & "Module"
                    frmSplash.lblLicense.Text = sLicenseMode
                End If

                ' Characters 8 and 9 of Key set MaxReader and the edition text. For example, "02"
                ' gives 32 readers and "04" or "05" give 64. Any value not listed leaves MaxReader
                ' and SWLicense as they were.
                Select Case Mid(Key, 8, 2)
                    Case "01"
                        tsslMain_Key.ToolTipText = "License Key 16 - Single Bus Edition" & sLicenseMode
                        frmSplash.PicLicense.BackgroundImage = My.Resources.SingleBus
                        SWLicense = "Single Bus Version " & sLicenseMode
                        MaxReader = 16
                    Case "02"
                        tsslMain_Key.ToolTipText = "License Key 32 - Dual Bus Edition" & sLicenseMode
                        frmSplash.PicLicense.BackgroundImage = My.Resources.DualBus
                        SWLicense = "Dual Bus Version " & sLicenseMode
                        MaxReader = 32
                    Case "04", "05"
                        tsslMain_Key.ToolTipText = "License Key 64 - Quad Bus Edition" & sLicenseMode
                        frmSplash.PicLicense.BackgroundImage = My.Resources.QuadBus
                        SWLicense = "Quad Bus Version " & sLicenseMode
                        MaxReader = 64
                    Case "06"
                        tsslMain_Key.ToolTipText = "License Key 8 - Single Bus Edition" & sLicenseMode
                        frmSplash.PicLicense.BackgroundImage = My.Resources.SingleBus
                        SWLicense = "Single Bus Version " & sLicenseMode
                        MaxReader = 8
                    Case "07"
                        tsslMain_Key.ToolTipText = "License Key 80 - Quintuple(5) Bus Edition" & sLicenseMode
                        frmSplash.PicLicense.BackgroundImage = My.Resources.QuadBus
                        SWLicense = "Penta(5) Bus Version " & sLicenseMode
                        MaxReader = 80
                    Case "08"
                        tsslMain_Key.ToolTipText = "License Key 96 - Sextuple(6) Bus Edition" & sLicenseMode
                        frmSplash.PicLicense.BackgroundImage = My.Resources.QuadBus
                        SWLicense = "Hexa(6) Bus Version " & sLicenseMode
                        MaxReader = 96
                    Case "09"
                        tsslMain_Key.ToolTipText = "License Key 112 - Septuple(7) Bus Edition" & sLicenseMode
                        frmSplash.PicLicense.BackgroundImage = My.Resources.QuadBus
                        SWLicense = "Hepta(7) Bus Version " & sLicenseMode
                        MaxReader = 112
                    Case "10"
                        tsslMain_Key.ToolTipText = "License Key 128 - Octuple(8) Bus Edition" & sLicenseMode
                        frmSplash.PicLicense.BackgroundImage = My.Resources.QuadBus
                        SWLicense = "Octa(8) Bus Version " & sLicenseMode
                        MaxReader = 128
                End Select

            ' This layout always allows four controllers. Only the car park or lift flag names the
            ' version, with car park taking priority, and if neither flag is set the label is
            ' empty.
            Case 1
                frmSplash.PicModule.Visible = True

                If Mid(LicenseMode, 3, 1) = "1" Then
                    sLicenseMode = "Car Park Version"
                ElseIf Mid(LicenseMode, 5, 1) = "1" Then
                    sLicenseMode = "Lift Version"
                End If

                frmSplash.lblLicense.Text = sLicenseMode
                tsslMain_Key.ToolTipText = "License Key 4 - Max FOUR Controller " & sLicenseMode
                frmSplash.PicLicense.BackgroundImage = My.Resources._4Controllers
                SWLicense = "Single Bus Version with max FOUR Controllers " & sLicenseMode
                MaxReader = 4
        End Select
    End Sub

    Private Sub LicenseKeyChecking()
        ' If Key Value = ITGSW01 ......, it's meant 100% unblock & Tag all function Reader
        Select Case Mid(Key, 1, 7)
            Case "ITGSW01"
                ' LicenseMode starts as "01", and the loop appends one flag for each of Key
                ' positions 10 to 14. This produces the seven-character string that
                ' DisplayLicenseMSG and StoreLicenseKey read by position.
                LicenseMode = "01"

                Call Unblock_DoorFunction()

                ' Positions 15 to 25 match no Case, so they add nothing to LicenseMode.
                For i As Integer = 10 To 25
                    Select Case i
                        Case 10 ' Car Park
                            If Mid(Key, i, 1) = "1" Then
                                tsmMain_ModuleCarPark.Visible = True
                                If IsEnableCP() = True Then
                                    ' The car park request is queued and the polling timer started
                                    ' only when IsEnableCP reports car park enabled. Otherwise the
                                    ' timer is switched off.
                                    Call QueueCommand("XCCRCB")              ' Req. PB in TS mode
                                    tmrGetPBInfo.Enabled = True
                                Else
                                    tmrGetPBInfo.Enabled = False
                                End If
                                LicenseMode = LicenseMode & "1"
                                Call Unblock_CarParkFunction()
                            Else
                                LicenseMode = LicenseMode & "0"
                            End If

                        Case 11 ' Time Attendance
                            If Mid(Key, i, 1) = "1" Then
                                LicenseMode = LicenseMode & "1"
                                tsmTimeAttd.Visible = True
                            Else
                                LicenseMode = LicenseMode & "0"
                                tsmTimeAttd.Visible = False
                            End If

                        Case 12 ' Lift Module
                            If Mid(Key, i, 1) = "1" Then
                                tsmMain_ModuleLift.Visible = True
                                tsmDevLiftSep.Visible = True
                                LicenseMode = LicenseMode & "1"
                                Call Unblock_LiftFunction()
                            Else
                                LicenseMode = LicenseMode & "0"
                            End If
                        Case 13 ' Visitor Module
                            ' The visitor flag counts only when the lift flag at Key position 12
                            ' is also "1". A visitor bit on its own appends "0" and keeps the menu
                            ' hidden.
                            If Mid(Key, i, 1) = "1" And Mid(Key, 12, 1) = "1" Then
                                tsmMain_ModuleVisitor.Visible = True
                                LicenseMode = LicenseMode & "1"
                            Else
                                tsmMain_ModuleVisitor.Visible = False
                                LicenseMode = LicenseMode & "0"
                            End If
                        Case 14 ' IMXces Module
                            If Mid(Key, i, 1) = "1" Then
                                LicenseMode = LicenseMode & "1"
                                Call Unblock_DoorFunction()
                            Else
                                LicenseMode = LicenseMode & "0"
                            End If
                    End Select
                Next

            Case "ITGSW02"
                ' Characters 8 and 9 of Key choose one of two fixed LicenseMode values. Both have
                ' "1" in the first position, which makes DisplayLicenseMSG use its four-controller
                ' layout. Any other value changes nothing.
                Select Case Mid(Key, 8, 2)
                    ' Create Module Function Key
                    Case "00"
                        tsmMain_ModuleCarPark.Visible = True
                        If IsEnableCP() = True Then
                            Call QueueCommand("XCCRCB")              ' Req. PB in TS mode
                            tmrGetPBInfo.Enabled = True
                        Else
                            tmrGetPBInfo.Enabled = False
                        End If

                        LicenseMode = "1010000"
                        Call Unblock_CarParkFunction()

                    ' Create Single Lift Function Key
                    Case "01"
                        tsmMain_ModuleLift.Visible = True
                        tsmDevLiftSep.Visible = True
                        LicenseMode = "1000100"
                        Call Unblock_LiftFunction()

                End Select
        End Select
    End Sub

    Private Sub StoreLicenseKey(ByVal LicenseKey As String)
        Try
            ' The list is cleared first, so each call replaces the stored modules instead of
            ' adding to them. A key that fails the check below leaves the list empty.
            arrModule.Clear()

            ' Only a key that parses as a 32-bit integer is examined. A key containing letters, or
            ' one too large for Int32, is skipped.
            If Int32.TryParse(LicenseKey, 1) = True Then
                Select Case Mid(LicenseKey, 1, 1)
                    Case "0"
                        ' Each single character is tested against "1". Position 2 maps to Door,
                        ' and positions 3 to 7 follow the same flag order LicenseKeyChecking uses.
                        If Mid(LicenseKey, 2, 1).IndexOf("1") >= 0 Then ' "0" Doors
                            arrModule.Add("Door")
                        End If

                        If Mid(LicenseKey, 3, 1).IndexOf("1") >= 0 Then ' "1" Car Park
                            arrModule.Add("CarPark")
                        End If

                        If Mid(LicenseKey, 4, 1).IndexOf("1") >= 0 Then ' "2" Time Attendance
                            arrModule.Add("TimeAttendance")
                        End If

                        If Mid(LicenseKey, 5, 1).IndexOf("1") >= 0 Then ' "3" Lift
                            arrModule.Add("Lift")
                        End If

                        If Mid(LicenseKey, 6, 1).IndexOf("1") >= 0 Then ' "4" Visitor
                            arrModule.Add("Visitor")
                        End If

                        If Mid(LicenseKey, 7, 1).IndexOf("1") >= 0 Then ' "5" IMXcess
                            arrModule.Add("IMXcess")
                        End If

                    ' The first-position "1" layout records only limited car park or lift entries,
                    ' matching the two flags that layout can carry.
                    Case "1"
                        If Mid(LicenseKey, 3, 1).IndexOf("1") >= 0 Then ' "1" Car Park
                            arrModule.Add("CarParkLimit")
                        End If

                        If Mid(LicenseKey, 5, 1).IndexOf("1") >= 0 Then ' "3" Lift
                            arrModule.Add("LiftLimit")
                        End If

                End Select
            End If

        Catch ex As Exception
            Call LOG.WriteErrLog(0, "frmMain - RetrieveLicenseMode : " & ex.Message)
        End Try
    End Sub

    Private Sub tsmDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmDevice.Click
        Dim strDevSQL As String = "SELECT ReaderTag FROM Reader"

        Dim sqlConn As New clsDB.clsDatabase
        sqlConn.DBServer = SQL.DBServer
        Dim RSet As New ArrayList

        Try
            If sqlConn.ExecuteSQLQuery(strDevSQL, RSet) = False Then
                Call LOG.WriteErrLog(0, "frmMain - tsmDevice_Click : Failed to retrieve info from Reader table <" & strDevSQL & ">")
            Else
                ' With no rows in the Reader table, the user is warned and the dropdown is closed
                ' so no device menu item can be used. A failed query is only logged and leaves the
                ' menu open.
                If RSet.Count <= 0 Then
                    MsgBox("Please create a controller device before setup the setting.", MsgBoxStyle.Critical, FrmTitle)
                    tsmDevice.DropDown.Close()
                End If
            End If
        Catch ex As Exception
            Call LOG.WriteErrLog(0, "frmMain - tsmDevice_Click : " & ex.Message)
        Finally
            sqlConn.Close()
        End Try
    End Sub

    Private Sub CheckCardType(ByRef sCardNo As String)
        ' sCardNo is passed ByRef, so the caller sees the 10-digit zero-padded form, for example
        ' "12345" becomes "0000012345". The value must be numeric and within Int64 range.
        If CardDigit = "1" Then
            ' CLng throws for non-numeric input, and that exception is raised before the Try
            ' block.
            sCardNo = String.Format("{0:0000000000}", CLng(sCardNo))
        End If

        ' The lookup uses the number after any padding. Single quotes are doubled so the value
        ' stays inside the SQL string literal.
        Dim strSQL As String = "SELECT CardType FROM Cards WHERE CardNo = '" & Replace(sCardNo, "'", "''") & "'"
        Dim RSet As New ArrayList
        Dim CardData() As String = Nothing
        Dim sqlConn As New clsDB.clsDatabase
        sqlConn.DBServer = SQL.DBServer

        Try
            If sqlConn.ExecuteSQLQuery(strSQL, RSet) = False Then
                Call LOG.WriteErrLog(0, "frmTempCard - CheckCardType : Failed to retrieve info from Cards table <" & strSQL & ">")
            Else
                ' CdType is set from the first field of the first row. When no card matches or the
                ' query fails, CdType keeps its earlier value, so callers may read a stale type.
                If RSet.Count > 0 Then
                    CardData = Split(RSet(0), "|")
                    CdType = CardData(0)
                End If
            End If

        Catch ex As Exception
            Call LOG.WriteErrLog(0, "frmTempCard - CheckCardType : " & ex.Message)
        Finally
            sqlConn.Close()
        End Try

    End Sub
End Class
