' Handles two setup panels on the system setup form: the database server connection settings and
' the company name with its eight customer codes. Each panel switches between display and edit
' mode through SetServerControl or SetCompanyControl. Those routines enable or lock the inputs and
' bring the matching button pair to the front. On the server side, Edit saves the current values,
' Select lists SQL Server instances and Update saves and reloads the configuration. On the company
' side, Update writes to the SystemInformation table, and returning to display mode reads it back.
' Errors are written through LOG.WriteErrLog and are not passed on to the caller.
Partial Public Class frmSysSetup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The combo is cleared before the search so that repeated searches do not pile up entries.
    ''' GetSQLSvrList catches its own exceptions, so the search message is hidden again when it
    ''' returns.
    ''' </summary>
    Private Sub btnSlctDataLoc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSlctDataLoc.Click
        Try
            cboConfig_SQLSvr.Items.Clear()
            Search_Msg.Visible = True
            GetSQLSvrList()
            Search_Msg.Visible = False

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmSystemSetup -  btnSlctDataLoc_Click : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The Ignore result tells the caller the form was just closed, unlike the OK or Cancel results
    ''' that btnUpdate_SvrData_Click sets after a save.
    ''' </summary>
    Private Sub btnClose_SvrData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose_SvrData.Click
        Me.DialogResult = Windows.Forms.DialogResult.Ignore
        Me.Close()
    End Sub

    ''' <summary>
    ''' Restores the values that btnEdit_Click captured in PrevIP and PrevDBPath, which are assigned
    ''' only there in this file.
    ''' </summary>
    Private Sub btnCancel_SvrData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel_SvrData.Click
        SetServerControl("D"c)
        txtServerLoc.Text = PrevIP
        cboConfig_SQLSvr.Text = PrevDBPath
    End Sub

    ''' <summary>
    ''' The steps are: require a database location, fill defaults, confirm, save, reload the
    ''' configuration, then choose how the form ends.
    ''' </summary>
    Private Sub btnUpdate_SvrData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate_SvrData.Click
        Try
            Dim Result As Integer

            'check if database location is not empty
            If cboConfig_SQLSvr.Text = "" Then
                MsgBox("Please select the Database Location.")
                Exit Sub
            End If

            'check if ip address is not empty
            If txtServerLoc.Text = "" Then
                ' A blank server address falls back to the loopback address.
                txtServerLoc.Text = "127.0.0.1"
            End If

            If cboConfig_SQLSvr.Text = "" Then
                cboConfig_SQLSvr.Text = "(local)\SQLEXPRESS"
            End If

            'update now
            Result = MsgBox("Are you sure you want to update?", MsgBoxStyle.YesNo, "")

            ' Result is an Integer holding the MsgBox answer, so it is compared with the
            ' MsgBoxResult value.
            If Result = MsgBoxResult.Yes Then

                'Configuration Parameters
                If txtMaxConnRetry.Text = "" Then txtMaxConnRetry.Text = 3
                ' Blank retry fields get the defaults of 3 retries and a delay of 10. The integers
                ' are implicitly converted to text when assigned.
                If txtConnRetryDelay.Text = "" Then txtConnRetryDelay.Text = 10

                ' Besides the server and database location, the retry settings and flags are
                ' saved. The floor count from nudTotalFlr_VS is also saved. CInt throws on
                ' non-numeric text, which lands in the Catch so nothing is saved.
                If mycc.SaveConfigParams(CurrentAppPath, txtServerLoc.Text, cboConfig_SQLSvr.Text, False, False, txtMaxConnRetry.Text, txtConnRetryDelay.Text, _
                                         SMyKadFlag, SCPIOBoard, CInt(nudTotalFlr_VS.Text.Trim)) = False Then
                    MsgBox("Unable to save settings!")
                    Exit Sub
                End If

                ' The panel returns to display mode only after a successful save. A failed save
                ' leaves it in edit mode.
                SetServerControl("D"c)

                ' Both branches reload the saved configuration and point SQL.DBServer at the new
                ' location, so later queries use it. Only a non-initial login writes
                ' AuditTrail(0).
                If InitialLogin = True Then
                    myConfig = mycc.LoadConfigParam(CurrentAppPath)
                    SQL.DBServer = myConfig.VelraVikSQLPath
                Else
                    myConfig = mycc.LoadConfigParam(CurrentAppPath)
                    SQL.DBServer = myConfig.VelraVikSQLPath
                    Call AuditTrail(0)
                End If
            Else
                Exit Sub
            End If

            ' During initial login the form closes straight away without the restart prompt.
            If InitialLogin = True Then
                Me.Close()
            Else
                ' CrtDBPath is compared with the newly saved location. If they match, no
                ' DialogResult is set and the form stays open. Answering Yes sets OK, which the
                ' caller receives as the restart choice.
                If cboConfig_SQLSvr.Text <> CrtDBPath Then
                    Result = MsgBox("You have change the database location. It is recommended that you restart the application. Do you wish to restart now?", MsgBoxStyle.YesNo, FrmTitle)
                    If Result = MsgBoxResult.Yes Then
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                    Else
                        MsgBox("Some of the information might not have been updated and might still be using the data from the old database", MsgBoxStyle.Information, FrmTitle)
                        ' set this form to cancel.. coz there are some info that won't be updated at this form 
                        ' and the config in DB is not updated yet because the dbPath is not updated 
                        Me.DialogResult = Windows.Forms.DialogResult.Cancel

                    End If
                End If
            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmSystemSetup - btnUpdate_SvrData_Click : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Snapshot the values before unlocking so that Cancel can put them back.
    ''' </summary>
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit_SvrData.Click
        PrevIP = txtServerLoc.Text
        PrevDBPath = cboConfig_SQLSvr.Text

        SetServerControl("E"c)
    End Sub

    ''' <summary>
    ''' "(local)" is always added first. Each row from GetDataSources then adds its ServerName, with
    ''' "\InstanceName" appended when the instance is neither null nor empty. For example, server
    ''' SVR1 with instance SQLEXPRESS becomes "SVR1\SQLEXPRESS", while a default instance gives just
    ''' "SVR1".
    ''' </summary>
    Private Sub GetSQLSvrList()
        Dim sqlInstances As System.Data.DataTable
        Dim sqlSvrList As System.Data.Sql.SqlDataSourceEnumerator
        Dim SvrInst As String
        Dim sr As System.Data.DataRow

        Try
            'Set variable for SQL Instance
            sqlSvrList = System.Data.Sql.SqlDataSourceEnumerator.Instance
            'Find all available SQL Server instances.
            Application.DoEvents()
            sqlInstances = sqlSvrList.GetDataSources
            SvrInst = Nothing
            cboConfig_SQLSvr.Items.Add("(local)")

            'Loop through the rows and add the instances found to the combo box.
            For Each sr In sqlInstances.Rows
                SvrInst = sr.Item("ServerName")
                If Not IsDBNull(sr.Item("InstanceName")) AndAlso CStr(sr.Item("InstanceName")) <> "" Then
                    SvrInst = SvrInst + "\" + sr.Item("InstanceName")
                End If
                cboConfig_SQLSvr.Items.Add(SvrInst)
            Next
            ' Index 0 is the "(local)" entry added before the loop, so it exists even when no
            ' instances are found.
            cboConfig_SQLSvr.SelectedIndex = 0   'Just in case, clearing the list causes this to pop on the combo box

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmSystemSetup -  GetSQLSvrList : " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The edit and display button pairs share positions, and BringToFront decides which pair the
    ''' user sees and clicks. A Mode other than "E" or "D" matches no case and changes nothing.
    ''' </summary>
    Private Sub SetServerControl(ByVal Mode As Char)

        Try
            Select Case Mode
                Case "E"c
                    '------ Mode Edit
                    txtServerLoc.Enabled = True
                    cboConfig_SQLSvr.Enabled = True
                    btnSlctDataLoc.Enabled = True
                    btnUpdate_SvrData.BringToFront()
                    btnCancel_SvrData.BringToFront()

                Case "D"c
                    '------ Mode Display
                    txtServerLoc.Enabled = False
                    cboConfig_SQLSvr.Enabled = False
                    btnSlctDataLoc.Enabled = False
                    btnEdit_SvrData.BringToFront()
                    btnClose_SvrData.BringToFront()

            End Select
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmSystemSetup -  SetServerControl : " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Same as the server panel's close: Ignore marks a plain close.
    ''' </summary>
    Private Sub btnCloseComp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCloseComp.Click
        Me.DialogResult = Windows.Forms.DialogResult.Ignore
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returning to display mode reloads the saved values, which discards any unsaved edits.
    ''' </summary>
    Private Sub btnCancelComp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelComp.Click
        SetCompanyControl("D"c)
    End Sub

    Private Sub btnEdit_CompConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit_CompConfig.Click
        SetCompanyControl("E"c)
    End Sub

    ''' <summary>
    ''' Only the company name is required, and blank customer codes are accepted.
    ''' </summary>
    Private Sub btnupdate_CompConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnupdate_CompConfig.Click
        Try
            If txtCompName.Text = "" Then
                MsgBox("Please enter the Company Name.")
                Exit Sub
            End If

            SaveCustomerCode()
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmSystemSetup - btnupdate_CompConfig_Click : " & ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Display mode calls LoadCustomerSettings every time. This refreshes the fields after a save
    ''' and discards them after a cancel.
    ''' </summary>
    Private Sub SetCompanyControl(ByVal Mode As Char)

        Try
            Select Case Mode
                Case "E"c
                    '------ Mode Edit
                    txtCompName.Enabled = True
                    panelCustCode.Enabled = True
                    btnupdate_CompConfig.BringToFront()
                    btnCancelComp.BringToFront()

                Case "D"c
                    '------ Mode Display
                    txtCompName.Enabled = False
                    panelCustCode.Enabled = False
                    btnEdit_CompConfig.BringToFront()
                    btnCloseComp.BringToFront()
                    LoadCustomerSettings()
            End Select
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmSystemSetup - SetCompanyControl : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Single quotes are doubled so the text fits inside SQL string literals. The UPDATE has no
    ''' WHERE clause, so it sets these columns on every row of SystemInformation.
    ''' </summary>
    Private Sub SaveCustomerCode()
        Dim result As MsgBoxResult
        Dim updstr As String

        Try
            result = MsgBox("Are you sure you want to update?", MsgBoxStyle.YesNo)

            ' MsgBox with YesNo returns only Yes or No. On No the panel stays in edit mode.
            If result = MsgBoxResult.No Then
                Exit Sub
            ElseIf result = MsgBoxResult.Yes Then
                updstr = "UPDATE SystemInformation SET " & _
                    "CompanyName = '" & Replace(txtCompName.Text, "'", "''") & "', " & _
                    "CustCode01 = '" & Replace(Code01.Text, "'", "''") & "', " & _
                    "CustCode02 = '" & Replace(Code02.Text, "'", "''") & "', " & _
                    "CustCode03 = '" & Replace(Code03.Text, "'", "''") & "', " & _
                    "CustCode04 = '" & Replace(Code04.Text, "'", "''") & "', " & _
                    "CustCode05 = '" & Replace(Code05.Text, "'", "''") & "', " & _
                    "CustCode06 = '" & Replace(Code06.Text, "'", "''") & "', " & _
                    "CustCode07 = '" & Replace(Code07.Text, "'", "''") & "', " & _
                    "CustCode08 = '" & Replace(Code08.Text, "'", "''") & "'"

                ' If the command fails, the panel stays in edit mode so the user can try again.
                If Not SQL.ExecuteSQLCommand(updstr) Then
                    MsgBox("Unable to update to the database.")
                    LOG.WriteErrLog(0, "frmSystemSetup - SaveCustomerCode : Failed to update info to SystemInformation table <" & updstr & ">")
                    Exit Sub
                End If
                ' Audited only once the user has confirmed and the update has gone through.
                Call AuditTrail(1)
            End If

            ' Reached only after a successful update, because the failure and No paths exit
            ' earlier. Display mode then reloads the stored values.
            SetCompanyControl("D"c)
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmSystemSetup - LoadCustomerSettings : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' ExecuteSQLQuery fills myArrList with one string per row. The first row is split on "|" into
    ''' nine fields in SELECT column order. For example, "Name|001|002|000|000|000|000|000|000"
    ''' gives the company name in sep(0) and the eight codes in sep(1) to sep(8).
    ''' </summary>
    Private Sub LoadCustomerSettings()
        Dim selStr As String
        Dim myArrList As ArrayList
        Dim sep() As String
        Try
            selStr = "SELECT CompanyName, CustCode01, CustCode02, CustCode03, CustCode04, CustCode05, " & _
                     "CustCode06, CustCode07, CustCode08 FROM SystemInformation"

            myArrList = New ArrayList
            sep = Nothing

            If Not SQL.ExecuteSQLQuery(selStr, myArrList) Then
                MsgBox("Unable to load Customer Settings.")
                LOG.WriteErrLog(0, "frmSystemSetup - LoadCustomerSettings : Failed to retrieve info from SystemInfomation table <" & selStr & ">")
                Exit Sub
            End If

            If myArrList.Count > 0 Then
                ' Only the first returned row is used.
                sep = Split(myArrList.Item(0), "|")
            End If

            ' The index order must match the column order in selStr.
            txtCompName.Text = sep(0)
            Code01.Text = sep(1)
            Code02.Text = sep(2)
            Code03.Text = sep(3)
            Code04.Text = sep(4)
            Code05.Text = sep(5)
            Code06.Text = sep(6)
            Code07.Text = sep(7)
            Code08.Text = sep(8)

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmSystemSetup - LoadCustomerSettings : " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Digits are accepted, and control keys such as Backspace pass through because Handled stays
    ''' False. Any other key is suppressed.
    ''' </summary>
    Private Sub CodeKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Code01.KeyPress, Code02.KeyPress, Code03.KeyPress, _
                                                                                                                Code04.KeyPress, Code05.KeyPress, Code06.KeyPress, Code07.KeyPress, _
                                                                                                                Code08.KeyPress
        If IsNumeric(e.KeyChar) Then
            e.Handled = False
        Else
            If Not Char.IsControl(e.KeyChar) Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub Code01_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Code01.Leave
        ' Val takes the leading numeric value, and blank text gives 0, which is formatted to at
        ' least three digits. For example, "7" becomes "007" and "" becomes "000". A code of "000"
        ' counts as unset and is skipped in the duplicate checks.
        Code01.Text = String.Format("{0:000}", CInt(Val(Code01.Text)))

        ' Only the first matching set is reported. Focus returns to Code01 with its text selected
        ' so the user can retype it.
        If Code01.Text <> "000" Then
            If Code01.Text = Code02.Text And Code02.Text <> "000" Then
                MsgBox("Customer code set 1 and set 2 cannot be the same. Please change before continue.", MsgBoxStyle.Exclamation, "")
                Code01.Focus()
                Code01.SelectAll()
            ElseIf Code01.Text = Code03.Text And Code03.Text <> "000" Then
                MsgBox("Customer code set 1 and set 3 cannot be the same. Please change before continue.", MsgBoxStyle.Exclamation, "")
                Code01.Focus()
                Code01.SelectAll()
            ElseIf Code01.Text = Code04.Text And Code04.Text <> "000" Then
                MsgBox("Customer code set 1 and set 4 cannot be the same. Please change before continue.", MsgBoxStyle.Exclamation, "")
                Code01.Focus()
                Code01.SelectAll()
            ElseIf Code01.Text = Code05.Text And Code05.Text <> "000" Then
                MsgBox("Customer code set 1 and set 5 cannot be the same. Please change before continue.", MsgBoxStyle.Exclamation, "")
                Code01.Focus()
                Code01.SelectAll()
            ElseIf Code01.Text = Code06.Text And Code06.Text <> "000" Then
                MsgBox("Customer code set 1 and set 6 cannot be the same. Please change before continue.", MsgBoxStyle.Exclamation, "")
                Code01.Focus()
                Code01.SelectAll()
            ElseIf Code01.Text = Code07.Text And Code07.Text <> "000" Then
                MsgBox("Customer code set 1 and set 7 cannot be the same. Please change before continue.", MsgBoxStyle.Exclamation, "")
                Code01.Focus()
                Code01.SelectAll()
            ElseIf Code01.Text = Code08.Text And Code08.Text <> "000" Then
                MsgBox("Customer code set 1 and set 8 cannot be the same. Please change before continue.", MsgBoxStyle.Exclamation, "")
                Code01.Focus()
                Code01.SelectAll()
            End If
        End If
    End Sub

End Class
