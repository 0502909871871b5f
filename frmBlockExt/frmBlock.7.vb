Partial Public Class frmBlock

    ''' <summary>
    ''' Fills both staff combos with "StaffNo | Name", the text the searches and UploadCards split
    ''' on "|".
    ''' </summary>
    Private Sub frmBlock_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim DB As New clsDB.clsDatabase
        Dim Data As New ArrayList
        Dim Sql As String = "SELECT StaffNo, Name FROM Personnel ORDER BY StaffNo"
        DB.DBServer = DBPath
        Try
            If DB.ExecuteSQLQuery(Sql, Data) = False Then
                MsgBox("Unable to retrieve Staff data from the database.", MsgBoxStyle.Critical, frmTitle)
                LOG.WriteErrLog(ErrorLog, "frmBlock - Load : Failed to retrieve info from Personnel table <" & Sql & ">")
                Exit Sub
            End If
            cboExtend_StaffNo.Items.Clear()
            cboBlock_StaffNo.Items.Clear()
            For Each Row As String In Data
                Dim Fields() As String = Split(Row, "|")
                cboExtend_StaffNo.Items.Add(Trim(Fields(0)) & " | " & Trim(Fields(1)))
                cboBlock_StaffNo.Items.Add(Trim(Fields(0)) & " | " & Trim(Fields(1)))
            Next
        Finally
            DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Extend tab search: the extend grid gets the staff member's cards (PopulateCards2) and the
    ''' extend options and Apply become available, as the block tab's search does for its grid.
    ''' </summary>
    Private Sub btnExtend_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExtend_Search.Click
        If Trim(cboExtend_StaffNo.Text) = "" Or CheckStaff(Trim(cboExtend_StaffNo.Text)) = False Then
            MsgBox("Please select a Staff!", MsgBoxStyle.Exclamation, "")
            cboExtend_StaffNo.Focus()
            Exit Sub
        End If

        Dim StaffNo As String = Trim(Split(Trim(cboExtend_StaffNo.Text), "|")(0))
        If RetrieveCardsCount(StaffNo) <= 0 Then
            MsgBox("No Cards assigned to this Staff!", MsgBoxStyle.Information, "")
            dgvExtend.Visible = False
            gboExtendOption.Visible = False
            btnApply.Enabled = False
            cboExtend_StaffNo.Focus()
            Exit Sub
        End If
        dgvExtend.DataSource = Nothing
        PopulateCards2(StaffNo)
        dgvExtend.Visible = True
        gboExtendOption.Visible = True
        btnExtend_Reset.Visible = True
        btnApply.Enabled = True
    End Sub

    ''' <summary>
    ''' The door accessibility shown for a card in the Extend grid: the card's AccTag, or "-" when
    ''' it has none or the lookup fails.
    ''' </summary>
    Private Function GetDoorAccess(ByVal CardNo As String) As String
        Dim DB As New clsDB.clsDatabase
        Dim Data As New ArrayList
        Dim Sql As String = "SELECT AccTag FROM Cards WHERE CardNo = @CardNo"
        DB.DBServer = DBPath
        Try
            If DB.ExecuteSQLQuery(Sql, Data, New System.Data.SqlClient.SqlParameter("@CardNo", CardNo)) = False Then
                LOG.WriteErrLog(ErrorLog, "frmBlock - GetDoorAccess : Failed to retrieve info from Cards table <" & Sql & ">")
                Return "-"
            End If
            If Data.Count = 0 Then Return "-"
            Dim Tag As String = Trim(Split(Data(0), "|")(0))
            Return If(Tag = "", "-", Tag)
        Finally
            DB.Close()
        End Try
    End Function

    ''' <summary>
    ''' The car park access shown for a card that has a CP_Card row: "Blocked" when its Blocked
    ''' flag is 1, otherwise "Allowed"; "-" when the flag cannot be read.
    ''' </summary>
    Private Function GetCPAccess(ByVal CardNo As String) As String
        Dim Bit As Byte
        If Not GetCPCardBlockBit(CardNo, Bit) Then Return "-"
        Return If(Bit = 1, "Blocked", "Allowed")
    End Function
End Class
