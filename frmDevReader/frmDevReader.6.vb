' Lets the reader setup form send lift floor zone and card format commands to a reader through
' SendCmd. It also fills the form's combo boxes on load and enables or disables controls to match
' the chosen reader and communication type. Database queries return rows in an ArrayList, with
' each row's fields joined by "|", so each method splits a row and reads its fields by position. A
' change of communication type calls SetCBOTCPType, which rebuilds the reader model list through
' SetCBODeviceType from the communication type, the controller type and the modules listed in
' arrModule. The shared SQL object must get its DBServer in the Load handler before any query that
' uses it runs.
Imports vb = Microsoft.VisualBasic
Partial Public Class frmDevReader
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one "LFZ" command for each floor zone set of the lift given by ReaderTag and sends it
    ''' to the reader at ReaderUnitNo. Failures are logged, and a failed query also shows a message
    ''' box.
    ''' </summary>
    Private Sub SendLiftFloorZone(ByVal ReaderTag As String, ByVal ReaderUnitNo As String)
        Try
            'Send Lift Floor Zone command
            Dim sqlString As String
            ' Each row holds the zone set number and then eight floor selection tags in the order
            ' Monday to Sunday, then holiday. Single quotes in the tag are doubled so the value
            ' stays inside the SQL string literal.
            sqlString = "SELECT LiftFlrZone.LiftZoneSetNo, FlrZone.MonFlrZone, FlrZone.TueFlrZone, FlrZone.WedFlrZone, FlrZone.ThuFlrZone, FlrZone.FriFlrZone, FlrZone.SatFlrZone, FlrZone.SunFlrZone, FlrZone.HolFlrZone FROM LiftFlrZone INNER JOIN FlrZone ON LiftFlrZone.FlrZoneTag = FlrZone.FlrZoneTag WHERE LiftTag =  '" & Replace(ReaderTag, "'", "''") & "'"

            Dim arrData As New ArrayList
            ' sqlData has eight slots, 0 to 7, one per day column of the query above, in the same
            ' order.
            Dim sqlData(7), fieldData(), SetNo, strSend As String
            Dim SelArrData As ArrayList
            Dim SelfieldData() As String
            If Not SQL.ExecuteSQLQuery(sqlString, arrData) Then
                MsgBox("Unable to retrieve lift floor zone from database.")
                LOG.WriteErrLog(ErrorCode.ERR_Others, "frmDevReader - SendLiftFloorZone : " & _
                                            "Failed to retrieve info from LiftFlrZone table <" & sqlString & ">")
                Exit Sub
            End If

            If arrData.Count > 0 Then
                ' Pads the unit number to three digits, so "5" becomes "005". Numbers of three or
                ' more characters are left as they are.
                If ReaderUnitNo.Length < 3 Then
                    ReaderUnitNo = ReaderUnitNo.PadLeft(3, "0")
                End If
                For i As Integer = 0 To arrData.Count - 1
                    ' The command is rebuilt for each row. With unit "005" and set number "1", it
                    ' starts as QueuePrioMed followed by ",005LFZ1", and one two-digit selection
                    ' number per day is appended after that.
                    strSend = QueuePrioMed & "," & ReaderUnitNo & "LFZ"
                    fieldData = Split(arrData(i), "|")
                    SetNo = fieldData(0)
                    sqlData(0) = fieldData(1)
                    sqlData(1) = fieldData(2)
                    sqlData(2) = fieldData(3)
                    sqlData(3) = fieldData(4)
                    sqlData(4) = fieldData(5)
                    sqlData(5) = fieldData(6)
                    sqlData(6) = fieldData(7)
                    sqlData(7) = fieldData(8)
                    ' Rows whose set number exceeds MaxLFZSetno are skipped. A set number that is
                    ' not numeric makes CDbl throw, and the Catch then ends the method, so no
                    ' later row is sent.
                    If CDbl(SetNo) > MaxLFZSetno Then
                        Continue For
                    End If

                    strSend &= SetNo
                    'To get And loop Day SelNo here
                    For j As Integer = 0 To 7
                        ' Looks up this lift's selection set number for the current day's floor
                        ' selection tag.
                        sqlString = "SELECT LiftSelSetNo FROM LiftFlrSelection WHERE FlrSelTag = '" & Replace(sqlData(j), "'", "''") & "' AND LiftTag = '" & Replace(ReaderTag, "'", "''") & "'"
                        SelArrData = New ArrayList

                        If Not SQL.ExecuteSQLQuery(sqlString, SelArrData) Then
                            MsgBox("Unable to retrieve lift floor selection set from database.")
                            LOG.WriteErrLog(ErrorCode.ERR_Others, "frmDevReader - SendLiftFloorZone : " & _
                                                        "Failed to retrieve info from LIftFlrSelection table <" & sqlString & ">")
                            ' Exits the whole method. Commands already sent for earlier rows are
                            ' not undone.
                            Exit Sub
                        End If

                        ' When no selection matches a day, nothing is appended for it, so the
                        ' command carries fewer than eight two-digit fields.
                        If SelArrData.Count > 0 Then
                            SelfieldData = Split(SelArrData(0), "|")
                            ' "{0:00}" pads to at least two digits, so 7 becomes "07", while 123
                            ' stays "123". CInt throws on a non-numeric value, and the Catch then
                            ' ends the method.
                            strSend &= String.Format("{0:00}", CInt(SelfieldData(0).Trim))
                        End If

                    Next j
                    ' Sends one command per zone set row once all eight days have been handled.
                    SendCmd(strSend)
                Next i
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorCode.ERR_Others, "frmDevReader - SendLiftFloorZone : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sends a "CFT" card format command to the reader at DevUnitNo, but only when its controller
    ''' type in the Reader table is one of the listed codes.
    ''' </summary>
    Private Sub SendCardFormat(ByVal DevUnitNo As String)
        Try
            Dim DB As New clsDB.clsDatabase
            DB.DBServer = DBPath
            Dim sqlString As String

            sqlString = "SELECT ControllerType FROM Reader WHERE UnitNo = '" & Replace(DevUnitNo, "'", "''") & "'"
            Dim SetArr As ArrayList = New ArrayList
            Dim FieldData() As String
            Dim CtrlType As String = String.Empty

            'Check CtrlType
            If Not DB.ExecuteSQLQuery(sqlString, SetArr) Then
                ' A failed lookup ends the method with no message and no log entry.
                Exit Sub
            End If
            If SetArr.Count > 0 Then
                FieldData = Split(SetArr(0), "|")
                ' Only the first matching row is read. If no row matches, CtrlType stays empty and
                ' no command is sent.
                CtrlType = vb.Trim(FieldData(0))
            End If

            ' Controller type codes "02" to "09" and "0A" receive a card format command. Any other
            ' code, including an empty one, gets nothing.
            If CtrlType = "02" Or
                CtrlType = "03" Or
                CtrlType = "04" Or
                CtrlType = "05" Or
                CtrlType = "06" Or
                CtrlType = "07" Or
                CtrlType = "08" Or
                CtrlType = "09" Or
                CtrlType = "0A" Then
                'Send Card Format 
                Dim strSend As String = QueuePrioMed & "," & DevUnitNo.PadLeft(3, "0") & "CFT"
                Dim CardFormat As String = String.Empty, FullstrSend As String = String.Empty


                ' CardDigit picks the format string. A value other than "0", "1" or "2" leaves
                ' CardFormat empty, and the command is then sent with only its prefix and unit
                ' number.
                Select Case CardDigit
                    Case "0"
                        CardFormat = CardFormat6Digit
                    Case "1"
                        CardFormat = CardFormat10Digit
                    Case "2"
                        CardFormat = CardFormat6DigitMifare
                End Select
                FullstrSend = strSend & CardFormat
                SendCmd(FullstrSend)
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorCode.ERR_Others, "frmDevReader - SendCardFormat : " & ex.Message)
        End Try
    End Sub

    Private Sub frmDevReader_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Sets the database path first, because the loaders below run queries through SQL or
            ' through new database objects that use DBPath.
            SQL.DBServer = DBPath
            SetCommunicationType()
            SetCBOCtrlType()

            LoadArea()
            LoadTermSvr()
            LoadReaderTermSvrList()
            GetTSInfo()

            ' Runs the Advance button's click handler as if the user had clicked it, before the
            ' unit number limit is set.
            btnDevRdr_Advance.PerformClick()

            SetMaxReader()
        Catch ex As Exception
            LOG.WriteErrLog(ErrorCode.ERR_Others, "frmDevReader - frmDevReader_Load : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Restores the unit number limit to MaxReader. Other handlers call it first so that any lower
    ''' limit set for a reader type does not stay in effect.
    ''' </summary>
    Private Sub SetMaxReader()
        nudDevRdr_UnitNo.Maximum = MaxReader
    End Sub
    ''' <summary>
    ''' Finishes setup once the form is visible. It hides the wait panel, enables Save and Close,
    ''' and then sets the form up for either a new reader or an existing one, based on
    ''' ReaderTypeForm.
    ''' </summary>
    Private Sub frmDevReader_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            pnlDevReader_wait.Visible = False
            btnDevRdr_Save.Enabled = True
            btnDevRdr_Close.Enabled = True

            If ReaderTypeForm = "New" Then
                Me.Text = "New Reader"
                ' RdrMode records which mode is active, "N" for new or "E" for edit.
                RdrMode = "N"c
                txtDevRdr_RdrTag.Enabled = True
                LoadTimezone()
                SetDefaultValues()
            ElseIf ReaderTypeForm = "Edit" Then
                Me.Text = "Edit Reader"
                RdrMode = "E"c
                ' The reader tag cannot be edited in edit mode.
                txtDevRdr_RdrTag.Enabled = False
                LoadTimezone()
                ' Loads the stored reader, and then records its device model in CurControlType.
                LoadReaderInfo(ReaderTag)
                CurControlType = CrtDevModel
                ' For LAN/TCP or terminal server readers, PreIPAddr keeps the loaded address,
                ' joined from the four text boxes in the form a.b.c.d. For other communication
                ' types it is cleared to Nothing.
                If cboDevRdr_CommType.SelectedItem = "LAN/TCP" Or cboDevRdr_CommType.SelectedItem = "Terminal Server" Then
                    PreIPAddr = txtIPAddr1st.Text & "." & txtIPAddr2nd.Text & "." & txtIPAddr3rd.Text & "." & txtIPAddr4th.Text
                Else
                    PreIPAddr = Nothing
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorCode.ERR_Others, "frmDevReader - frmDevReader_Shown : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Enables or disables the setting controls to match the category that sReaderType returns for
    ''' the selected model.
    ''' </summary>
    Private Sub cboDevRdr_RdrType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDevRdr_RdrType.SelectedIndexChanged
        Try
            SetMaxReader()
            ' A car park reader forces Local APB to "Enable". Lift and door readers select
            ' "Disable". If that item is missing, IndexOf returns -1 and the selection is cleared.
            If sReaderType(cboDevRdr_RdrType.SelectedItem) = "CarPark" Then
                cboDevRdr_LRTZ.Text = Nothing
                cboDevRdr_TZPin.Text = Nothing
                cboDevRdr_DoorSensor.Enabled = False
                cboDevRdr_Card_PIN.Enabled = False
                cboDevRdr_AutoLR.Enabled = False
                cboDevRdr_Keypad_Type.Enabled = False
                cboDevRdr_EventType.Enabled = False
                txtDevRdr_EventDuration.Enabled = False
                cboDevRdr_LRTZ.Enabled = False
                cboDevRdr_TZPin.Enabled = False
                cboDevRdr_LocalAPB.Enabled = True
                cboDevRdr_LocalAPB.SelectedIndex = cboDevRdr_LocalAPB.Items.IndexOf("Enable")
                txtDevRdr_DOT.Enabled = False
                ' The same time field is labelled "Lock Release Time" for car park and door
                ' readers and "Floor Release Time" for lift readers.
                lblLRT.Text = "Lock Release Time"
                txtDevRdr_LRTime.Enabled = True
                cboDevRdr_AreaIn.Enabled = True
                cboDevRdr_AreaOut.Enabled = True
                cboDevRdr_CardDB.Enabled = True
            ElseIf sReaderType(cboDevRdr_RdrType.SelectedItem) = "Lift" Then
                cboDevRdr_TZPin.Text = Nothing
                cboDevRdr_DoorSensor.Enabled = False
                cboDevRdr_Card_PIN.Enabled = False
                cboDevRdr_AutoLR.Enabled = True
                cboDevRdr_Keypad_Type.Enabled = False
                cboDevRdr_EventType.Enabled = False
                txtDevRdr_EventDuration.Enabled = False
                cboDevRdr_TZPin.Enabled = False
                cboDevRdr_LocalAPB.Enabled = False
                cboDevRdr_LocalAPB.SelectedIndex = cboDevRdr_LocalAPB.Items.IndexOf("Disable")
                txtDevRdr_DOT.Enabled = False
                lblLRT.Text = "Floor Release Time"
                cboDevRdr_LRTZ.Enabled = True
                txtDevRdr_LRTime.Enabled = True
                cboDevRdr_AreaIn.Enabled = True
                cboDevRdr_AreaOut.Enabled = True
                cboDevRdr_CardDB.Enabled = True
            ElseIf sReaderType(cboDevRdr_RdrType.SelectedItem) = "Door" Then
                cboDevRdr_DoorSensor.Enabled = True
                cboDevRdr_Card_PIN.Enabled = True
                cboDevRdr_AutoLR.Enabled = True
                cboDevRdr_Keypad_Type.Enabled = True
                cboDevRdr_EventType.Enabled = True
                txtDevRdr_EventDuration.Enabled = True
                cboDevRdr_LocalAPB.Enabled = True
                cboDevRdr_LocalAPB.SelectedIndex = cboDevRdr_LocalAPB.Items.IndexOf("Disable")
                txtDevRdr_DOT.Enabled = True
                lblLRT.Text = "Lock Release Time"
                cboDevRdr_LRTZ.Enabled = True
                cboDevRdr_TZPin.Enabled = True
                txtDevRdr_LRTime.Enabled = True
                cboDevRdr_AreaIn.Enabled = True
                cboDevRdr_AreaOut.Enabled = True
                cboDevRdr_CardDB.Enabled = True
            ElseIf sReaderType(cboDevRdr_RdrType.SelectedItem) = "MF" Then
                ' Disables every setting control, including the areas and the card database.
                cboDevRdr_DoorSensor.Enabled = False
                cboDevRdr_Card_PIN.Enabled = False
                cboDevRdr_AutoLR.Enabled = False
                cboDevRdr_Keypad_Type.Enabled = False
                cboDevRdr_EventType.Enabled = False
                txtDevRdr_EventDuration.Enabled = False
                cboDevRdr_LocalAPB.Enabled = False

                txtDevRdr_DOT.Enabled = False
                cboDevRdr_LRTZ.Enabled = False
                cboDevRdr_TZPin.Enabled = False
                txtDevRdr_LRTime.Enabled = False
                cboDevRdr_AreaIn.Enabled = False
                cboDevRdr_AreaOut.Enabled = False
                cboDevRdr_CardDB.Enabled = False

                ' This lowers the unit number limit for MF readers only. Choosing another type
                ' restores it through SetMaxReader above.
                nudDevRdr_UnitNo.Maximum = 32 'To change max Unit No
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorCode.ERR_Others, "frmDevReader - cboDevRdr_RdrType_SelectedIndexChanged : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes one audit row with the current date (yyyyMMdd), the current time (HHmmss), the user,
    ''' the data, the machine name, the form and the action. Because VALUES has no column list,
    ''' these values must match the table's column order.
    ''' </summary>
    Private Sub AuditTrail(ByVal Data As String, ByVal Form As String, ByVal Action As String)
        Dim hostname As String
        hostname = My.Computer.Name
        Dim sqlString As String = "INSERT INTO AuditTrail VALUES ('" & Date.Now.ToString("yyyyMMdd") & "', '" & Date.Now.ToString("HHmmss") & "', " & _
                                  "'" & Replace(User, "'", "''") & "', '" & Replace(Data, "'", "''") & "','" & Replace(hostname, "'", "''") & "','" & Replace(Form, "'", "''") & "','" & Replace(Action, "'", "''") & "')"
        Dim Insert As clsDB.clsDatabase = New clsDB.clsDatabase
        Insert.DBServer = DBPath
        Try
            If Not Insert.ExecuteSQLCommand(sqlString) Then
                MsgBox("Unable to insert data into Audit Trail", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(ErrorCode.ERR_Others, "frmMain - AuditTrail : Failed to insert info to AuditTrail table <" & sqlString & ">")
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorCode.ERR_Others, "frmMain - AuditTrail : " & ex.Message)
        Finally
            ' Closes the connection whether the insert succeeded, failed or threw.
            Insert.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the reader model list. CommType "C" gives the serial models and "I" gives the LAN
    ''' models. CtrlType "A" gives all types, "D" door, "C" car park and "L" lift.
    ''' </summary>
    Private Sub SetCBODeviceType(ByVal CommType As Char, ByVal CtrlType As Char)
        Dim cboReader As ComboBox
        cboReader = cboDevRdr_RdrType
        cboReader.Items.Clear()

        ' SERIAL
        If CommType = "C" Then
            If CtrlType = "A" Then
                cboReader.Items.Add("DAC100")
                cboReader.Items.Add("DAC200")
                cboReader.Items.Add("DAC270")
                ' MF models appear only when "IMXcess" is in arrModule. Car park and lift models
                ' need their own module, its "Limit" variant, or "Demo".
                If arrModule.IndexOf("IMXcess") >= 0 Then
                    cboReader.Items.Add("MFD200")
                End If
                If arrModule.IndexOf("CarPark") >= 0 Or arrModule.IndexOf("Demo") >= 0 Or arrModule.IndexOf("CarParkLimit") >= 0 Then
                    cboReader.Items.Add("CPA300")
                    cboReader.Items.Add("CPA370")
                    If arrModule.IndexOf("IMXcess") >= 0 Then
                        cboReader.Items.Add("MFC300")
                    End If
                End If
                If arrModule.IndexOf("Lift") >= 0 Or arrModule.IndexOf("Demo") >= 0 Or arrModule.IndexOf("LiftLimit") >= 0 Then
                    cboReader.Items.Add("LAC500")
                    cboReader.Items.Add("LAC570")
                    If arrModule.IndexOf("IMXcess") >= 0 Then
                        cboReader.Items.Add("MFL500")
                    End If
                End If
            ElseIf CtrlType = "D" Then
                cboReader.Items.Add("DAC100")
                cboReader.Items.Add("DAC200")
                cboReader.Items.Add("DAC270")
                If arrModule.IndexOf("IMXcess") >= 0 Then
                    cboReader.Items.Add("MFD200")
                End If
            ElseIf CtrlType = "C" Then
                If arrModule.IndexOf("CarPark") >= 0 Or arrModule.IndexOf("Demo") >= 0 Or arrModule.IndexOf("CarParkLimit") >= 0 Then
                    cboReader.Items.Add("CPA300")
                    cboReader.Items.Add("CPA370")
                    If arrModule.IndexOf("IMXcess") >= 0 Then
                        cboReader.Items.Add("MFC300")
                    End If
                End If
            ElseIf CtrlType = "L" Then
                If arrModule.IndexOf("Lift") >= 0 Or arrModule.IndexOf("Demo") >= 0 Or arrModule.IndexOf("LiftLimit") >= 0 Then
                    cboReader.Items.Add("LAC500")
                    cboReader.Items.Add("LAC570")
                    If arrModule.IndexOf("IMXcess") >= 0 Then
                        cboReader.Items.Add("MFL500")
                    End If
                End If
            End If

            ' LAN
        ElseIf CommType = "I" Then
            If CtrlType = "A" Then
                cboReader.Items.Add("IPD-1200")
                cboReader.Items.Add("IPC-1300")
                cboReader.Items.Add("IPL-1500")
            ElseIf CtrlType = "D" Then
                cboReader.Items.Add("IPD-1200")
                ' When the LAN list holds a single model for one controller type, that model is
                ' selected. "All" and the serial lists leave nothing selected. If the module check
                ' fails, the list stays empty and nothing is selected.
                cboReader.SelectedIndex = 0
            ElseIf CtrlType = "C" Then
                If arrModule.IndexOf("CarPark") >= 0 Or arrModule.IndexOf("Demo") >= 0 Or arrModule.IndexOf("CarParkLimit") >= 0 Then
                    cboReader.Items.Add("IPC-1300")
                    cboReader.SelectedIndex = 0
                End If
            ElseIf CtrlType = "L" Then
                If arrModule.IndexOf("Lift") >= 0 Or arrModule.IndexOf("Demo") >= 0 Or arrModule.IndexOf("LiftLimit") >= 0 Then
                    cboReader.Items.Add("IPL-1500")
                    cboReader.SelectedIndex = 0
                End If
            End If
        End If
        ' Drops only the local reference. The combo box and its items are unchanged.
        cboReader = Nothing
    End Sub

    ''' <summary>
    ''' Sets the reader model from the controller type, and then rebuilds the model list for the
    ''' current communication type.
    ''' </summary>
    Private Sub SetCBOTCPType()
        Select Case cboDevRdr_CtrlType.SelectedItem
            Case "All"
                cboDevRdr_RdrType.SelectedIndex = -1
            Case "Door"
                cboDevRdr_RdrType.SelectedItem = "IPD-1200"
            Case "CarPark"
                cboDevRdr_RdrType.SelectedItem = "IPC-1300"
            Case "Lift"
                cboDevRdr_RdrType.SelectedItem = "IPL-1500"
        End Select

        ' Communication indexes 0 (serial) and 1 (terminal server) share the serial model list.
        ' Index 2 (IP) uses the LAN list.
        If cboDevRdr_CommType.SelectedIndex = 0 Or cboDevRdr_CommType.SelectedIndex = 1 Then
            If cboDevRdr_CtrlType.SelectedItem = "All" Then
                SetCBODeviceType("C"c, "A"c)
            ElseIf cboDevRdr_CtrlType.SelectedItem = "Door" Then
                SetCBODeviceType("C"c, "D"c)
            ElseIf cboDevRdr_CtrlType.SelectedItem = "CarPark" Then
                SetCBODeviceType("C"c, "C"c)
            ElseIf cboDevRdr_CtrlType.SelectedItem = "Lift" Then
                SetCBODeviceType("C"c, "L"c)
            End If
        ElseIf cboDevRdr_CommType.SelectedIndex = 2 Then
            If cboDevRdr_CtrlType.SelectedItem = "All" Then
                SetCBODeviceType("I"c, "A"c)
            ElseIf cboDevRdr_CtrlType.SelectedItem = "Door" Then
                SetCBODeviceType("I"c, "D"c)
            ElseIf cboDevRdr_CtrlType.SelectedItem = "CarPark" Then
                SetCBODeviceType("I"c, "C"c)
            ElseIf cboDevRdr_CtrlType.SelectedItem = "Lift" Then
                SetCBODeviceType("I"c, "L"c)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Fills the terminal server box with the TerminalServer tags that begin with "LAN/TCP", and
    ''' selects the first one.
    ''' </summary>
    Private Sub LoadTermSvr()
        Dim sqlString As String = "SELECT TermSvrTag FROM TerminalServer"
        Dim SetArr As ArrayList = New ArrayList
        Dim FieldData() As String
        Dim ListTermSvr() As String
        Dim Insert As clsDB.clsDatabase = New clsDB.clsDatabase
        Insert.DBServer = DBPath
        Try
            If Not Insert.ExecuteSQLQuery(sqlString, SetArr) Then
                MsgBox("Unable to load terminal server", MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(ErrorCode.ERR_Others, "frmDevReader - LoadTermSvr : Failed to retrieve info from TerminalServer table <" & sqlString & ">")
                Exit Sub
            Else
                cboDevRdr_TS.Items.Clear()

                If SetArr.Count > 0 Then
                    ' The array is sized for every row, but only matching tags are stored, so the
                    ' other slots stay Nothing and are skipped when the box is filled.
                    ReDim ListTermSvr(SetArr.Count - 1)
                    For i As Integer = 0 To SetArr.Count - 1
                        FieldData = Split(SetArr(i), "|")
                        If Mid$(FieldData(0).Trim, 1, 7) = "LAN/TCP" Then
                            ListTermSvr(i) = FieldData(0).Trim
                        End If
                    Next
                    For Each TermSvr As String In ListTermSvr
                        If TermSvr IsNot Nothing Then cboDevRdr_TS.Items.Add(TermSvr)
                    Next

                    ' If rows exist but none begins with "LAN/TCP", the box is empty and this
                    ' assignment throws. The Catch logs it.
                    cboDevRdr_TS.SelectedIndex = 0
                End If

            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorCode.ERR_Others, "frmDevReader - LoadTermSvr : " & ex.Message)
        Finally
            Insert.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Shows only the inputs the chosen communication type needs, and then rebuilds the reader
    ''' model list for it.
    ''' </summary>
    Private Sub cboDevRdr_CommType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDevRdr_CommType.SelectedIndexChanged
        If cboDevRdr_CommType.SelectedIndex = 0 Then 'Serial
            lblDevRdr_TS.Visible = False
            cboDevRdr_TS.Visible = False
            pnlIP.Visible = False
        ElseIf cboDevRdr_CommType.SelectedIndex = 1 Then 'TS
            lblDevRdr_TS.Visible = True
            cboDevRdr_TS.Visible = True
            pnlIP.Visible = False
        ElseIf cboDevRdr_CommType.SelectedIndex = 2 Then 'IP
            ' The IP choice shows the IP panel but leaves the terminal server label and box as the
            ' last choice left them.
            pnlIP.Visible = True
        End If

        SetCBOTCPType()
    End Sub
End Class
