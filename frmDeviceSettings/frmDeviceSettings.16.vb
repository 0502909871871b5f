' Checks which device commands suit a reader's controller and sends SkipAPB card commands to
' controllers. It also has a few input handlers for the device settings form. CheckCmdCorrect
' answers yes or no for a command name and reader tag. It goes by the reader's controller family
' and, for some commands, by whether arrModule holds module names such as CarPark, Lift, their
' Limit variants or Demo. SelectSkipAPBCard and SendCPAPB read cards flagged SkipAPB = '1' from
' the database. For each card they build one high-priority "CAE" command, with the unit number
' padded to three digits, and pass it to SendCmd. SelectSkipAPBCard does this one access group at
' a time through SendSkipAPB. The handlers at the end keep the PIN box to digits and keep the
' timezone combo boxes in step with the lock-release and push-button choices.
Imports System.Data.OleDb
Imports cConfig
Imports cDatabaseConfig
Imports cFunct
Imports cProcessLabel
Imports DAL
Imports cProcessCmd
Imports cDBRelationship
Imports cDBRelationship_L
Imports cDBRelationship_CP
Imports cCmdGenerator
Imports cDevice
Imports cDevice_CP
Imports cMsgQueue
Imports cRichText
Imports cMemberList
Imports cReaderSoftware
Imports cDoorTimezone
Imports cDataGridView
Imports cProcessCmd_L
Imports cDevice_L
Imports cProcessCmd_CP
Imports cCardGenerator
Partial Public Class frmDeviceSettings
    Inherits System.Windows.Forms.Form

#Region "Fields"

