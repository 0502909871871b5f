' Handles tab switching on the visitor form, sets up the floor-access tab in new, edit or default
' mode, fills its lift and floor-zone lists from the database, and writes audit rows. Switching
' tabs calls a mode setup, and that setup enables or disables controls, sets CMode, then clears
' and reloads lists. ClearControl reads tcVisitor.SelectedIndex, so which controls it empties
' depends on the tab showing. PopulateLiftTag leaves out tags already in dgvFlrAcc_VS, so whether
' the grid was cleared first decides which tags are listed. Each database helper opens its own
' clsDatabase and closes it in Finally.
Option Strict Off
Option Explicit On
Imports clsDB
Imports clsDB.clsDatabase
Imports System.Data.SqlClient
Partial Public Class Visitor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One handler serves three close buttons from different tabs, and each of them closes the
    ''' whole form.
    ''' </summary>
    Private Sub btnFlrAccClose_VS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnTimeAccClose_VS.Click, btnFlrAccClose_VS.Click, tsbtnLiftTZClose_VS.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Date and time are stored as separate strings, so 2:05:09 PM on the 3rd of March becomes
    ''' "20xx0303" and "140509". Single quotes in User, Data and Action are doubled before being
    ''' placed in the SQL text.
    ''' </summary>
    Private Sub AuditTrail(ByVal Data As String, ByVal Action As String)
        Dim _myDB As New clsDatabase
        Dim sqlQuery As String
        Dim MyDate As String = Date.Now.ToString("yyyyMMdd")
        Dim MyTime As String = Date.Now.ToString("HHmmss")
        Dim strMyWksName As String = My.Computer.Name

        ' VALUES has no column list, so the seven values must follow the AuditTrail table's column
        ' order.
        sqlQuery = "INSERT INTO AuditTrail VALUES ('" & MyDate & "', '" & MyTime & "', '" & Replace(User, "'", "''") & "', '" & Replace(Data, "'", "''") _
            & "','" & strMyWksName & "', '" & "Visitor Form" & "', '" & Replace(Action, "'", "''") & "')"

        _myDB.DBServer = DBPath
        Try
            ' A false return shows a message and logs the query. An exception is only logged, with
            ' no message box. Finally closes the connection in both cases.
            If _myDB.ExecuteSQLCommand(sqlQuery) = False Then
                MsgBox("Unable to insert data into AuditTrail", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(LOG.LOGTYP.Err, "Visitor - AuditTrail : Failed to insert info to AuditTrail table <" & sqlQuery & ">")
                Exit Sub
            End If
        Catch ex As Exception
            LOG.WriteErrLog(LOG.LOGTYP.Err, "Visitor - AuditTrail : " & ex.Message)
        Finally
            _myDB.Close()
        End Try
    End Sub

    Private Sub tcVisitor_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tcVisitor.SelectedIndexChanged
        ' The case numbers follow the tab page order, and any other index does nothing.
        Select Case tcVisitor.SelectedIndex
            Case 0
                Call LoadDoorTZ()
            Case 1
                SetTimeAccControl("D"c) 'Default mode control
            Case 2
                SetAccControl("D") 'Default mode control
            Case 3
                ' Resets both report selectors to their first entry each time the report tab
                ' opens.
                cboCPRpt_RptSelect.SelectedIndex = 0
                Me.cbbVSRec_Sorted.SelectedIndex = 0
        End Select
    End Sub

    ''' <summary>
    ''' Only the strings "N", "E" and "D" change anything. N and E differ in two ways: E keeps the
    ''' tag box locked and does not clear the form, so the record being edited stays in place.
    ''' </summary>
    Private Sub SetAccControl(ByVal ControlMode As String)
        Select Case ControlMode
            Case "N"
                Me.btnFlrAccNew_VS.Enabled = False
                Me.btnFlrAccEdit_VS.Enabled = False
                Me.btnFlrAccDel_VS.Enabled = False
                Me.btnFlrAccRpt_VS.Enabled = False
                Me.btnFlrAccSave_VS.Enabled = True
                Me.btnFlrAccCanc_VS.Enabled = True
                ' Cancel and Close share one spot, and the z-order swap decides which of them
                ' shows. Cancel shows while editing, Close otherwise.
                Me.btnFlrAccCanc_VS.BringToFront()
                Me.btnFlrAccClose_VS.Enabled = False
                Me.btnFlrAccClose_VS.SendToBack()
                Me.btnFlrAccAdd_VS.Enabled = True
                Me.btnFlrAccRemove_VS.Enabled = True
                Me.txtFlrAccTag_VS.Enabled = True
                Me.txtFlrAccDesc_VS.Enabled = True
                Me.lstboxFZ_VS.Enabled = True
                Me.lstboxLiftTag_VS.Enabled = True
                Me.rbtnFlrAccSingle_VS.Enabled = False
                Me.rbtnFlrAccMulti_VS.Enabled = False
                Me.tvFlrAcc_VS.Enabled = False
                CMode = "N"c
                ' Clearing runs before PopulateLiftTag so the grid is empty and every lift tag is
                ' offered.
                Call ClearControl()
                Call PopulateLiftTag()
            Case "E"
                Me.btnFlrAccNew_VS.Enabled = False
                Me.btnFlrAccEdit_VS.Enabled = False
                Me.btnFlrAccDel_VS.Enabled = False
                Me.btnFlrAccRpt_VS.Enabled = False
                Me.btnFlrAccSave_VS.Enabled = True
                Me.btnFlrAccCanc_VS.Enabled = True
                Me.btnFlrAccCanc_VS.BringToFront()
                Me.btnFlrAccClose_VS.Enabled = False
                Me.btnFlrAccClose_VS.SendToBack()
                Me.btnFlrAccAdd_VS.Enabled = True
                Me.btnFlrAccRemove_VS.Enabled = True
                ' The tag cannot be changed while editing an existing record.
                Me.txtFlrAccTag_VS.Enabled = False
                Me.txtFlrAccDesc_VS.Enabled = True
                Me.lstboxFZ_VS.Enabled = True
                Me.lstboxLiftTag_VS.Enabled = True
                Me.rbtnFlrAccSingle_VS.Enabled = False
                Me.rbtnFlrAccMulti_VS.Enabled = False
                Me.tvFlrAcc_VS.Enabled = False
                CMode = "E"c
                ' The grid is not cleared here, so tags already in its rows are left out of the
                ' lift list.
                Call PopulateLiftTag()
            Case "D"
                Me.btnFlrAccNew_VS.Enabled = True
                Me.btnFlrAccEdit_VS.Enabled = True
                Me.btnFlrAccDel_VS.Enabled = True
                Me.btnFlrAccRpt_VS.Enabled = True
                Me.btnFlrAccSave_VS.Enabled = False
                Me.btnFlrAccCanc_VS.Enabled = False
                Me.btnFlrAccCanc_VS.SendToBack()
                Me.btnFlrAccClose_VS.Enabled = True
                Me.btnFlrAccClose_VS.BringToFront()
                Me.btnFlrAccAdd_VS.Enabled = False
                Me.btnFlrAccRemove_VS.Enabled = False
                Me.txtFlrAccTag_VS.Enabled = False
                Me.txtFlrAccDesc_VS.Enabled = False
                Me.lstboxFZ_VS.Enabled = False
                Me.lstboxLiftTag_VS.Enabled = False
                Me.rbtnFlrAccSingle_VS.Enabled = True
                Me.rbtnFlrAccMulti_VS.Enabled = True
                Me.tvFlrAcc_VS.Enabled = True
                CMode = "D"c
                ' The grid and text boxes are emptied, and then the tree is reloaded for browsing.
                Call ClearControl()
                Call PopulateLiftAcc()
                ' The first root node is selected only if it has child nodes.
                If (tvFlrAcc_VS.Nodes(0).Nodes.Count > 0) Then tvFlrAcc_VS.SelectedNode = tvFlrAcc_VS.Nodes(0)
        End Select
    End Sub

    Private Sub ClearControl()
        ' Only tabs 1 and 2 have controls to clear, and any other tab index leaves everything as
        ' it is.
        Select Case tcVisitor.SelectedIndex
            Case 1
                'Time Acc backend
                Me.txtTimeAccTag_VS.Text = ""
                Me.txtTimeAccDesc_VS.Text = ""
                Me.txtTZTag_VS.Text = ""
                Me.lstNoAccLiftTag_VS.Items.Clear()
                Me.lstAccLiftTag_VS.Items.Clear()
            Case 2
                'Lift Acc backend
                Me.txtFlrAccTag_VS.Text = ""
                Me.txtFlrAccDesc_VS.Text = ""
                Me.lstboxFZ_VS.Items.Clear()
                Me.lstboxLiftTag_VS.Items.Clear()
                Me.dgvFlrAcc_VS.Rows.Clear()
        End Select
    End Sub

    Private Sub PopulateLiftZone(ByVal strLiftTag As String)
        Dim sqlStr As String
        Dim _myDB As New clsDatabase
        Dim RowFields() As String
        Dim TempList As ArrayList
        Dim i As Integer

        ' Each returned row arrives as a pipe-delimited string, and only its first field, trimmed,
        ' is used.
        sqlStr = "SELECT FlrZoneTag FROM LiftFlrZone WHERE LiftTag = '" & Replace(strLiftTag, "'", "''") & "'"
        TempList = New ArrayList
        _myDB.DBServer = DBPath
        Try
            If _myDB.ExecuteSQLQuery(sqlStr, TempList) = False Then
                MsgBox("Unable to retrieve floor zone tag from database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(0, "Visitor - PopulateLiftZone : Failed to retreive info from LiftFlrZone table <" & sqlStr & ">")
                Exit Sub
            End If
            ' The list is cleared only after the query succeeds, so a failed query leaves the old
            ' zones showing.
            Me.lstboxFZ_VS.Items.Clear()
            If TempList.Count > 0 Then
                For i = 0 To TempList.Count - 1
                    RowFields = Split(TempList(i), "|")
                    Me.lstboxFZ_VS.Items.Add(RowFields(0).Trim)
                Next
            Else
                ' When no zones are found, the list stays empty and nothing is selected.
                MsgBox("There are not liftzone found in the database for this lift device", MsgBoxStyle.Exclamation, FrmTitle)
                Exit Sub
            End If
            ' Selecting the first zone means a zone is always chosen when any exist.
            Me.lstboxFZ_VS.SelectedIndex = 0
        Catch ex As Exception
            LOG.WriteErrLog(LOG.LOGTYP.Err, "Visitor - PopulateLiftZone : " & ex.Message)
        Finally
            _myDB.Close()
        End Try

    End Sub

    Private Sub PopulateLiftTag()
        Dim sqlStr As String
        Dim _myDB As New clsDatabase
        Dim RowFields() As String
        Dim TempList As ArrayList
        Dim i As Integer
        Dim j As Integer
        Dim chk As Boolean

        ' The two fragments are joined with AND, so QueryCtrlType_MF has to supply the WHERE.
        sqlStr = "SELECT ReaderTag FROM Reader " & QueryCtrlType_MF & " AND  " & QueryCtrlType_L & " ORDER BY ReaderTag"
        TempList = New ArrayList
        _myDB.DBServer = DBPath
        Try

            If _myDB.ExecuteSQLQuery(sqlStr, TempList) = False Then
                MsgBox("Unable to retrieve lift devices from the database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(LOG.LOGTYP.Err, "Visitor - PopulateLiftTag : Failed to retreive info from Reader table <" & sqlStr & ">")
                Exit Sub
            End If

            ' On failure or an empty result the existing list is not cleared.
            If TempList.Count <= 0 Then
                MsgBox("There are no lift devices available", MsgBoxStyle.Exclamation, FrmTitle)
                Exit Sub
            End If

            Me.lstboxLiftTag_VS.Items.Clear()
            For i = 0 To TempList.Count - 1
                RowFields = Split(TempList(i), "|")
                ' Each reader tag is checked against column 0 of every grid row. With readers L1,
                ' L2 and L3 and grid row L2, only L1 and L3 are added.
                If Me.dgvFlrAcc_VS.RowCount > 0 Then
                    For j = 0 To Me.dgvFlrAcc_VS.RowCount - 1
                        If RowFields(0) = Me.dgvFlrAcc_VS.Rows(j).Cells(0).Value Then
                            chk = True
                            Exit For
                        End If
                    Next
                End If
                If chk = False Then Me.lstboxLiftTag_VS.Items.Add(RowFields(0))
                ' The flag is reset for each reader so one match does not hide later tags.
                chk = False
                ' Lets the form repaint while a long reader list is processed.
                Application.DoEvents()
            Next
            ' Selects the first tag only when at least one is left after the filtering.
            If Me.lstboxLiftTag_VS.Items.Count > 0 Then Me.lstboxLiftTag_VS.SelectedIndex = 0
        Catch ex As Exception
            LOG.WriteErrLog(LOG.LOGTYP.Err, "Visitor - PopulateLiftTag : " & ex.Message)
        Finally
            _myDB.Close()
        End Try
    End Sub


End Class
