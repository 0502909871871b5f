''' <summary>
''' Picker opened by frmTempCard's Attach button (ShowDialog with frmTempCard as Owner). It lists
''' the temporary cards (card type TMP) that no user card holds yet and hands the chosen one to
''' the owner's TempCardAttach, which does the attach, the audit and the reader commands.
''' </summary>
Public Class frmTemp_SelCard

    Private LOG As New clsLogs.clsLogs

    Private Sub frmTemp_SelCard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim SQL As New clsDB.clsDatabase
        Dim Data As New ArrayList
        Dim CmdStr As String = "SELECT CardNo FROM Cards WHERE CardType = 'TMP' " &
                               "AND CardNo NOT IN (SELECT TmpCardNo FROM Cards WHERE TmpCardNo IS NOT NULL) " &
                               "ORDER BY CardNo"
        Try
            SQL.DBServer = CType(Owner, frmTempCard).DBPath
            If SQL.ExecuteSQLQuery(CmdStr, Data) = False Then
                MsgBox("Unable to load temporary cards from database.")
                LOG.WriteErrLog(ErrorLog.ActivityLog, "frmTemp_SelCard - Load : Failed to retrieve info from Cards table <" & CmdStr & ">")
                Exit Sub
            End If
            For Each Row As String In Data
                lstTempCard.Items.Add(Split(Row, "|")(0).Trim)
            Next
            If lstTempCard.Items.Count > 0 Then lstTempCard.SelectedIndex = 0
            btnAttach.Enabled = lstTempCard.Items.Count > 0
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.ActivityLog, "frmTemp_SelCard - Load : " & ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub

    Private Sub btnAttach_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAttach.Click, lstTempCard.DoubleClick
        If lstTempCard.SelectedIndex < 0 Then
            MsgBox("Please select a temporary card.")
            Exit Sub
        End If
        ' The owner asks for confirmation; the picker closes only once the card is attached.
        If CType(Owner, frmTempCard).TempCardAttach(CStr(lstTempCard.SelectedItem)) Then
            DialogResult = System.Windows.Forms.DialogResult.OK
            Close()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Close()
    End Sub

End Class
