' Partial form for configuring a reader device: its handlers show or hide controls by the selected
' communication type, limit the unit number for MF readers, fill in time-zone defaults, normalise
' timing fields to two digits and reject identical in and out areas. VerifyMUnitNo checks a unit
' number against the Reader table through SQL.ExecuteSQLQuery, and SetDevCategory maps a device
' model to a category in cboDevRdr_CtrlType. That selection raises the CtrlType handler, which
' then applies the visibility rules. The routines share state only through the form's controls.
Partial Public Class frmDevReader
    Inherits System.Windows.Forms.Form

#Region "Internal Controls"

#End Region

#Region "Variables"

#End Region

#Region "Structures/Delegates"

    ''' <summary>
    ''' Pairs a reader's unit number with its tag string.
    ''' </summary>
    Private Structure ReaderSettings
        Public UnitNo As Integer

        Public ReaderTag As String
    End Structure

    Public Delegate Sub SendCmdDelegate(ByVal str As String)

#End Region

#Region "Constant Functions - Card Format"

    ''' <summary>
    ''' Card layout values are kept as two-digit strings; in all three formats offset plus length is
    ''' 25 within MaxBit 26 (5+20, 9+16, 1+24).
    ''' </summary>
    Private Structure CardFormat20Bit6Digit

        Public Const MaxBit As String = "26"

        Public Const OffSet As String = "05"

        Public Const Length As String = "20"

        Public Const FCustCode As String = "01"

    End Structure

    Private Structure CardFormat26Bit6Digit

        Public Const MaxBit As String = "26"

        Public Const OffSet As String = "09"

        Public Const Length As String = "16"

        Public Const FCustCode As String = "01"

    End Structure

    Private Structure CardFormat26Bit10Digit

        Public Const MaxBit As String = "26"

        Public Const OffSet As String = "01"

        Public Const Length As String = "24"

        Public Const FCustCode As String = "01"

    End Structure

#End Region

#Region "Functions/Subroutines"

    Private Sub cboDevRdr_CtrlType_SelectedIndexChanged(sender As Object, _
                                                         e As EventArgs) _
                                                         Handles cboDevRdr_CtrlType.SelectedIndexChanged
        ' Visibility follows the communication type index, not the control type: 0 hides the TS
        ' selector and IP panel, 1 shows the TS selector only, and 2 shows the IP panel while
        ' leaving the TS controls as they were.
        If cboDevRdr_CommType.SelectedIndex = 0 Then
            lblDevRdr_TS.Visible = False
            cboDevRdr_TS.Visible = False
            pnlIP.Visible = False

        ElseIf cboDevRdr_CommType.SelectedIndex = 1 Then
            lblDevRdr_TS.Visible = True
            cboDevRdr_TS.Visible = True
            pnlIP.Visible = False

        ElseIf cboDevRdr_CommType.SelectedIndex = 2 Then
            pnlIP.Visible = True
        End If

        ' Runs for every index, including ones not matched above.
        Call SetCBOTCPType()
    End Sub

    Private Function VerifyMUnitNo(ByVal NewUnitNo As Integer) As Boolean
        Try
            Dim sSQL As String

            '-----------------------------------
            'Check the existing unitNo is valid 
            '-----------------------------------

            sSQL = "Select UnitNo from Reader where" & _
                    " UnitNo='" & String.Format("{0:00}", NewUnitNo) & "'" & _
                    " AND ControllerType >= '" & Replace(CStr(RetrieveControllerValue(cboDevRdr_RdrType.SelectedItem)), "'", "''") & "'"

            Dim sqlRes As New ArrayList

            ' A failed query counts as invalid, so True is returned only when the query succeeds
            ' and finds no row.
            If SQL.ExecuteSQLQuery(sSQL, sqlRes) = False Then GoTo Invalid

            If sqlRes.Count > 0 Then GoTo Invalid

            Return True

Invalid:
            Return False

        Catch ex As Exception
            ' Any exception is logged and also yields False.
            LOG.WriteErrLog(LOG.ErrCode.AppError, "frmDevReader - VerifyUnitNo : " & ex.Message)
            Return False
        End Try
    End Function

    Private Sub nudDevRdr_UnitNo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudDevRdr_UnitNo.ValueChanged
        If arrModule.IndexOf("IMXcess") >= 0 Then
            If sReaderType(cboDevRdr_RdrType.SelectedItem) = "MF" Then
                ' Lowering Maximum below the current Value makes NumericUpDown clamp Value, which
                ' raises this event again. For example, 40 sets Maximum 32, Value becomes 32, and
                ' the re-raised event then restores Maximum 64.
                If nudDevRdr_UnitNo.Value > 32 Then
                    nudDevRdr_UnitNo.Maximum = 32
                Else
                    nudDevRdr_UnitNo.Maximum = 64
                End If
            End If
        End If
    End Sub

    Private Sub cboDevRdr_AutoLR_SelectedIndexChanged(sender As Object, _
                                                       e As EventArgs) _
                                                       Handles cboDevRdr_AutoLR.SelectedIndexChanged
        ' Both time-zone selections are forced to "NoAccTZ" only when auto LR is "Enable" and the
        ' LRTZ list has been loaded.
        If cboDevRdr_LRTZ.Items.Count > 0 And cboDevRdr_AutoLR.SelectedItem = "Enable" Then
            cboDevRdr_LRTZ.SelectedItem = "NoAccTZ"

            cboDevRdr_TZPin.SelectedItem = "NoAccTZ"
        End If
    End Sub

    Private Sub SetDevCategory(ByVal DevModel As String)
        Dim sDevMainCtgy As String = ""

        Select Case DevModel
            Case "DAC100", "DAC200", "DAC270", "IPD-1200", "MFD200"
                sDevMainCtgy = "Door"

            Case "CPA300", "CPA370", "IPC-1300", "MFC300"
                sDevMainCtgy = "CarPark"

            Case "LAC500", "LAC570", "IPL-1500", "MFL500"
                sDevMainCtgy = "Lift"

            ' An unrecognised model selects "All"; setting SelectedItem raises the CtrlType
            ' SelectionChanged handler.
            Case Else
                sDevMainCtgy = "All"
        End Select

        cboDevRdr_CtrlType.SelectedItem = sDevMainCtgy
    End Sub

    Private Sub txtDevRdr_LRTime_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDevRdr_LRTime.Leave
        ' Text that is blank, non-numeric or zero becomes "01". Valid text is then padded, so "5"
        ' becomes "05", while "123" keeps three digits.
        If Not IsNumeric(txtDevRdr_LRTime.Text.Trim) OrElse CInt(txtDevRdr_LRTime.Text.Trim) = 0 Then txtDevRdr_LRTime.Text = "01"

        txtDevRdr_LRTime.Text = Trim(txtDevRdr_LRTime.Text).PadLeft(2, "0")
    End Sub

    Private Sub txtDevRdr_EventDuration_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDevRdr_EventDuration.Leave
        If Not IsNumeric(txtDevRdr_EventDuration.Text.Trim) OrElse CInt(txtDevRdr_EventDuration.Text.Trim) = 0 Then txtDevRdr_EventDuration.Text = "01"

        txtDevRdr_EventDuration.Text = Trim(txtDevRdr_EventDuration.Text).PadLeft(2, "0")
    End Sub

    Private Sub txtDevRdr_DOT_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDevRdr_DOT.Leave
        If Not IsNumeric(txtDevRdr_DOT.Text.Trim) OrElse CInt(txtDevRdr_DOT.Text.Trim) = 0 Then txtDevRdr_DOT.Text = "01"

        txtDevRdr_DOT.Text = Trim(txtDevRdr_DOT.Text).PadLeft(2, "0")
    End Sub

    Private Sub cboDevRdr_AreaIn_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDevRdr_AreaIn.SelectedIndexChanged
        ' Compares displayed text, so two empty selections also count as a repeat.
        If cboDevRdr_AreaIn.Text = cboDevRdr_AreaOut.Text Then
            MsgBox("No repetitive area is allow to be set, please reset the area differently.", MsgBoxStyle.Information)

            ' Only this list is cleared before LoadArea refills the area lists, so the repeated
            ' selection is dropped.
            cboDevRdr_AreaIn.Items.Clear()
            LoadArea()

            Exit Sub
        End If
    End Sub

    Private Sub cboDevRdr_AreaOut_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDevRdr_AreaOut.SelectedIndexChanged
        If cboDevRdr_AreaIn.Text = cboDevRdr_AreaOut.Text Then
            MsgBox("No repetitive area is allow to be set, please reset the area differently.", MsgBoxStyle.Information)

            ' Mirrors the AreaIn handler, clearing the Out list instead.
            cboDevRdr_AreaOut.Items.Clear()
            LoadArea()

            Exit Sub
        End If
    End Sub

#End Region

End Class
