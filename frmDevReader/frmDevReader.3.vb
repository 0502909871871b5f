' Holds the reader form's database helpers for listing unit numbers, filling the edit controls
' from one Reader row, checking that a new unit number or tag is unused, and capping how many
' devices of a controller type may exist. Each method runs a SQL query that fills an ArrayList,
' and treats each entry as a row string whose columns are joined by "|", so fields are reached by
' position after Split. Failures are logged through LOG and end in a False result or an early exit
' instead of propagating. LimitCtrl opens its own clsDatabase on DBPath and closes it in Finally,
' while the others use the shared SQL object.
Imports clsLogs

Partial Public Class frmDevReader
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Hands back through ResultString the distinct unit numbers sorted as strings, so rows "03"
    ''' and "01" give {"01", "03"}, but values of unequal width such as "10" and "9" sort with "10"
    ''' first; returns False without touching ResultString when the query fails or throws.
    ''' </summary>
    Private Function GetCtrlUnitNoInArray(ByRef ResultString As String()) As Boolean
        Try
            Dim SQLQuery As String = "SELECT DISTINCT UnitNo FROM Reader"
            Dim MyArrList As New ArrayList
            Dim stringSeparator As String() = Nothing
            Dim ReaderTagList As String() = Nothing

            If SQL.ExecuteSQLQuery(SQLQuery, MyArrList) = False Then
                MsgBox("Unable to load reader information from the database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(ErrLevel.DEBUG, "frmDevReader - GetCtrlUnitNoInArray : Failed to retrieve info from Reader table <" & SQLQuery & ">")
                Return False
            End If

            If MyArrList.Count > 0 Then
                ReDim ReaderTagList(MyArrList.Count - 1)

                For i As Integer = 0 To MyArrList.Count - 1
                    stringSeparator = Split(MyArrList(i), "|")
                    ReaderTagList(i) = stringSeparator(0)
                Next
            Else
                ' An empty Reader table still yields a one-element array holding "1", so callers
                ' always receive at least one entry.
                ReDim ReaderTagList(0)
                ReaderTagList(0) = "1"
            End If

            Array.Sort(ReaderTagList)
            ResultString = ReaderTagList
            Return True
        Catch ex As Exception
            LOG.WriteErrLog(ErrLevel.DEBUG, "frmDevReader - GetCtrlUnitNoInArray : " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Fills the edit controls from the Reader row whose tag matches the trimmed argument and
    ''' copies the tag and unit number into CurrentReaderSetting; does nothing when no row matches,
    ''' and logs any exception, which leaves the remaining controls unfilled.
    ''' </summary>
    Private Sub LoadReaderInfo(ByVal ReaderTagName As String)
        Try
            ' Every index used below follows this column order, from 0 for ReaderTag to 22 for
            ' TermSvrTag, so adding or reordering columns here means renumbering each
            ' stringSeparator access; single quotes are doubled so a tag containing one stays
            ' inside the literal.
            Dim SQLQuery As String = "SELECT ReaderTag, UnitNo, ControllerType, Description, AreaIN, AreaOut, PINOffset, LockReleaseTime, ATZ_LockRelease, Enable_ATZLR, ATZ_PIN, AntiPassback, InhibitAccess, CardDatabase, CardPIN, DoorSensor, EventType, EventDuration, KeypadType, FloorPlan, DoorOpenTime, CommType, TermSvrTag FROM Reader WHERE ReaderTag = '" & Replace(Trim(ReaderTagName), "'", "''") & "'"
            Dim MyArrList As New ArrayList
            Dim stringSeparator As String() = Nothing
            Dim ControllerType As Integer
            Dim KeypadType As Integer

            If SQL.ExecuteSQLQuery(SQLQuery, MyArrList) = False Then
                MsgBox("Unable to load Reader information from the database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(ErrLevel.DEBUG, "frmDevReader - LoadReaderInfo : Failed to retrieve info from Reader table <" & SQLQuery & ">")
                Exit Sub
            End If

            If MyArrList.Count > 0 Then
                stringSeparator = Split(MyArrList(0), "|")
                txtDevRdr_RdrTag.Text = Trim(stringSeparator(0))
                Me.CurrentReaderSetting.ReaderTag = stringSeparator(0).Trim
                ' Maximum is raised before Value is assigned because NumericUpDown throws when
                ' Value lies outside its range.
                Me.nudDevRdr_UnitNo.Maximum = MaxReader
                nudDevRdr_UnitNo.Value = CInt(Trim(stringSeparator(1)))
                Me.CurrentReaderSetting.UnitNo = stringSeparator(1).Trim
                txtDevRdr_Desc.Text = Trim(stringSeparator(3))
                cboDevRdr_AreaIn.SelectedIndex = cboDevRdr_AreaIn.Items.IndexOf(Trim(stringSeparator(4)))
                cboDevRdr_AreaOut.SelectedIndex = cboDevRdr_AreaOut.Items.IndexOf(Trim(stringSeparator(5)))
                txtDevRdr_LRTime.Text = Trim(stringSeparator(7))
                cboDevRdr_LRTZ.SelectedIndex = cboDevRdr_LRTZ.Items.IndexOf(stringSeparator(8).Trim)

                ' The trimmed text is converted to Boolean by VB, so "True" or any nonzero number
                ' picks entry 1 and "False" or "0" picks entry 0; text that cannot be converted
                ' throws and ends the load in the Catch.
                If Trim(stringSeparator(9)) Then
                    cboDevRdr_AutoLR.SelectedIndex = 1
                Else
                    cboDevRdr_AutoLR.SelectedIndex = 0
                End If

                cboDevRdr_TZPin.SelectedIndex = cboDevRdr_TZPin.Items.IndexOf(Trim(stringSeparator(10)))

                If Trim(stringSeparator(11)) Then
                    cboDevRdr_LocalAPB.SelectedIndex = 1
                Else
                    cboDevRdr_LocalAPB.SelectedIndex = 0
                End If

                If Trim(stringSeparator(13)) Then
                    cboDevRdr_CardDB.SelectedIndex = 1
                Else
                    cboDevRdr_CardDB.SelectedIndex = 0
                End If

                If Trim(stringSeparator(14)) Then
                    cboDevRdr_Card_PIN.SelectedIndex = 1
                Else
                    cboDevRdr_Card_PIN.SelectedIndex = 0
                End If

                If Trim(stringSeparator(15)) Then
                    cboDevRdr_DoorSensor.SelectedIndex = 1
                Else
                    cboDevRdr_DoorSensor.SelectedIndex = 0
                End If
                ' This variable receives the EventType column (index 16); the value 99 maps to the
                ' first event type, and any other value is used directly as the list index, so a
                ' number beyond the list throws into the Catch.
                ControllerType = Trim(stringSeparator(16))
                If ControllerType = 99 Then
                    cboDevRdr_EventType.SelectedIndex = 0
                Else
                    cboDevRdr_EventType.SelectedIndex = ControllerType
                End If

                txtDevRdr_EventDuration.Text = stringSeparator(17).Trim
                ' The stored keypad type is used directly as the list index, with the same
                ' out-of-range behaviour as the event type.
                KeypadType = Trim(stringSeparator(18))
                cboDevRdr_Keypad_Type.SelectedIndex = KeypadType
                txtDevRdr_DOT.Text = Trim(stringSeparator(20))
                ' Comm type "1" (COM port), "2" (terminal server) and "3" (LAN/TCP) select the
                ' entries 0, 1 and 2 of the list SetCommunicationType builds.
                If Trim(stringSeparator(21)) = "1" Then
                    cboDevRdr_CommType.SelectedIndex = 0
                ElseIf Trim(stringSeparator(21)) = "2" Then
                    cboDevRdr_CommType.SelectedIndex = 1
                ElseIf Trim(stringSeparator(21)) = "3" Then
                    cboDevRdr_CommType.SelectedIndex = 2
                End If

                ' For terminal-server and LAN readers, the TermSvrTag column is handed to
                ' LoadIPAddress.
                If stringSeparator(21) = "2" Or stringSeparator(21) = "3" Then
                    LoadIPAddress(stringSeparator(22))
                End If

                ' Selects the stored terminal server when it is in the list, otherwise falls back
                ' to the first entry, and leaves the selection untouched when the list is empty.
                If cboDevRdr_TS.Items.IndexOf(stringSeparator(22)) >= 0 Then
                    cboDevRdr_TS.SelectedIndex = cboDevRdr_TS.Items.IndexOf(stringSeparator(22))
                ElseIf cboDevRdr_TS.Items.Count > 0 Then
                    cboDevRdr_TS.SelectedIndex = 0
                End If

                ' The ControllerType column (index 2) is mapped to a model name, and
                ' SetDevCategory runs with it before the availability check below.
                Dim strModule As String = RetrieveControllerTag(Trim(stringSeparator(2)))
                SetDevCategory(strModule)

                ' A model missing from the type list clears the combo text, warns the user, and
                ' leaves CrtDevModel unchanged.
                If cboDevRdr_RdrType.Items.IndexOf(strModule) < 0 Then
                    cboDevRdr_RdrType.Text = Nothing
                    MsgBox("This device is " & strModule & " controller. Please be aware that these current controller is not available in Demo version.", MsgBoxStyle.Exclamation, FrmTitle)
                Else
                    cboDevRdr_RdrType.SelectedIndex = cboDevRdr_RdrType.Items.IndexOf(strModule)
                    CrtDevModel = strModule
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrLevel.DEBUG, "frmDevReader - LoadReaderInfo : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when no reader already has this unit number, which is written in two-digit
    ''' form, so 5 is queried as '05' and 12 as '12'. A query failure or an exception also returns
    ''' False, so callers see an error the same way as a taken number.
    ''' </summary>
    Private Function VerifyUnitNo(ByVal NewUnitNo As Integer) As Boolean
        Try
            Dim MyArrList As New ArrayList
            Dim SQLQuery As String = "Select UnitNo from Reader where UnitNo='" & String.Format("{0:00}", NewUnitNo) & "'"
            ' A failed query is logged and the number is not accepted.
            If SQL.ExecuteSQLQuery(SQLQuery, MyArrList) = False Then
                LOG.WriteErrLog(ErrLevel.DEBUG, "frmDevReader - VerifyUnitNo : Failed to retrieve info from Reader table <" & SQLQuery & ">")
                Return False
            End If

            If MyArrList.Count > 0 Then
                Return False
            End If
            Return True
        Catch ex As Exception
            LOG.WriteErrLog(ErrLevel.DEBUG, "frmDevReader - VerifyUnitNo : " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' An empty tag prompts the user and returns False without querying. Otherwise the tag is
    ''' matched as given, without trimming, and True means no existing reader uses it; as in
    ''' VerifyUnitNo, a failed query also yields False.
    ''' </summary>
    Private Function VerifyReaderTag(ByVal NewReaderTag As String) As Boolean
        Try
            Dim MyArrList As New ArrayList

            If NewReaderTag = "" Then
                MsgBox("Please Enter Reader Tag!", MsgBoxStyle.OkOnly, "Information")
                Return False
            Else
                Dim SQLQuery As String = "Select ReaderTag from Reader where ReaderTag='" & Replace(NewReaderTag, "'", "''") & "'"
                ' A failed query is logged and the tag is not accepted.
                If SQL.ExecuteSQLQuery(SQLQuery, MyArrList) = False Then
                    LOG.WriteErrLog(ErrLevel.DEBUG, "frmDevReader - VerifyReaderTag : Failed to retrieve info from Reader table <" & SQLQuery & ">")
                    Return False
                End If

                If MyArrList.Count > 0 Then
                    Return False
                End If
            End If
            Return True
        Catch ex As Exception
            LOG.WriteErrLog(ErrLevel.DEBUG, "frmDevReader - VerifyReaderTag : " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Counts existing readers of the given controller type and refuses a new one when the licence
    ''' entries in arrModule cap that category. With "Demo" the caps are four door, one car park and
    ''' one lift device, so three existing door readers pass and a fourth blocks the next. An
    ''' exception is logged and, since the Catch has no Return, the function ends with the Boolean
    ''' default False.
    ''' </summary>
    Private Function LimitCtrl(ByVal ControllerType As String) As Boolean
        ' A separate connection is opened here and closed in Finally, which also runs on each
        ' early Return.
        Dim SQL As New clsDB.clsDatabase
        SQL.DBServer = DBPath
        Dim SQLQuery As String = "SELECT ControllerType FROM Reader WHERE ControllerType = '" + Replace(ControllerType, "'", "''") + "'", Reader As New ArrayList

        Try
            If SQL.ExecuteSQLQuery(SQLQuery, Reader) = False Then
                MsgBox("Unable to retrieve controller type from reader.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(ErrLevel.DEBUG, "frmDevReader - CheckDemoCP : Failed to retrieve info from Reader table <" & SQLQuery & ">")
                Return False
            End If

            If arrModule.IndexOf("Demo") >= 0 Then
                ' And does not short-circuit, so DemoCtrlType is called for each check whatever
                ' the count.
                If Reader.Count >= 4 And DemoCtrlType(ControllerType) = "Door" Then
                    MsgBox("Demo version only can create FOUR door devices.", MsgBoxStyle.Critical, FrmTitle)
                    Return False
                End If

                If Reader.Count >= 1 And DemoCtrlType(ControllerType) = "CarPark" Then
                    MsgBox("Demo version only can create ONE car park device.", MsgBoxStyle.Critical, FrmTitle)
                    Return False
                End If

                If Reader.Count >= 1 And DemoCtrlType(ControllerType) = "Lift" Then
                    MsgBox("Demo version only can create ONE lift device.", MsgBoxStyle.Critical, FrmTitle)
                    Return False
                End If
            Else
                ' Because of ElseIf, the lift cap applies only when "CarParkLimit" is absent; with
                ' neither entry present, no limit is enforced.
                If arrModule.IndexOf("CarParkLimit") >= 0 Then
                    If Reader.Count >= 4 And DemoCtrlType(ControllerType) = "CarPark" Then
                        MsgBox("Demo version only can create FOUR car park device.", MsgBoxStyle.Critical, FrmTitle)
                        Return False
                    End If
                ElseIf arrModule.IndexOf("LiftLimit") >= 0 Then
                    If Reader.Count >= 4 And DemoCtrlType(ControllerType) = "Lift" Then
                        MsgBox("Demo version only can create FOUR lift device.", MsgBoxStyle.Critical, FrmTitle)
                        Return False
                    End If
                End If
            End If

            Return True
        Catch Err As Exception
            Dim objLog As New clsLogs.clsLogs
            objLog.WriteErrLog(ErrLevel.DEBUG, "frmDevReader - LimitCtrl :" & Err.Message)
        Finally
            SQL.Close()
        End Try
    End Function
End Class
