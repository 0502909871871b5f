' Lets the user pick car-park card numbers and adds them to the owning download form's list. On
' load, the owner is taken as a frmDownload_CPCard and LoadCards fills a checked list, with "All"
' first and then card numbers from CP_Card. Checking "All" toggles every other entry. Done copies
' the checked cards that are not yet in the owner's list, asks the owner to repopulate, and
' closes.
Partial Public Class frmCP_CardSelect_Download
    Inherits System.Windows.Forms.Form
    Private fDLCP_Card As frmDownload_CPCard
    ''' <summary>
    ''' Set by the caller before the form is shown. "All" lists every card that is not blank, and
    ''' any other value lists only that card.
    ''' </summary>
    Public CardNo As String


    Private Sub btnCPCards_Done_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCPCards_Done.Click
        Try
            Dim ctr As Integer

            ' CheckedIndices also includes the "All" entry, which is skipped. Duplicates are
            ' avoided by checking IndexOf first.
            For Each ctr In clbCPCards_Selection.CheckedIndices
                If clbCPCards_Selection.Items(ctr).ToString() <> "All" Then
                    If fDLCP_Card.lstDL_CPCard.Items.IndexOf(clbCPCards_Selection.Items(ctr).ToString()) < 0 Then
                        fDLCP_Card.lstDL_CPCard.Items.Add(clbCPCards_Selection.Items(ctr).ToString())
                    End If
                End If
            Next

            ' PopulateCards runs even when no cards were added.
            fDLCP_Card.PopulateCards()

            Me.Close()
            Me.Dispose()

        Catch ex As Exception
            fDLCP_Card.LOG.WriteErrLog(0, "frmCP_CardSelect_Download - btnCPCards_Done_Click : " & ex.Message)
        End Try
    End Sub

    Private Sub clbCPCards_Selection_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles clbCPCards_Selection.ItemCheck
        ' ItemCheck fires before the check state changes, so e.NewValue is the state index 0 is
        ' about to take. Setting other items raises this event again, but for those indexes
        ' neither branch runs.
        If e.Index = 0 And e.NewValue = CheckState.Checked Then
            For ctr As Integer = 1 To clbCPCards_Selection.Items.Count - 1
                clbCPCards_Selection.SetItemChecked(ctr, True)
            Next
        Else
            If e.Index = 0 And e.NewValue = CheckState.Unchecked Then
                For ctr As Integer = 1 To clbCPCards_Selection.Items.Count - 1
                    clbCPCards_Selection.SetItemChecked(ctr, False)
                Next
            End If


        End If
    End Sub

    Private Sub LoadCards()
        Dim strQuery As String = Nothing
        Dim arrCardData As ArrayList = New ArrayList()
        Dim dbConnCard As clsDB.clsDatabase = New clsDB.clsDatabase()

        dbConnCard.DBServer = fDLCP_Card.DBPath
        Try
            If CardNo = "All" Then
                strQuery = "SELECT CardNo FROM CP_Card WHERE CardNo <> '' ORDER BY CardNo"
            Else
                strQuery = "SELECT CardNo FROM CP_Card WHERE CardNo = '" & Replace(CardNo, "'", "''") & "' ORDER BY CardNo"
            End If


            clbCPCards_Selection.Items.Clear()

            ' "All" is added at index 0 before the query runs, so the ItemCheck handler can rely
            ' on that position even when the query fails or returns no rows.
            clbCPCards_Selection.Items.Add("All")

            If dbConnCard.ExecuteSQLQuery(strQuery, arrCardData) = False Then

                MsgBox("Unable to load CP_card no. from database.")
                fDLCP_Card.LOG.WriteErrLog(0, "frmCP_CardSelect_Download - LoadCards : Failed to retrieve info from CP_Card table <" & strQuery & ">")
                Exit Sub
            End If

            If arrCardData.Count > 0 Then
                For ctr As Integer = 0 To arrCardData.Count - 1
                    Dim arrTempData() As String = Split(arrCardData(ctr), "|")
                    clbCPCards_Selection.Items.Add(arrTempData(0))
                Next
            End If
        Catch ex As Exception
            fDLCP_Card.LOG.WriteErrLog(0, "frmCP_CardSelect_Download - LoadCards : " & ex.Message)
        Finally
            dbConnCard.Close()
        End Try
    End Sub

    Private Sub frmCardSelect_Download_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Owner must be a frmDownload_CPCard, because LoadCards and the Done button use its
            ' DBPath, LOG and list.
            fDLCP_Card = Me.Owner
            LoadCards()
        Catch ex As Exception
            fDLCP_Card.LOG.WriteErrLog(0, "frmCP_CardSelect_Download - MyBase.Load : " & ex.Message)
        End Try
    End Sub
End Class
