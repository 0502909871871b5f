' Lets the operator edit and save the server's configuration, and reads card-command files that
' are processed on a worker thread. SaveConfigSettings fills in defaults for empty inputs and
' writes them through MConfig. If every write succeeds it reloads MCurrentParam from the file.
' SetFunctionsVisible and the check-box handlers switch the optional export and card-command
' groups on or off. ProcessUpdateCardCommand waits for any earlier batch to finish, and
' ReadCardCommandFromFile then loads the file's lines into CardCommandList. ProcessCardCommand
' runs on ThCardCmd and works through that list. It shares GotCardCmd and CardCmdFilePath with the
' reader, then clears the list and deletes the file it came from.
Imports System.IO
Imports System.Threading

Partial Public Class fMSvrSettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the form's values to the configuration file at CrtAppPath in a fixed order: database
    ''' path, then bus settings, export-attendance settings and card-command settings. MCurrentParam
    ''' is reloaded only when no step has failed.
    ''' </summary>
    Private Sub SaveConfigSettings()
        ' Only a failed bus-settings save sets this flag. A failed database-path save skips the
        ' whole Else branch instead.
        Dim ErrFlag As Boolean = False
        Dim ChkBox As CheckBox

        ' An unselected baud box falls back to its first item, so SelectedItem is not Nothing when
        ' it is passed to SaveBusSettings.
        If cboBus1_Baud.SelectedIndex = -1 Then cboBus1_Baud.SelectedIndex = 0
        If cboBus2_Baud.SelectedIndex = -1 Then cboBus2_Baud.SelectedIndex = 0
        If cboBus3_Baud.SelectedIndex = -1 Then cboBus3_Baud.SelectedIndex = 0
        If cboBus4_Baud.SelectedIndex = -1 Then cboBus4_Baud.SelectedIndex = 0
        If cboBus5_Baud.SelectedIndex = -1 Then cboBus5_Baud.SelectedIndex = 0
        If cboBus6_Baud.SelectedIndex = -1 Then cboBus6_Baud.SelectedIndex = 0
        If cboBus7_Baud.SelectedIndex = -1 Then cboBus7_Baud.SelectedIndex = 0
        If cboBus8_Baud.SelectedIndex = -1 Then cboBus8_Baud.SelectedIndex = 0

        ' An empty read-timeout box is saved as 1500. The value is written back into the box, so
        ' the user sees what was stored.
        If txtBus1_ReadTO.Text = "" Then txtBus1_ReadTO.Text = "1500"
        If txtBus2_ReadTO.Text = "" Then txtBus2_ReadTO.Text = "1500"
        If txtBus3_ReadTO.Text = "" Then txtBus3_ReadTO.Text = "1500"
        If txtBus4_ReadTO.Text = "" Then txtBus4_ReadTO.Text = "1500"
        If txtBus5_ReadTO.Text = "" Then txtBus5_ReadTO.Text = "1500"
        If txtBus6_ReadTO.Text = "" Then txtBus6_ReadTO.Text = "1500"
        If txtBus7_ReadTO.Text = "" Then txtBus7_ReadTO.Text = "1500"
        If txtBus8_ReadTO.Text = "" Then txtBus8_ReadTO.Text = "1500"

        ' An empty send-time box is saved as 50. Text that is not empty is passed on as typed,
        ' with no numeric check here.
        If txtBus1_SndTime.Text = "" Then txtBus1_SndTime.Text = "50"
        If txtBus2_SndTime.Text = "" Then txtBus2_SndTime.Text = "50"
        If txtBus3_SndTime.Text = "" Then txtBus3_SndTime.Text = "50"
        If txtBus4_SndTime.Text = "" Then txtBus4_SndTime.Text = "50"
        If txtBus5_SndTime.Text = "" Then txtBus5_SndTime.Text = "50"
        If txtBus6_SndTime.Text = "" Then txtBus6_SndTime.Text = "50"
        If txtBus7_SndTime.Text = "" Then txtBus7_SndTime.Text = "50"
        If txtBus8_SndTime.Text = "" Then txtBus8_SndTime.Text = "50"

        Try

            ' When the database path cannot be written, nothing else is saved. The user sees only
            ' this message.
            If Not MConfig.SaveDatabasePath(CrtAppPath, cboDBLoc.Text) Then
                MsgBox("Unable save database path settings to the configuration file", MsgBoxStyle.Exclamation)

            Else
                ' The arguments follow a fixed order: eight ports, eight baud rates, eight poll
                ' timeouts, eight read timeouts, then eight send times, each for bus 1 to 8.
                If Not MConfig.SaveBusSettings(CrtAppPath, _
                                                cboBus1_Port.SelectedItem.ToString(), _
                                                cboBus2_Port.SelectedItem.ToString(), _
                                                cboBus3_Port.SelectedItem.ToString(), _
                                                cboBus4_Port.SelectedItem.ToString(), _
                                                cboBus5_Port.SelectedItem.ToString(), _
                                                cboBus6_Port.SelectedItem.ToString(), _
                                                cboBus7_Port.SelectedItem.ToString(), _
                                                cboBus8_Port.SelectedItem.ToString(), _
                                                cboBus1_Baud.SelectedItem.ToString(), _
                                                cboBus2_Baud.SelectedItem.ToString(), _
                                                cboBus3_Baud.SelectedItem, _
                                                cboBus4_Baud.SelectedItem, _
                                                cboBus5_Baud.SelectedItem, _
                                                cboBus6_Baud.SelectedItem, _
                                                cboBus7_Baud.SelectedItem, _
                                                cboBus8_Baud.SelectedItem, _
                                                nudBus1_PollTO.Value.ToString(), _
                                                nudBus2_PollTO.Value.ToString(), _
                                                nudBus3_PollTO.Value.ToString(), _
                                                nudBus4_PollTO.Value.ToString(), _
                                                nudBus5_PollTO.Value.ToString(), _
                                                nudBus6_PollTO.Value.ToString(), _
                                                nudBus7_PollTO.Value.ToString(), _
                                                nudBus8_PollTO.Value.ToString(), _
                                                txtBus1_ReadTO.Text, _
                                                txtBus2_ReadTO.Text, _
                                                txtBus3_ReadTO.Text, _
                                                txtBus4_ReadTO.Text, _
                                                txtBus5_ReadTO.Text, _
                                                txtBus6_ReadTO.Text, _
                                                txtBus7_ReadTO.Text, _
                                                txtBus8_ReadTO.Text, _
                                                txtBus1_SndTime.Text, _
                                                txtBus2_SndTime.Text, _
                                                txtBus3_SndTime.Text, _
                                                txtBus4_SndTime.Text, _
                                                txtBus5_SndTime.Text, _
                                                txtBus6_SndTime.Text, _
                                                txtBus7_SndTime.Text, _
                                                txtBus8_SndTime.Text) Then


                    MsgBox("Unable to save Bus settings to the configuration file", MsgBoxStyle.Exclamation)
                    ' The steps below still run after this failure. The only effect of the flag is
                    ' to skip the reload and the success message.
                    ErrFlag = True
                End If

                ' export user data attendance transaction

                ChkBox = chkExportAttdTrans
                ' The export path is trimmed before saving, and its return value is not checked,
                ' so a failure here does not set ErrFlag.
                MConfig.SaveExportAttdTransaction(CrtAppPath, ChkBox.Checked, txtPathExportAttdTrans.Text.Trim)


                ' update card command

                If chkEnCardCmd.Checked Then

                    ' When enabled with a blank path, only a message is shown, and the
                    ' card-command settings in the file stay unchanged.
                    If Trim(txtEnCardCmd.Text) = "" Then
                        MsgBox("Unable to save Card Update Command settings to configuration file. Please select the Card Command file location.", _
                               MsgBoxStyle.Exclamation)
                    Else
                        ' The text box holds a full file path, so Parent gives the folder and Name
                        ' gives the file. For example, C:\cmd\cards.txt is saved as folder C:\cmd
                        ' and file cards.txt.
                        Dim FileDir As DirectoryInfo = New DirectoryInfo(txtEnCardCmd.Text)
                        ' enable card update command; save path,filename, Time interval in minute to check file
                        MConfig.SaveCardCommand(CrtAppPath, _
                                                chkEnCardCmd.Checked, _
                                                FileDir.Parent.FullName, _
                                                FileDir.Name, _
                                                Convert.ToInt32(nudEnCardCommand.Value))
                    End If


                Else
                    'disable card update command 
                    MConfig.SaveCardCommand(CrtAppPath, chkEnCardCmd.Checked, "", "", 5)

                End If

                ' The reload refreshes MCurrentParam, so later reads such as
                ' chkEnCardCmd_CheckedChanged see the values just saved.
                If ErrFlag = False Then

                    ' reload config; reload all parameter from the file
                    If Not MConfig.LoadConfigSettings(CrtAppPath, MCurrentParam) Then
                        MsgBox("Unable to retrieve saved settings from the file", MsgBoxStyle.Exclamation)
                        ' When the reload fails, the form result is not set to OK and Updated
                        ' stays as it was.
                        Exit Sub
                    End If

                    MsgBox("Save setting completed successfully", MsgBoxStyle.Information)
                    ' indicate settings has been updated 
                    RsltFormClose = DialogResult.OK
                    ' These are set only on a full successful save and reload, to mark that the
                    ' settings were updated.
                    Updated = True
                End If

            End If

        Catch ex As Exception
            ' Any exception, such as a port box with nothing selected, ends the save at that
            ' point. It is logged at level 2, and no message box is shown.
            MLog.WriteLog(2, "<fMSvrSettings : SaveConfigSettings> Error : " & ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' MsgType 0 paints the box red and 1 restores the normal control color. Any other value leaves
    ''' the previous color but still replaces the text.
    ''' </summary>
    Private Sub SetMessage(ByVal MsgType As Integer, ByVal Msg As String)
        ' display standard message 
        Select Case MsgType
            Case 0 'error
                txtMsg.BackColor = Color.Red
            Case 1 'info
                txtMsg.BackColor = SystemColors.Control
        End Select

        txtMsg.Text = Msg

    End Sub

    ''' <summary>
    ''' Clears all 41 change flags, indexes 0 to 40, the same range that IsParamChanged reads.
    ''' </summary>
    Private Sub ResetParamFlag()
        ' reset parameter change flag

        Try
            For z As Integer = 0 To 40
                ParamChanged(z) = False
            Next
        Catch ex As Exception
            MLog.WriteLog(2, "<fMSvrSettings : ResetParamFlag> Error : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when any of the 41 flags is set. The non-short-circuit Or reads every index
    ''' each time.
    ''' </summary>
    Private Function IsParamChanged() As Boolean
        Dim Rslt As Boolean = False

        Try
            ' return true if parameter setting changes

            Rslt = _
            (ParamChanged(0) Or _
             ParamChanged(1) Or _
             ParamChanged(2) Or _
             ParamChanged(3) Or _
             ParamChanged(4) Or _
             ParamChanged(5) Or _
             ParamChanged(6) Or _
             ParamChanged(7) Or _
             ParamChanged(8) Or _
             ParamChanged(9) Or _
             ParamChanged(10) Or _
             ParamChanged(11) Or _
             ParamChanged(12) Or _
             ParamChanged(13) Or _
             ParamChanged(14) Or _
             ParamChanged(15) Or _
             ParamChanged(16) Or _
             ParamChanged(17) Or _
             ParamChanged(18) Or _
             ParamChanged(19) Or _
             ParamChanged(20) Or _
             ParamChanged(21) Or _
             ParamChanged(22) Or _
             ParamChanged(23) Or _
             ParamChanged(24) Or _
             ParamChanged(25) Or _
             ParamChanged(26) Or _
             ParamChanged(27) Or _
             ParamChanged(28) Or _
             ParamChanged(29) Or _
             ParamChanged(30) Or _
             ParamChanged(31) Or _
             ParamChanged(32) Or _
             ParamChanged(33) Or _
             ParamChanged(34) Or _
             ParamChanged(35) Or _
             ParamChanged(36) Or _
             ParamChanged(37) Or _
             ParamChanged(38) Or _
             ParamChanged(39) Or _
             ParamChanged(40))

            IsParamChanged = Rslt
        Catch ex As Exception
            MLog.WriteLog(2, "<fMSvrSettings : IsParamChanged> Error : " & ex.Message)
            ' If reading the flags throws, Rslt has not been assigned yet, so the function logs
            ' the error and returns False.
            IsParamChanged = Rslt

        End Try

    End Function

    ''' <summary>
    ''' Enables the card-command inputs to match the check box. On enabling, it fills them from
    ''' MCurrentParam; on disabling, it clears them.
    ''' </summary>
    Private Sub chkEnCardCmd_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEnCardCmd.CheckedChanged
        ' update card command process check 
        Dim Flag As Boolean = chkEnCardCmd.Checked

        ' show / hide update card command settings
        txtEnCardCmd.Enabled = Flag
        btnEnCardCmd.Enabled = Flag
        nudEnCardCommand.Enabled = Flag
        btnProcessCard.Enabled = Flag

        If Flag = False Then
            txtEnCardCmd.Text = ""
            ' Minimum is lowered before Value is set to 0, because NumericUpDown rejects a Value
            ' below its Minimum.
            nudEnCardCommand.Minimum = 0
            nudEnCardCommand.Value = 0

        Else

            ' The full path is shown only when both the folder and the file name are stored.
            ' Otherwise the box stays empty so the user must browse.
            If MCurrentParam.PathSaveCardCommand = "" Then
                txtEnCardCmd.Text = ""
            Else
                If MCurrentParam.CardCommandFilename = "" Then
                    txtEnCardCmd.Text = ""
                Else
                    ' Joins the folder and file name with a backslash, the reverse of the
                    ' DirectoryInfo split in SaveConfigSettings.
                    txtEnCardCmd.Text = MCurrentParam.PathSaveCardCommand & "\" & MCurrentParam.CardCommandFilename
                End If
            End If

            ' Raising Minimum to 1 also lifts a Value of 0 up to 1 before the value below is
            ' applied.
            nudEnCardCommand.Minimum = 1
            If MCurrentParam.IntCardCommand.ToString = "" Or _
                MCurrentParam.IntCardCommand = 0 Then
                ' A stored interval of 0 shows as 5, the same default that SaveConfigSettings
                ' writes when the feature is disabled.
                nudEnCardCommand.Value = 5
            Else
                nudEnCardCommand.Value = MCurrentParam.IntCardCommand
            End If

        End If

    End Sub

    ''' <summary>
    ''' Lets the user choose a .txt file, starting from C:\. When the dialog is cancelled, the text
    ''' box keeps its previous path.
    ''' </summary>
    Private Sub btnEnCardCmd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnCardCmd.Click
        ofdCardCommand.InitialDirectory = "C:\"
        ofdCardCommand.Filter = "Text Files|*.txt"

        If ofdCardCommand.ShowDialog = DialogResult.OK Then
            txtEnCardCmd.Text = ofdCardCommand.FileName

        End If

    End Sub

    ''' <summary>
    ''' Chooses one of four layouts from the string flags ShowExportAttdTrans and
    ''' ShowCardUpdateCommand, moving the buttons and resizing the form to fit the visible groups.
    ''' </summary>
    Private Sub SetFunctionsVisible()
        Try

            With MCurrentParam
                ' show / hide export attendance and card update command settings


                If .ShowExportAttdTrans = "0" And .ShowCardUpdateCommand = "1" Then
                    gboExportAttdTrans.Enabled = False
                    gboExportAttdTrans.Visible = False
                    gboCardUpdateCmd.Enabled = True
                    gboCardUpdateCmd.Visible = True
                    ' When only the card-command group shows, it moves up into the slot the export
                    ' group would take, and the buttons move to sit below it.
                    gboCardUpdateCmd.Location = New Point(12, 454)
                    gboCardUpdateCmd.BringToFront()
                    btnSave.Location = New Point(95, 578)
                    btnRestore.Location = New Point(263, 578)
                    btnExit.Location = New Point(431, 578)
                    Me.Size = New Size(644, 655)


                ElseIf .ShowExportAttdTrans = "1" And .ShowCardUpdateCommand = "0" Then
                    gboCardUpdateCmd.Enabled = False
                    gboCardUpdateCmd.Visible = False
                    gboExportAttdTrans.Enabled = True
                    gboExportAttdTrans.Visible = True
                    gboExportAttdTrans.Location = New Point(12, 453)
                    gboExportAttdTrans.BringToFront()
                    btnSave.Location = New Point(95, 547)
                    btnRestore.Location = New Point(263, 547)
                    btnExit.Location = New Point(431, 547)
                    Me.Size = New Size(644, 623)

                ' When both groups show, the group and button positions are left unchanged and
                ' only the form height grows to 740.
                ElseIf .ShowExportAttdTrans = "1" And .ShowCardUpdateCommand = "1" Then
                    gboCardUpdateCmd.Enabled = True
                    gboCardUpdateCmd.Visible = True
                    gboExportAttdTrans.Enabled = True
                    gboExportAttdTrans.Visible = True
                    Me.Size = New Size(644, 740)

                Else
                    ' Any other pair of flag values, including values other than "0" or "1", hides
                    ' both groups and uses the smallest form, 542 high.
                    gboExportAttdTrans.Enabled = False
                    gboExportAttdTrans.Visible = False
                    gboCardUpdateCmd.Enabled = False
                    gboCardUpdateCmd.Visible = False
                    btnSave.Location = New Point(95, 461)
                    btnRestore.Location = New Point(263, 461)
                    btnExit.Location = New Point(431, 461)

                    Me.Size = New Size(644, 542)
                End If
            End With


            ' Processes pending window messages so the new sizes and positions are painted before
            ' the method returns.
            Application.DoEvents()

        Catch ex As Exception
            MLog.WriteLog(2, "<fMSvrSettings : SetFunctionsVisible> Error : " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The export path box and its folder button can be used only while export is ticked.
    ''' </summary>
    Private Sub chkExportAttdTrans_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkExportAttdTrans.CheckedChanged
        Dim Flag As Boolean = chkExportAttdTrans.Checked
        txtPathExportAttdTrans.Enabled = Flag
        btnSelect_AttdTransFileFolder.Enabled = Flag
    End Sub

    Private Sub btnProcessCard_Click(sender As System.Object, e As System.EventArgs) Handles btnProcessCard.Click
        ProcessUpdateCardCommand()
    End Sub

    ''' <summary>
    ''' Runs on the UI thread from the Process button. It starts a new batch only when the file in
    ''' the text box exists; a missing file is ignored without a message.
    ''' </summary>
    Private Sub ProcessUpdateCardCommand()
        Dim CardCommandFilePath As String = Trim(txtEnCardCmd.Text)

        Try

            ' A batch still being processed is finished first, so a second click does not read
            ' into its list while it runs.
            If ThCardCmd IsNot Nothing Then ThCardCmd.Join()
            ' Join can block the UI until the earlier batch ends, and CardCommandList has been
            ' cleared by then, so the new batch starts empty.
            If My.Computer.FileSystem.FileExists(CardCommandFilePath) Then
                ReadCardCommandFromFile(CardCommandFilePath)
            End If
        Catch ex As Exception
            ' Errors are written to the card-command log in
            ' MSvr2.MSvrCfgParam.PathSaveCardCommand, not in MCurrentParam.
            MLog.WriteCardCommandLog(MSvr2.MSvrCfgParam.PathSaveCardCommand, 2, "<Card Command Timer>" & ex.Message)
        End Try

    End Sub

#Region "Read Card Command "


    ''' <summary>
    ''' Reads every line of the file into CardCommandList while holding the list's lock. It then
    ''' starts ThCardCmd only if at least one line was read.
    ''' </summary>
    Private Sub ReadCardCommandFromFile(ByVal CardCommandFilePath As String)
        Dim CmdFileReader As StreamReader = Nothing
        Dim DataRead As String
        Dim ErrorFlag As Boolean = False

        Monitor.Enter(CardCommandList)

        Try

            Dim CardCommandPath As String = Path.GetDirectoryName(CardCommandFilePath)
            ' The file is opened for read and write access, so a file another process holds in a
            ' conflicting mode raises an exception, which goes to the message box and the log.
            CardCmdFileStrm = New FileStream(CardCommandFilePath, FileMode.Open, FileAccess.ReadWrite)
            CmdFileReader = New StreamReader(CardCmdFileStrm)

            ' read all command from the card command file
            DataRead = CmdFileReader.ReadLine
            While Not DataRead Is Nothing
                CardCommandList.Add(DataRead)
                DataRead = CmdFileReader.ReadLine
                ' Pauses 10 ms per line, so for example a 500-line file takes at least five
                ' seconds to read.
                Thread.Sleep(10)
            End While

            ' there is card command
            If CardCommandList.Count > 0 Then
                ' GotCardCmd and CardCmdFilePath are the state shared with the worker. They are
                ' set before Start so the worker sees them on its first pass.
                GotCardCmd = True
                CardCmdFilePath = CardCommandFilePath

                ' start card command processing
                ThCardCmd = New Thread(AddressOf ProcessCardCommand)
                ThCardCmd.Start()
            End If

        Catch ex As Exception
            ErrorFlag = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, "WELBETRA Card Command")
            MLog.WriteCardCommandLog(MSvr2.MSvrCfgParam.PathSaveCardCommand, 2, "<Read Command File>" & ex.Message)

        Finally
            ' The lock is released before the reader and stream are closed. By this time the
            ' worker thread may already be running.
            Monitor.Exit(CardCommandList)

            If Not CmdFileReader Is Nothing Then
                CmdFileReader.Close()
                CmdFileReader.Dispose()
            End If

            ' CardCmdFileStrm is a field, so it is closed here whether or not the worker has
            ' started.
            If Not CardCmdFileStrm Is Nothing Then
                CardCmdFileStrm.Close()
                CardCmdFileStrm.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Runs on ThCardCmd. It processes every line in CardCommandList once, then clears the list and
    ''' the flag, deletes the source file and ends the thread.
    ''' </summary>
    Private Sub ProcessCardCommand()
        ' The card fields are declared once, outside the loop, so a field the current command does
        ' not set keeps the value from the previous line.
        Dim CardData() As String = Nothing
        Dim x As Integer = 0

        ' card fields to store data read from the file
        Dim CardNo As String = ""
        Dim Expiry As String = ""
        Dim AccessLvl As String = ""
        Dim LiftLvl As String = ""
        Dim CardType As String = ""
        Dim Pin As String = ""
        Dim StaffNo As String = ""
        Dim SpecialFeature As String = ""
        Dim SkipAPB As String = ""


        ' process card command from the file
        While MSvr2.mProcActive

            ' While GotCardCmd is False, the loop repeats without waiting until the flag is set or
            ' mProcActive becomes False. If mProcActive is already False, the thread ends without
            ' processing or deleting anything.
            If GotCardCmd Then

                For x = 0 To CardCommandList.Count - 1

                    ' split command data by delimiter "|"
                    ' data format :    CommandCode|CardNo|StaffNo|CardType|Expiry|AccessLevel|LiftAccessLevel|PIN|Special Features|Skip Antipassback
                    CardData = CardCommandList(x).Split(New Char() {"|"c})
                    ' A short line gets empty fields up to the ten of CA. Each command's last field
                    ' is required, so the checks below reject the line and the batch goes on.
                    ReDim Preserve CardData(Math.Max(CardData.Length - 1, 9))

                    ' identify Command type 
                    Select Case CardData(0)
                        ' Each command code reads a different number of fields. Only CA uses all
                        ' ten positions.
                        Case "CU"
                            ' CU = Card Update : Update Expiry date
                            ' format : CU|Card no|Expiry
                            CardNo = CardData(1)
                            Expiry = CardData(2)

                        Case "CM"
                            ' CM = Card Modify : modify access right and expiry date
                            ' format : CM|Card no|Staff no|Expiry|AccessLevel|Lift AccessLevel|Skip Antipassback
                            CardNo = CardData(1)
                            StaffNo = CardData(2)
                            Expiry = CardData(3)
                            AccessLvl = CardData(4)
                            LiftLvl = CardData(5)
                            SkipAPB = CardData(6)

                        Case "CA"
                            ' CA = Card Add : add a new card
                            ' format : CA|Card no|Staff no|Card Type|PIN|Expiry|Access Level|Lift Access Level|Special Feature|Skip Antipassback 
                            CardNo = CardData(1)
                            StaffNo = CardData(2)
                            CardType = CardData(3)
                            Pin = CardData(4)
                            Expiry = CardData(5)
                            AccessLvl = CardData(6)
                            LiftLvl = CardData(7)
                            SpecialFeature = CardData(8)
                            SkipAPB = CardData(9)

                        ' An unknown code is logged, and the line still continues to the checks
                        ' below with the fields it kept.
                        Case Else
                            MLog.WriteCardCommandLog(MSvr2.MSvrCfgParam.PathSaveCardCommand, 2, "<Process Command> Invalid Command : " & CardCommandList.Item(x))
                    End Select

                    ' Short card numbers are left-padded with zeros to six digits. For example,
                    ' 123 becomes 000123 and an empty value becomes 000000, while 1234567 stays as
                    ' it is.
                    If CardNo = "" Then
                        CardNo = "000000"
                    ElseIf CardNo.Length < 6 Then
                        CardNo = CardNo.PadLeft(6, "0"c)
                    End If

                    ' ErrCode starts at 0 for each line and is read after CheckCardCommandValues
                    ' to choose which message to log.
                    Dim ErrCode As Byte = 0
                    Dim ErrMsg As String = ""

                    ' A line that passes the checks is applied by PerformCardCommandProcessing. A
                    ' line that fails is only logged, and processing moves on to the next line.
                    If CheckCardCommandValues(CardData(0), ErrCode, CardNo, StaffNo, Pin, Expiry, AccessLvl, LiftLvl, SkipAPB, CardType, SpecialFeature) Then
                        PerformCardCommandProcessing(CardData(0), CardNo, StaffNo, Pin, Expiry, AccessLvl, LiftLvl, SkipAPB, CardType, SpecialFeature)
                    Else
                        ' The same ErrCode means different things for different commands. For
                        ' example, code 1 means the card is missing for CU and CM, but already
                        ' present for CA.
                        If CardData(0) = "CU" Then
                            If ErrCode = 1 Then
                                ErrMsg = "<Process Command> Card no. does not exist : " & CardNo

                            ElseIf ErrCode = 5 Then
                                ErrMsg = "<Process Command> Invalid expiry date : " & Expiry
                            End If

                        ElseIf CardData(0) = "CM" Then
                            If ErrCode = 1 Then
                                ErrMsg = "<Process Command> Card no. does not exist : " & CardNo

                            ElseIf ErrCode = 2 Then
                                ErrMsg = "<Process Command> Staff no. does not exist : " & StaffNo

                            ElseIf ErrCode = 3 Then
                                ErrMsg = "<Process Command> Accessibility does not exist : " & AccessLvl

                            ElseIf ErrCode = 4 Then
                                ErrMsg = "<Process Command> Lift Accessibility does not exist : " & LiftLvl

                            ElseIf ErrCode = 5 Then
                                ErrMsg = "<Process Command> Invalid expiry date : " & Expiry

                            ElseIf ErrCode = 6 Then
                                ErrMsg = "<Process Command> Skip Antipassback value incorrect : " & SkipAPB
                            End If

                        ElseIf CardData(0) = "CA" Then
                            If ErrCode = 1 Then
                                ErrMsg = "<Process Command> Card no. already exist in database : " & CardNo

                            ElseIf ErrCode = 2 Then
                                ErrMsg = "<Process Command> Staff no. does not exist : " & StaffNo

                            ElseIf ErrCode = 3 Then
                                ErrMsg = "<Process Command> Accessibility does not exist : " & AccessLvl

                            ElseIf ErrCode = 4 Then
                                ErrMsg = "<Process Command> Lift Accessibility does not exist : " & LiftLvl

                            ElseIf ErrCode = 5 Then
                                ErrMsg = "<Process Command> Invalid expiry date : " & Expiry

                            ElseIf ErrCode = 6 Then
                                ErrMsg = "<Process Command> Skip Antipassback value incorrect : " & SkipAPB

                            ElseIf ErrCode = 7 Then
                                ErrMsg = "<Process Command> Card Type does not exist : " & SpecialFeature

                            ElseIf ErrCode = 8 Then
                                ErrMsg = "<Process Command> PIN is incorrect : " & CardType
                            End If
                        End If

                        ' An ErrCode with no matching branch leaves ErrMsg empty, so an empty
                        ' error entry is logged.
                        MLog.WriteCardCommandLog(MSvr2.MSvrCfgParam.PathSaveCardCommand, 2, ErrMsg)

                    End If
                Next

                ' erase command from arraylist 
                CardCommandList.Clear()

                ' The list is cleared and the flag reset before the file is deleted, so the next
                ' ReadCardCommandFromFile starts from an empty list.
                GotCardCmd = False

                ' delete file 
                DeleteCardCommandFile()

                ' The thread ends after one batch, so each new file needs a new ThCardCmd started
                ' by ReadCardCommandFromFile.
                Exit Sub

            End If

        End While
    End Sub

    ''' <summary>
    ''' This runs on the worker thread and deletes the file the batch was read from, whatever the
    ''' text box holds by then.
    ''' </summary>
    Private Sub DeleteCardCommandFile()

        ' If the file is already gone, nothing is deleted and nothing is logged.
        If File.Exists(CardCmdFilePath) Then

            ' file exist 
            Try

                ' A failed delete, for example when another process has the file open, is logged.
                ' The file then stays in place and could be read again.
                File.Delete(CardCmdFilePath)

            Catch ex As Exception
                MLog.WriteCardCommandLog(MSvr2.MSvrCfgParam.PathSaveCardCommand, 2, "<DeleteCardCommandFile> Error : Delete processed card command file failed. Exception : " & ex.Message)

            End Try

        End If

    End Sub


#End Region


End Class
