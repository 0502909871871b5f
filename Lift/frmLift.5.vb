' Manages lift floor release on the form. A checklist of lift reader tags, headed by an "All"
' entry, is filled from the Reader table and kept in step by its ItemCheck handler. The release
' routine turns the checked floors into a 64-character flag pattern, saves it in FloorRelease for
' each checked reader, then sends it as a command addressed by that reader's unit number. The unit
' number comes from GetReaderUnitNo, and a reader is only saved and sent when that lookup gives a
' non-empty value. Each routine opens its own clsDatabase on DBPath.
Partial Public Class frmLift
    Inherits System.Windows.Forms.Form

    Public Delegate Sub SendCmdDelegate(ByVal str As String)

    Private Sub clbFlrRel_LiftTag_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles clbFlrRel_LiftTag.ItemCheck
        Try
            ' The branch depends on the list's selected row, not only on the row being changed.
            ' With "All" selected, only a change to row 0 acts; otherwise only changes to tag rows
            ' act. The nested SetItemChecked calls raise ItemCheck again with the same selection,
            ' and these index tests stop them from cascading.
            If sender.SelectedIndex = 0 Then
                If e.NewValue = CheckState.Checked And e.Index = 0 Then
                    For i As Integer = 1 To sender.Items.Count - 1
                        sender.SetItemChecked(i, True)
                    Next
                ElseIf e.NewValue = CheckState.Unchecked And e.Index = 0 Then
                    For i As Integer = 1 To sender.Items.Count - 1
                        sender.SetItemChecked(i, False)
                    Next
                End If
            Else
                If e.NewValue = CheckState.Unchecked And e.Index <> 0 Then
                    sender.SetItemChecked(0, False)
                ElseIf e.NewValue = CheckState.Checked And e.Index <> 0 Then
                    ' During ItemCheck the new state is not yet applied, so CheckedItems leaves
                    ' out this row. With 5 items (All plus 4 tags) and 3 tags already checked,
                    ' checking the fourth gives 3 = 5 - 2, so All is checked too.
                    If sender.CheckedItems.Count = sender.Items.Count - 2 Then sender.SetItemChecked(0, True)
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLogging.LogID.CustErr, "frmLift - clbFlrRel_Floor_ItemCheck : " & ex.Message)
        End Try
    End Sub


    Private Sub LoadLiftDevices2()
        Dim sSQL As String = "SELECT ReaderTag FROM Reader " & QueryCtrlType_MF & " AND " & QueryCtrlType_L & " ORDER BY ReaderTag"
        Dim sValues() As String = Nothing
        Dim ArrData As New ArrayList
        Dim db As New clsDB.clsDatabase

        db.DBServer = DBPath

        ' Resetting to the first security entry means a release sends all-zero flags until another
        ' entry is chosen.
        cboFlrRel_Security.SelectedIndex = 0

        Try

            If Not db.ExecuteSQLQuery(sSQL, ArrData) Then
                MsgBox("Unable to load reader list from database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(ErrorLogging.LogID.CustErr, "frmLift - LoadParamReaderList : Failed to retrieve info from Reader table <" & sSQL & ">")
                ' On a failed query the current tag list is left as it was.
                Exit Sub
            End If

            clbFlrRel_LiftTag.Items.Clear()

            ' All stays at index 0, which the ItemCheck handler relies on.
            clbFlrRel_LiftTag.Items.Add("All")

            For i = 0 To ArrData.Count - 1
                ' Each row comes back as pipe-separated fields, and only the first field is
                ' listed.
                sValues = Split(ArrData.Item(i), "|")
                clbFlrRel_LiftTag.Items.Add(sValues(0))
            Next
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLogging.LogID.CustErr, "frmLift - LoadParamReaderList : " & ex.Message)
            Exit Sub
        Finally
            db.Close()
        End Try
    End Sub

    Private Sub SendIndividualFloorRelease()
        Dim alFlrNo As New ArrayList
        Dim db As New clsDB.clsDatabase, sSQL As String

        db.DBServer = DBPath

        Dim sFlr01 As String = String.Empty
        Dim sFlr02 As String = String.Empty
        Dim sFlr03 As String = String.Empty
        Dim sFlr04 As String = String.Empty
        Dim iCtr As Integer = 0

        Try

            For Each idx As Integer In clbFlrRel_Floor.CheckedIndices
                alFlrNo.Add(idx)
            Next

            ' Checked index i stands for floor i, so index 0 never sets a flag. With floors 1 and
            ' 3 checked and a security entry other than the first, sFlr01 becomes "101" followed
            ' by 29 zeros. With the first entry, every flag is 0.
            For i = 1 To 32
                If alFlrNo.IndexOf(i) >= 0 Then
                    If cboFlrRel_Security.SelectedIndex = 0 Then
                        sFlr01 = sFlr01 & "0"
                    Else
                        sFlr01 = sFlr01 & "1"
                    End If
                Else
                    sFlr01 = sFlr01 & "0"
                End If
            Next

            For i = 33 To 64
                If alFlrNo.IndexOf(i) >= 0 Then
                    If cboFlrRel_Security.SelectedIndex = 0 Then
                        sFlr02 = sFlr02 & "0"
                    Else
                        sFlr02 = sFlr02 & "1"
                    End If

                Else
                    sFlr02 = sFlr02 & "0"
                End If
            Next

            ' iCtr is already 0, so the loop always starts at the first checked item and "All" is
            ' skipped by name instead.
            If clbFlrRel_LiftTag.CheckedItems.Count = clbFlrRel_LiftTag.Items.Count Then iCtr = 0

            Dim sTagNo As String
            Dim sUnitNo As String

            For i = iCtr To clbFlrRel_LiftTag.CheckedItems.Count - 1
                sTagNo = clbFlrRel_LiftTag.CheckedItems(i).ToString.Trim
                If sTagNo <> "All" Then
                    Dim sTagSql As String = sTagNo.Replace("'", "''")
                    ' Floor03 and Floor04 are written as empty strings. Quotes in the tag are
                    ' doubled so the SQL literal stays closed.
                    sSQL = "IF EXISTS (SELECT * FROM FloorRelease WHERE ReaderTag = '" & sTagSql & "') BEGIN UPDATE FloorRelease SET Floor01 = '" & sFlr01 & "', Floor02 = '" & sFlr02 & "', Floor03 = '" & sFlr03 & "', Floor04 = '" & sFlr04 & "' WHERE ReaderTag = '" & sTagSql & "' END" & _
                            " ELSE INSERT INTO FloorRelease VALUES ('" & sTagSql & "', '" & sFlr01 & "', '" & sFlr02 & "', '" & sFlr03 & "', '" & sFlr04 & "')"

                    ' GetReaderUnitNo returns Nothing when the reader has no row, or "" when the
                    ' query fails. Such readers are logged and skipped without saving or sending.
                    sUnitNo = GetReaderUnitNo(sTagNo)
                    If String.IsNullOrEmpty(sUnitNo) Then
                        LOG.WriteErrLog(ErrorLogging.LogID.CustErr, "frmLift - SendIndividualFloorRelease : No unit no for reader <" & sTagNo & ">")
                        Continue For
                    End If

                    ' A failed save shows a message and skips the send for that reader, but the
                    ' loop carries on with the remaining readers.
                    If Not db.ExecuteSQLCommand(sSQL) Then
                        MsgBox("Failed to save information into database", MsgBoxStyle.Exclamation, FrmTitle)
                    Else
                        ' The command is "3," plus the unit number padded to three digits, then
                        ' "SUI" and the 64 flags. Unit 7 gives "3,007SUI" followed by the flags.
                        sSQL = "3," & sUnitNo.PadLeft(3, "0") & "SUI" & sFlr01 & sFlr02
                        SendCmd(sSQL)
                    End If
                End If
            Next
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLogging.LogID.CustErr, "frmLift - SendIndividualFloorRelease : " & ex.Message)
        End Try
    End Sub

    Public Function GetReaderUnitNo(ByVal sReaderTag As String) As String
        Dim sSQL As String = "SELECT UnitNo FROM Reader WHERE ReaderTag = '" & Trim(sReaderTag).Replace("'", "''") & "'"
        Dim ArrData As New ArrayList
        Dim sValues() As String = Nothing
        Dim db As New clsDB.clsDatabase
        db.DBServer = DBPath

        Try

            If Not db.ExecuteSQLQuery(sSQL, ArrData) Then
                MsgBox("Unable to load reader unit no from database", MsgBoxStyle.Exclamation, FrmTitle)
                Return ""
            End If

            ' Only the first field of the first returned row is used.
            If ArrData.Count > 0 Then
                sValues = Split(ArrData.Item(0), "|")
                Return sValues(0)
            Else
                Return Nothing
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLogging.LogID.CustErr, "frmLift - GetReaderUnitNo : " & ex.Message)
            ' An exception also yields Nothing, so callers cannot tell it apart from a missing
            ' reader. The Finally closes the connection on every return path.
            Return Nothing
        Finally
            db.Close()
        End Try
    End Function

End Class