#End Region

    ''' <summary>
    ''' Returns True only when the reader's controller type is in the set the command name allows.
    ''' The sets are built from three families: door (DAC100, DAC200, DAC270, IPD_1200, PINDAC), car
    ''' park (CPA300, CPA370, IPC_1300, PINCP) and lift (LAC500, LAC570, IPL_1500, PINLift). VB's Or
    ''' and And do not short-circuit, so every GetControllerType call and IndexOf test in a
    ''' condition runs even after an earlier term has settled the result.
    ''' </summary>
    Private Function CheckCmdCorrect(ByVal FunctionType As String, ByVal ReaderTag As String) As Boolean
        Select Case FunctionType
            Case "PINRemovePINCode"
                ' Removing a PIN code is accepted for the door family only.
                If GetControllerType(ReaderTag) = ControllerType.DAC100 Or GetControllerType(ReaderTag) = ControllerType.DAC200 Or GetControllerType(ReaderTag) = ControllerType.DAC270 Or GetControllerType(ReaderTag) = ControllerType.IPD_1200 Or GetControllerType(ReaderTag) = ControllerType.PINDAC Then
                    Return True
                Else
                    Return False
                End If
            ' Clearing transactions is split by suffix: the _CP name accepts only the car park
            ' family, and the _L name below accepts only the lift family.
            Case "RdrClearTransaction_CP"
                If GetControllerType(ReaderTag) = ControllerType.CPA300 Or GetControllerType(ReaderTag) = ControllerType.CPA370 Or GetControllerType(ReaderTag) = ControllerType.IPC_1300 Or GetControllerType(ReaderTag) = ControllerType.PINCP Then
                    Return True
                Else
                    Return False
                End If
            Case "RdrClearTransaction_L"
                If GetControllerType(ReaderTag) = ControllerType.LAC500 Or GetControllerType(ReaderTag) = ControllerType.LAC570 Or GetControllerType(ReaderTag) = ControllerType.IPL_1500 Or GetControllerType(ReaderTag) = ControllerType.PINLift Then
                    Return True
                Else
                    Return False
                End If
            ' Cold start follows the same split as clearing transactions: _CP for the car park
            ' family, _L for the lift family.
            Case "ColdStart_CP"
                If GetControllerType(ReaderTag) = ControllerType.CPA300 Or GetControllerType(ReaderTag) = ControllerType.CPA370 Or GetControllerType(ReaderTag) = ControllerType.IPC_1300 Or GetControllerType(ReaderTag) = ControllerType.PINCP Then
                    Return True
                Else
                    Return False
                End If
            Case "ColdStart_L"
                If GetControllerType(ReaderTag) = ControllerType.LAC500 Or GetControllerType(ReaderTag) = ControllerType.LAC570 Or GetControllerType(ReaderTag) = ControllerType.IPL_1500 Or GetControllerType(ReaderTag) = ControllerType.PINLift Then
                    Return True
                Else
                    Return False
                End If
            ' Door-family readers always pass. Car-park-family readers pass only when
            ' arrModule.IndexOf finds "CarPark", "CarParkLimit" or "Demo". For example, a CPA370
            ' reader gives False when arrModule holds only "Lift".
            Case "RdrResetCardsAPB"
                If GetControllerType(ReaderTag) = ControllerType.DAC100 Or GetControllerType(ReaderTag) = ControllerType.DAC200 Or GetControllerType(ReaderTag) = ControllerType.DAC270 Or GetControllerType(ReaderTag) = ControllerType.IPD_1200 Or GetControllerType(ReaderTag) = ControllerType.PINDAC Or ((arrModule.IndexOf("CarPark") >= 0 Or arrModule.IndexOf("CarParkLimit") >= 0 Or arrModule.IndexOf("Demo") >= 0) And (GetControllerType(ReaderTag) = ControllerType.CPA300)) Or ((arrModule.IndexOf("CarPark") >= 0 Or arrModule.IndexOf("CarParkLimit") >= 0 Or arrModule.IndexOf("Demo") >= 0) And (GetControllerType(ReaderTag) = ControllerType.CPA370)) Or ((arrModule.IndexOf("CarPark") >= 0 Or arrModule.IndexOf("CarParkLimit") >= 0 Or arrModule.IndexOf("Demo") >= 0) And (GetControllerType(ReaderTag) = ControllerType.IPC_1300)) Or ((arrModule.IndexOf("CarPark") >= 0 Or arrModule.IndexOf("CarParkLimit") >= 0 Or arrModule.IndexOf("Demo") >= 0) And (GetControllerType(ReaderTag) = ControllerType.PINCP)) Then Return True Else Return False
            ' The _D, _CP and _L forms of sending device settings each accept exactly one family:
            ' door, car park and lift.
            Case "SendDevSettings_D"
                If GetControllerType(ReaderTag) = ControllerType.DAC100 Or GetControllerType(ReaderTag) = ControllerType.DAC200 Or GetControllerType(ReaderTag) = ControllerType.DAC270 Or GetControllerType(ReaderTag) = ControllerType.IPD_1200 Or GetControllerType(ReaderTag) = ControllerType.PINDAC Then
                    Return True
                Else
                    Return False
                End If
            Case "SendDevSettings_CP"
                If GetControllerType(ReaderTag) = ControllerType.CPA300 Or GetControllerType(ReaderTag) = ControllerType.CPA370 Or GetControllerType(ReaderTag) = ControllerType.IPC_1300 Or GetControllerType(ReaderTag) = ControllerType.PINCP Then
                    Return True
                Else
                    Return False
                End If
            Case "SendDevSettings_L"
                If GetControllerType(ReaderTag) = ControllerType.LAC500 Or GetControllerType(ReaderTag) = ControllerType.LAC570 Or GetControllerType(ReaderTag) = ControllerType.IPL_1500 Or GetControllerType(ReaderTag) = ControllerType.PINLift Then
                    Return True
                Else
                    Return False
                End If
            ' Without a suffix, lock release time goes to the door family only; the _L and _CP
            ' forms further down cover the other families.
            Case "SendLockReleaseTime"
                If GetControllerType(ReaderTag) = ControllerType.DAC100 Or GetControllerType(ReaderTag) = ControllerType.DAC200 Or GetControllerType(ReaderTag) = ControllerType.DAC270 Or GetControllerType(ReaderTag) = ControllerType.IPD_1200 Or GetControllerType(ReaderTag) = ControllerType.PINDAC Then
                    Return True
                Else
                    Return False
                End If
            Case "Dev_PLR"
                ' This check is inverted: every controller type outside the lift family returns
                ' True. That includes any type that belongs to none of the three families.
                If Not (GetControllerType(ReaderTag) = ControllerType.LAC500 Or GetControllerType(ReaderTag) = ControllerType.LAC570 Or GetControllerType(ReaderTag) = ControllerType.IPL_1500 Or GetControllerType(ReaderTag) = ControllerType.PINLift) Then
                    Return True
                Else
                    Return False
                End If
            Case "SendHoliday"
                ' Holidays go to the door and lift families with no module check; car park
                ' controllers return False.
                If GetControllerType(ReaderTag) = ControllerType.DAC100 Or GetControllerType(ReaderTag) = ControllerType.DAC200 Or GetControllerType(ReaderTag) = ControllerType.LAC500 Or GetControllerType(ReaderTag) = ControllerType.DAC270 Or GetControllerType(ReaderTag) = ControllerType.LAC570 Or GetControllerType(ReaderTag) = ControllerType.IPD_1200 Or GetControllerType(ReaderTag) = ControllerType.IPL_1500 Or GetControllerType(ReaderTag) = ControllerType.PINDAC Or GetControllerType(ReaderTag) = ControllerType.PINLift Then
                    Return True
                Else
                    Return False
                End If
            Case "SendLockReleaseTime_L"
                ' Only lift-family readers can pass, and only when arrModule has "Lift",
                ' "LiftLimit" or "Demo". Door readers return False here, even though they pass the
                ' plain SendLockReleaseTime case.
                If ((arrModule.IndexOf("Lift") >= 0 Or arrModule.IndexOf("LiftLimit") >= 0 Or arrModule.IndexOf("Demo") >= 0) And GetControllerType(ReaderTag) = ControllerType.LAC500) Or ((arrModule.IndexOf("Lift") >= 0 Or arrModule.IndexOf("LiftLimit") >= 0 Or arrModule.IndexOf("Demo") >= 0) And (GetControllerType(ReaderTag) = ControllerType.LAC570)) Or ((arrModule.IndexOf("Lift") >= 0 Or arrModule.IndexOf("LiftLimit") >= 0 Or arrModule.IndexOf("Demo") >= 0) And (GetControllerType(ReaderTag) = ControllerType.IPL_1500)) Or ((arrModule.IndexOf("Lift") >= 0 Or arrModule.IndexOf("LiftLimit") >= 0 Or arrModule.IndexOf("Demo") >= 0) And (GetControllerType(ReaderTag) = ControllerType.PINLift)) Then Return True Else Return False
            Case "SendLockReleaseTime_CP"
                ' This is the car park counterpart of the case above: car-park-family readers pass
                ' when arrModule has "CarPark", "CarParkLimit" or "Demo".
                If ((arrModule.IndexOf("CarPark") >= 0 Or arrModule.IndexOf("CarParkLimit") >= 0 Or arrModule.IndexOf("Demo") >= 0) And GetControllerType(ReaderTag) = ControllerType.CPA300) Or ((arrModule.IndexOf("CarPark") >= 0 Or arrModule.IndexOf("CarParkLimit") >= 0 Or arrModule.IndexOf("Demo") >= 0) And (GetControllerType(ReaderTag) = ControllerType.CPA370)) Or ((arrModule.IndexOf("CarPark") >= 0 Or arrModule.IndexOf("CarParkLimit") >= 0 Or arrModule.IndexOf("Demo") >= 0) And (GetControllerType(ReaderTag) = ControllerType.IPC_1300)) Or ((arrModule.IndexOf("CarPark") >= 0 Or arrModule.IndexOf("CarParkLimit") >= 0 Or arrModule.IndexOf("Demo") >= 0) And (GetControllerType(ReaderTag) = ControllerType.PINCP)) Then Return True Else Return False
            Case "SendAutoTZLR"
                ' Door-family readers always pass. Lift-family readers pass only when arrModule
                ' has "Lift", "LiftLimit" or "Demo".
                If GetControllerType(ReaderTag) = ControllerType.DAC100 Or GetControllerType(ReaderTag) = ControllerType.DAC200 Or GetControllerType(ReaderTag) = ControllerType.DAC270 Or GetControllerType(ReaderTag) = ControllerType.IPD_1200 Or GetControllerType(ReaderTag) = ControllerType.PINDAC Or ((arrModule.IndexOf("Lift") >= 0 Or arrModule.IndexOf("LiftLimit") >= 0 Or arrModule.IndexOf("Demo") >= 0) And GetControllerType(ReaderTag) = ControllerType.LAC500) Or ((arrModule.IndexOf("Lift") >= 0 Or arrModule.IndexOf("LiftLimit") >= 0 Or arrModule.IndexOf("Demo") >= 0) And (GetControllerType(ReaderTag) = ControllerType.LAC570)) Or ((arrModule.IndexOf("Lift") >= 0 Or arrModule.IndexOf("LiftLimit") >= 0 Or arrModule.IndexOf("Demo") >= 0) And (GetControllerType(ReaderTag) = ControllerType.IPL_1500)) Or ((arrModule.IndexOf("Lift") >= 0 Or arrModule.IndexOf("LiftLimit") >= 0 Or arrModule.IndexOf("Demo") >= 0) And GetControllerType(ReaderTag) = ControllerType.PINLift) Then Return True Else Return False
            Case "SendPINCode"
                If GetControllerType(ReaderTag) = ControllerType.DAC100 Or GetControllerType(ReaderTag) = ControllerType.DAC200 Or GetControllerType(ReaderTag) = ControllerType.DAC270 Or GetControllerType(ReaderTag) = ControllerType.IPD_1200 Or GetControllerType(ReaderTag) = ControllerType.PINDAC Then
                    Return True
                Else
                    Return False
                End If
            Case "SendPINDisableTZ"
                If GetControllerType(ReaderTag) = ControllerType.DAC100 Or GetControllerType(ReaderTag) = ControllerType.DAC200 Or GetControllerType(ReaderTag) = ControllerType.DAC270 Or GetControllerType(ReaderTag) = ControllerType.IPD_1200 Or GetControllerType(ReaderTag) = ControllerType.PINDAC Then
                    Return True
                Else
                    Return False
                End If
            Case "SendSecurity"
                ' This uses the same rule as SendAutoTZLR: door family always, lift family only
                ' when a Lift, LiftLimit or Demo module is listed.
                If GetControllerType(ReaderTag) = ControllerType.DAC100 Or GetControllerType(ReaderTag) = ControllerType.DAC200 Or GetControllerType(ReaderTag) = ControllerType.DAC270 Or GetControllerType(ReaderTag) = ControllerType.IPD_1200 Or GetControllerType(ReaderTag) = ControllerType.PINDAC Or ((arrModule.IndexOf("Lift") >= 0 Or arrModule.IndexOf("LiftLimit") >= 0 Or arrModule.IndexOf("Demo") >= 0) And GetControllerType(ReaderTag) = ControllerType.LAC500) Or ((arrModule.IndexOf("Lift") >= 0 Or arrModule.IndexOf("LiftLimit") >= 0 Or arrModule.IndexOf("Demo") >= 0) And (GetControllerType(ReaderTag) = ControllerType.LAC570)) Or ((arrModule.IndexOf("Lift") >= 0 Or arrModule.IndexOf("LiftLimit") >= 0 Or arrModule.IndexOf("Demo") >= 0) And (GetControllerType(ReaderTag) = ControllerType.IPL_1500)) Or ((arrModule.IndexOf("Lift") >= 0 Or arrModule.IndexOf("LiftLimit") >= 0 Or arrModule.IndexOf("Demo") >= 0) And GetControllerType(ReaderTag) = ControllerType.PINLift) Then Return True Else Return False
            Case "SendCardPIN"
                ' Card PIN is accepted for the door and car park families without any module
                ' check; lift controllers return False.
                If GetControllerType(ReaderTag) = ControllerType.DAC100 Or GetControllerType(ReaderTag) = ControllerType.DAC200 Or GetControllerType(ReaderTag) = ControllerType.CPA300 Or GetControllerType(ReaderTag) = ControllerType.DAC270 Or GetControllerType(ReaderTag) = ControllerType.IPD_1200 Or GetControllerType(ReaderTag) = ControllerType.CPA370 Or GetControllerType(ReaderTag) = ControllerType.IPC_1300 Or GetControllerType(ReaderTag) = ControllerType.PINDAC Or GetControllerType(ReaderTag) = ControllerType.PINCP Then
                    Return True
                Else
                    Return False
                End If
            Case "SendAPBEnable"
                ' This uses the same rule as RdrResetCardsAPB: door family always, car park family
                ' only when a CarPark, CarParkLimit or Demo module is listed.
                If GetControllerType(ReaderTag) = ControllerType.DAC100 Or GetControllerType(ReaderTag) = ControllerType.DAC200 Or GetControllerType(ReaderTag) = ControllerType.DAC270 Or GetControllerType(ReaderTag) = ControllerType.IPD_1200 Or GetControllerType(ReaderTag) = ControllerType.PINDAC Or ((arrModule.IndexOf("CarPark") >= 0 Or arrModule.IndexOf("CarParkLimit") >= 0 Or arrModule.IndexOf("Demo") >= 0) And (GetControllerType(ReaderTag) = ControllerType.CPA300)) Or ((arrModule.IndexOf("CarPark") >= 0 Or arrModule.IndexOf("CarParkLimit") >= 0 Or arrModule.IndexOf("Demo") >= 0) And (GetControllerType(ReaderTag) = ControllerType.CPA370)) Or ((arrModule.IndexOf("CarPark") >= 0 Or arrModule.IndexOf("CarParkLimit") >= 0 Or arrModule.IndexOf("Demo") >= 0) And (GetControllerType(ReaderTag) = ControllerType.IPC_1300)) Or ((arrModule.IndexOf("CarPark") >= 0 Or arrModule.IndexOf("CarParkLimit") >= 0 Or arrModule.IndexOf("Demo") >= 0) And (GetControllerType(ReaderTag) = ControllerType.PINCP)) Then Return True Else Return False
            Case "SendEvent"
                If (GetControllerType(ReaderTag) = ControllerType.DAC100 Or GetControllerType(ReaderTag) = ControllerType.DAC200 Or GetControllerType(ReaderTag) = ControllerType.DAC270 Or GetControllerType(ReaderTag) = ControllerType.IPD_1200 Or GetControllerType(ReaderTag) = ControllerType.PINDAC) Then
                    Return True
                Else
                    Return False
                End If
            Case "SendDoorTimer"
                ' Door-family readers always pass. Lift-family readers (LAC500, LAC570, IPL_1500,
                ' PINLift) pass when arrModule has "CarPark", "CarParkLimit" or "Demo"; the module
                ' test here uses the car park names.
                If GetControllerType(ReaderTag) = ControllerType.DAC100 Or GetControllerType(ReaderTag) = ControllerType.DAC200 Or GetControllerType(ReaderTag) = ControllerType.DAC270 Or GetControllerType(ReaderTag) = ControllerType.IPD_1200 Or GetControllerType(ReaderTag) = ControllerType.PINDAC Or ((arrModule.IndexOf("CarPark") >= 0 Or arrModule.IndexOf("CarParkLimit") >= 0 Or arrModule.IndexOf("Demo") >= 0) And GetControllerType(ReaderTag) = ControllerType.LAC500) Or ((arrModule.IndexOf("CarPark") >= 0 Or arrModule.IndexOf("CarParkLimit") >= 0 Or arrModule.IndexOf("Demo") >= 0) And (GetControllerType(ReaderTag) = ControllerType.LAC570)) Or ((arrModule.IndexOf("CarPark") >= 0 Or arrModule.IndexOf("CarParkLimit") >= 0 Or arrModule.IndexOf("Demo") >= 0) And (GetControllerType(ReaderTag) = ControllerType.IPL_1500)) Or ((arrModule.IndexOf("CarPark") >= 0 Or arrModule.IndexOf("CarParkLimit") >= 0 Or arrModule.IndexOf("Demo") >= 0) And (GetControllerType(ReaderTag) = ControllerType.PINLift)) Then Return True Else Return False
            Case "SendDoorTimezone"
                ' This uses the same rule as SendDoorTimer: door family always, lift family only
                ' when a CarPark, CarParkLimit or Demo module is listed.
                If GetControllerType(ReaderTag) = ControllerType.DAC100 Or GetControllerType(ReaderTag) = ControllerType.DAC200 Or GetControllerType(ReaderTag) = ControllerType.DAC270 Or GetControllerType(ReaderTag) = ControllerType.IPD_1200 Or GetControllerType(ReaderTag) = ControllerType.PINDAC Or ((arrModule.IndexOf("CarPark") >= 0 Or arrModule.IndexOf("CarParkLimit") >= 0 Or arrModule.IndexOf("Demo") >= 0) And GetControllerType(ReaderTag) = ControllerType.LAC500) Or ((arrModule.IndexOf("CarPark") >= 0 Or arrModule.IndexOf("CarParkLimit") >= 0 Or arrModule.IndexOf("Demo") >= 0) And (GetControllerType(ReaderTag) = ControllerType.LAC570)) Or ((arrModule.IndexOf("CarPark") >= 0 Or arrModule.IndexOf("CarParkLimit") >= 0 Or arrModule.IndexOf("Demo") >= 0) And (GetControllerType(ReaderTag) = ControllerType.IPL_1500)) Or ((arrModule.IndexOf("CarPark") >= 0 Or arrModule.IndexOf("CarParkLimit") >= 0 Or arrModule.IndexOf("Demo") >= 0) And (GetControllerType(ReaderTag) = ControllerType.PINLift)) Then Return True Else Return False
            Case "SendDoorOpenTime"
                If GetControllerType(ReaderTag) = ControllerType.DAC100 Or GetControllerType(ReaderTag) = ControllerType.DAC200 Or GetControllerType(ReaderTag) = ControllerType.DAC270 Or GetControllerType(ReaderTag) = ControllerType.IPD_1200 Or GetControllerType(ReaderTag) = ControllerType.PINDAC Then
                    Return True
                Else
                    Return False
                End If
            Case "SendResetCardsAPB"
                ' This matches RdrResetCardsAPB case for case, so a change to one should be made
                ' to the other.
                If GetControllerType(ReaderTag) = ControllerType.DAC100 Or GetControllerType(ReaderTag) = ControllerType.DAC200 Or GetControllerType(ReaderTag) = ControllerType.DAC270 Or GetControllerType(ReaderTag) = ControllerType.IPD_1200 Or GetControllerType(ReaderTag) = ControllerType.PINDAC Or ((arrModule.IndexOf("CarPark") >= 0 Or arrModule.IndexOf("CarParkLimit") >= 0 Or arrModule.IndexOf("Demo") >= 0) And GetControllerType(ReaderTag) = ControllerType.CPA300) Or ((arrModule.IndexOf("CarPark") >= 0 Or arrModule.IndexOf("CarParkLimit") >= 0 Or arrModule.IndexOf("Demo") >= 0) And (GetControllerType(ReaderTag) = ControllerType.CPA370)) Or ((arrModule.IndexOf("CarPark") >= 0 Or arrModule.IndexOf("CarParkLimit") >= 0 Or arrModule.IndexOf("Demo") >= 0) And (GetControllerType(ReaderTag) = ControllerType.IPC_1300)) Or ((arrModule.IndexOf("CarPark") >= 0 Or arrModule.IndexOf("CarParkLimit") >= 0 Or arrModule.IndexOf("Demo") >= 0) And (GetControllerType(ReaderTag) = ControllerType.PINCP)) Then Return True Else Return False
            Case "PIN_Clear"
                If GetControllerType(ReaderTag) = ControllerType.DAC100 Or GetControllerType(ReaderTag) = ControllerType.DAC200 Or GetControllerType(ReaderTag) = ControllerType.DAC270 Or GetControllerType(ReaderTag) = ControllerType.IPD_1200 Or GetControllerType(ReaderTag) = ControllerType.PINDAC Then
                    Return True
                Else
                    Return False
                End If
            Case "PINSendPINCode"
                If GetControllerType(ReaderTag) = ControllerType.DAC100 Or GetControllerType(ReaderTag) = ControllerType.DAC200 Or GetControllerType(ReaderTag) = ControllerType.DAC270 Or GetControllerType(ReaderTag) = ControllerType.IPD_1200 Or GetControllerType(ReaderTag) = ControllerType.PINDAC Then
                    Return True
                Else
                    Return False
                End If
            ' Any command name not listed above returns False, so a new command must be added here
            ' before it can be accepted.
            Case Else
                Return False
        End Select

    End Function
    ''' <summary>
    ''' Maps a reader model's display text to "Door", "CarPark" or "Lift". For example, "IPC-1300"
    ''' gives "CarPark". The match is on the exact text, with a space in "DAC 100" but a hyphen in
    ''' "IPD-1200". Any text not listed, including the PIN models, returns Nothing.
    ''' </summary>
    Private Function sReaderType(ByVal RT As String) As String
        Dim sRT As String = Nothing
        If RT = "DAC 100" Or RT = "DAC 200" Or RT = "DAC 270" Or RT = "IPD-1200" Then
            sRT = "Door"
        ElseIf RT = "CPA 300" Or RT = "CPA 370" Or RT = "IPC-1300" Then
            sRT = "CarPark"
        ElseIf RT = "LAC 500" Or RT = "LAC 570" Or RT = "IPL-1500" Then
            sRT = "Lift"
        End If
        Return sRT
    End Function
    ''' <summary>
    ''' Sends SkipAPB commands to one reader, grouped by access group. It first collects each AccTag
    ''' that has a SkipAPB card and an Accessibility row, then calls SendSkipAPB once per AccTag. A
    ''' failed query is logged and ends the method, and nothing is sent.
    ''' </summary>
    Private Sub SelectSkipAPBCard(ByVal ReaderTAg As String, ByVal ReaderUnitNo As String)
        Dim sSQL As String
        Dim sTmp As String
        Dim TmpRows() As String
        Dim arr As ArrayList

        ' DISTINCT makes each access group appear once, so SendSkipAPB runs once per AccTag
        ' however many flagged cards share it.
        sSQL = "SELECT DISTINCT Cards.AccTag FROM Cards INNER JOIN Accessibility ON Cards.AccTag = Accessibility.AccTag WHERE SkipAPB = '1'"
        arr = New ArrayList
        ' The database object lives for the With block. The Finally clause closes it on normal
        ' completion, on the Exit Sub after a failed query, and after an exception.
        With New clsDB.clsDatabase
            .DBServer = DBPath

            Try
                If Not .ExecuteSQLQuery(sSQL, arr) Then
                    LOG.WriteErrLog(ErrorLog.rtError, "frmDeviceSettings - SelectSkipAPBCard : Failed to retrieve info from Cards table <" & sSQL & ">")
                    Exit Sub
                End If

                If arr.Count > 0 Then
                    For i = 0 To arr.Count - 1
                        ' ExecuteSQLQuery fills the list with one pipe-separated string per row;
                        ' field 0 is the AccTag.
                        TmpRows = Split(arr(i), "|")
                        sTmp = Trim(TmpRows(0))
                        ' SendSkipAPB opens its own database object for each AccTag while this
                        ' method's object is still open, so there are two connections for each
                        ' group.
                        SendSkipAPB(ReaderTAg, sTmp, ReaderUnitNo)
                    Next
                End If
            Catch ex As Exception
                ' An exception stops the loop partway. Groups already handled have had their
                ' commands sent, and the rest get none.
                LOG.WriteErrLog(ErrorLog.rtError, "frmDeviceSetting - SelectSkipAPBCard : " & ex.Message)
            Finally
                .Close()
            End Try
        End With
    End Sub
    ''' <summary>
    ''' Sends one high-priority "CAE" command per SkipAPB card in the given access group that may
    ''' use this reader. The reader's unit number is padded to three digits for each command.
    ''' </summary>
    Private Sub SendSkipAPB(ByVal ReaderTag As String, ByVal CardAccTag As String, ByVal ReaderUnitNo As String)
        Dim arr As ArrayList
        Dim SQL As String
        Dim Rows() As String
        Dim str As String
        Dim SkipCardNo As String
        Dim UnitNo As String

        ' The ReaderTimezone join on both the reader tag and SetNo returns only cards whose access
        ' group has a timezone set for this reader. Single quotes in ReaderTag and CardAccTag are
        ' doubled so that they stay inside the SQL string literals.
        SQL = "SELECT Cards.CardNo FROM Cards INNER JOIN Accessibility ON Cards.AccTag = Accessibility.AccTag INNER JOIN ReaderTimezone ON Accessibility.DoorTag = ReaderTimezone.ReaderTag AND Accessibility.SetNo = ReaderTimezone.SetNo AND Accessibility.DoorTag = '" & Replace(ReaderTag, "'", "''") & "' AND Cards.SkipAPB = '1' AND Accessibility.AccTag = '" & Replace(CardAccTag, "'", "''") & "'"
        arr = New ArrayList
        With New clsDB.clsDatabase
            .DBServer = DBPath
            Try
                If Not .ExecuteSQLQuery(SQL, arr) Then
                    LOG.WriteErrLog(ErrorLog.rtError, "frmDeviceSettings - SendSkipAPB : Failed to retrieve info from Cards table <" & SQL & ">")
                    Exit Sub
                End If

                If arr.Count > 0 Then
                    For i = 0 To arr.Count - 1
                        Rows = Split(arr(i), "|")
                        ' The first pipe-separated field of each row is the card number.
                        SkipCardNo = Trim(Rows(0))
                        UnitNo = ReaderUnitNo
                        ' Unit numbers shorter than three characters are zero-padded on the left:
                        ' "5" becomes "005" and "12" becomes "012". Longer ones such as "1234" are
                        ' used unchanged.
                        If ReaderUnitNo.Length < 3 Then
                            UnitNo = ReaderUnitNo.PadLeft(3, "0")
                        End If
                        ' For unit "5" and card "12345678", this builds QueuePrioHigh followed by
                        ' ",005CAE1234567803". SendCmd is called once per card, in query order.
                        str = QueuePrioHigh & "," & UnitNo & "CAE" & SkipCardNo & "03"
                        SendCmd(str)
                    Next
                End If
            Catch ex As Exception
                LOG.WriteErrLog(ErrorLog.rtError, "frmDeviceSettings - SendSkipAPB : " & ex.Message)
            Finally
                .Close()
            End Try
        End With
    End Sub
    ''' <summary>
    ''' Sends a SkipAPB "CAE" command to the given unit for every CP_Card whose matching Cards row
    ''' has SkipAPB = '1'. It does not filter by reader or access group. Unlike the two methods
    ''' above, a failed query shows a message box as well as writing to the log.
    ''' </summary>
    Private Sub SendCPAPB(ByVal ReaderUnitNo As String)
        Dim sCommand As String
        Dim UnitNo As String

        With New clsDB.clsDatabase

            .DBServer = DBPath
            Try
                Dim sSQL As String
                Dim arrCPCard As ArrayList
                Dim sPrevData As String
                Dim TempRows() As String
                Dim sCardNo As String
                Dim sSkipAPB As String

                ' ORDER BY sends the commands in ascending card-number order. The second column,
                ' SkipAPB, is always '1' because of the WHERE clause.
                sSQL = "SELECT CP_Card.CardNo, Cards.SkipAPB FROM CP_Card INNER JOIN Cards ON CP_Card.CardNo = Cards.CardNo WHERE Cards.SkipAPB = '1' ORDER BY CP_Card.CardNo"
                arrCPCard = New ArrayList
                sPrevData = Nothing

                If Not .ExecuteSQLQuery(sSQL, arrCPCard) Then
                    MsgBox("Unable to retrieve SkipAPB data from the database.", MsgBoxStyle.Critical, Me.FrmTitle)
                    LOG.WriteErrLog(ErrorLog.rtError, "frmDeviceSettings - SendCPAPB : Failed to retrieve info from CP_Card table <" & sSQL & ">")
                    Exit Sub
                End If

                If arrCPCard.Count > 0 Then
                    For i = 0 To arrCPCard.Count - 1
                        TempRows = Split(arrCPCard(i), "|")
                        ' Each row must hold two pipe-separated fields, which the two-column
                        ' SELECT provides; field 0 is the card number.
                        sCardNo = Trim(TempRows(0))
                        sSkipAPB = Trim(TempRows(1))

                        UnitNo = ReaderUnitNo
                        ' Padding follows SendSkipAPB: unit numbers shorter than three characters
                        ' get leading zeros, for example "7" becomes "007".
                        If ReaderUnitNo.Length < 3 Then
                            UnitNo = ReaderUnitNo.PadLeft(3, "0")
                        End If

                        'Send to Device
                        'Command for SkipAPB=1
                        sCommand = QueuePrioHigh & "," & UnitNo & "CAE" & sCardNo & "03"
                        SendCmd(sCommand)

                    Next i
                End If
            Catch ex As Exception
                ' As in SelectSkipAPBCard, an exception leaves the cards already sent in place and
                ' skips the rest, and the Finally clause still closes the database object.
                LOG.WriteErrLog(ErrorLog.rtError, "frmDeviceSettings - SendCPAPB : " & ex.Message)
            Finally
                .Close()
            End Try
        End With
    End Sub
    ''' <summary>
    ''' Lets digits and control keys such as Backspace reach the PIN code box and drops every other
    ''' printable character. Pasted text does not raise KeyPress, so it bypasses this filter.
    ''' </summary>
    Private Sub txtDevSet_PIN_Code_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDevSet_PIN_Code.KeyPress
        ' IsNumeric on a single character is True for the digits 0 to 9, so those keystrokes are
        ' passed through.
        If IsNumeric(e.KeyChar) Then
            e.Handled = False
        ElseIf Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
