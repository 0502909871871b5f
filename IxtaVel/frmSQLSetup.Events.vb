Partial Public Class frmSQLSetup

    Private Sub frmSQLSetup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        cbo_SvrName.Text = "(local)\SQLEXPRESS"
    End Sub

    ' Runs the whole setup with the server, login and password typed, then reports how it went.
    Private Sub btn_Connect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Connect.Click
        btnSearchServer.Enabled = False
        btn_Close.Enabled = False
        btn_Connect.Enabled = False
        ErrCount = 0
        If CreateDatabase() Then
            If ErrCount = 0 Then
                MsgBox("Database setup completed", MsgBoxStyle.Information, "SQL Setup")
            Else
                MsgBox("Database setup completed with " & ErrCount & " error(s), see the Logs folder", MsgBoxStyle.Exclamation, "SQL Setup")
            End If
        Else
            MsgBox("Failed to setup MAIS database", MsgBoxStyle.Critical, "SQL Setup")
        End If
        btn_Connect.Enabled = True
        btn_Close.Enabled = True
        btnSearchServer.Enabled = True
    End Sub

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

    ' Fills the server list: "(local)\SQLEXPRESS" first, then each server (\instance) found on the
    ' network. The default goes in before the search, so it stays when the search fails.
    Private Sub GetSQLSvrList()
        Try
            Dim SvrName As String = Nothing
            cbo_SvrName.Items.Clear()

            cbo_SvrName.Items.Add("(local)\SQLEXPRESS")
            cbo_SvrName.SelectedIndex = 0

            Dim DataSource As System.Data.Sql.SqlDataSourceEnumerator = System.Data.Sql.SqlDataSourceEnumerator.Instance
            Application.DoEvents()
            Dim table As DataTable = DataSource.GetDataSources()

            For Each row As DataRow In table.Rows
                SvrName = row.Item("ServerName")

                If row("InstanceName") IsNot DBNull.Value AndAlso row("InstanceName") <> "" Then
                    SvrName = SvrName + "\" + row.Item("InstanceName")
                End If
                cbo_SvrName.Items.Add(SvrName)
            Next
        Catch ex As Exception
            LOG.WriteErrLog(ErrCode.DATABASE, "frmSQLSetup - GetSQLSvrList() : " & ex.Message)
        End Try
    End Sub

End Class
