' Drives two tabs of the device settings form: a read-only grid of doors with their timezones, and
' an editor for door accessibility groups. LoadDoorTZ picks reader tags from Reader and calls
' GetRdrTZ for each one. GetRdrTZ joins that reader's TZTag values with ", " and adds a row
' through InsertToDoorTZDGV. The Details handler splits the row's text on the same separator to
' fill frmDoorTZDetails. On the accessibility tab, SetDoorAccControl switches the controls between
' new ("N"), edit ("E") and default ("D") modes and records the mode in CurrentDoorAccMode, which
' the Save handler reads. LoadAcc refills the tree under its single root node after each save or
' delete.
Partial Public Class frmDeviceSettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps a two-character code to a controller tag by exact, case-sensitive match: "05" returns
    ''' "DAC 270" and "0A" returns "IPL-1500", but "0a" matches nothing. Any code outside the
    ''' thirteen listed cases leaves sCtrlTag as Nothing, so the caller gets Nothing back. With no
    ''' As clause, the function returns Object.
    ''' </summary>
    Private Function RetrieveControllerTag(ByVal ValueIndex As String)
        Dim sCtrlTag As String = Nothing
        Select Case ValueIndex
            Case "01" : sCtrlTag = "DAC 100"
            Case "02" : sCtrlTag = "DAC 200"
            Case "03" : sCtrlTag = "CPA 300"
            Case "04" : sCtrlTag = "LAC 500"
            Case "05" : sCtrlTag = "DAC 270"
            Case "06" : sCtrlTag = "CPA 370"
            Case "07" : sCtrlTag = "LAC 570"
            Case "08" : sCtrlTag = "IPD-1200"
            Case "09" : sCtrlTag = "IPC-1300"
            Case "0A" : sCtrlTag = "IPL-1500"
            Case "A1" : sCtrlTag = "MFD 200"
            Case "A2" : sCtrlTag = "MFC 300"
            Case "A3" : sCtrlTag = "MFL 500"
        End Select
        Return sCtrlTag
    End Function
    Private Sub btnDevSet_DoorTZ_Close_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDevSet_DoorTZ_Close.Click

        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub btnDevSet_DoorTZ_Details_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDevSet_DoorTZ_Details.Click

        Try
            ' An empty grid shows a message instead of opening the details dialog.
            If dgvDevSet_DoorTZ.RowCount > 0 Then
                Dim frmDoorTZDet As New frmDoorTZDetails
                Dim TzArr() As String

                ' Column 1 holds the list that GetRdrTZ built with ", " separators, so splitting
                ' on the same text gives back each TZTag in SetNo order: "TZ1, TZ3" becomes
                ' {"TZ1", "TZ3"}.
                TzArr = Split(dgvDevSet_DoorTZ.CurrentRow.Cells(1).Value, ", ")
                For i As Integer = 0 To TzArr.Length - 1
                    frmDoorTZDet.DoorTZ.Add(TzArr(i))
                Next
                ' Column 0 holds the reader tag written by InsertToDoorTZDGV.
                frmDoorTZDet.DoorTag = dgvDevSet_DoorTZ.CurrentRow.Cells(0).Value
                frmDoorTZDet.ShowDialog(Me)
                ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
                ' here once the dialog returns.
                frmDoorTZDet.Dispose()
            Else
                MsgBox("There is nothing to be shown", , "MAIS Client")
            End If
        Catch ex As Exception
            ' Any exception is only logged, and the user sees no message.
            LOG.WriteErrLog(0, "frmDeviceSettings - btnDevSet_DoorTZ_Details_Click : " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Column order here (reader tag, then the joined timezones) is the layout the Details handler
    ''' reads back through Cells(0) and Cells(1).
    ''' </summary>
    Private Sub InsertToDoorTZDGV(ByVal ReaderTag As String, ByVal msg As String)

        dgvDevSet_DoorTZ.Rows.Add(New Object() _
                         {ReaderTag, msg})

    End Sub
    Private Sub GetRdrTZ(ByVal ReaderTag As String)

        ' Single quotes in the tag are doubled so the tag stays inside the SQL string literal;
        ' ORDER BY SetNo fixes the order of the joined list.
        Dim SQLquery As String = "SELECT TZTag FROM ReaderTimezone WHERE ReaderTag = '" & Replace(ReaderTag, "'", "''") & "'" & _
                                    " ORDER BY SetNo"
        Dim ResultArr As New ArrayList
        Dim dataArr() As String
        Dim DoorTZ As String = ""
        Dim db As New clsDB.clsDatabase
        db.DBServer = DBPath
        Try

            ' A failed query shows a message and logs the SQL text, and no row is added for this
            ' reader.
            If Not db.ExecuteSQLQuery(SQLquery, ResultArr) Then
                MsgBox("Unable to load door timezone", MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(0, "frmDeviceSettings - GetRdrTZ : Failed to retrieve info from ReaderTimezone table <" & SQLquery & ">")
            Else
                ' A reader with no ReaderTimezone rows gets no grid row at all, so it does not
                ' appear on the tab.
                If ResultArr.Count > 0 Then
                    For x = 0 To ResultArr.Count - 1
                        ' Each result entry is split on "|" and only field 0, the TZTag, is used.
                        dataArr = Split(ResultArr(x), "|")

                        ' The first tag starts the string and each later one is prefixed with ",
                        ' ": rows "TZ1", "TZ3" give "TZ1, TZ3".
                        If x = 0 Then
                            DoorTZ = dataArr(0)
                        Else
                            DoorTZ = DoorTZ & ", " & dataArr(0)
                        End If
                    Next
                    InsertToDoorTZDGV(ReaderTag, DoorTZ)
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmDeviceSettings - GetRdrTZ : " & ex.Message)
        Finally
            ' Runs on success, failure and exception alike, so the connection opened for this
            ' reader is always closed.
            db.Close()
        End Try
    End Sub
    Private Sub LoadDoorTZ()

        Dim SQLquery As String

        ' Without ModIMX, the two filter fragments are pasted straight after the table name and
        ' joined by OR, so the first fragment must supply the WHERE keyword.
        If ModIMX = False Then
            SQLquery = "SELECT ReaderTag FROM Reader " & _
                       QueryCtrlType_MF & " OR " & _
                       QueryCtrlType_CP
        Else
            ' The always-true condition gives the later AND text something to attach to.
            SQLquery = "SELECT ReaderTag FROM Reader WHERE 1=1 "
        End If

        ' Readers matched by QueryCtrlType_L are excluded only when arrModule holds both "Lift"
        ' and "LiftLimit".
        If arrModule.IndexOf("Lift") >= 0 And arrModule.IndexOf("LiftLimit") >= 0 Then
            ' Appended with AND, so the query must already hold a condition. Both ModIMX
            ' branches supply one before this point.
            SQLquery += " AND NOT " & QueryCtrlType_L
        End If
        SQLquery += " ORDER BY ReaderTag"

        Dim ResultArr As New ArrayList
        Dim dataArr() As String
        Dim db As New clsDB.clsDatabase
        db.DBServer = DBPath

        Try
            ' The grid is emptied before the query, so a failed load leaves it empty rather than
            ' showing old rows.
            dgvDevSet_DoorTZ.Rows.Clear()
            If Not db.ExecuteSQLQuery(SQLquery, ResultArr) Then
                MsgBox("Unable to load doors.", MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(0, "frmDeviceSettings - LoadDoorTz : Failed to retrieve info from Reader table <" & SQLquery & ">")
            Else
                If ResultArr.Count > 0 Then
                    For x = 0 To ResultArr.Count - 1
                        dataArr = Split(ResultArr(x), "|")
                        ' Each reader starts its own query and connection in GetRdrTZ. DoEvents
                        ' lets the form repaint and handle input between readers.
                        GetRdrTZ(dataArr(0))
                        Application.DoEvents()
                    Next
                End If
            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmDeviceSettings - LoadDoorTZ : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub
    Private Sub btnDevSet_DoorAcc_Close_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDevSet_DoorAcc_Close.Click

        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub btnDevSet_DoorAcc_Add_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDevSet_DoorAcc_Add.Click

        ' Mode "N" clears the editor and reloads the door units for a new accessibility.
        SetDoorAccControl("N")
    End Sub
    Private Sub btnDevSet_DoorAcc_Edit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDevSet_DoorAcc_Edit.Click

        ' Checks run in order: root node, empty tag, the three default tags, tags in sLiftAcc. An
        ' accessibility that is in use only triggers a warning, and editing still goes ahead.
        If tvDevSet_DoorAcc.SelectedNode IsNot Nothing Then
            ' Nodes(0) is the group title; every accessibility tag that LoadAcc loads is one of
            ' its children.
            If tvDevSet_DoorAcc.SelectedNode.Equals(tvDevSet_DoorAcc.Nodes(0)) Then      ' Root ?
                MsgBox("Group title cannot be edited.")
            ElseIf txtDevSet_DoorAcc_Tag.Text = "" Then
                MsgBox("Please select an accessibility in order to edit.")
            ElseIf txtDevSet_DoorAcc_Tag.Text = "DAC ACC" Or txtDevSet_DoorAcc_Tag.Text = "CPA ACC" Or txtDevSet_DoorAcc_Tag.Text = "LAC ACC" Then
                MsgBox("The default door accessibility <" & txtDevSet_DoorAcc_Tag.Text & "> cannot be edited.", MsgBoxStyle.Critical, FrmTitle)
            ElseIf sLiftAcc.IndexOf(txtDevSet_DoorAcc_Tag.Text) >= 0 Then
                MsgBox("The current door accessibility <" & txtDevSet_DoorAcc_Tag.Text & "> only can be edited on Visitor Time Accessibility Form.", MsgBoxStyle.Critical, FrmTitle)
            Else
                If IsDoorAccUsed(txtDevSet_DoorAcc_Tag.Text, 2) Then
                    MsgBox("The selected door accessibility is being used. Please remember to send down the door accessibility after editting.")
                End If
                SetDoorAccControl("E")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs the same checks as Edit, but an accessibility that is in use blocks the delete, and a
    ''' Yes/No confirmation is asked first.
    ''' </summary>
    Private Sub btnDevSet_DoorAcc_Del_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDevSet_DoorAcc_Del.Click

        If tvDevSet_DoorAcc.SelectedNode IsNot Nothing Then
            If tvDevSet_DoorAcc.SelectedNode.Equals(tvDevSet_DoorAcc.Nodes(0)) Then      ' Root ?
                MsgBox("Group title cannot be deleted.")
            ElseIf txtDevSet_DoorAcc_Tag.Text = "" Then
                MsgBox("Please select an accessibility in order to edit.")
            ElseIf txtDevSet_DoorAcc_Tag.Text = "DAC ACC" Or txtDevSet_DoorAcc_Tag.Text = "CPA ACC" Or txtDevSet_DoorAcc_Tag.Text = "LAC ACC" Then
                MsgBox("The default door accessibility <" & txtDevSet_DoorAcc_Tag.Text & ">cannot be deleted.", MsgBoxStyle.Critical, FrmTitle)
            ElseIf sLiftAcc.IndexOf(txtDevSet_DoorAcc_Tag.Text) >= 0 Then
                MsgBox("The current door accessibility <" & txtDevSet_DoorAcc_Tag.Text & "> only can be deleted on Visitor Time Accessibility Form.", MsgBoxStyle.Critical, FrmTitle)
            Else
                If IsDoorAccUsed(txtDevSet_DoorAcc_Tag.Text, 2) Then
                    MsgBox("The selected door accessibility is being used, delete will not be proceeded.")
                Else
                    ' Answering No leaves the database and the form unchanged.
                    If MsgBox("Delete the selected door accessibility <" & txtDevSet_DoorAcc_Tag.Text & ">?", MsgBoxStyle.YesNo, FrmTitle) = MsgBoxResult.No Then Exit Sub
                    DeleteDoorAcc(txtDevSet_DoorAcc_Tag.Text)
                    ClearAccRdrTimer()
                    ' Reloading drops the deleted tag from the tree, and the first remaining child
                    ' is then selected if there is one.
                    LoadAcc()
                    If tvDevSet_DoorAcc.Nodes(0).Nodes.Count > 0 Then
                        tvDevSet_DoorAcc.SelectedNode = tvDevSet_DoorAcc.Nodes(0).Nodes(0)
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub btnDevSet_DoorAcc_Report_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDevSet_DoorAcc_Report.Click

        ' The report viewer receives the database path, the module list and the controller filter
        ' fragments this form uses, so it can filter readers the same way.
        Dim frmRptVer As New frmReport.frmReportViewer

        frmRptVer.DBPath = DBPath
        frmRptVer.WhichReport = frmReport.eReports.DoorAccessibility
        frmRptVer.arrModule = arrModule
        frmRptVer.QueryCtrlType_MF = QueryCtrlType_MF
        frmRptVer.QueryCtrlType_MFR = QueryCtrlType_MFR
        frmRptVer.QueryDevType_CP = QueryCtrlType_CP
        frmRptVer.QueryCtrlType_L = QueryCtrlType_L
        frmRptVer.QueryDevType_CP = QueryCtrlType_CP

        frmRptVer.ShowDialog(Me)
        frmRptVer.Dispose()
    End Sub

    Private Sub btnDevSet_DoorAcc_Save_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDevSet_DoorAcc_Save.Click

        ' An empty name is rejected in both modes before anything is saved.
        If txtDevSet_DoorAcc_Tag.Text = "" Then
            MsgBox("Please specify a name.")
        Else
            ' Only a new accessibility is checked for a duplicate name with IsDoorAccUsed(..., 1).
            ' In edit mode the tag box is disabled, so the name cannot change.
            If CurrentDoorAccMode = "N" Then
                If IsDoorAccUsed(txtDevSet_DoorAcc_Tag.Text, 1) Then
                    MsgBox("The specified name has been used.")
                Else
                    SaveDoorAcc()
                    LoadAcc()
                    ' Returning to mode "D" locks the editor again and re-enables the tree.
                    SetDoorAccControl("D")

                    If tvDevSet_DoorAcc.Nodes(0).Nodes.Count > 0 Then
                        tvDevSet_DoorAcc.SelectedNode = tvDevSet_DoorAcc.Nodes(0).Nodes(0)
                    End If
                End If
            Else
                SaveDoorAcc()
                LoadAcc()
                SetDoorAccControl("D")

                If tvDevSet_DoorAcc.Nodes(0).Nodes.Count > 0 Then
                    tvDevSet_DoorAcc.SelectedNode = tvDevSet_DoorAcc.Nodes(0).Nodes(0)
                End If
            End If
        End If
    End Sub
    Private Sub btnDevSet_DoorAcc_Cancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDevSet_DoorAcc_Cancel.Click

        SetDoorAccControl("D")
    End Sub
    ''' <summary>
    ''' Pairs the selected door unit with the selected timezone as a new grid row and removes that
    ''' door from the list, so a door can be paired only once. Removal matches by string and takes
    ''' out the first equal item. When doors remain, the first is selected for the next insert; when
    ''' none remain, the timezone list is cleared.
    ''' </summary>
    Private Sub DoubleClk()
        If lstDevSet_DoorAcc_DoorUnit.SelectedItem Is Nothing Then
            MessageBox.Show("Please Select A Door.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        ElseIf lstDevSet_DoorAcc_TZ.SelectedItem Is Nothing Then
            MessageBox.Show("Please Select A TimeZone.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        Else
            dgvDevSet_DoorAcc_Acc.Rows.Add(New Object() _
                                {lstDevSet_DoorAcc_DoorUnit.SelectedItem.ToString, lstDevSet_DoorAcc_TZ.SelectedItem.ToString})
            lstDevSet_DoorAcc_DoorUnit.Items.Remove(lstDevSet_DoorAcc_DoorUnit.SelectedItem.ToString)

            If lstDevSet_DoorAcc_DoorUnit.Items.Count <> 0 Then
                lstDevSet_DoorAcc_DoorUnit.SelectedIndex = 0
            Else
                lstDevSet_DoorAcc_TZ.Items.Clear()
            End If
        End If
    End Sub
    Private Sub btnDevSet_DoorAcc_Insert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDevSet_DoorAcc_Insert.Click
        ' The Insert button shares this logic with the double-click path.
        DoubleClk()
    End Sub
    Private Sub btnDevSet_DoorAcc_Remove_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDevSet_DoorAcc_Remove.Click

        ' Moves the current row's door unit back into the door list and deletes the row. A blank
        ' door cell leaves both the grid and the list unchanged.
        If dgvDevSet_DoorAcc_Acc.RowCount <> 0 Then
            Dim LstDrUnit As String = Trim(dgvDevSet_DoorAcc_Acc.CurrentRow.Cells(0).Value)

            If LstDrUnit <> "" Then
                lstDevSet_DoorAcc_DoorUnit.Items.Add(LstDrUnit)
                dgvDevSet_DoorAcc_Acc.Rows.Remove(dgvDevSet_DoorAcc_Acc.CurrentRow)
                If dgvDevSet_DoorAcc_Acc.RowCount > 0 Then
                    LstDrUnit = Trim(dgvDevSet_DoorAcc_Acc.CurrentRow.Cells(0).Value)
                End If
            End If
        End If
    End Sub

    Private Sub btnDevSet_DoorAcc_TimerExpandAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDevSet_DoorAcc_TimerExpandAll.Click

        ' Each top-level timer node is expanded together with all of its descendants.
        For i As Integer = 0 To tvDevSet_DoorAcc_Timers.Nodes.Count - 1
            tvDevSet_DoorAcc_Timers.Nodes(i).ExpandAll()
        Next
    End Sub
    Private Sub btnDevSet_DoorAcc_TimerCollapseAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDevSet_DoorAcc_TimerCollapseAll.Click

        For i As Integer = 0 To tvDevSet_DoorAcc_Timers.Nodes.Count - 1
            tvDevSet_DoorAcc_Timers.Nodes(i).Collapse()
        Next
    End Sub
    ''' <summary>
    ''' Stores the mode for the Save handler and disables the accessibility tree. Only mode "D"
    ''' re-enables it, so the selection cannot change while editing. Any mode other than "N", "E" or
    ''' "D" just stores the value and leaves the tree disabled.
    ''' </summary>
    Private Sub SetDoorAccControl(ByVal Mode As Char)

        CurrentDoorAccMode = Mode
        tvDevSet_DoorAcc.Enabled = False

        ' New mode clears the tag, the description and the pairing grid, and enables the tag box
        ' for a fresh name.
        If Mode = "N" Then ' New
            txtDevSet_DoorAcc_Tag.Text = ""
            txtDevSet_DoorAcc_Tag.Clear()
            txtDevSet_DoorAcc_Desc.Clear()
            tvDevSet_DoorAcc_Timers.Enabled = True
            txtDevSet_DoorAcc_Tag.Enabled = True
            txtDevSet_DoorAcc_Desc.Enabled = True
            lstDevSet_DoorAcc_DoorUnit.Enabled = True
            lstDevSet_DoorAcc_TZ.Enabled = True
            btnDevSet_DoorAcc_Insert.Enabled = True
            btnDevSet_DoorAcc_Remove.Enabled = True
            btnDevSet_DoorAcc_Add.Enabled = False
            btnDevSet_DoorAcc_Edit.Enabled = False
            btnDevSet_DoorAcc_Del.Enabled = False
            btnDevSet_DoorAcc_Report.Enabled = False
            btnDevSet_DoorAcc_Save.Enabled = True
            ' Cancel is raised in z-order here, and Close is raised in mode "D".
            btnDevSet_DoorAcc_Cancel.BringToFront()
            lstDevSet_DoorAcc_DoorUnit.Enabled = True
            lstDevSet_DoorAcc_TZ.Enabled = True
            btnDevSet_DoorAcc_TimerExpandAll.Enabled = True
            btnDevSet_DoorAcc_TimerCollapseAll.Enabled = True

            dgvDevSet_DoorAcc_Acc.Rows.Clear()
            txtDevSet_DoorAcc_Tag.Focus()
            LoadDoorUnit()

        ElseIf Mode = "E" Then ' Edit
            tvDevSet_DoorAcc_Timers.Enabled = True
            txtDevSet_DoorAcc_Tag.Enabled = False
            txtDevSet_DoorAcc_Desc.Enabled = True
            lstDevSet_DoorAcc_DoorUnit.Enabled = True
            lstDevSet_DoorAcc_TZ.Enabled = True
            btnDevSet_DoorAcc_Insert.Enabled = True
            btnDevSet_DoorAcc_Remove.Enabled = True
            btnDevSet_DoorAcc_Add.Enabled = False
            btnDevSet_DoorAcc_Edit.Enabled = False
            btnDevSet_DoorAcc_Del.Enabled = False
            btnDevSet_DoorAcc_Report.Enabled = False
            btnDevSet_DoorAcc_Save.Enabled = True
            btnDevSet_DoorAcc_Cancel.BringToFront()
            lstDevSet_DoorAcc_DoorUnit.Enabled = True
            lstDevSet_DoorAcc_TZ.Enabled = True
            btnDevSet_DoorAcc_TimerExpandAll.Enabled = True
            btnDevSet_DoorAcc_TimerCollapseAll.Enabled = True
            LoadDoorUnit()

        ElseIf Mode = "D" Then ' Default

            tvDevSet_DoorAcc.Enabled = True
            tvDevSet_DoorAcc_Timers.Enabled = False
            txtDevSet_DoorAcc_Tag.Enabled = False
            txtDevSet_DoorAcc_Desc.Enabled = False
            lstDevSet_DoorAcc_DoorUnit.Enabled = False
            lstDevSet_DoorAcc_TZ.Enabled = False
            btnDevSet_DoorAcc_Insert.Enabled = False
            btnDevSet_DoorAcc_Remove.Enabled = False
            btnDevSet_DoorAcc_Report.Enabled = True
            btnDevSet_DoorAcc_Save.Enabled = False
            btnDevSet_DoorAcc_Close.BringToFront()
            lstDevSet_DoorAcc_DoorUnit.Enabled = False
            lstDevSet_DoorAcc_TZ.Enabled = False
            btnDevSet_DoorAcc_TimerExpandAll.Enabled = False
            btnDevSet_DoorAcc_TimerCollapseAll.Enabled = False
            ' Add, Edit and Delete are each enabled only when Device contains "DEV71", "DEV72" or
            ' "DEV73" respectively.
            If Device.IndexOf("DEV71") >= 0 Then btnDevSet_DoorAcc_Add.Enabled = True Else btnDevSet_DoorAcc_Add.Enabled = False
            If Device.IndexOf("DEV72") >= 0 Then btnDevSet_DoorAcc_Edit.Enabled = True Else btnDevSet_DoorAcc_Edit.Enabled = False
            If Device.IndexOf("DEV73") >= 0 Then btnDevSet_DoorAcc_Del.Enabled = True Else btnDevSet_DoorAcc_Del.Enabled = False
            lstDevSet_DoorAcc_DoorUnit.Items.Clear()
            lstDevSet_DoorAcc_TZ.Items.Clear()
            ClearAccRdrTimer()
            tvDevSet_DoorAcc.Focus()
            ' With no accessibilities under the root, the current selection is left as it is.
            If tvDevSet_DoorAcc.Nodes(0).Nodes.Count > 0 Then
                tvDevSet_DoorAcc.SelectedNode = tvDevSet_DoorAcc.Nodes(0).Nodes(0)
            End If

        End If
    End Sub
    Private Sub LoadAcc()

        ' DISTINCT lists each AccTag once, even if the table holds several rows with that tag.
        Dim SQLquery As String = "SELECT DISTINCT AccTag FROM Accessibility ORDER BY AccTag"
        Dim ResultArr As New ArrayList
        Dim dataArr() As String
        Dim db As New clsDB.clsDatabase
        db.DBServer = DBPath

        Try
            If Not db.ExecuteSQLQuery(SQLquery, ResultArr) Then
                MsgBox("Unable to load door accessibility from database.")
                LOG.WriteErrLog(0, "frmDeviceSettings - LoadAcc : Failed to retrieve info from Accessibility table <" & SQLquery & ">")
            Else
                ' Children are cleared only after a successful query, so a failed load keeps the
                ' previous tree. The root node Nodes(0) must already exist.
                tvDevSet_DoorAcc.Nodes(0).Nodes.Clear()
                If ResultArr.Count > 0 Then
                    For x = 0 To ResultArr.Count - 1
                        dataArr = Split(ResultArr(x), "|")
                        tvDevSet_DoorAcc.Nodes(0).Nodes.Add(dataArr(0))
                        Application.DoEvents()
                    Next
                End If
                tvDevSet_DoorAcc.Focus()
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmDeviceSettings - LoadAcc : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub
End Class
