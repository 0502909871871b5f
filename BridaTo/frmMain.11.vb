' Formats access-control events for the main form's transaction grids, and resolves reader names
' and card status text. DisplayTransaction is the entry point from any thread. It re-posts itself
' to the UI thread, builds one row per target grid through CreateTransCell, then inserts those
' rows at the top of the all-transactions grid and of one category grid. Device lookups depend on
' UnitNo, ReaderTag and ControllerType sharing one index, and car-park details depend on CardNo,
' Car1, Car2 and Car3 sharing another. RemoveTransaction trims the oldest row from whichever grid
' it is given.
Imports System.Threading
Imports clsLogs.clsLogs

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Declaration"

#End Region

#Region "Private Function"

    ''' <summary>
    ''' Maps a two-character card status code to display text, for example "CN" to "Card Not Found".
    ''' A code not listed, including an empty one, returns Nothing. With no declared return type,
    ''' the result is typed Object.
    ''' </summary>
    Private Function GetCardStatus(ByVal CardStatus As String)

        Dim CardStatusDescription As String = Nothing
        Select Case CardStatus
            Case "CU"
                CardStatusDescription = "Card Update Successful"
            Case "CA"
                CardStatusDescription = "Card Add Successful"
            Case "CF"
                CardStatusDescription = "Card Database Full"
            Case "CD"
                CardStatusDescription = "Card Delete Successful"
            Case "CN"
                CardStatusDescription = "Card Not Found"
            Case "C0"
                CardStatusDescription = "Card Status Unknown"
        End Select

        Return CardStatusDescription

    End Function

    ''' <summary>
    ''' Looks up DevUID's position in UnitNo and returns the ReaderTag entry at that same position.
    ''' It returns an empty string when the unit is not listed. A failed lookup, such as a position
    ''' beyond the end of ReaderTag, is logged and also returns an empty string.
    ''' </summary>
    Private Function GetDeviceName(ByVal DevUID As String, ByVal DevModel As String) As String

        Dim DevName As String = ""

        Try

            If UnitNo.IndexOf(DevUID) >= 0 Then DevName = ReaderTag(UnitNo.IndexOf(DevUID))

            Exit Try

        Catch ex As Exception
            LOG.WriteErrLog(ErrLog.Display, "frmMain - GetDeviceName : " & ex.Message)
        Finally

        End Try

        Return DevName

    End Function

    ''' <summary>
    ''' Resolves the unit number to its reader name the same way as GetDeviceName, then passes that
    ''' name and the status character to UpdateIcon.
    ''' </summary>
    Private Sub UpdateIconStatus(ByVal DeviceUnitNo As String, ByVal DeviceModel As String, ByVal DeviceStatus As Char)

        Dim DeviceName As String = ""

        Try

            If UnitNo.IndexOf(DeviceUnitNo) >= 0 Then
                DeviceName = ReaderTag(UnitNo.IndexOf(DeviceUnitNo))
            End If
            Exit Try

        Catch ex As Exception
            LOG.WriteErrLog(ErrLog.Display, "frmMain - UpdateIconStatus : " & ex.Message)
        Finally

        End Try

        ' UpdateIcon is still called, with an empty name, when the unit is unknown or the lookup
        ' threw.
        UpdateIcon(DeviceName, DeviceStatus)

        ' A 10 ms pause spaces out rapid status updates.
        Thread.Sleep(10)

    End Sub

    ''' <summary>
    ''' Fills a row in place with these cells: 0 date, 1 time, 2 card number, 3 staff number, 4
    ''' name, 5 department, 6 floor access, 7 transaction code, 8 device, 9 remark. The card-number
    ''' branch chooses how the holder is identified from the transaction code. The device branch
    ''' that follows can then overwrite the remark for car-park controllers. An exception at any
    ''' step is logged and leaves the later cells empty, and the caller still inserts the row.
    ''' </summary>
    Private Sub CreateTransCell(ByRef InfoGridRow As DataGridViewRow, _
                                 ByVal TDate As String, _
                                 ByVal TTime As String, _
                                 ByVal TCardNo As String, _
                                 ByVal TTransCode As String, _
                                 ByVal TDevice As String, _
                                 ByVal SystemUser As String)
        Try
            With InfoGridRow
                ' CreateCells must run first so that Cells(0) to Cells(9) exist. The same template
                ' is used for the rows bound for the category grids.
                .CreateCells(dgvMain_Trans_All)

                .Cells(0).Value = Trim(TDate)
                .Cells(1).Value = Trim(TTime)

                Dim UserStaffNo As String
                Dim cardholder As String

                If TCardNo <> "" Then
                    If CardDigit = "1" Then
                        ' CLng throws on a non-numeric value or one above Int64 range. The catch
                        ' below then logs it, and the row keeps only the date and time cells. For
                        ' example, "12345" is shown as "0000012345".
                        .Cells(2).Value = String.Format("{0:0000000000}", CLng(Trim(TCardNo)))
                        ' TCardNo, not the displayed cell, is the key for every later lookup. The
                        ' padding is applied to the untrimmed input.
                        TCardNo = TCardNo.PadLeft(10, "0")
                    Else
                        .Cells(2).Value = Trim(TCardNo)
                        ' In this mode the cell shows the trimmed number without padding, while
                        ' the key is padded to six characters, so "1234" becomes "001234".
                        TCardNo = TCardNo.PadLeft(6, "0")
                    End If


                    ' Both cells are set for every card transaction; the branches below then
                    ' overwrite or clear them as needed.
                    .Cells(5).Value = GetDeptDesc(TCardNo)
                    .Cells(6).Value = GetFloorAcc(TCardNo)
                    If TTransCode = "Invalid Pin" Or _
                        TTransCode = "Valid Pin" Or _
                        TTransCode = "Duress Alarm" Then
                        ' PIN events hide the card number. For a key of exactly the padded width,
                        ' Mid takes its last four characters: "0000561234" gives "1234" in
                        ' 10-digit mode, and "561234" gives "1234" in 6-digit mode. Name and
                        ' department then come from that staff number, replacing the card-based
                        ' department.
                        .Cells(2).Value = "****"

                        If CardDigit = "1" Then
                            .Cells(3).Value = Trim(GetPINStaffNo(Mid(TCardNo, 7, 4)))
                        Else
                            .Cells(3).Value = Trim(GetPINStaffNo(Mid(TCardNo, 3, 4)))
                        End If

                        .Cells(4).Value = Trim(GetPINStaffName(.Cells(3).Value))
                        .Cells(5).Value = Trim(GetPINStaffDept(.Cells(3).Value))
                    Else

                        ' These device and door events carry no cardholder, so cells 2 to 6 are
                        ' cleared even when a card number was supplied.
                        If TTransCode = "AC Fail" Or _
                                    TTransCode = "AC Back" Or _
                                    TTransCode = "Door Force Open Alarm" Or _
                                    TTransCode = "Push Button" Or _
                                    TTransCode = "Buffer Overwrite" Or _
                                    TTransCode = "Reset" Or _
                                    TTransCode = "Cold Start" Or _
                                    TTransCode = "Error Read" Or _
                                    TTransCode = "Zone Alarm" Or _
                                    TTransCode = "Interlock" Or _
                                    TTransCode = "Security On" Or _
                                    TTransCode = "Security Off" Or _
                                    TTransCode = "Zone 2 Alarm" Or _
                                    TTransCode = "Door Left Open Alarm" Then

                            .Cells(2).Value = ""
                            .Cells(3).Value = ""
                            .Cells(4).Value = ""
                            .Cells(5).Value = ""
                            .Cells(6).Value = ""

                        Else

                            ' From here the remark in cell 9 depends on the code and on whether
                            ' GetStaffName finds a name for the padded key. And does not
                            ' short-circuit, so each test calls GetStaffName even when the code
                            ' does not match. An unmatched code therefore triggers four lookups.
                            If (TTransCode = "Valid In" Or _
                                    TTransCode = "Valid Out") And Trim(GetStaffName(TCardNo)) = "" Then

                                .Cells(3).Value = ""
                                .Cells(4).Value = "Unregistered Card"
                                .Cells(5).Value = ""
                                .Cells(6).Value = ""
                                .Cells(9).Value = "Unregistered Card"

                            Else
                                If (TTransCode = "Valid In" Or _
                                    TTransCode = "Valid Out") And Trim(GetStaffName(TCardNo)) <> "" Then

                                    UserStaffNo = ""
                                    cardholder = ""
                                    ' UserStaffNo and cardholder are reset before
                                    ' GetCardInformation fills them.
                                    GetCardInformation(TCardNo, UserStaffNo, cardholder)
                                    .Cells(3).Value = UserStaffNo
                                    .Cells(4).Value = cardholder
                                    .Cells(5).Value = GetDeptDesc(TCardNo)
                                    .Cells(6).Value = GetFloorAcc(TCardNo)
                                    .Cells(9).Value = "Valid"
                                Else

                                    If (TTransCode = "Invalid In" Or _
                                    TTransCode = "Invalid Out") And _
                                    Trim(GetStaffName(TCardNo)) = "" Then

                                        .Cells(3).Value = ""
                                        .Cells(4).Value = ""
                                        .Cells(5).Value = ""
                                        .Cells(6).Value = ""
                                        .Cells(9).Value = "Unindentified Card"
                                    Else

                                        If (TTransCode = "Invalid In" Or _
                                    TTransCode = "Invalid Out") And _
                                    Trim(GetStaffName(TCardNo)) <> "" Then
                                            UserStaffNo = ""
                                            cardholder = ""
                                            GetCardInformation(TCardNo, UserStaffNo, cardholder)
                                            .Cells(3).Value = UserStaffNo
                                            .Cells(4).Value = cardholder
                                            .Cells(5).Value = GetDeptDesc(TCardNo)
                                            .Cells(6).Value = GetFloorAcc(TCardNo)
                                            ' A known holder on an invalid read is reported as
                                            ' blocked when CheckCardIsBlocked with mode 0 says so,
                                            ' and otherwise as outside the permitted access time.
                                            If CheckCardIsBlocked(TCardNo, 0) Then
                                                .Cells(9).Value = "Blocked Card"
                                            Else
                                                .Cells(9).Value = "Wrong Access Time"
                                            End If

                                        Else
                                            ' Any other code with a card number gets holder
                                            ' details here but no remark.
                                            UserStaffNo = ""
                                            cardholder = ""
                                            GetCardInformation(TCardNo, UserStaffNo, cardholder)
                                            .Cells(3).Value = UserStaffNo
                                            .Cells(4).Value = cardholder
                                            .Cells(5).Value = GetDeptDesc(TCardNo)
                                            .Cells(6).Value = GetFloorAcc(TCardNo)

                                        End If

                                    End If
                                End If
                            End If
                        End If
                    End If
                Else

                    If InStr(TTransCode, "Pulse Lock Release") >= 0 Or _
                            InStr(TTransCode, "Security") >= 0 Or _
                            InStr(TTransCode, "Card Database") >= 0 Then

                        .Cells(2).Value = ""
                        .Cells(3).Value = ""
                        .Cells(4).Value = ""
                        .Cells(5).Value = ""
                        .Cells(6).Value = ""

                    End If
                End If


                .Cells(7).Value = Trim(TTransCode)
                .Cells(8).Value = Trim(TDevice)
                ' Controller types "03", "06" and "09" get car-park handling. The device name in
                ' cell 8 is mapped back through ReaderTag to find its ControllerType entry.
                If ControllerType(ReaderTag.IndexOf(.Cells(8).Value)) = "03" Or _
                        ControllerType(ReaderTag.IndexOf(.Cells(8).Value)) = "06" Or _
                        ControllerType(ReaderTag.IndexOf(.Cells(8).Value)) = "09" Then

                    ' Membership in CardNo is tested with the displayed cell 2 value (padded to 10
                    ' digits, or trimmed), while CheckCPCardExists receives the padded key.
                    If CardNo.IndexOf(.Cells(2).Value) >= 0 Then
                        Dim Cardstatus As Boolean
                        Cardstatus = CheckCPCardExists(TCardNo)
                        Select Case TTransCode
                            Case "Valid In", "Valid Out"
                                If Cardstatus = True Then
                                    Dim carparkindex As Integer
                                    carparkindex = CardNo.IndexOf(.Cells(2).Value)
                                    ' With no plates on file the remark is generic. Otherwise the
                                    ' non-empty plates are joined with ", " in Car1, Car2, Car3
                                    ' order, so "ABC1", "" and "XYZ9" give "Car Plate : ABC1,
                                    ' XYZ9". Either way, this replaces any remark written above.
                                    If Car1(carparkindex) = "" And Car2(carparkindex) = "" And Car3(carparkindex) = "" Then
                                        .Cells(9).Value = "Valid season parking"
                                    Else
                                        Dim CarPlateNum As String
                                        CarPlateNum = ""
                                        If Car1(carparkindex) <> "" Then
                                            CarPlateNum = CStr(Car1(carparkindex))
                                        End If
                                        If Car2(carparkindex) <> "" Then
                                            If CarPlateNum <> "" Then
                                                CarPlateNum = CStr(CarPlateNum & (", " & Car2(carparkindex)))

                                            Else
                                                CarPlateNum = CStr(Car2(carparkindex))
                                            End If
                                        End If
                                        If Car3(carparkindex) <> "" Then
                                            If CarPlateNum <> "" Then
                                                CarPlateNum = CStr(CarPlateNum & (", " & Car3(carparkindex)))
                                            Else
                                                CarPlateNum = CStr(Car3(carparkindex))
                                            End If
                                        End If
                                        .Cells(9).Value = "Car Plate : " & CarPlateNum
                                    End If
                                Else
                                    .Cells(9).Value = "Unregistered Card"
                                End If

                            ' Invalid car-park reads separate a blocked card from one not enabled
                            ' for this device, using CheckCardIsBlocked with mode 1.
                            Case "Invalid In", "Invalid Out"
                                If Cardstatus = True Then
                                    If CheckCardIsBlocked(TCardNo, 1) Then
                                        .Cells(9).Value = "Blocked Card"
                                    Else
                                        .Cells(9).Value = "Card Inactive for this device"
                                    End If
                                Else
                                    .Cells(9).Value = "Unindentified Card"
                                End If

                        End Select
                    End If
                End If

            End With

        Catch ex As Exception
            LOG.WriteErrLog(ErrLog.Display, "frmMain - CreateTransCell : " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Matches DisplayTransaction's signature, so the call can be re-posted to the UI thread with
    ''' the same arguments.
    ''' </summary>
    Private Delegate Sub DisplayTransDelegate(ByVal TDate As String, _
                                 ByVal TTime As String, _
                                 ByVal TCardNo As String, _
                                 ByVal TTransCode As String, _
                                 ByVal TDevice As String, _
                                 ByVal Category As Integer, _
                                 ByVal SystemUser As String)
    ''' <summary>
    ''' Off the UI thread it queues itself with BeginInvoke and returns without waiting for the
    ''' result. On the UI thread it builds two separate rows, because a DataGridViewRow can belong
    ''' to only one grid. Both rows are inserted at index 0, so the newest event is at the top.
    ''' </summary>
    Private Sub DisplayTransaction(ByVal TDate As String, _
                                 ByVal TTime As String, _
                                 ByVal TCardNo As String, _
                                 ByVal TTransCode As String, _
                                 ByVal TDevice As String, _
                                 ByVal Category As Integer, _
                                 Optional ByVal SystemUser As String = "")

        ' Records how far the inserts got (0 none, 1 all-transactions grid, 2 door, 3 system, 4
        ' alert), so the error log shows which step failed.
        Dim TransCurrentPart As Integer = 0

        ' InvokeRequired compares the thread ID of the
        ' calling thread to the thread ID of the creating thread.
        ' If these threads are different, it returns true.
        If Me.InvokeRequired Then
            Dim d As New DisplayTransDelegate(AddressOf DisplayTransaction)
            Me.BeginInvoke(d, New Object() {TDate, TTime, TCardNo, TTransCode, TDevice, Category, SystemUser})
        Else

            Try
                Dim InfoGrid, InfoGridCat As DataGridViewRow

                InfoGrid = New DataGridViewRow
                InfoGridCat = New DataGridViewRow

                ' LoadCardsPersonnel runs before the rows are built, so whatever it refreshes is
                ' already in place when CreateTransCell does its lookups.
                If TTransCode = "Card Add Successful" Then LoadCardsPersonnel()

                CreateTransCell(InfoGrid, TDate, TTime, TCardNo, TTransCode, TDevice, SystemUser)

                CreateTransCell(InfoGridCat, TDate, TTime, TCardNo, TTransCode, TDevice, SystemUser)

                ' I/O board counts are updated only when "CarPark" is in arrModule and
                ' tmrGetPBInfo is running.
                If arrModule.IndexOf("CarPark") >= 0 And tmrGetPBInfo.Enabled = True Then
                    CountIOBoardValue(TTransCode, TDevice)
                End If

                'Skip the first 3 consecutive reader down events
                If TTransCode = "Reader Down" And CountReaderDown <= 2 Then
                    ' CountReaderDown persists between calls, and any other code resets it to 0.
                    ' Calls arriving with the counter at 0, 1 and 2 increment it and return early,
                    ' which also skips the trailing sleep. The fourth call resets the counter and
                    ' carries on, but it goes only to its category grid, never to the
                    ' all-transactions grid.
                    CountReaderDown = CountReaderDown + 1
                    Exit Sub
                Else
                    CountReaderDown = 0
                End If

                'Change fire decommission form status
                If TTransCode = "Security On" Then
                    ' The fire decommission form and the event setup form both track the device's
                    ' security state.
                    fFireDec.ChangeStatus(TDevice, "ON")
                    fEventSetup.ChangeStatus(TDevice, "ON")
                ElseIf TTransCode = "Security Off" Then
                    fFireDec.ChangeStatus(TDevice, "OFF")
                    fEventSetup.ChangeStatus(TDevice, "OFF")
                End If

                'No need to add reader down results into transaction report
                If TTransCode <> "Reader Down" Then
                    'Add transaction info into grdview
                    SyncLock dgvMain_Trans_All
                        TransCurrentPart = 1
                        ' The lock is taken on the grid object itself, the same object
                        ' RemoveTransaction locks when it trims the oldest row.
                        dgvMain_Trans_All.Rows.Insert(0, InfoGrid)
                    End SyncLock
                End If

                ' Pumps pending messages between the two inserts. This can run other queued
                ' DisplayTransaction calls before this one reaches its category grid.
                Application.DoEvents()

                ' Only the Door, System and Alarm categories receive the second row; any other
                ' Category value leaves InfoGridCat unused.
                Select Case Category
                    Case TxnCategory.Door
                        SyncLock dgvMain_Trans_Door
                            TransCurrentPart = 2
                            dgvMain_Trans_Door.Rows.Insert(0, InfoGridCat)
                        End SyncLock

                    Case TxnCategory.System
                        SyncLock dgvMain_Trans_System
                            TransCurrentPart = 3
                            dgvMain_Trans_System.Rows.Insert(0, InfoGridCat)
                        End SyncLock

                    Case TxnCategory.Alarm
                        SyncLock dgvMain_Trans_Alert
                            TransCurrentPart = 4
                            dgvMain_Trans_Alert.Rows.Insert(0, InfoGridCat)
                        End SyncLock
                        ' After the alarm trigger list is checked, the popup is shown if it is
                        ' hidden, or refreshed if it is already open. The sound plays with
                        ' WaitToComplete, so the UI thread blocks until it ends.
                        CheckAlarmTrigList()
                        If AlarmMsgAlert = True Then
                            If fAlmTrigg.Visible = False Then
                                fAlmTrigg.TransCode = TransCode
                                fAlmTrigg.popupRefresh()
                                fAlmTrigg.FormControl("N")
                                fAlmTrigg.Show()
                                My.Computer.Audio.Play(My.Resources.testingSound1, AudioPlayMode.WaitToComplete)
                            Else
                                fAlmTrigg.popupRefresh()
                                My.Computer.Audio.Play(My.Resources.testingSound1, AudioPlayMode.WaitToComplete)
                            End If

                        End If
                End Select

                ' Grid sizing runs after every event that gets this far, including the Reader Down
                ' events that were allowed through.
                TransDataGridViewResize()
            Catch ex As Exception
                LOG.WriteErrLog(ErrLog.Display, "frmMain - DisplayTransaction : " & _
                                ex.Message & ". Date : " & TDate & ", Time : " & _
                                TTime & ", Card Number : " & TCardNo & ", Device Status : " & _
                                TTransCode & ", Device Name : " & TDevice & ", Part : " & _
                                TransCurrentPart)
            End Try

        End If

        ' The pause runs on both the calling thread and the UI thread, messages are pumped on the UI
        ' thread only. A burst of calls therefore costs at least 10 ms each on the caller.
        If Not InvokeRequired Then Application.DoEvents()
        Thread.Sleep(10)

    End Sub

    ''' <summary>
    ''' Lets RemoveTransaction re-post itself to the UI thread.
    ''' </summary>
    Private Delegate Sub RemoveTransactionDelegate(ByVal sender As Object)
    ''' <summary>
    ''' Removes the last row from the grid passed as sender; this is the oldest row, since
    ''' DisplayTransaction inserts at index 0. Members are late-bound on Object, so sender must
    ''' expose Rows. On an empty grid, RemoveAt(-1) throws and the inner handler logs it. The outer
    ''' handler covers the re-posting step. Both threads end the call with a 10 ms sleep.
    ''' </summary>
    Private Sub RemoveTransaction(ByVal sender As Object)

        Try
            If Me.InvokeRequired Then
                Dim d As New RemoveTransactionDelegate(AddressOf RemoveTransaction)
                Me.BeginInvoke(d, New Object() {sender})
            Else
                Try
                    SyncLock sender
                        sender.Rows.RemoveAt(sender.Rows.Count - 1)
                    End SyncLock
                Catch ex As Exception
                    LOG.WriteErrLog(ErrLog.Display, "frmMain - RemoveTransaction : " & ex.Message)
                Finally

                End Try


            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrLog.Display, "frmMain - RemoveTransaction : " & ex.Message)
        End Try

        Thread.Sleep(10)

    End Sub


#End Region

End Class
