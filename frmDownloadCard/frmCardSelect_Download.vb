''' <summary>
''' Lists card numbers from the Cards table in a checked list headed by an "All" entry, for one
''' AccTag value or, when AccTag is "All", for every non-empty AccTag. On load the owner form
''' supplies the database path. Checked cards not already in the owner's card list are appended to
''' it on Done, then the owner repopulates and the dialog closes. AccTag must be set before the form
''' is shown.
''' </summary>
Public Class frmCardSelect_Download
    Private fDLCard As frmDownloadCard
    Public AccTag As String

    Private Sub btnCardSelect_Done_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCardSelect_Done.Click
        Try
            ' gets all checked index
            Dim a As Integer
            ' The "All" entry is skipped, and IndexOf keeps a card already in the owner's list
            ' from being added twice.
            For Each a In clbCardSelect.CheckedIndices
                If clbCardSelect.Items(a).ToString = "All" Then
                Else
                    If (fDLCard.lstDLCard_CardByAcc.Items.IndexOf(clbCardSelect.Items(a).ToString) < 0) Then
                        fDLCard.lstDLCard_CardByAcc.Items.Add(clbCardSelect.Items(a).ToString)
                    End If
                End If
            Next a

            fDLCard.PopulateCards("")
            Me.Close()
            Me.Dispose()
        Catch ex As Exception
            fDLCard.LOG.WriteErrLog(frmDownloadCard.clsLOG.LogType.ERR_LOG, "frmCardSelect_Download - btnCardSelect_Done_Click : " & ex.Message)
        End Try

    End Sub

    Private Sub clbCardSelect_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles clbCardSelect.ItemCheck
        Dim i As Integer

        'If first item is checked, check all other items
        If e.Index = 0 And e.NewValue = CheckState.Checked Then
            ' ItemCheck fires before the check state changes, so e.NewValue gives the state being
            ' set. Index 0 is the "All" entry that LoadCards adds first.
            For i = 1 To clbCardSelect.Items.Count - 1
                clbCardSelect.SetItemChecked(i, True)
            Next
        ElseIf e.Index = 0 And e.NewValue = CheckState.Unchecked Then
            For i = 1 To clbCardSelect.Items.Count - 1
                clbCardSelect.SetItemChecked(i, False)
            Next
        End If

    End Sub

    Private Sub LoadCards()
        Dim SQL As String = Nothing
        Dim returnArray As New ArrayList
        Dim i As Integer
        Dim splitArr() As String
        Dim DB As New clsDB.clsDatabase

        DB.DBServer = fDLCard.DBPath

        Try
            If AccTag = "All" Then
                SQL = "SELECT CardNo FROM Cards WHERE AccTag <> '' ORDER BY CardNo"
            Else
                ' Apostrophes are doubled so an AccTag containing one stays inside the SQL string
                ' literal.
                SQL = "SELECT CardNo FROM Cards WHERE AccTag = '" & Replace(Me.AccTag, "'", "''") & "' ORDER BY CardNo"
            End If


            ' "All" goes in before the query, so it is always index 0. If the query fails, the
            ' list holds only "All".
            clbCardSelect.Items.Clear()
            clbCardSelect.Items.Add("All")
            If Not DB.ExecuteSQLQuery(SQL, returnArray) Then
                MsgBox("Unable to load card no. from database.")
                fDLCard.LOG.WriteErrLog(frmDownloadCard.clsLOG.LogType.ERR_LOG, "frmCardSelect_Download - LoadCards : Failed to retrieve info from Cards table <" & SQL & ">")
                Exit Sub
            End If

            If returnArray.Count > 0 Then
                For i = 0 To returnArray.Count - 1
                    ' Only the first "|"-separated field, the selected CardNo, is listed.
                    splitArr = Split(returnArray.Item(i), "|")
                    clbCardSelect.Items.Add(splitArr(0))
                Next i
            End If

        Catch ex As Exception
            fDLCard.LOG.WriteErrLog(frmDownloadCard.clsLOG.LogType.ERR_LOG, "frmCardSelect_Download - LoadCards : " & ex.Message)
        Finally
            ' Runs even on the early Exit Sub.
            DB.Close()
        End Try

    End Sub


    Private Sub frmCardSelect_Download_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Must precede LoadCards, which reads DBPath through fDLCard.
            fDLCard = Me.Owner
            LoadCards()
        Catch ex As Exception
            fDLCard.LOG.WriteErrLog(frmDownloadCard.clsLOG.LogType.ERR_LOG, "frmCardSelect_Download - MyBase.Load : " & ex.Message)
        End Try
    End Sub
End Class
