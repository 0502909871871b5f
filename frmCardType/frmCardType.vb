''' <summary>
''' Maintains the CardType table through a form. A tree lists every tag, and selecting one loads its
''' description and transition color; toolbar buttons add, edit, delete or report. SetControl sets
''' fCurrentMode, which decides whether Save inserts or updates and which controls are enabled; in
''' default mode, Add, Edit and Delete are enabled only by entries in the Card list. Successful
''' saves and deletes write an AuditTrail row and reload the tree, and saves also invoke
''' RefreshCardTypeColor. DBPath must be set before the form loads, because Load copies it to the
''' shared database object.
''' </summary>
Public Class frmCardType
    ''' <summary>
    ''' Copied into SQL.DBServer at Load and again before every delete.
    ''' </summary>
    Public DBPath As String
    'variable for current mode
    Private fCurrentMode As Char

    Dim btnAdd As Boolean = False
    ''' <summary>
    ''' One database object shared by every query, command and audit insert on this form.
    ''' </summary>
    Dim SQL As New clsDB.clsDatabase
    Dim LOG As New clsLogs.clsLogs

    ''' <summary>
    ''' Save and Cancel test the literals "N" and "E" rather than these constants, so the values
    ''' must stay in step.
    ''' </summary>
    Public Const fModeNew = "N"
    Public Const fModeEdit = "E"
    Public Const fModeDefault = "D"

    ''' <summary>
    ''' Set when any editable field loses focus, even if nothing was typed; only Cancel reads it,
    ''' and only in edit mode.
    ''' </summary>
    Dim changes As Boolean = False
    ''' <summary>
    ''' Cancel compares element 0 with the tag box and element 1 with the description box.
    ''' </summary>
    Dim prevData(1) As String

    ''' <summary>
    ''' Searched by SetControl in default mode: the strings CRD51, CRD52 and CRD53 each enable one
    ''' toolbar button.
    ''' </summary>
    Public Card As New ArrayList
    Public Delegate Sub RefreshCardTypeColorDelegate()
    ''' <summary>
    ''' Must be assigned before a save. SaveCardType invokes it without a check, so an unassigned
    ''' delegate throws into the Save handler's catch, and the tree reload is skipped.
    ''' </summary>
    Public RefreshCardTypeColor As RefreshCardTypeColorDelegate
    ''' <summary>
    ''' Written as the user column of every audit row.
    ''' </summary>
    Public User As String

    'Check Message Title
    Dim FrmTitle As String = "MAIS 2 Client"

    Private Sub tsbtnCardType_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnCardType_Edit.Click
        ' An empty tag box means no card type has been loaded from the tree, so there is nothing
        ' to edit.
        If txtCardType_Tag.Text = "" Then
            MsgBox("Please select a card type to start editing.")
        Else
            SetControl(fModeEdit)
        End If
    End Sub

#Region "Close and Delete Event Click"

    Private Sub tsbtnCardType_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnCardType_Close.Click
        ' Close hides the form; Dispose then releases it at once, so the form cannot be shown
        ' again.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub tsbtnCardType_Del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnCardType_Del.Click
        Try
            ' Nodes(0) is the group root and its children are the tags. If no node is selected,
            ' this line throws, and the catch logs the error.
            If tvCardType.SelectedNode.Equals(tvCardType.Nodes(0)) Then
                MsgBox("Group Title cannot be deleted.")
            ElseIf IsCardTypeUsed(txtCardType_Tag.Text, 1) Then
                MsgBox("The card type is being used. Delete will not be proceeded.")
            ElseIf txtCardType_Tag.Text = "" Then
                MsgBox("Please select a card type to delete.")
            ElseIf txtCardType_Tag.Text = "USR" Then
                MsgBox("Default type cannot be deleted.")
            ElseIf txtCardType_Tag.Text = "TMP" Then
                MsgBox("Default type cannot be deleted.")
            ElseIf txtCardType_Tag.Text = "VST" Then
                MsgBox("Default type cannot be deleted.")
            ElseIf txtCardType_Tag.Text = "GRD" Then
                MsgBox("Default type cannot be deleted.")
            Else
                ' DeleteCardType asks for its own confirmation, and the tree is reloaded only when
                ' it reports success.
                If DeleteCardType() Then
                    PopulateCardType()
                    MsgBox(" The card type has been deleted")
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmArea - TSbDelCard : " & ex.Message)
        End Try
    End Sub

#End Region

#Region "Add, Report Click Event"

    ''' <summary>
    ''' In new mode the checks run in order: confirm, non-blank tag, tag not already in CardType,
    ''' non-empty description. Edit mode only confirms and checks the description, because the tag
    ''' is locked.
    ''' </summary>
    Private Sub tsbtnCardType_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnCardType_Save.Click
        Try
            Dim sQuery As String
            ' Kept for the audit: a successful save reloads the tree, which refills the tag box with
            ' the first card type.
            Dim sTag As String = txtCardType_Tag.Text
            If fCurrentMode = "N" Then
                If MsgBox("Are you sure you want to add this card type?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Exit Sub
                ElseIf txtCardType_Tag.Text.Trim = "" Then
                    MsgBox("Tag of the card type cannot be left empty. Enter a valid tag for this card type!", vbExclamation, FrmTitle)
                    txtCardType_Tag.Focus()
                    Exit Sub
                ElseIf IsCardTypeUsed(txtCardType_Tag.Text, 2) = True Then
                    MsgBox("The tag has been used. Please use another tag.")
                    txtCardType_Tag.Focus()
                    txtCardType_Tag.SelectAll()
                    Exit Sub
                ElseIf txtCardType_Desc.Text = "" Then
                    MsgBox("Description of the card type cannot be left empty. Enter a valid description for this card type!", vbExclamation, FrmTitle)
                    txtCardType_Desc.Focus()
                    Exit Sub
                Else
                    ' Every value goes through SafeSql so quotes inside the text cannot end the
                    ' SQL literal. The color is whatever name the combo shows.
                    sQuery = "INSERT INTO CardType VALUES('" & SafeSql(txtCardType_Tag.Text) & "', '" & SafeSql(txtCardType_Desc.Text) & "', '" & SafeSql(cboCardType_TransColor.Text) & "')"
                    SaveCardType(sQuery)
                    AuditTrail(0, sTag, "New Card Type Created")
                End If

            ElseIf fCurrentMode = "E" Then
                If MsgBox("Are you sure you want to edit this card type?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Exit Sub
                ElseIf txtCardType_Desc.Text = "" Then
                    MsgBox("Description of the card type cannot be left empty. Enter a valid description for this card type!", vbExclamation, FrmTitle)
                    txtCardType_Desc.Focus()
                    Exit Sub
                Else
                    ' The tag box is disabled in edit mode, so the WHERE clause matches the row
                    ' loaded from the tree and the SET keeps that same tag.
                    sQuery = "UPDATE CardType SET CardType = '" & SafeSql(txtCardType_Tag.Text) & "', Description = '" & SafeSql(txtCardType_Desc.Text) & "', TransColor = '" & SafeSql(cboCardType_TransColor.Text) _
             & "' WHERE CardType = '" & SafeSql(txtCardType_Tag.Text) & "'"
                    SaveCardType(sQuery)
                    AuditTrail(1, sTag, "Card Type Modified")
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmCardType - Save Button : " & ex.Message)
        End Try
    End Sub

    Private Sub tsbtnCardType_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnCardType_Add.Click
        SetControl(fModeNew)
    End Sub

    Private Sub tsbtnCardType_Report_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnCardType_Report.Click
        Dim frmRpt As New frmReport.frmReportViewer

        ' The viewer receives the server name from the shared database object, not from DBPath
        ' directly.
        frmRpt.DBPath = SQL.DBServer
        frmRpt.WhichReport = frmReport.eReports.CardCategory
        ' Shown modally; Dispose runs only after the viewer closes.
        frmRpt.ShowDialog(Me)
        frmRpt.Dispose()
    End Sub

#End Region

#Region "Populate"

    ''' <summary>
    ''' Rebuilds the root's children from CardType sorted by tag. Each returned row is split on "|"
    ''' and only its first field is used as the node text.
    ''' </summary>
    Private Sub PopulateCardType()
        Dim sSQL As String
        Dim lvListItems As ArrayList
        Try
            sSQL = "SELECT CardType FROM CardType ORDER BY CardType"
            lvListItems = New ArrayList
            If Not SQL.ExecuteSQLQuery(sSQL, lvListItems) Then
                MsgBox("Unable to load card type from database.")
                LOG.WriteErrLog(0, "frmCardType - PopulateCardType - Failed to retrieve info from CardType table <" & sSQL & ">")
            Else
                ' On an empty result the old child nodes stay in place, because Clear runs only
                ' when rows came back.
                If lvListItems.Count > 0 Then
                    tvCardType.Nodes.Item(0).Nodes.Clear()
                    For i As Integer = 0 To lvListItems.Count - 1
                        'Create an array of the record
                        Dim cardTypeData() As String = Split(lvListItems(i), "|")
                        tvCardType.Nodes.Item(0).Nodes.Add(cardTypeData(0))
                    Next
                    ' Selecting the root first makes the selection change, so AfterSelect fires
                    ' and fills the fields with the first tag's data.
                    If tvCardType.Nodes.Item(0).Nodes.Count > 0 Then
                        tvCardType.SelectedNode = tvCardType.Nodes.Item(0)
                        tvCardType.SelectedNode = tvCardType.Nodes.Item(0).Nodes.Item(0)
                    End If
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmArea - PopulateCardType : " & ex.Message)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Stores the mode before changing controls, so Save and Cancel later see it. New clears the
    ''' fields and defaults the color to White, Edit keeps the loaded values but locks the tag, and
    ''' both lock the tree and Close until Save or Cancel.
    ''' </summary>
    Private Sub SetControl(ByVal formMode As Char)
        Try

            fCurrentMode = formMode

            Select Case formMode

                Case fModeNew

                    'REMOVE ALL INFORMATION FROM TEXT BOXES
                    txtCardType_Tag.Text = ""
                    txtCardType_Desc.Text = ""
                    cboCardType_TransColor.Text = "White"

                    txtCardType_Tag.Enabled = True
                    txtCardType_Desc.Enabled = True
                    cboCardType_TransColor.Enabled = True

                    tvCardType.Enabled = False
                    tsbtnCardType_Edit.Enabled = False
                    tsbtnCardType_Del.Enabled = False
                    tsbtnCardType_Report.Enabled = False
                    tsbtnCardType_Save.Enabled = True
                    tsbtnCardType_Cancel.Enabled = True

                    tsbtnCardType_Close.Enabled = False
                    tsbtnCardType_Add.Enabled = False

                Case fModeEdit

                    txtCardType_Tag.Enabled = False
                    txtCardType_Desc.Enabled = True
                    cboCardType_TransColor.Enabled = True

                    tsbtnCardType_Edit.Enabled = False
                    tsbtnCardType_Del.Enabled = False
                    tsbtnCardType_Report.Enabled = False
                    tsbtnCardType_Add.Enabled = False
                    tsbtnCardType_Save.Enabled = True
                    tsbtnCardType_Cancel.Enabled = True
                    tsbtnCardType_Close.Enabled = False

                    tvCardType.Enabled = False

                Case fModeDefault

                    tvCardType.Enabled = True
                    txtCardType_Tag.Enabled = False
                    txtCardType_Desc.Enabled = False
                    tsbtnCardType_Save.Enabled = False
                    tsbtnCardType_Cancel.Enabled = False
                    tsbtnCardType_Report.Enabled = True
                    tsbtnCardType_Close.Enabled = True
                    cboCardType_TransColor.Enabled = False

                    ' For example, if Card holds only "CRD52", Edit is enabled and Add and Delete
                    ' are disabled.
                    If Card.IndexOf("CRD51") >= 0 Then tsbtnCardType_Add.Enabled = True Else tsbtnCardType_Add.Enabled = False
                    If Card.IndexOf("CRD52") >= 0 Then tsbtnCardType_Edit.Enabled = True Else tsbtnCardType_Edit.Enabled = False
                    If Card.IndexOf("CRD53") >= 0 Then tsbtnCardType_Del.Enabled = True Else tsbtnCardType_Del.Enabled = False
            End Select
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmCardType - SetControl : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Any focus loss marks a change, so Cancel may prompt even when the text is unchanged.
    ''' </summary>
    Private Sub txtCard_Desc_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCardType_Desc.Leave
        changes = True
    End Sub

    Private Sub txtCard_Type_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCardType_Tag.Leave
        changes = True
    End Sub

    Private Sub ComboTrans_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCardType_TransColor.Leave
        changes = True
    End Sub

#Region "Transition Color"

    ''' <summary>
    ''' Owner-draws each combo entry as a color swatch followed by its name. When e.Index is -1 the
    ''' item lookup throws, and the catch only logs it.
    ''' </summary>
    Private Sub cboCardType_TransColor_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles cboCardType_TransColor.DrawItem
        Dim combo_Color As Color
        Dim sColorText As String
        Dim rect As Rectangle
        Dim recText As Rectangle
        Dim drawFont As Font

        Try
            combo_Color = Color.FromName(CStr(cboCardType_TransColor.Items.Item(e.Index)))

            e.DrawBackground()

            'RECTANGLE FOR COLOR
            rect = New Rectangle(2, e.Bounds.Top + 2, e.Bounds.Height, e.Bounds.Height - 4)

            e.Graphics.FillRectangle(New SolidBrush(combo_Color), rect)

            sColorText = CStr(cboCardType_TransColor.Items.Item(e.Index))

            ' The text starts right after the swatch: with Height 16 it begins 16 pixels from the
            ' row's left edge.
            recText = New Rectangle(e.Bounds.X + rect.Width, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)

            drawFont = New Font(Me.Font.Name, Me.Font.Size, FontStyle.Regular)

            e.Graphics.DrawString(sColorText, drawFont, Brushes.Black, recText)

            e.DrawFocusRectangle()
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmCardType() - cboCardType_TransColor_DrawItem : " & ex.Message)
        End Try
    End Sub

    Private Sub cboCardType_TransColor_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCardType_TransColor.SelectedIndexChanged
        ' The panel previews the chosen transition color by name.
        PnlTrans_Col.BackColor = Color.FromName(cboCardType_TransColor.Text)
    End Sub

    ''' <summary>
    ''' Fills the combo with every KnownColor name except system colors such as Control or Window.
    ''' It must run before Load looks up "White", or that lookup returns -1.
    ''' </summary>
    Private Sub GenerateColorList()
        ' GET ALL KNOWN COLOR FROM KNOWN COLOR ENUM AND ADD THEM TO COMBO BOX
        Try
            Dim enumColorNames As ArrayList = New ArrayList()
            Dim color As Drawing.Color
            Dim colorName As String
            enumColorNames.AddRange(System.Enum.GetNames(GetType(System.Drawing.KnownColor)))
            For Each colorName In enumColorNames
                ' IS COLOR A SYSTEM COLOR? IF YES, DON'T ADD IT TO LIST
                color = System.Drawing.Color.FromName(colorName)
                If Not color.IsSystemColor Then
                    Me.cboCardType_TransColor.Items.Add(colorName)
                End If
            Next
            ' Limits the open drop-down list to eight visible rows; the rest are reached by
            ' scrolling.
            Me.cboCardType_TransColor.MaxDropDownItems = 8
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmCardType - GenerateColorList : " & ex.Message)
        End Try
    End Sub


#End Region

#Region "Treeview Click / Delete / Save"

    Private Sub tvCardType_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvCardType.AfterSelect
        Try
            Dim sSQL As String
            Dim lvItems As ArrayList

            ' A click on the root is redirected to its first child. That re-enters this handler
            ' for the child, and the outer call then continues with the child selected.
            If tvCardType.SelectedNode.Equals(tvCardType.Nodes(0)) Then
                If tvCardType.Nodes.Item(0).Nodes.Count > 0 Then tvCardType.SelectedNode = tvCardType.Nodes.Item(0).Nodes.Item(0)
            End If
            ' The node text is the tag, so exactly one CardType row is expected.
            sSQL = "SELECT Description, TransColor FROM CardType WHERE CardType = '" & SafeSql(tvCardType.SelectedNode.Text) & "'"

            lvItems = New ArrayList()
            If Not SQL.ExecuteSQLQuery(sSQL, lvItems) Then
                MsgBox("Unable to load card type description from database.")
                LOG.WriteErrLog(0, "frmCardType - tvCardType_AfterSelect : Failed to retrieve info from CardType table <" & sSQL & ">")
            Else
                If lvItems.Count > 0 Then

                    'Create an array of the record
                    Dim xData() As String = Split(lvItems(0), "|")
                    txtCardType_Desc.Text = xData(0).Trim
                    cboCardType_TransColor.Text = xData(1).Trim
                    ' The tag box is set last; the delete, edit and save paths all read it as the
                    ' current selection.
                    txtCardType_Tag.Text = tvCardType.SelectedNode.Text
                End If
            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmCardType - TvCard_Type_AfterSelect : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only after the DELETE succeeds and the audit insert runs. It returns False when
    ''' the user answers No or the tag is still used in Cards. Any other path ends without Return,
    ''' which yields VB's default False. The Finally block always closes the shared connection.
    ''' </summary>
    Private Function DeleteCardType() As Boolean
        SQL.DBServer = DBPath

        Try
            Dim sTitle As String
            Dim iMsgRet As MsgBoxResult
            Dim sSQL As String

            ' Stored trimmed for the audit message, matching the trimmed value in the DELETE.
            sTitle = Trim(txtCardType_Tag.Text)
            iMsgRet = MsgBox("Are you sure you want to delete?", MsgBoxStyle.YesNo)
            sSQL = "DELETE FROM CardType WHERE CardType = '" & SafeSql(Trim(txtCardType_Tag.Text)) & "'"

            If iMsgRet = MsgBoxResult.No Then
                Return False
            ElseIf IsCardTypeUsed(txtCardType_Tag.Text, 1) Then
                MsgBox("The selected Area Tag is being used. Delete will not be proceeded.")
                Return False
            Else
                If Not SQL.ExecuteSQLCommand(sSQL) Then
                    MsgBox("Unable to delete Card Type " & txtCardType_Tag.Text & " from the database", MsgBoxStyle.Exclamation, FrmTitle)
                    LOG.WriteErrLog(0, "frmCardType - DeleteCardType : Failed to delete info from CardType table <" & sSQL & ">")
                Else
                    AuditTrail(2, sTitle, "Card Type Deleted")
                    Return True
                End If
            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmCardType - DeleteCardType : " & ex.Message)
        Finally
            SQL.Close()
        End Try
    End Function

    ''' <summary>
    ''' On success it reports, refreshes the caller's colors, reloads the tree and returns to
    ''' default mode. On failure the form stays in new or edit mode, so the user can retry or
    ''' cancel.
    ''' </summary>
    Private Sub SaveCardType(ByVal sQuery As String)

        If Not SQL.ExecuteSQLCommand(sQuery) Then
            MsgBox("Unable to save to the database.")
        Else
            MsgBox(" Card category have been saved successfully.", vbInformation)
            'To refresh the color of the selected item for datagridview
            RefreshCardTypeColor.Invoke()

            PopulateCardType()
            SetControl(fModeDefault)
        End If

    End Sub

    ''' <summary>
    ''' Mode 1 searches Cards for cards of this type; mode 2 searches CardType for an existing tag.
    ''' A failed query returns False, and so does an exception, since the function then ends without
    ''' Return, so callers see the type as unused.
    ''' </summary>
    Private Function IsCardTypeUsed(ByVal CardType As String, ByVal mode As Integer) As Boolean
        Try
            Dim sSQL As String
            Dim lvItems As ArrayList
            Dim bIsCardTypeUsed As Boolean = False

            sSQL = Nothing
            lvItems = New ArrayList()

            If mode = 1 Then ' 1= Delete
                sSQL = "SELECT CardType FROM Cards WHERE CardType = '" & SafeSql(CardType) & "'"
            ElseIf mode = 2 Then 'For add 
                sSQL = "SELECT CardType FROM CardType WHERE CardType = '" & SafeSql(CardType) & "'"
            End If

            If Not SQL.ExecuteSQLQuery(sSQL, lvItems) Then
                MsgBox("Unable to retrieve Position information from Personnel", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "frmCardType - IsCardTypeUsed : Failed to retrieve info from Cards table <" & sSQL & ">")
                Return False
            Else
                If lvItems.Count > 0 Then
                    bIsCardTypeUsed = True
                Else
                    bIsCardTypeUsed = False
                End If
                Return bIsCardTypeUsed
            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmArea - IsAreaUsed : " & ex.Message)
        End Try
    End Function

#End Region

#Region "Form Load"

    ''' <summary>
    ''' Order matters: the server comes first, then the color list, so "White" can be found; then
    ''' default mode; and the tree loads last, which selects and shows the first tag.
    ''' </summary>
    Private Sub fCardType_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            SQL.DBServer = DBPath

            Call GenerateColorList()
            cboCardType_TransColor.SelectedIndex = cboCardType_TransColor.Items.IndexOf("White")
            SetControl(fModeDefault)
            PopulateCardType()

        Catch ex As Exception
            LOG.WriteErrLog(0, "fCardType - fCardType_Load : " & ex.Message)
        End Try
    End Sub

#End Region

#Region "Audit Trail"

    '================================================================
    'To save into the database audittrail table with data
    '================================================================

    Private Sub AuditTrail(ByVal WhichCategory As Integer, ByVal Data As String, _
    ByVal Action As String)
        ' Writes one row per action: date as yyyyMMdd, time as HHmm (14:07 gives "1407"), user,
        ' message, computer name, form name and action text. WhichCategory 0, 1 or 2 picks added,
        ' editted or deleted.
        Dim Computer_Name As String = My.Computer.Name
        Dim AT_Date As String = Date.Now.ToString("yyyyMMdd")
        Dim AT_Time As String = Date.Now.ToString("HHmm")
        Dim sSQL As String
        sSQL = "INSERT INTO AuditTrail VALUES ('" & AT_Date & "', '" & AT_Time & "', '" & SafeSql(User) & "', '"
        Select Case WhichCategory
            Case 0 ' Add
                sSQL = sSQL & "Card category <" & SafeSql(Data) & "> added', '"

            Case 1 ' Modify
                sSQL = sSQL & "Card category <" & SafeSql(Data) & "> editted', '"

            Case 2 ' Delete
                sSQL = sSQL & "Card category <" & SafeSql(Data) & "> deleted', '"

        End Select
        ' Action is inserted without SafeSql; every caller passes a fixed literal.
        sSQL = sSQL & SafeSql(Computer_Name) & "', 'frmCardType', '" & Action & "')"

        If Not SQL.ExecuteSQLCommand(sSQL) Then
            MsgBox("Unable to insert data into Audit Trail", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, FrmTitle)

            LOG.WriteErrLog(0, "frmCardType - AuditTrail : Failed to insert info to " & "AuditTrail table <" & sSQL & ">")
        End If
    End Sub

#End Region

    'Doubles single quotes so a value can be placed inside a SQL string literal
    Private Function SafeSql(ByVal value As String) As String
        ' For example, it's becomes it''s, which SQL reads back as it's.
        Return Replace(value, "'", "''")
    End Function

    Private Sub tsbtnCardType_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnCardType_Cancel.Click

        ' Only edit mode can prompt. Cancelling a new entry discards it without asking.
        If fCurrentMode = "E" Then
            If changes Then
                ' The prompt appears when the tag differs from prevData(0); otherwise it appears
                ' when the description differs from prevData(1).
                If Not prevData(0) = txtCardType_Tag.Text Then
                    If MsgBox("Are you sure you want to cancel?", vbYesNo) = vbNo Then
                        Exit Sub
                    End If
                ElseIf Not prevData(1) = txtCardType_Desc.Text Then
                    If MsgBox("Are you sure you want to cancel?", vbYesNo) = vbNo Then
                        Exit Sub
                    End If
                End If
            End If
            changes = False
        End If

        SetControl(fModeDefault)
        ' Reloading the tree reselects the first tag, which overwrites any unsaved text in the
        ' fields.
        PopulateCardType()
    End Sub

    Private Sub txtBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCardType_Desc.KeyPress, txtCardType_Tag.KeyPress
        ' Blocks "|" because rows are split on it, the quote because it delimits SQL literals, and
        ' "*". Pasted text is not filtered by this handler.
        If e.KeyChar = "|" Or e.KeyChar = "'" Or e.KeyChar = "*" Then e.Handled = True
    End Sub

End Class