#Region "Control Menu's Functions"
    Private Sub cboDevSet_Param_AutoLRTZ_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDevSet_Param_AutoLRTZ.SelectedIndexChanged
        ' Turning automatic lock release on forces both the lock-release and the PD timezone boxes
        ' to "NoAccTZ". The Items.Count test skips this while the LRTZ list is still empty, for
        ' example before it has been loaded.
        If cboDevSet_Param_LRTZ.Items.Count > 0 And cboDevSet_Param_AutoLRTZ.SelectedItem = "Enable" Then
            cboDevSet_Param_LRTZ.SelectedItem = "NoAccTZ"
            cboDevSet_Param_PDTZ.SelectedItem = "NoAccTZ"
        End If
    End Sub
    Private Sub cmbPushBtn_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPushBtn.SelectedIndexChanged
        ' The Enabled check means selections made while the push-button box is disabled leave the
        ' timezone box untouched.
        If cmbPushBtn.Enabled = True Then
            ' Index 0 is the Disable entry, so the push-button timezone box is greyed out. Its
            ' current selection is kept.
            If cmbPushBtn.SelectedIndex = 0 Then  'Disable
                cmbPushBtnTZ.Enabled = False
            Else
                ' Any other choice resets the timezone box to its first entry and enables it.
                ' Setting SelectedIndex to 0 raises ArgumentOutOfRangeException if cmbPushBtnTZ
                ' has no items, so it must be filled first.
                cmbPushBtnTZ.SelectedIndex = 0
                cmbPushBtnTZ.Enabled = True
            End If
        End If
    End Sub
#End Region
End Class
