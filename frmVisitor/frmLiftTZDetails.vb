''' <summary>
''' Shows a lift's timezones and the timer intervals behind each one. On load, the owner form
''' becomes fParent, whose DBPath is used for every query, and the caller-filled DoorTZ list is
''' added under the tree's first root node. Selecting a node clears the grid and reads that
''' timezone's per-day timer tags from the Timezone table. It then reads each tag's two start/end
''' intervals from the Timer table and adds one grid row per day. A generation counter lets a newer
''' selection stop an older load that is still looping.
''' </summary>
Public Class frmLiftTZDetails
    Public DoorTZ As New ArrayList
    Public DoorTag As String
    Dim LOG As New clsLogs.clsLogs
    Private fParent As Visitor
    Private FrmTitle As String = "MAIS 2 Client"
    ''' <summary>
    ''' Generation counter that LoadTimersIntoDGV raises on entry; a running loop compares its own
    ''' captured copy so it can tell that a newer load has started.
    ''' </summary>
    Private loadGen As Integer = 0

    Private Sub LoadTZIntoTV()
        'Load list of TZ into the treeview
        If DoorTZ.Count > 0 Then
            ' DoorTZ must be filled before Load runs, and each entry becomes a child of Nodes(0),
            ' which must already exist.
            For i As Integer = 0 To DoorTZ.Count - 1
                Me.tvLiftTZDetails_VS.Nodes(0).Nodes.Add(DoorTZ(i))
            Next
        End If
    End Sub
    Private Sub LoadTimerSets(ByVal TmrTag As String, ByVal day As String)
        ' Doubling single quotes keeps a quote inside the tag from ending the SQL string literal.
        Dim strSQL As String = "SELECT StartTime01, EndTime01, StartTime02, EndTime02 FROM Timer WHERE TimerTag = '" & Replace(TmrTag, "'", "''") & "'"
        Dim arrTimerInfo As New ArrayList
        Dim clsDBLocal As New clsDB.clsDatabase

        clsDBLocal.DBServer = fParent.DBPath

        Try
            If Not clsDBLocal.ExecuteSQLQuery(strSQL, arrTimerInfo) Then
                MsgBox("Unable to load timer set intervals", vbOKOnly + vbOKOnly, FrmTitle)
                LOG.WriteErrLog(0, "frmDoorTZDetails - LoadTimerSets : Failed to retrieve info from Timer table <" & strSQL & ">")
            Else
                'Get the intervals for those timer sets
                If arrTimerInfo.Count > 0 Then
                    Dim sTmr() As String  '0-StartTime01, 1-EndTime01, 2-StartTime02, 3-EndTime02
                    ' Only the first returned row is used; its fields come back joined by "|".
                    ' Fewer than four fields makes the indexing throw, which the Catch below logs.
                    sTmr = Split(arrTimerInfo(0), "|")
                    dgvLiftTimer.Rows.Add(day, TmrTag, sTmr(0), sTmr(1), sTmr(2), sTmr(3))
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmDoorTZDetails - LoadTimerSets : " & ex.Message)
        Finally
            ' Closing in Finally releases the connection after a failed query or an exception as
            ' well.
            clsDBLocal.Close()
        End Try
    End Sub
    Private Sub LoadTimersIntoDGV(ByVal DoorTZ As String)
        Dim strSQL As String = "SELECT MonTmr, TueTmr, WedTmr, ThuTmr, FriTmr, SatTmr, SunTmr, HolTmr FROM Timezone WHERE TZTag = '" & Replace(DoorTZ, "'", "''") & "'"
        Dim arrTZInfo As New ArrayList
        Dim clsDBLocal As New clsDB.clsDatabase
        ' Capture this call's generation, because DoEvents in the loop can start another load
        ' before this one finishes.
        loadGen += 1
        Dim myGen As Integer = loadGen

        clsDBLocal.DBServer = fParent.DBPath
        Try
            If Not clsDBLocal.ExecuteSQLQuery(strSQL, arrTZInfo) Then
                MsgBox("Unable to load timers", vbOKOnly + vbOKOnly, FrmTitle)
                LOG.WriteErrLog(0, "frmDoorTZDetails - LoadTimersIntoDGV : Failed to retrieve info from Timezone table <" & strSQL & ">")
            Else
                'Get the timer tag for those timer sets
                If arrTZInfo.Count > 0 Then
                    Dim day As Integer  '0-MonTmr, 1-TueTmr, 2-WedTmr, 3-ThuTmr, 4-FriTmr, 5-SatTmr, 6-SunTmr, 7-HolTmr
                    Dim sTZ() As String
                    Dim sDay As String

                    sTZ = Split(arrTZInfo(0), "|")
                    ' With the eight selected columns, the bound is 8 - 2 = 6, so day runs from 0
                    ' to 6.
                    For day = 0 To sTZ.Length - 2
                        sDay = ""
                        Select Case day
                            Case 0
                                sDay = "Monday"
                            Case 1
                                sDay = "Tuesday"
                            Case 2
                                sDay = "Wednesday"
                            Case 3
                                sDay = "Thursday"
                            Case 4
                                sDay = "Friday"
                            Case 5
                                sDay = "Saturday"
                            Case 6
                                sDay = "Sunday"
                            Case 7
                                sDay = "Holiday"
                        End Select
                        LoadTimerSets(sTZ(day), sDay)
                        ' Lets the UI repaint between queries, but it can also deliver another
                        ' AfterSelect, which re-enters this method.
                        Application.DoEvents()
                        ' A nested call cleared the grid and loaded the newer tag, so this older
                        ' loop stops adding its rows.
                        If myGen <> loadGen Then Exit For
                    Next
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmDoorTZDetails - LoadTimersIntoDGV : " & ex.Message)
        Finally
            clsDBLocal.Close()
        End Try
    End Sub
    Private Sub tvLiftTZDetails_VS_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvLiftTZDetails_VS.AfterSelect
        ' Setting SelectedNode to the first child raises AfterSelect again, so the child loads in
        ' the nested call and then loads once more here after the grid is cleared. With no
        ' children, the root's own text is queried.
        If (tvLiftTZDetails_VS.SelectedNode.Equals(tvLiftTZDetails_VS.Nodes(0))) Then   '0-Lift Timezone
            If (tvLiftTZDetails_VS.Nodes(0).Nodes.Count > 0) Then  'Select the first item
                tvLiftTZDetails_VS.SelectedNode = tvLiftTZDetails_VS.Nodes(0).Nodes(0)
            End If
        End If
        dgvLiftTimer.Rows.Clear()
        LoadTimersIntoDGV(tvLiftTZDetails_VS.SelectedNode.Text)
    End Sub
    Private Sub frmLiftTZDetails_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The owner must be a Visitor, because fParent.DBPath supplies the database server for
        ' both queries.
        fParent = Owner

        Text = "Details of " & DoorTag

        LoadTZIntoTV()
    End Sub
    Private Sub btnLZDetails_CloseVS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLZDetails_CloseVS.Click
        Me.Close()
    End Sub
End Class
