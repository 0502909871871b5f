' Loads, shows and saves the parameters of one reader on the device settings form, and builds a
' date-time command for a reader. Controls are filled in one of two ways: BindParamControls binds
' them to ReaderBindSrc so the BindingNavigator drives them, and BindParametersInfo copies one row
' of RdrInfoDataSet's first table into them by index. Both call LoadTZ once the reader tag text is
' in place, because LoadTZ queries timezones for that tag and refills the timezone lists that
' later SelectedItem assignments look up. SaveDeviceSettings and UpdateDB each write the controls
' back as an UPDATE of the Reader row keyed by the tag text, and CancelChanges puts the values
' held in CurrentDevSet back into the controls. Every database helper here makes its own
' clsDatabase aimed at DBPath and closes it in its Finally block.
#Region "Import Namespaces"

Imports System.Net.Sockets
Imports System.Threading.Thread
Imports Microsoft.Win32

#End Region

Partial Public Class frmDeviceSettings
    Inherits System.Windows.Forms.Form

    Private Sub BindParamControls()
        ' With an empty binding source nothing is cleared or bound, so the controls keep whatever
        ' they showed before.
        If ReaderBindSrc.Count < 1 Then Exit Sub

        ' Each control's existing bindings are cleared before new ones are added, because WinForms
        ' throws when a second binding targets the same control property; this lets the method run
        ' again after the data source is reloaded.
        Try
            'bind data source to the BindingNavigator
            navDevSet_Param.BindingSource = ReaderBindSrc

            'clear all dataBindings from controls
            txtDevSet_Param_Tag.DataBindings.Clear()
            txtDevSet_Param_UnitNo.DataBindings.Clear()
            txtDevSet_Param_CType.DataBindings.Clear()
            txtDevSet_Param_Desc.DataBindings.Clear()
            txtDevSet_Param_AreaIn.DataBindings.Clear()
            txtDevSet_Param_AreaOut.DataBindings.Clear()
            nudDevSet_Param_LRT.DataBindings.Clear()
            nudDevSet_Param_EventDuration.DataBindings.Clear()
            cboDevSet_Param_CardPIN.DataBindings.Clear()
            cboDevSet_Param_LAP.DataBindings.Clear()
            cboDevSet_Param_PDTZ.DataBindings.Clear()
            cboDevSet_Param_DoorSensor.DataBindings.Clear()
            cboDevSet_Param_LRTZ.DataBindings.Clear()
            cboDevSet_Param_CardDB.DataBindings.Clear()
            cboDevSet_Param_EventType.DataBindings.Clear()
            cboDevSet_Param_Keypad.DataBindings.Clear()
            cboDevSet_Param_AutoLRTZ.DataBindings.Clear()
            nudDevSet_Param_DOT.DataBindings.Clear()
            txtDevSet_Param_CommType.DataBindings.Clear()
            txtDevSet_Param_TermSvr.DataBindings.Clear()
            cmbPushBtn.DataBindings.Clear()
            cmbPushBtnTZ.DataBindings.Clear()

            'add new binding to the controls
            txtDevSet_Param_Tag.DataBindings.Add(New Binding("Text", ReaderBindSrc, "ReaderTag", True))
            ' LoadTZ reads txtDevSet_Param_Tag.Text, so it runs after the tag binding is added and
            ' before the SelectedItem bindings, whose stored timezone strings must already be in
            ' the refilled lists.
            LoadTZ()
            txtDevSet_Param_UnitNo.DataBindings.Add(New Binding("Text", ReaderBindSrc, "UnitNo", True))
            txtDevSet_Param_CType.DataBindings.Add(New Binding("Text", ReaderBindSrc, "ControllerType", True))
            txtDevSet_Param_Desc.DataBindings.Add(New Binding("Text", ReaderBindSrc, "Description", True))
            txtDevSet_Param_AreaIn.DataBindings.Add(New Binding("Text", ReaderBindSrc, "AreaIN", True))

            txtDevSet_Param_AreaOut.DataBindings.Add(New Binding("Text", ReaderBindSrc, "AreaOUT", True))
            nudDevSet_Param_LRT.DataBindings.Add(New Binding("Text", ReaderBindSrc, "LockReleaseTime", True))
            nudDevSet_Param_EventDuration.DataBindings.Add(New Binding("Text", ReaderBindSrc, "EventDuration", True))
            ' SelectedIndex bindings treat the stored value as an item position, so a stored 1
            ' selects the second item. SelectedItem bindings match the stored timezone string
            ' against the items LoadTZ added.
            cboDevSet_Param_CardPIN.DataBindings.Add(New Binding("SelectedIndex", ReaderBindSrc, "CardPIN", True))
            cboDevSet_Param_LAP.DataBindings.Add(New Binding("SelectedIndex", ReaderBindSrc, "AntiPassback", True))
            cboDevSet_Param_PDTZ.DataBindings.Add(New Binding("SelectedItem", ReaderBindSrc, "ATZ_PIN", True))
            cboDevSet_Param_DoorSensor.DataBindings.Add(New Binding("SelectedIndex", ReaderBindSrc, "DoorSensor", True))
            cboDevSet_Param_LRTZ.DataBindings.Add(New Binding("SelectedItem", ReaderBindSrc, "ATZ_LockRelease", True))
            cboDevSet_Param_CardDB.DataBindings.Add(New Binding("SelectedIndex", ReaderBindSrc, "CardDatabase", True))
            cboDevSet_Param_EventType.DataBindings.Add(New Binding("SelectedIndex", ReaderBindSrc, "EventType", True))
            cboDevSet_Param_Keypad.DataBindings.Add(New Binding("SelectedIndex", ReaderBindSrc, "KeypadType", True))
            cboDevSet_Param_AutoLRTZ.DataBindings.Add(New Binding("SelectedIndex", ReaderBindSrc, "Enable_ATZLR", True))
            nudDevSet_Param_DOT.DataBindings.Add(New Binding("Text", ReaderBindSrc, "DoorOpenTime", True))
            txtDevSet_Param_CommType.DataBindings.Add(New Binding("Text", ReaderBindSrc, "CommType", True))
            txtDevSet_Param_TermSvr.DataBindings.Add(New Binding("Text", ReaderBindSrc, "TermSvrTag", True))
            cmbPushBtn.DataBindings.Add(New Binding("SelectedIndex", ReaderBindSrc, "EnPBTZ", True))
            cmbPushBtnTZ.DataBindings.Add(New Binding("SelectedItem", ReaderBindSrc, "UnPBTZ", True))

        Catch ex As Exception
            ' A failure is only logged, so bindings added before the failing step stay in place
            ' and the ones after it are missing.
            LOG.WriteErrLog(clsLogs.clsLogs.LogType.SystemLog, "frmDeviceSettings - BindParamControls : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Index is a row position in the first table of RdrInfoDataSet. An out-of-range index, or a
    ''' value that cannot be converted for its control, raises an exception that is shown in a
    ''' message box, and the controls after the failing step keep their old values.
    ''' </summary>
    Public Sub BindParametersInfo(ByVal Index As Integer)
        Try
            Dim rowData As DataTable = RdrInfoDataSet.Tables(0)
            txtDevSet_Param_Tag.Text = Trim(rowData.Rows(Index)("ReaderTag"))
            LoadTZ()
            txtDevSet_Param_UnitNo.Text = Trim(rowData.Rows(Index)("UnitNo"))
            txtDevSet_Param_CType.Text = Trim(rowData.Rows(Index)("ControllerType"))
            txtDevSet_Param_Desc.Text = Trim(rowData.Rows(Index)("Description"))
            txtDevSet_Param_AreaIn.Text = Trim(rowData.Rows(Index)("AreaIN"))
            txtDevSet_Param_AreaOut.Text = Trim(rowData.Rows(Index)("AreaOUT"))
            ' The column text is converted with CInt before it is assigned, and a NumericUpDown
            ' throws if the value is outside its Minimum to Maximum range.
            nudDevSet_Param_LRT.Value = CInt(Trim(rowData.Rows(Index)("LockReleaseTime")))
            nudDevSet_Param_EventDuration.Value = CInt(Trim(rowData.Rows(Index)("EventDuration")))
            ' The trimmed string is converted implicitly to the item position, so "2" selects the
            ' third item. A position outside the list throws.
            cboDevSet_Param_CardPIN.SelectedIndex = Trim(rowData.Rows(Index)("CardPIN"))
            cboDevSet_Param_LAP.SelectedIndex = Trim(rowData.Rows(Index)("AntiPassback"))
            ' This match relies on LoadTZ having just refilled the list with this reader's
            ' timezone tags.
            cboDevSet_Param_PDTZ.SelectedItem = Trim(rowData.Rows(Index)("ATZ_PIN"))
            cboDevSet_Param_DoorSensor.SelectedIndex = Trim(rowData.Rows(Index)("DoorSensor"))
            cboDevSet_Param_LRTZ.SelectedItem = Trim(rowData.Rows(Index)("ATZ_LockRelease"))
            cboDevSet_Param_CardDB.SelectedIndex = Trim(rowData.Rows(Index)("CardDatabase"))
            cboDevSet_Param_EventType.SelectedIndex = Trim(rowData.Rows(Index)("EventType"))
            cboDevSet_Param_Keypad.SelectedIndex = Trim(rowData.Rows(Index)("KeypadType"))
            cboDevSet_Param_AutoLRTZ.SelectedIndex = Trim(rowData.Rows(Index)("Enable_ATZLR"))
            nudDevSet_Param_DOT.Value = CInt(Trim(rowData.Rows(Index)("DoorOpenTime")))
            txtDevSet_Param_CommType.Text = Trim(rowData.Rows(Index)("CommType"))
            txtDevSet_Param_TermSvr.Text = Trim(rowData.Rows(Index)("TermSvrTag"))
            cmbPushBtn.SelectedIndex = Trim(rowData.Rows(Index)("EnPBTZ"))
            cmbPushBtnTZ.SelectedItem = Trim(rowData.Rows(Index)("UnPBTZ"))
            ' When the query returns a row, this overwrites the TermSvrTag text set above with the
            ' first field of the result. When it returns nothing or fails, the TermSvrTag from the
            ' row stays.
            LoadReaderIPAddress(Trim(txtDevSet_Param_Tag.Text))
            rowData = Nothing
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Joins Reader to TerminalServer on TermSvrTag and filters on the given tag. Single quotes in
    ''' the tag are doubled so the SQL string literal stays well-formed.
    ''' </summary>
    Private Sub LoadReaderIPAddress(ByVal ReaderTag As String)
        Dim strSQL As String = "SELECT TerminalServer.IPAddr" & _
                                " FROM TerminalServer INNER JOIN" & _
                                  " Reader ON Reader.TermSvrTag = TerminalServer.TermSvrTag" & _
                                   " WHERE Reader.ReaderTag = '" & Replace(ReaderTag, "'", "''") & "'"
        Dim ReturnArray As New ArrayList
        Dim DBConn As New clsDB.clsDatabase

        DBConn.DBServer = DBPath
        Try
            ' On a failed query the text box is left as it was.
            If Not DBConn.ExecuteSQLQuery(strSQL, ReturnArray) Then
                LOG.WriteErrLog(clsLogs.clsLogs.LogType.SystemLog, "frmDeviceSettings - LoadHolInfo : " &
                                "Failed to retrieve info from Holiday table <" & strSQL & ">")
                Exit Sub
            End If

            If ReturnArray.Count > 0 Then
                ' Only the first returned item is used. Its first pipe-separated field is taken,
                ' trimmed and shown.
                Dim Arr() As String = Split(CStr(ReturnArray.Item(0)), "|")
                txtDevSet_Param_TermSvr.Text = Trim(Arr(0))
            End If
        Catch ex As Exception
            LOG.WriteErrLog(clsLogs.clsLogs.LogType.SystemLog, "frmDeviceSettings - LoadHolInfo : " & ex.Message)
        Finally
            ' The connection is closed on success, on the early exit and after an exception.
            DBConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns True once the UPDATE succeeds and False when the command fails or an exception is
    ''' raised. On success it writes an audit entry and shows a confirmation.
    ''' </summary>
    Private Function SaveDeviceSettings()
        Dim strSQL As String = Nothing
        Dim LockReleaseTime As String = Nothing
        Dim AutoLRTZ As String = Nothing
        Dim EnableAutoLRTZ As String = Nothing
        Dim PDTZ As String = Nothing
        Dim EnableLAPB As String = Nothing
        Dim CardDBCheck As String = Nothing
        Dim CardPIN As String = Nothing
        Dim DoorSensor As String = Nothing
        Dim EventType As String = Nothing
        Dim EventDuration As String = Nothing
        Dim KeypadType As String = Nothing
        Dim DoorOpenTime As String = Nothing
        Dim PBTZ As String = Nothing
        Dim EnabledPushBtn As String = Nothing
        Dim SQL As New clsDB.clsDatabase

        SQL.DBServer = DBPath

        Try

            ' "{0:00}" pads to at least two digits, so 5 is stored as "05" and 120 stays "120".
            LockReleaseTime = String.Format("{0:00}", nudDevSet_Param_LRT.Value)
            DoorOpenTime = String.Format("{0:00}", nudDevSet_Param_DOT.Value)

            ' An empty timezone selection is stored as the literal "NoAccTZ" rather than an empty
            ' string. The same rule applies to PIN and push-button timezones.
            If cboDevSet_Param_LRTZ.Text.Trim = "" Then
                AutoLRTZ = "NoAccTZ"
            Else
                AutoLRTZ = cboDevSet_Param_LRTZ.Text.Trim
            End If
            ' SelectedIndex is -1 when nothing is selected, and that is stored as "-1".
            EnableAutoLRTZ = cboDevSet_Param_AutoLRTZ.SelectedIndex.ToString.Trim

            If cboDevSet_Param_PDTZ.Text.Trim = "" Then
                PDTZ = "NoAccTZ"
            Else
                PDTZ = cboDevSet_Param_PDTZ.Text.Trim
            End If
            EnableLAPB = cboDevSet_Param_LAP.SelectedIndex.ToString.Trim
            CardDBCheck = cboDevSet_Param_CardDB.SelectedIndex.ToString.Trim
            CardPIN = cboDevSet_Param_CardPIN.SelectedIndex.ToString.Trim

            DoorSensor = cboDevSet_Param_DoorSensor.SelectedIndex.ToString.Trim

            ' The first event type item (index 0) is stored as "99". Any other index is stored
            ' unpadded, for example index 3 as "3".
            If cboDevSet_Param_EventType.SelectedIndex = 0 Then
                EventType = "99"
            Else
                EventType = cboDevSet_Param_EventType.SelectedIndex.ToString.Trim
            End If

            EventDuration = String.Format("{0:00}", nudDevSet_Param_EventDuration.Value)
            KeypadType = cboDevSet_Param_Keypad.SelectedIndex.ToString.Trim

            EnabledPushBtn = cmbPushBtn.SelectedIndex.ToString.Trim
            If cmbPushBtnTZ.Text.Trim = "" Then
                PBTZ = "NoAccTZ"
            Else
                PBTZ = cmbPushBtnTZ.Text.Trim
            End If
            ' Timezone texts and the tag have single quotes doubled. The other values come from
            ' numeric control values or indexes and are inserted as they are.
            strSQL = "UPDATE Reader" & _
                     " SET LockReleaseTime = '" & LockReleaseTime & "'," & _
                         " DoorOpenTime = '" & DoorOpenTime & "'," & _
                         " ATZ_LockRelease = '" & Replace(AutoLRTZ, "'", "''") & "'," & _
                         " Enable_ATZLR = '" & EnableAutoLRTZ & "'," & _
                         " ATZ_PIN = '" & Replace(PDTZ, "'", "''") & "'," & _
                         " AntiPassback = '" & EnableLAPB & "'," & _
                         " CardDatabase = '" & CardDBCheck & "'," & _
                         " CardPIN = '" & CardPIN & "'," & _
                         " DoorSensor = '" & DoorSensor & "'," & _
                         " EventType = '" & EventType & "'," & _
                         " EventDuration = '" & EventDuration & "'," & _
                         " KeypadType = '" & KeypadType & "'," & _
                         " EnPBTZ='" & EnabledPushBtn & "'," & _
                         " UnPBTZ='" & Replace(PBTZ, "'", "''") & "'" & _
                     " WHERE ReaderTag = '" & Replace(txtDevSet_Param_Tag.Text.Trim, "'", "''") & "'"

            ' When the command reports failure, the user is told, the full statement is logged and
            ' False is returned before any audit entry is written.
            If Not SQL.ExecuteSQLCommand(strSQL) Then
                MsgBox("Unable to save changes.", MsgBoxStyle.Exclamation, "MAIS Client")
                LOG.WriteErrLog(clsLogs.clsLogs.LogType.SystemLog, "frmDeviceSettings - UpdateDB : " &
                                "Failed to update info to Reader table <" & strSQL & ">")
                Return False
            End If

            ' The audit entry is written only after the UPDATE has succeeded.
            Call AuditTrail("Device <" & Trim(txtDevSet_Param_Tag.Text.Trim) & ">", "Device Parameter", "Modified Settings")
            MsgBox("Device parameter updated successfully!", MsgBoxStyle.Information)

        Catch ex As Exception
            LOG.WriteErrLog(clsLogs.clsLogs.LogType.SystemLog, "frmDeviceSettings - UpdateDB : " & ex.Message)
            Return False
        Finally
            SQL.Close()
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Writes the same Reader columns as SaveDeviceSettings but with different rules. Timezone
    ''' texts are stored as typed with no "NoAccTZ" substitution, and EventType and KeypadType are
    ''' padded to two digits, so index 0 becomes "00" and 3 becomes "03". It returns False when
    ''' validation or the command fails.
    ''' </summary>
    Private Function UpdateDB()
        ' With the push button set to "Enable", a missing timezone selection compares equal to ""
        ' under this late-bound comparison, so the save stops here with a prompt.
        If cmbPushBtn.SelectedItem = "Enable" AndAlso cmbPushBtnTZ.SelectedItem = "" Then
            MsgBox("Please select Timezone for push button")
            Return False
        End If

        ' The push-button timezone is saved only when the button is enabled. Otherwise UnPBTZ is
        ' written as an empty string whatever the list shows.
        Dim PushBtnTZ As String = If(cmbPushBtn.SelectedItem = "Enable", cmbPushBtnTZ.SelectedItem.ToString, "")
        Dim strSQL As String = "UPDATE Reader" & _
                                " SET LockReleaseTime = '" & String.Format("{0:00}", nudDevSet_Param_LRT.Value) & "'," & _
                                    " DoorOpenTime = '" & String.Format("{0:00}", nudDevSet_Param_DOT.Value) & "'," & _
                                    " ATZ_LockRelease = '" & Replace(cboDevSet_Param_LRTZ.Text, "'", "''") & "'," & _
                                    " Enable_ATZLR = '" & cboDevSet_Param_AutoLRTZ.SelectedIndex.ToString & "'," & _
                                    " ATZ_PIN = '" & Replace(cboDevSet_Param_PDTZ.Text, "'", "''") & "'," & _
                                    " AntiPassback = '" & cboDevSet_Param_LAP.SelectedIndex.ToString & "'," & _
                                    " CardDatabase = '" & cboDevSet_Param_CardDB.SelectedIndex.ToString & "'," & _
                                    " CardPIN = '" & cboDevSet_Param_CardPIN.SelectedIndex.ToString & "'," & _
                                    " DoorSensor = '" & cboDevSet_Param_DoorSensor.SelectedIndex.ToString & "'," & _
                                    " EventType = '" & String.Format("{0:00}", cboDevSet_Param_EventType.SelectedIndex) & "'," & _
                                    " EventDuration = '" & String.Format("{0:00}", nudDevSet_Param_EventDuration.Value) & "'," & _
                                    " KeypadType = '" & String.Format("{0:00}", cboDevSet_Param_Keypad.SelectedIndex) & "'," & _
                                    " EnPBTZ='" & cmbPushBtn.SelectedIndex.ToString & "'," & _
                                    " UnPBTZ='" & Replace(PushBtnTZ, "'", "''") & "'" & _
                                " WHERE ReaderTag = '" & Replace(txtDevSet_Param_Tag.Text, "'", "''") & "'"
        Dim MyData As New clsDB.clsDatabase

        MyData.DBServer = DBPath
        Try
            If Not MyData.ExecuteSQLCommand(strSQL) Then
                MsgBox("Unable to save changes.", MsgBoxStyle.Exclamation, "MAIS Client")
                LOG.WriteErrLog(clsLogs.clsLogs.LogType.SystemLog, "frmDeviceSettings - UpdateDB : " &
                                "Failed to update info to Reader table <" & strSQL & ">")
                Return False
            End If

            ' No confirmation message is shown here, unlike SaveDeviceSettings.
            Call AuditTrail("Device <" & Trim(txtDevSet_Param_Tag.Text) & ">", "Device Parameter", "Modified Settings")

        Catch ex As Exception
            ' An exception is logged with its message only.
            LOG.WriteErrLog(clsLogs.clsLogs.LogType.SystemLog, "frmDeviceSettings - UpdateDB : " & ex.Message)
        Finally
            MyData.Close()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Searches the first table for the row whose second column matches the unit number text. For
    ''' the first match it restores every editable control from CurrentDevSet and stops. With no
    ''' match nothing changes.
    ''' </summary>
    Private Sub CancelChanges()
        Try
            For i As Integer = 0 To RdrInfoDataSet.Tables(0).Rows.Count - 1
                With RdrInfoDataSet.Tables(0)
                    If .Rows(i).Item(1).ToString = txtDevSet_Param_UnitNo.Text Then
                        nudDevSet_Param_LRT.Value = CurrentDevSet.LRT
                        cboDevSet_Param_Keypad.SelectedIndex = CurrentDevSet.KeypadType
                        cboDevSet_Param_CardPIN.SelectedIndex = CurrentDevSet.CardPIN
                        ' Timezone lists are restored by position, so the stored indexes must fit
                        ' the current item order that LoadTZ produced.
                        cboDevSet_Param_PDTZ.SelectedIndex = CurrentDevSet.PDTZ
                        cboDevSet_Param_AutoLRTZ.SelectedIndex = CurrentDevSet.EnableAutoLRTZ
                        cboDevSet_Param_LRTZ.SelectedIndex = CurrentDevSet.AutoLRTZ
                        cboDevSet_Param_LAP.SelectedIndex = CurrentDevSet.EnableLAPB
                        cboDevSet_Param_DoorSensor.SelectedIndex = CurrentDevSet.EnableDoorSensor
                        cboDevSet_Param_CardDB.SelectedIndex = CurrentDevSet.CardDBCheck
                        cboDevSet_Param_EventType.SelectedIndex = CurrentDevSet.EventType
                        nudDevSet_Param_EventDuration.Value = CurrentDevSet.EventDuration
                        nudDevSet_Param_DOT.Value = CurrentDevSet.DoorOpenTime
                        cmbPushBtn.SelectedIndex = CurrentDevSet.EnabledPushBtn
                        cmbPushBtnTZ.SelectedIndex = CurrentDevSet.PushBtnTZ
                        Exit For
                    End If
                End With
            Next
        Catch ex As Exception
            ' An out-of-range index or value stops the restore part way, leaving the controls
            ' after it unchanged.
            LOG.WriteErrLog(clsLogs.clsLogs.LogType.SystemLog, "frmDeviceSettings - CancelChanges : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the PIN, lock-release and push-button timezone lists with the distinct, sorted TZTag
    ''' values linked to the tag in txtDevSet_Param_Tag.
    ''' </summary>
    Private Sub LoadTZ()
        Dim strSQL As String = "SELECT DISTINCT TZTag FROM ReaderTimezone WHERE ReaderTag = '" & Replace(Trim(txtDevSet_Param_Tag.Text), "'", "''") & "' ORDER BY TZTag  "
        Dim Arr() As String = Nothing
        Dim ReturnArray As New ArrayList
        Dim DBConn As New clsDB.clsDatabase

        DBConn.DBServer = DBPath
        Try

            ' On a failed query the method exits before clearing, so the three lists keep their
            ' previous items.
            If Not DBConn.ExecuteSQLQuery(strSQL, ReturnArray) Then
                MsgBox("Unable to load timezone list from database", MsgBoxStyle.Exclamation, "MAIS Client")
                LOG.WriteErrLog(clsLogs.clsLogs.LogType.SystemLog, "frmDeviceSettings - LoadTZ : " &
                                "Failed to retrieve info from Reader table <" & strSQL & ">")
                Exit Sub
            End If
            ' All three lists are cleared and then refilled with the same items, so an index valid
            ' in one list is valid in the others.
            cboDevSet_Param_PDTZ.Items.Clear()
            cboDevSet_Param_LRTZ.Items.Clear()
            cmbPushBtnTZ.Items.Clear()

            If ReturnArray.Count > 0 Then
                For i As Integer = 0 To ReturnArray.Count - 1
                    ' Each returned item is split on "|" and only its first field is kept.
                    Arr = Split(ReturnArray.Item(i), "|")
                    cboDevSet_Param_PDTZ.Items.Add(Trim(Arr(0)))
                    cboDevSet_Param_LRTZ.Items.Add(Trim(Arr(0)))
                    cmbPushBtnTZ.Items.Add(Trim(Arr(0)))
                Next
            End If
        Catch ex As Exception
            LOG.WriteErrLog(clsLogs.clsLogs.LogType.SystemLog, "frmDeviceSettings - LoadTZ : " & ex.Message)
        Finally
            DBConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Builds a set-date-time command for one reader and passes it to SendCmd. Errors are logged
    ''' only.
    ''' </summary>
    Private Sub SendDateTime(ByVal ReaderUnitNo As String)
        Try
            Dim cmd As String = Nothing
            Dim sDayTime As String = Nothing
            Dim sUnitNo As String = ReaderUnitNo
            ' Unit numbers shorter than three characters are left-padded with zeros, so "7"
            ' becomes "007". Longer ones are used unchanged.
            If ReaderUnitNo.Length < 3 Then sUnitNo = ReaderUnitNo.PadLeft(3, "0"c)

            ' Weekday with Monday as the first day gives 1 for Monday through 7 for Sunday. The
            ' 12-digit yyMMddHHmmss stamp follows, so the string is 13 characters, for example "3"
            ' plus twelve digits on a Wednesday.
            sDayTime = Weekday(Now, FirstDayOfWeek.Monday).ToString & Date.Now.ToString("yyMMddHHmmss")
            ' The command is the QueuePrioMed prefix, a comma, the three-digit unit, "TDT" and the
            ' day-time string, for example unit "12" gives "<prefix>,012TDT" followed by the 13
            ' characters.
            cmd = QueuePrioMed & "," & sUnitNo & "TDT" & sDayTime
            SendCmd(cmd)
        Catch ex As Exception
            LOG.WriteErrLog(clsLogs.clsLogs.LogType.SystemLog, "frmDeviceSettings - SendDateTime(ReaderUnitNo) : " & ex.Message)
        End Try
    End Sub

End Class
