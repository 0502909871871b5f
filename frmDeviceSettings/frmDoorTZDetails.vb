Public Class frmDoorTZDetails
    ''' <summary>
    ''' Timezone tags for the door, filled in by the caller before the form loads; each entry
    ''' becomes one child node under the tree's first root node.
    ''' </summary>
    Public DoorTZ As ArrayList = New ArrayList
    Public DoorTag As String
    Private fParent As frmDeviceSettings
    Private FrmTitle As String = "MAIS 2 Client"
    ''' <summary>
    ''' Counter that is bumped on every timer load so that a load already running can tell that a
    ''' newer one has replaced it.
    ''' </summary>
    Private loadGeneration As Integer = 0

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Expects tvDoorTZ to already hold a root node at index 0; tags are added in list order, and
    ''' nothing is added when the list is empty.
    ''' </summary>
    Private Sub LoadTZIntoTV()
        If DoorTZ.Count > 0 Then
            For i As Integer = 0 To DoorTZ.Count - 1
                tvDoorTZ.Nodes(0).Nodes.Add(DoorTZ(i))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Adds at most one grid row: the day label, the timer tag, then the first and second start and
    ''' end times taken from the first returned row.
    ''' </summary>
    Private Sub LoadTimerSets(ByVal TmrTag As String, ByVal day As String)
        '''''''''''''list all linked timerTag
        Dim SqlQuery As String = "SELECT StartTime01, EndTime01, StartTime02, EndTime02 FROM Timer " & _
                                 "WHERE TimerTag = '" & Replace(TmrTag, "'", "''") & "'"
        Dim colValue() As String
        Dim LDbResult As New ArrayList()
        Dim lnDBGatewayObj As New clsDB.clsDatabase

        lnDBGatewayObj.DBServer = fParent.DBPath
        Try
            If Not lnDBGatewayObj.ExecuteSQLQuery(SqlQuery, LDbResult) Then
                MsgBox("Unable to load timer set intervals", vbOKOnly, FrmTitle)
                fParent.LOG.WriteErrLog(0, "frmDoorTZDetails - LoadTimerSets : Failed to retrieve info from Timer table <" & SqlQuery & ">")
                Exit Sub
            Else
                If LDbResult.Count > 0 Then
                    '''''''''''''Determine the timer set 0= start1, 1=end1, 2=start2, end2
                    colValue = Split(LDbResult(0), "|")
                    dgvDoorTimer.Rows.Add(day, TmrTag, colValue(0), colValue(1), colValue(2), colValue(3))
                End If
            End If

        Catch ex As Exception
            fParent.LOG.WriteErrLog(0, "frmDoorTZDetails - LoadTimerSets : " & ex.Message)
        Finally
            Call lnDBGatewayObj.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the eight per-day timer tags of one timezone and loads each tag's intervals into the
    ''' grid through LoadTimerSets.
    ''' </summary>
    Private Sub LoadTimersIntoDGV(ByVal DoorTZ As String)
        ' The local copy of the counter is compared after each DoEvents to detect a newer
        ' selection.
        loadGeneration += 1
        Dim gen As Integer = loadGeneration
        Dim SqlQuery As String = "SELECT MonTmr, TueTmr, WedTmr, ThuTmr, FriTmr, SatTmr, SunTmr, HolTmr FROM Timezone" & _
                                 " WHERE TZTag = '" & Replace(DoorTZ, "'", "''") & "'"
        Dim colValue() As String
        Dim LDbResult As New ArrayList()
        Dim lnDBGatewayObj As New clsDB.clsDatabase

        lnDBGatewayObj.DBServer = fParent.DBPath
        Try
            If Not lnDBGatewayObj.ExecuteSQLQuery(SqlQuery, LDbResult) Then
                MsgBox("Unable to load timers", vbOKOnly, FrmTitle)
                fParent.LOG.WriteErrLog(0, "frmDoorTZDetails - LoadTimersIntoDGV() : Failed to retrieve info from Timezone table <" & SqlQuery & ">")
                Exit Sub
            Else
                If LDbResult.Count > 0 Then
                    '''''''''''''Determine the actual num of columns to be processed
                    colValue = Split(LDbResult(0), "|")
                    ' The last split piece is never processed; for example, 9 pieces give indexes
                    ' 0 to 7, which map to Monday through Holiday.
                    For i As Integer = 0 To colValue.Length - 2
                        Dim day As String = ""
                        Select Case i
                            Case 0
                                day = "Monday"
                            Case 1
                                day = "Tuesday"
                            Case 2
                                day = "Wednesday"
                            Case 3
                                day = "Thursday"
                            Case 4
                                day = "Friday"
                            Case 5
                                day = "Saturday"
                            Case 6
                                day = "Sunday"
                            Case 7
                                day = "Holiday"
                        End Select
                        LoadTimerSets(colValue(i), day)
                        ' DoEvents can run another AfterSelect that clears the grid and starts a
                        ' new load; the generation check then stops this older loop so its rows do
                        ' not mix with the new ones.
                        Application.DoEvents()
                        If gen <> loadGeneration Then Exit For
                    Next
                End If
            End If

        Catch ex As Exception
            fParent.LOG.WriteErrLog(0, "frmDoorTZDetails - LoadTimersIntoDGV : " & ex.Message)
        Finally
            Call lnDBGatewayObj.Close()
        End Try
    End Sub

    Private Sub tvDoorTZ_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvDoorTZ.AfterSelect
        Try
            ' Selecting the root node moves the selection to its first child, which raises
            ' AfterSelect again, so the grid shows a timezone and not the root label; with no
            ' children, the root text itself is queried.
            If tvDoorTZ.SelectedNode.Equals(tvDoorTZ.Nodes(0)) Then
                If tvDoorTZ.Nodes(0).Nodes.Count > 0 Then
                    tvDoorTZ.SelectedNode = tvDoorTZ.Nodes(0).Nodes(0)
                End If
            End If
            ' The grid is cleared before each load because LoadTimerSets only appends rows.
            dgvDoorTimer.Rows.Clear()
            Call LoadTimersIntoDGV(tvDoorTZ.SelectedNode.Text)
        Catch ex As Exception
            fParent.LOG.WriteErrLog(0, "frmDoorTZDetails - tvDoorTZ_AfterSelect : " & ex.Message)
        End Try
    End Sub

    Private Sub frmDoorTZDetails_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The owner is cast to frmDeviceSettings, so the form must be shown with that owner for
        ' the database path and log to be available.
        fParent = Me.Owner
        Me.Text = "Details of " & DoorTag

        Call LoadTZIntoTV()
    End Sub
End Class
