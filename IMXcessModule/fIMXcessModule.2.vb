Partial Public Class fIMXcessModule
    Inherits System.Windows.Forms.Form

#Region "Settings: startup & select tab index changed & retrieve/update customer code"

    Private Sub fIMXcessModule_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CheckNGetConfig()

        'Initialize a default DB path for the project
        mSQL.DBServer = DBPath

        'Start with User Management tab
        tclIMXcess.SelectTab(0)

    End Sub

    Private Sub tclIMXcess_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tclIMXcess.SelectedIndexChanged
        ' The case numbers follow the order of the tab pages, so moving a page changes which setup
        ' runs for it.
        Select Case tclIMXcess.SelectedIndex
            Case 0      'Clear, prepare for user management
                btnClear.PerformClick()
            Case 1      'Populate card and user information
                ' Passing Nothing loads every card, and this reload runs each time the tab is
                ' shown.
                PopulateCardUserInformation(Nothing)
            Case 2      'Default to authorization 
                rbtnMgmt_Authorization.Checked = True
            Case 3      'Prepare report selection
                cboReport_Type.SelectedIndex = 0
            Case 4      'Retrieve customer code and display
                txtSettings_CustCode.Text = IMXCustCode
            Case Else
        End Select
    End Sub

    Private Sub CheckNGetConfig()
        'Determine if the config file is exists
        If Not My.Computer.FileSystem.FileExists(Application.StartupPath & FName) Then
            'Create/overwrite the config file
            If Not mIMXConfig.CreateConfigFile(Application.StartupPath) Then
                MsgBox("Failed to create configuration file for Standalone Device Settings", MsgBoxStyle.Exclamation)
                'Perhaps a invalid customer number that cannot be obtained by a normal user?
                IMXCustCode = "999999"
                Exit Sub
            End If
        End If

        'Retrieve the customer code
        mIMXConfig.RetrieveCustomerCode(Application.StartupPath, IMXCustCode)
        ' The customer code is kept encrypted in the config file and is only held decrypted in
        ' IMXCustCode.
        IMXCustCode = mEncrypt.DecryptString(IMXCustCode)
    End Sub

    Private Sub btnSettings_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSettings_Set.Click
        If MsgBox("Update the customer code?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

        'Encrypt the customer code entered and attempt to update the data
        Dim GetCustomerCode As String = mEncrypt.EncryptString(txtSettings_CustCode.Text)
        mIMXConfig.UpdateCustomerCode(Application.StartupPath, GetCustomerCode)

        'Create audit trail code
        AuditTrail("Customer code updated", "Customer code updated")

        'Retrieve the latest data
        IMXCustCode = mEncrypt.DecryptString(GetCustomerCode)
    End Sub

    Private Sub btnSettings_Restore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSettings_Restore.Click
        'Attempt to restore the config file to default
        If Not mIMXConfig.RestoreConfigFile(Application.StartupPath) Then
            MsgBox("Failed to restore the configuration file to default settings", MsgBoxStyle.Exclamation)
        Else
            'Retrieve the customer code
            mIMXConfig.RetrieveCustomerCode(Application.StartupPath, IMXCustCode)
            IMXCustCode = mEncrypt.DecryptString(IMXCustCode)
            txtSettings_CustCode.Text = IMXCustCode

            'Create audit trail event
            AuditTrail("Customer code restore to default", "Customer code restore to default")
        End If

    End Sub

#End Region

#Region "Card User Information Management"
    Private Sub PopulateCardUserInformation(ByVal WhichCriteria As String)
        ' Only cards that also have a row in IMX_CardSerial and a matching Personnel record are
        ' listed, because both joins are inner joins.
        Dim SQLStatement As String = "SELECT Cards.CardNo, Personnel.Name, Cards.PIN, Cards.Start_Date, Cards.Expiry_Date, Cards.AccTag, Cards.LiftAccTag, " & _
            "Cards.IMX_Mgmt FROM Cards INNER JOIN IMX_CardSerial ON Cards.CardNo = IMX_CardSerial.CardNo INNER JOIN Personnel ON Cards.StaffNo = Personnel.StaffNo"
        Dim CardData As New DataSet
        ' This local instance hides the form-level mSQL, so each call works on its own connection
        ' object and closes it in Finally.
        Dim mSQL As New clsDB.clsDatabase

        Dim i, j As Integer

        'Initialize the database path
        mSQL.DBServer = DBPath

        Try
            'Append the criteria if needed
            If Not WhichCriteria Is Nothing Then
                ' Doubling single quotes keeps a name such as an apostrophe-containing surname
                ' inside the SQL string literal instead of ending it early.
                Dim SafeCriteria As String = WhichCriteria.Replace("'", "''")
                ' The one search value is matched exactly against card number, staff number,
                ' department tag or post tag, so a hit on any of the four returns the row.
                SQLStatement &= " WHERE (Cards.CardNo = '" & SafeCriteria & "') OR (Cards.StaffNo = '" & SafeCriteria & "') OR (Personnel.DeptTag = '" & _
                    SafeCriteria & "') OR (Personnel.PostTag = '" & SafeCriteria & "') ORDER BY Cards.CardNo"
            Else
                SQLStatement &= " ORDER BY Cards.CardNo"
            End If

            'Retrieve the card user information
            If Not mSQL.ExecuteSQLTable(SQLStatement, CardData) Then
                MsgBox("Unable to load card information from database.")
                ' The flag stays set while the grid is emptied, so SelectionChanged does not read
                ' cells from a grid with no rows.
                RefreshCardData = True
                'Clear any data currently in the data grid view
                dgvUser.DataSource = Nothing
                RefreshCardData = False
                Exit Sub
            End If
            With CardData.Tables(0)
                'Combine and store the card number and user name into a single array dedicate for auto complete
                If .Rows.Count > 0 Then
                    ' The array holds two entries per card. For example, 3 rows give 6 slots: 0 to
                    ' 2 hold "CardNo | Name", and 3 to 5 hold the name alone, so either can be
                    ' typed in search.
                    ReDim CardInfoList((.Rows.Count * 2) - 1)
                    For i = 0 To .Rows.Count - 1
                        For j = 0 To .Columns.Count - 1
                            ' Values are trimmed in place before binding, so the grid and the text
                            ' boxes show them without padding.
                            .Rows(i)(j) = Trim(.Rows(i)(j))
                            If j = 0 Then
                                ' Column 1 has not been trimmed yet on this pass, so it is trimmed
                                ' here separately.
                                CardInfoList(i) = .Rows(i)(j) & " | " & Trim(.Rows(i)(j + 1))
                            ElseIf j = 1 Then
                                CardInfoList((.Rows.Count + i)) = .Rows(i)(j)
                            End If
                        Next j
                    Next i
                    For Each CardEntry As String In CardInfoList
                        If Not txtUser_Search.AutoCompleteCustomSource.Contains(CardEntry) Then txtUser_Search.AutoCompleteCustomSource.Add(CardEntry)
                    Next
                End If
            End With
            ' Pending messages processed by DoEvents and the selection changes raised by rebinding
            ' all arrive while the flag is set, so the handler ignores them.
            RefreshCardData = True
            Application.DoEvents()
            'Bind the card data to the data grid view
            dgvUser.DataSource = CardData.Tables(0)
            RefreshCardData = False
            'If found card number then populate the information onto the text boxes
            If dgvUser.RowCount > 0 Then
                ' The first visible row becomes current, and its card number and name fill the
                ' text boxes.
                dgvUser.CurrentCell = dgvUser.FirstDisplayedCell
                txtUser_CardNo.Text = dgvUser.SelectedCells(0).Value.ToString
                txtUser_Name.Text = dgvUser.SelectedCells(1).Value.ToString
            End If

        Catch ex As Exception
            mLog.WriteErrLog(0, "frmSelect_CardInfo -  LoadPersonnel(): " & ex.Message)

        Finally
            mSQL.Close()
        End Try
    End Sub

    Private Sub dgvUser_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvUser.SelectionChanged
        Dim SelectedRow As Integer

        ' This skips the selection events raised while the grid is being rebound or cleared, and
        ' those Mono raises with no cell selected (on a click, before the new row is selected, and
        ' when the grid is disposed).
        If RefreshCardData OrElse dgvUser.SelectedCells.Count = 0 Then Exit Sub

        SelectedRow = dgvUser.SelectedCells(0).RowIndex
        ' Column 0 is the card number and column 1 the name, following the column order of the
        ' SELECT in PopulateCardUserInformation.
        SelectedCard = dgvUser(0, SelectedRow).Value.ToString
        txtUser_CardNo.Text = SelectedCard
        txtUser_Name.Text = dgvUser(1, SelectedRow).Value.ToString
    End Sub

    Private Sub btnUser_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUser_Search.Click
        ' The search box offers "CardNo | Name" or a name alone (CardInfoList): either gives the card
        ' number; any other text is matched as card, staff, department or position.
        Dim Criteria As String = Trim(txtUser_Search.Text)
        If Criteria = "" Then
            PopulateCardUserInformation(Nothing)
            Exit Sub
        End If
        If Criteria.Contains(" | ") Then
            Criteria = Trim(Criteria.Substring(0, Criteria.IndexOf(" | ")))
        ElseIf CardInfoList IsNot Nothing Then
            For Each Info As String In CardInfoList
                If Info IsNot Nothing AndAlso Info.EndsWith(" | " & Criteria) Then
                    Criteria = Trim(Info.Substring(0, Info.IndexOf(" | ")))
                    Exit For
                End If
            Next
        End If
        PopulateCardUserInformation(Criteria)
    End Sub

    Private Sub Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUser_Close.Click, _
        btnView_Close.Click, btnReport_Close.Click, btnMgmt_Close.Click, btnSettings_Close.Click
        ' Every Close button on every tab closes the whole form, not just the tab.
        Me.Close()
    End Sub

    Private Sub btnUser_Issue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUser_Issue.Click
        'Confirm the issuing of the user card
        If MsgBox("Issue IMXcess user card for " & txtUser_Name.Text & "?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

        'Issue the user card
        If Not IssueUserCard() Then
            MsgBox("Issued IMXcess user card for <" & txtUser_CardNo.Text & "> failed", MsgBoxStyle.Exclamation)
        Else
            mIMXcess.SoundBuzzer(2)
            MsgBox("Issued IMXcess user card for <" & txtUser_CardNo.Text & "> successful", MsgBoxStyle.Information)
        End If
    End Sub

#End Region

#Region "Management Card"
    ''' <summary>
    ''' One handler serves all six radio buttons. It runs for the button being unchecked as well as
    ''' the one being checked, and only the checked one gets past the If.
    ''' </summary>
    Private Sub rbtnMgmt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnMgmt_Authorization.CheckedChanged, _
        rbtnMgmt_Programming.CheckedChanged, rbtnMgmt_Unblock.CheckedChanged, rbtnMgmt_Block.CheckedChanged, rbtnMgmt_UnblockAll.CheckedChanged, rbtnMgmt_Security.CheckedChanged
        Dim ManagementAction As String = ""

        'Hide any visible user interface
        HideMgmtCardView()

        'Use the selected option to determine what to do next
        If CType(sender, RadioButton).Checked Then
            ' The Tag holds the action code, such as CAU or CBK. A tag that matches no case leaves
            ' every group box hidden.
            ManagementAction = CType(sender, RadioButton).Tag
            ' This is kept so the issue step knows which management card was chosen.
            SelectedIssueAction = ManagementAction

            'Hide any visible programming-related controls
            lblMgmt_Prgm.Visible = False
            lblMgmt_PrgmClock.Visible = False
            lblMgmt_PrgmMins.Visible = False
            cboMgmt_PrgDev.Visible = False
            nudMgmt_Clock.Visible = False
            ' Issue-to fields are emptied on every switch so a target typed for one action does
            ' not carry over to another.
            txtMgmt_IssueTo.Text = ""
            txtUnblock_IssueTo.Text = ""
            txtBlock_IssueTo.Text = ""

            Select Case ManagementAction
                Case "CAU"      'Authorization
                    gboMgmt_System.Visible = True
                    ' Several group boxes share Panel2, so the chosen one is filled and brought to
                    ' the front to cover the others.
                    gboMgmt_System.Dock = DockStyle.Fill
                    gboMgmt_System.BringToFront()
                    gboMgmt_System.Text = "Management: Authorization Card"
                    btnMgmt_IssueTo.Text = "Issue Authorization Card"
                Case "CPG"      'Programming
                    gboMgmt_System.Visible = True
                    gboMgmt_System.Dock = DockStyle.Fill
                    gboMgmt_System.BringToFront()
                    gboMgmt_System.Text = "Management: Programming Card"
                    lblMgmt_Prgm.Visible = True
                    lblMgmt_PrgmClock.Visible = True
                    lblMgmt_PrgmMins.Visible = True
                    cboMgmt_PrgDev.Visible = True
                    nudMgmt_Clock.Visible = True

                    'Retrieve a list of IMXcess system device
                    RetrieveIMXDevTag()
                    btnMgmt_IssueTo.Text = "Issue Programming Card"
                Case "CSE"      'Security
                    gboMgmt_System.Visible = True
                    gboMgmt_System.Dock = DockStyle.Fill
                    gboMgmt_System.BringToFront()
                    gboMgmt_System.Text = "Management: Security Card"
                    btnMgmt_IssueTo.Text = "Issue Security Card"
                Case "CBK"      'Block
                    gboMgmt_Block.Visible = True
                    gboMgmt_Block.Dock = DockStyle.Fill
                    gboMgmt_Block.BringToFront()

                    'Retrieve cards that can be blocked
                    PopulateCardsToBlock()
                Case "CUB"      'Unblock
                    gboMgmt_Unblock.Visible = True
                    gboMgmt_Unblock.Dock = DockStyle.Fill
                    gboMgmt_Unblock.BringToFront()

                    'Retrieve card blocked found in database
                    PopulateCardsToUnblock()
                Case "CUA"      'Unblock All
                    gboMgmt_System.Visible = True
                    gboMgmt_System.Dock = DockStyle.Fill
                    gboMgmt_System.BringToFront()
                    gboMgmt_System.Text = "Management: Unblock All Card"
                    btnMgmt_IssueTo.Text = "Issue Unblock All Card"
            End Select
        End If
    End Sub

    Private Sub HideMgmtCardView()
        ' Only group boxes placed directly in Panel2 are hidden, and any other controls there stay
        ' visible.
        For Each ctrl As Object In spcCard_Mgmt.Panel2.Controls
            If TypeOf (ctrl) Is GroupBox Then
                CType(ctrl, GroupBox).Visible = False
            End If
        Next
    End Sub

    Private Sub RetrieveIMXDevTag()
        ' The device list holds only readers whose ControllerType starts with "A".
        Dim SQLStatement As String = "SELECT ReaderTag FROM Reader WHERE ControllerType LIKE 'A%'"
        Dim ResultList As New ArrayList
        Dim mSQL As New clsDB.clsDatabase
        Dim ReaderTagInfo() As String = Nothing
        Dim i As Integer

        mSQL.DBServer = DBPath

        Try
            ' The list is cleared first so selecting Programming again does not add duplicate
            ' entries.
            cboMgmt_PrgDev.Items.Clear()
            If Not mSQL.ExecuteSQLQuery(SQLStatement, ResultList) Then
                MsgBox("Retrieval of device information failed", MsgBoxStyle.Exclamation)
                mLog.WriteErrLog(0, "fIMXcessModule - RetrieveIMXDevTag : <" & SQLStatement & ">")
            End If

            'Add information found into the combobox
            If ResultList.Count > 0 Then
                For i = 0 To ResultList.Count - 1
                    ' Each result row comes back as "|"-separated fields, and only the first
                    ' field, the reader tag, is used.
                    ReaderTagInfo = ResultList.Item(i).ToString.Split("|")
                    cboMgmt_PrgDev.Items.Add(ReaderTagInfo(0).Trim)
                Next i
                ' A default is selected only when items exist, because index 0 is out of range on
                ' an empty combo box.
                cboMgmt_PrgDev.SelectedIndex = 0
            Else
                MsgBox("No IMXcess Standalone device are found in the database", MsgBoxStyle.Exclamation)
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            mLog.WriteErrLog(0, "fIMXcessModule - RetrieveIMXDevTag : " & ex.Message)

        Finally
            mSQL.Close()
        End Try
    End Sub

#End Region


End Class
