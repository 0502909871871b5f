Imports ServerConfig.MConfig
Imports System.Data.SqlClient
Partial Public Class fMSvrSettings
    Inherits System.Windows.Forms.Form

#Region "Form Settings Controls"
    '  ======================================================================================================
    '                                   FORM SETTINGS CONTROLS - CONTROL
    '  ======================================================================================================
    Private Function LoadConfigSettings() As Boolean
        ' Starts as False so each early exit reports failure. It is set to True as soon as the
        ' file loads, so a later error while filling the controls is only logged and the function
        ' still returns True.
        LoadConfigSettings = False
        Try
            '  Load config file to the structure MCurrentParam
            If MConfig.LoadConfigSettings(CrtAppPath, MCurrentParam) = False Then
                ' When the file cannot be read, the form controls and IsFirstTime keep whatever
                ' they held before.
                MsgBox("Unable to load configuration settings from the configuration file", MsgBoxStyle.Exclamation, "")
                Call WriteLog(2, "LoadConfigSettings - Unable to load config settings from the config file")
                Exit Function
            End If
            ' From here on MCurrentParam holds the file values, so callers treat the settings as
            ' loaded even if filling a control below fails.
            LoadConfigSettings = True
            IsFirstTime = MCurrentParam.InitialStartup
            '  Load database value to the combobox control
            With cboDBLoc
                ' "(local)" is always item 0. It is also the fallback selection when the saved
                ' server is not listed.
                .Items.Clear()
                .Items.Add("(local)")
                ' Adding "(local)" only once keeps the list free of a duplicate entry.
                If MCurrentParam.DatabasePath <> "(local)" Then
                    .Items.Add(MCurrentParam.DatabasePath)
                End If
                If .Items.IndexOf(MCurrentParam.DatabasePath) >= 0 Then
                    .SelectedIndex = .Items.IndexOf(MCurrentParam.DatabasePath)
                Else
                    .SelectedIndex = 0
                End If
            End With
            '  Load serial bus #1 port value to the combobox control
            With cboBus1_Port
                ' These IndexOf lookups need SetPortValues to have filled the list first, with
                ' "Not In Use" at index 0. An empty saved port, or one that no longer exists on
                ' this machine, falls back to "Not In Use".
                If MCurrentParam.Bus1Port = "" Then
                    .SelectedIndex = 0      'Not In Use
                Else
                    If .Items.IndexOf(MCurrentParam.Bus1Port) >= 0 Then
                        .SelectedIndex = .Items.IndexOf(MCurrentParam.Bus1Port)
                    Else
                        .SelectedIndex = 0  'Not In Use
                    End If
                End If
                ' This line only disables the baud box. It never enables it.
                If .SelectedIndex = 0 Then cboBus1_Baud.Enabled = False
            End With
            '  Load the serial bus #1 baudrate value to the combobox control
            With cboBus1_Baud
                ' The baud rate is matched by its text, so the saved value must be written exactly
                ' as a list item. Any other value selects the first item.
                If .Items.IndexOf(CStr(MCurrentParam.Bus1Baud)) >= 0 Then
                    .SelectedIndex = .Items.IndexOf(CStr(MCurrentParam.Bus1Baud))
                Else
                    .SelectedIndex = 0
                End If
            End With
            '  Load serial bus #1 poll timeout
            nudBus1_PollTO.Value = MCurrentParam.Bus1PollTimeout
            '  Load serial bus #1 read timeout
            txtBus1_ReadTO.Text = MCurrentParam.Bus1ReadTimeout
            '  Load serial bus #1 send time
            txtBus1_SndTime.Text = MCurrentParam.Bus1SendTime
            '  Load serial bus #2 port value to the combobox control
            With cboBus2_Port
                If MCurrentParam.Bus2Port = "" Then
                    .SelectedIndex = 0      'Not In Use
                Else
                    If .Items.IndexOf(MCurrentParam.Bus2Port) >= 0 Then
                        .SelectedIndex = .Items.IndexOf(MCurrentParam.Bus2Port)
                    Else
                        .SelectedIndex = 0  'Not In Use
                    End If
                End If
                If .SelectedIndex = 0 Then cboBus2_Baud.Enabled = False
            End With
            '  Load the serial bus #2 baudrate value to the combobox control
            With cboBus2_Baud
                If .Items.IndexOf(CStr(MCurrentParam.Bus2Baud)) >= 0 Then
                    .SelectedIndex = .Items.IndexOf(CStr(MCurrentParam.Bus2Baud))
                Else
                    .SelectedIndex = 0
                End If
            End With
            '  Load serial bus #2 poll timeout
            nudBus2_PollTO.Value = MCurrentParam.Bus2PollTimeout
            '  Load serial bus #2 read timeout
            txtBus2_ReadTO.Text = MCurrentParam.Bus2ReadTimeout
            '  Load serial bus #2 send time
            txtBus2_SndTime.Text = MCurrentParam.Bus2SendTime
            '  Load serial bus #3 port value to the combobox control
            With cboBus3_Port
                If MCurrentParam.Bus3Port = "" Then
                    .SelectedIndex = 0      'Not In Use
                Else
                    If .Items.IndexOf(MCurrentParam.Bus3Port) >= 0 Then
                        .SelectedIndex = .Items.IndexOf(MCurrentParam.Bus3Port)
                    Else
                        .SelectedIndex = 0  'Not In Use
                    End If
                End If
                If .SelectedIndex = 0 Then cboBus3_Baud.Enabled = False
            End With
            '  Load the serial bus #3 baudrate value to the combobox control
            With cboBus3_Baud
                If .Items.IndexOf(CStr(MCurrentParam.Bus3Baud)) >= 0 Then
                    .SelectedIndex = .Items.IndexOf(CStr(MCurrentParam.Bus3Baud))
                Else
                    .SelectedIndex = 0
                End If
            End With
            '  Load serial bus #3 poll timeout
            nudBus3_PollTO.Value = MCurrentParam.Bus3PollTimeout
            '  Load serial bus #3 read timeout
            txtBus3_ReadTO.Text = MCurrentParam.Bus3ReadTimeout
            '  Load serial bus #3 send time
            txtBus3_SndTime.Text = MCurrentParam.Bus3SendTime
            '  Load serial bus #4 port value to the combobox control
            With cboBus4_Port
                If MCurrentParam.Bus4Port = "" Then
                    .SelectedIndex = 0      'Not In Use
                Else
                    If .Items.IndexOf(MCurrentParam.Bus4Port) >= 0 Then
                        .SelectedIndex = .Items.IndexOf(MCurrentParam.Bus4Port)
                    Else
                        .SelectedIndex = 0  'Not In Use
                    End If
                End If
                If .SelectedIndex = 0 Then cboBus4_Baud.Enabled = False
            End With
            '  Load the serial bus #4 baudrate value to the combobox control
            With cboBus4_Baud
                If .Items.IndexOf(CStr(MCurrentParam.Bus4Baud)) >= 0 Then
                    .SelectedIndex = .Items.IndexOf(CStr(MCurrentParam.Bus4Baud))
                Else
                    .SelectedIndex = 0
                End If
            End With
            '  Load serial bus #4 poll timeout
            nudBus4_PollTO.Value = MCurrentParam.Bus4PollTimeout
            '  Load serial bus #4 read timeout
            txtBus4_ReadTO.Text = MCurrentParam.Bus4ReadTimeout
            '  Load serial bus #4 send time
            txtBus4_SndTime.Text = MCurrentParam.Bus4SendTime
            '  Load serial bus #5 port value to the combobox control
            With cboBus5_Port
                If MCurrentParam.Bus5Port = "" Then
                    .SelectedIndex = 0      'Not In Use
                Else
                    If .Items.IndexOf(MCurrentParam.Bus5Port) >= 0 Then
                        .SelectedIndex = .Items.IndexOf(MCurrentParam.Bus5Port)
                    Else
                        .SelectedIndex = 0  'Not In Use
                    End If
                End If
                If .SelectedIndex = 0 Then cboBus5_Baud.Enabled = False
            End With
            '  Load the serial bus #5 baudrate value to the combobox control
            With cboBus5_Baud
                If .Items.IndexOf(CStr(MCurrentParam.Bus5Baud)) >= 0 Then
                    .SelectedIndex = .Items.IndexOf(CStr(MCurrentParam.Bus5Baud))
                Else
                    .SelectedIndex = 0
                End If
            End With
            '  Load serial bus #5 poll timeout
            nudBus5_PollTO.Value = MCurrentParam.Bus5PollTimeout
            '  Load serial bus #5 read timeout
            txtBus5_ReadTO.Text = MCurrentParam.Bus5ReadTimeout
            '  Load serial bus #5 send time
            txtBus5_SndTime.Text = MCurrentParam.Bus5SendTime
            '  Load serial bus #6 port value to the combobox control
            With cboBus6_Port
                If MCurrentParam.Bus6Port = "" Then
                    .SelectedIndex = 0      'Not In Use
                Else
                    If .Items.IndexOf(MCurrentParam.Bus6Port) >= 0 Then
                        .SelectedIndex = .Items.IndexOf(MCurrentParam.Bus6Port)
                    Else
                        .SelectedIndex = 0  'Not In Use
                    End If
                End If
                If .SelectedIndex = 0 Then cboBus6_Baud.Enabled = False
            End With
            '  Load the serial bus #6 baudrate value to the combobox control
            With cboBus6_Baud
                If .Items.IndexOf(CStr(MCurrentParam.Bus6Baud)) >= 0 Then
                    .SelectedIndex = .Items.IndexOf(CStr(MCurrentParam.Bus6Baud))
                Else
                    .SelectedIndex = 0
                End If
            End With
            '  Load serial bus #6 poll timeout
            nudBus6_PollTO.Value = MCurrentParam.Bus6PollTimeout
            '  Load serial bus #6 read timeout
            txtBus6_ReadTO.Text = MCurrentParam.Bus6ReadTimeout
            '  Load serial bus #6 send time
            txtBus6_SndTime.Text = MCurrentParam.Bus6SendTime
            '  Load serial bus #7 port value to the combobox control
            With cboBus7_Port
                If MCurrentParam.Bus7Port = "" Then
                    .SelectedIndex = 0      'Not In Use
                Else
                    If .Items.IndexOf(MCurrentParam.Bus7Port) >= 0 Then
                        .SelectedIndex = .Items.IndexOf(MCurrentParam.Bus7Port)
                    Else
                        .SelectedIndex = 0  'Not In Use
                    End If
                End If
                If .SelectedIndex = 0 Then cboBus7_Baud.Enabled = False
            End With
            '  Load the serial bus #7 baudrate value to the combobox control
            With cboBus7_Baud
                If .Items.IndexOf(CStr(MCurrentParam.Bus7Baud)) >= 0 Then
                    .SelectedIndex = .Items.IndexOf(CStr(MCurrentParam.Bus7Baud))
                Else
                    .SelectedIndex = 0
                End If
            End With
            '  Load serial bus #7 poll timeout
            nudBus7_PollTO.Value = MCurrentParam.Bus7PollTimeout
            '  Load serial bus #7 read timeout
            txtBus7_ReadTO.Text = MCurrentParam.Bus7ReadTimeout
            '  Load serial bus #7 send time
            txtBus7_SndTime.Text = MCurrentParam.Bus7SendTime
            '  Load serial bus #8 port value to the combobox control
            With cboBus8_Port
                If MCurrentParam.Bus8Port = "" Then
                    .SelectedIndex = 0      'Not In Use
                Else
                    If .Items.IndexOf(MCurrentParam.Bus8Port) >= 0 Then
                        .SelectedIndex = .Items.IndexOf(MCurrentParam.Bus8Port)
                    Else
                        .SelectedIndex = 0  'Not In Use
                    End If
                End If
                If .SelectedIndex = 0 Then cboBus8_Baud.Enabled = False
            End With
            '  Load the serial bus #8 baudrate value to the combobox control
            With cboBus8_Baud
                If .Items.IndexOf(CStr(MCurrentParam.Bus8Baud)) >= 0 Then
                    .SelectedIndex = .Items.IndexOf(CStr(MCurrentParam.Bus8Baud))
                Else
                    .SelectedIndex = 0
                End If
            End With
            '  Load serial bus #8 poll timeout
            nudBus8_PollTO.Value = MCurrentParam.Bus8PollTimeout
            '  Load serial bus #8 read timeout
            txtBus8_ReadTO.Text = MCurrentParam.Bus8ReadTimeout
            '  Load serial bus #8 send time
            txtBus8_SndTime.Text = MCurrentParam.Bus8SendTime

            '  Load the flag to export attendance transaction file
            chkExportAttdTrans.Checked = MCurrentParam.ExportAttdTransaction
            '  Call the procedure to update changes
            chkExportAttdTrans_CheckedChanged(Me, Nothing)
            '  Load the path to save the attendance transaction file
            txtPathExportAttdTrans.Text = MCurrentParam.PathSaveExportAttdTransFile
            '  Load the flag to enable card command process
            chkEnCardCmd.Checked = MCurrentParam.EnableCardCommand
            '  Call the procedure to update changes
            chkEnCardCmd_CheckedChanged(Me, Nothing)
            '  Load the path to save the card command file and the filename
            If chkEnCardCmd.Checked = True Then
                ' Path and filename are joined with no separator, so the saved path must end with
                ' one. For example, "C:\Cmd\" & "cmd.txt" gives "C:\Cmd\cmd.txt".
                txtEnCardCmd.Text = MCurrentParam.PathSaveCardCommand & MCurrentParam.CardCommandFilename
            Else
                ' When the feature is off the box is cleared, so the saved path is not shown.
                txtEnCardCmd.Text = ""
            End If
            '  Load the process interval of the card command feature in an hour
            nudEnCardCommand.Value = MCurrentParam.IntCardCommand
            '  Call the procedure to set visibility of controls
            Call SetFunctionsVisible()
        Catch ex As Exception
            ' An error here, such as a NumericUpDown throwing ArgumentOutOfRangeException for a
            ' saved value outside its Minimum/Maximum, skips every control after it. Those
            ' controls keep their previous contents.
            Call WriteLog(2, "<fMSvrSettings : LoadConfigSettings> Error : " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Replaces the server list with the SQL Server instances found on the network. The current
    ''' choice is lost and "(local)" is selected.
    ''' </summary>
    Private Sub RetrieveDatabases()
        Dim table As DataTable
        Dim source As System.Data.Sql.SqlDataSourceEnumerator
        Dim dbName As String
        Dim row As DataRow
        Try
            ' GetDataSources searches the network and blocks until it finishes. It can take
            ' several seconds and may miss servers that do not answer in time.
            source = System.Data.Sql.SqlDataSourceEnumerator.Instance
            table = source.GetDataSources()
            dbName = Nothing
            With cboDBLoc
                .Items.Clear()
                .Items.Add("(local)")
                For Each row In table.Rows
                    dbName = CStr(row("ServerName"))
                    ' A default instance has an empty InstanceName, so only the server name is
                    ' used. Named instances become "SERVER\INSTANCE", the form the connection
                    ' string's SERVER key expects.
                    If row("InstanceName").ToString() <> "" Then
                        dbName &= "\" & row("InstanceName")
                    End If
                    .Items.Add(dbName)
                Next
                .SelectedIndex = 0
            End With
        Catch ex As Exception
            Call WriteLog(2, "<fMSvrSettings : RetrieveDatabases> Error : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills ArrSPort, which SetPortValues reads. When no ports are found ArrSPort is left as it
    ''' was.
    ''' </summary>
    Private Sub RetrieveAllSerialPort()
        Try
            TotalSPort = My.Computer.Ports.SerialPortNames.Count
            If TotalSPort > 0 Then
                ArrSPort = New ArrayList
                For Each sp As String In My.Computer.Ports.SerialPortNames()
                    ArrSPort.Add(sp)
                Next
                ' ArrayList.Sort compares the names as text, so "COM10" sorts before "COM2".
                ArrSPort.Sort()
            Else
                MsgBox("No serial ports are found in this system", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "MAIS Server")
            End If
        Catch ex As Exception
            Call WriteLog(2, "<fMSvrSettings : RetrieveAllSerialPort> Error : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Resets all eight port lists to "Not In Use" plus the ports found. LoadConfigSettings selects
    ''' saved ports from these items, so this must run before it.
    ''' </summary>
    Private Sub SetBusControls()
        Try
            Dim ctr As Integer
            For ctr = 1 To MMaxBus
                Call SetPortValues(ctr)
            Next
        Catch ex As Exception
            Call WriteLog(2, "<fMSvrSettings : SetBusControls> Error : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' WhichPort must be 1 to 8. Any other value changes nothing.
    ''' </summary>
    Private Sub SetPortValues(ByVal WhichPort As Integer)
        Try
            Select Case WhichPort
                Case 1
                    With cboBus1_Port
                        ' Clearing first stops ports from being listed twice when this runs again.
                        .Items.Clear()
                        .Items.Add("Not In Use")
                        For Each p As String In ArrSPort
                            .Items.Add(p)
                        Next
                        .SelectedIndex = 0
                    End With
                Case 2
                    With cboBus2_Port
                        .Items.Clear()
                        .Items.Add("Not In Use")
                        For Each p As String In ArrSPort
                            .Items.Add(p)
                        Next
                        .SelectedIndex = 0
                    End With
                Case 3
                    With cboBus3_Port
                        .Items.Clear()
                        .Items.Add("Not In Use")
                        For Each p As String In ArrSPort
                            .Items.Add(p)
                        Next
                        .SelectedIndex = 0
                    End With
                Case 4
                    With cboBus4_Port
                        .Items.Clear()
                        .Items.Add("Not In Use")
                        For Each p As String In ArrSPort
                            .Items.Add(p)
                        Next
                        .SelectedIndex = 0
                    End With
                Case 5
                    With cboBus5_Port
                        .Items.Clear()
                        .Items.Add("Not In Use")
                        For Each p As String In ArrSPort
                            .Items.Add(p)
                        Next
                        .SelectedIndex = 0
                    End With
                Case 6
                    With cboBus6_Port
                        .Items.Clear()
                        .Items.Add("Not In Use")
                        For Each p As String In ArrSPort
                            .Items.Add(p)
                        Next
                        .SelectedIndex = 0
                    End With
                Case 7
                    With cboBus7_Port
                        .Items.Clear()
                        .Items.Add("Not In Use")
                        For Each p As String In ArrSPort
                            .Items.Add(p)
                        Next
                        .SelectedIndex = 0
                    End With
                Case 8
                    With cboBus8_Port
                        .Items.Clear()
                        .Items.Add("Not In Use")
                        For Each p As String In ArrSPort
                            .Items.Add(p)
                        Next
                        .SelectedIndex = 0
                    End With
            End Select
        Catch ex As Exception
            Call WriteLog(2, "<fMSvrSettings : SetPortValues> Error : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Disables editing, Save, Restore and Exit while a test is running. DoEvents in TestDBConn
    ''' pumps messages, so clicks would otherwise be handled during the test.
    ''' </summary>
    Private Sub SetControls(ByVal SetType As Boolean)
        Try
            gboDB.Enabled = SetType
            gboBus.Enabled = SetType
            btnSave.Enabled = SetType
            btnRestore.Enabled = SetType
            btnExit.Enabled = SetType
        Catch ex As Exception
            Call WriteLog(2, "<fMSvrSettings : SetControls> Error : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Resets only the baud, timeout and send-time controls. Port selections, the server choice and
    ''' the configuration file are left unchanged until the user saves.
    ''' </summary>
    Private Sub SetDefaultValue()
        Try
            '  Set default values for combobox controls
            cboBus1_Baud.SelectedIndex = 0
            cboBus2_Baud.SelectedIndex = 0
            cboBus3_Baud.SelectedIndex = 0
            cboBus4_Baud.SelectedIndex = 0
            cboBus5_Baud.SelectedIndex = 0
            cboBus6_Baud.SelectedIndex = 0
            cboBus7_Baud.SelectedIndex = 0
            cboBus8_Baud.SelectedIndex = 0
            '  Set default values for poll timeout controls
            nudBus1_PollTO.Value = 5
            nudBus2_PollTO.Value = 5
            nudBus3_PollTO.Value = 5
            nudBus4_PollTO.Value = 5
            nudBus5_PollTO.Value = 5
            nudBus6_PollTO.Value = 5
            nudBus7_PollTO.Value = 5
            nudBus8_PollTO.Value = 5
            '  Set default values for read timeout controls
            txtBus1_ReadTO.Text = "1500"
            txtBus2_ReadTO.Text = "1500"
            txtBus3_ReadTO.Text = "1500"
            txtBus4_ReadTO.Text = "1500"
            txtBus5_ReadTO.Text = "1500"
            txtBus6_ReadTO.Text = "1500"
            txtBus7_ReadTO.Text = "1500"
            txtBus8_ReadTO.Text = "1500"
            '  Set default values for send time control
            txtBus1_SndTime.Text = "50"
            txtBus2_SndTime.Text = "50"
            txtBus3_SndTime.Text = "50"
            txtBus4_SndTime.Text = "50"
            txtBus5_SndTime.Text = "50"
            txtBus6_SndTime.Text = "50"
            txtBus7_SndTime.Text = "50"
            txtBus8_SndTime.Text = "50"
        Catch ex As Exception
            Call WriteLog(2, "<fMSvrSettings : SetDefaultValue> Error : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True unless Open throws. The failure reason is only written to the log, not shown to
    ''' the user.
    ''' </summary>
    Private Function TestDBConn() As Boolean
        Dim DbConnection As String
        Dim ADOSQLConn As System.Data.SqlClient.SqlConnection

        TestDBConn = True
        ' The server is taken from the combobox text, so a name typed by hand is tested as well as
        ' a listed one.
        DbConnection = _
            "SERVER=" & cboDBLoc.Text & _
            ";DATABASE=VelraVik; USER ID=LORVARENSol08; Password=<SERVICE_LOGIN_PASSWORD>;" & _
            "Trusted_Connection=False"
        ADOSQLConn = New SqlClient.SqlConnection()
        ' Controls are disabled and the panel is shown before Open, because Open blocks the UI
        ' thread until it connects or times out.
        Call SetControls(False)
        txtMsgDB.Text = TestDB
        pnlDBSearching.Visible = True
        ' Lets the disabled state and the panel repaint before the blocking Open. Without it they
        ' would not appear until the test was over.
        Application.DoEvents()
        Try
            ADOSQLConn.ConnectionString = DbConnection
            ADOSQLConn.Open()
        Catch Ex As Exception
            TestDBConn = False
            Call WriteLog(2, "TestDBConn - " & Ex.Message)
        Finally
            ' SqlConnection.Close does nothing on a connection that never opened, so it is called
            ' in every case.
            ADOSQLConn.Close()
        End Try
        Call SetControls(True)
        pnlDBSearching.Visible = False
        ' Lets the form repaint with the panel hidden and the controls enabled again.
        Application.DoEvents()
    End Function

    ''' <summary>
    ''' Order matters: write the defaults to the file, reload them into MCurrentParam, then refill
    ''' the form. If either step fails, MCurrentParam and the form keep their current values.
    ''' </summary>
    Private Sub RestoreDefaultSettings()
        Try
            If RestoreDefaultConfig(CrtAppPath) = False Then
                MsgBox("Unable to save configuration file with default settings", MsgBoxStyle.Exclamation, "")
                Call WriteLog(2, "RestoreDefaultSettings - Unable to save default settings to the configuration file")
                Exit Sub
            End If
            ' Reloading from the file, instead of setting the values in code, makes the form show
            ' exactly what was written.
            If MConfig.LoadConfigSettings(CrtAppPath, MCurrentParam) = False Then
                MsgBox("Unable to retrieve default settings from the configuration file", MsgBoxStyle.Exclamation, "")
                Call WriteLog(2, "RestoreDefaultSettings - Unable to retrieve settings from the configuration file")
                Exit Sub
            End If
            MsgBox("Restore to default settings completed successfully", MsgBoxStyle.Information, "")
            ' The success message comes first, so it appears even if refilling the controls then
            ' fails, since that error is only logged.
            Call LoadConfigSettings()
        Catch ex As Exception
            Call WriteLog(2, "<fMSvrSettings : RestoreDefaultSettings> Error : " & ex.Message)
        End Try
    End Sub
#End Region

End Class
