Imports System.Data.SqlClient
Imports frmReport

' Each test puts its own rows into VelraVik (through the SQL Server stand-in at 127.0.0.1), opens
' frmReportViewer as its callers do (DBPath + WhichReport, then Show), lets the viewer's own code
' query, merge and bind, and reads the rows back from the viewer's grid for that data source.
Public Class ReportViewerTests
    ''' <summary>
    ''' OpenReport passes Server as the viewer's DBPath, and ConnStr is used only by Exec, for the
    ''' tests' own inserts and deletes.
    ''' </summary>
    Private Const Server As String = "127.0.0.1"
    Private Const ConnStr As String = "Data Source=127.0.0.1;Initial Catalog=VelraVik;User ID=LORVARENSol08;Password=<SERVICE_LOGIN_PASSWORD>"

    Friend Shared Sub Exec(sql As String, ParamArray values() As Object)
        Using c As New SqlConnection(ConnStr)
            c.Open()
            Using cmd As New SqlCommand(sql, c)
                For i As Integer = 0 To values.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, values(i))
                Next
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>Opens the viewer and pumps messages until it shows itself again (or 20 s pass);
    ''' a sort dialog that opens meanwhile gets its View button pressed.</summary>
    Friend Shared Function OpenReport(which As Integer, Optional viewButton As String = Nothing, Optional setFilter As Action(Of Form) = Nothing, Optional configure As Action(Of frmReportViewer) = Nothing) As frmReportViewer
        Dim v As New frmReportViewer()
        v.DBPath = Server
        v.WhichReport = which
        ' configure runs before Show, so whatever it sets is in place when the form loads.
        If configure IsNot Nothing Then configure(v)
        ' A WinForms Timer ticks on this thread only while messages are pumped, which the DoEvents
        ' loop below does. Every 300 ms it looks for a visible form, other than v, that holds the
        ' view button.
        Dim clicker As New Timer() With {.Interval = 300}
        AddHandler clicker.Tick, Sub()
                                     ' Without a button name, the timer never touches any form.
                                     If viewButton Is Nothing Then Return
                                     For Each f As Form In Application.OpenForms
                                         If f IsNot v AndAlso f.Visible Then
                                             Dim b = f.Controls.Find(viewButton, True)
                                             If b.Length > 0 Then
                                                 ' setFilter runs immediately before each click. If
                                                 ' the dialog is still open on the next tick, the
                                                 ' filters are set and View is pressed again.
                                                 If setFilter IsNot Nothing Then setFilter(f)
                                                 CType(b(0), Button).PerformClick()
                                                 ' Return leaves the whole tick handler after the
                                                 ' first matching form, so at most one click happens
                                                 ' per tick.
                                                 Return
                                             End If
                                         End If
                                     Next
                                 End Sub
        clicker.Start()
        v.Show()
        Dim until = DateTime.Now.AddSeconds(20)
        Do While DateTime.Now < until
            Application.DoEvents()
            ' A caption starting with "Report :" marks a loaded report, as the timer test checks
            ' with "Report : Timer". A viewer that closes or hangs is returned after 20 s, and
            ' callers then check Visible or IsDisposed.
            If v.Visible AndAlso v.Text.StartsWith("Report :") Then Exit Do
            Threading.Thread.Sleep(20)
        Loop
        ' The timer is stopped before returning, so no click lands on a form opened later.
        clicker.Stop()
        Return v
    End Function

    Friend Shared Function GridRows(v As frmReportViewer, source As String) As List(Of String)
        Dim found = v.Controls.Find(source, True)
        Assert.True(found.Length > 0, "no grid for " & source)
        Dim grid = CType(found(0), DataGridView)
        ' Each row becomes its cells' trimmed text joined by "|", with Nothing giving an empty
        ' field; the grid's blank new-row entry is skipped. A row holding RD18A and Accounts
        ' yields "RD18A|Accounts".
        Return (From r As DataGridViewRow In grid.Rows Where Not r.IsNewRow
                Select String.Join("|", From c As DataGridViewCell In r.Cells Select Convert.ToString(c.Value).Trim())).ToList()
    End Function

    <Fact>
    Public Sub TimerReport_ShowsTheTimersItsQuerySelected()
        ' The rows are deleted before inserting as well as after, so leftovers from an interrupted
        ' run cannot break the inserts or the checks.
        Exec("DELETE FROM Timer WHERE TimerTag LIKE 'RT18%'")
        Exec("INSERT INTO Timer (TimerTag, StartTime01, EndTime01, StartTime02, EndTime02, StartTime03, EndTime03, StartTime04, EndTime04) VALUES (@p0, '0800', '1200', '1300', '1700', '0000', '0000', '0000', '0000')", "RT18A")
        Exec("INSERT INTO Timer (TimerTag, StartTime01, EndTime01, StartTime02, EndTime02, StartTime03, EndTime03, StartTime04, EndTime04) VALUES (@p0, '0900', '1800', '0000', '0000', '0000', '0000', '0000', '0000')", "RT18B")
        Try
            Using v = OpenReport(eReports.TimerReport)
                Dim rows = GridRows(v, "VelraVikDataSet_Timer")
                Assert.Contains(rows, Function(r) r.StartsWith("RT18A|"))
                Assert.Contains(rows, Function(r) r.StartsWith("RT18B|"))
                Assert.Equal("Report : Timer", v.Text)
            End Using
        Finally
            Exec("DELETE FROM Timer WHERE TimerTag LIKE 'RT18%'")
        End Try
    End Sub

    <Fact>
    Public Sub DepartmentReport_BindsDepartmentsAndCaptions()
        Exec("DELETE FROM Department WHERE DeptTag LIKE 'RD18%'")
        Exec("INSERT INTO Department (DeptTag, DeptDesc) VALUES (@p0, @p1)", "RD18A", "Accounts")
        Exec("INSERT INTO Department (DeptTag, DeptDesc) VALUES (@p0, @p1)", "RD18B", "Stores")
        Try
            Using v = OpenReport(eReports.Department)
                Dim rows = GridRows(v, "VelraVikDataSet_Department")
                Assert.Contains("RD18A|Accounts", rows)
                Assert.Contains("RD18B|Stores", rows)
                ' Exactly one caption row is expected in that grid.
                Assert.Single(GridRows(v, "VelraVikDataSet_CPTagResource"))
            End Using
        Finally
            Exec("DELETE FROM Department WHERE DeptTag LIKE 'RD18%'")
        End Try
    End Sub

    <Fact>
    Public Sub SystemGroupReport_ThroughItsSortForm()
        Exec("DELETE FROM SystemGroup WHERE SysGroupTag LIKE 'RG18%'")
        Exec("INSERT INTO SystemGroup (SysGroupTag, GroupFunction) VALUES (@p0, @p1)", "RG18A", "")
        Exec("INSERT INTO SystemGroup (SysGroupTag, GroupFunction) VALUES (@p0, @p1)", "RG18B", "")
        Try
            ' The sort form narrows the report to the tag range chosen in its two lists.
            Using v = OpenReport(eReports.SystemGroup, "btnRptSort_View",
                                 Sub(f)
                                     ' The Text is set directly, rather than through a list pick.
                                     CType(f.Controls.Find("cboRptSort_SysGrpStart", True)(0), ComboBox).Text = "RG18A"
                                     CType(f.Controls.Find("cboRptSort_SysGrpEnd", True)(0), ComboBox).Text = "RG18B"
                                 End Sub)
                Dim rows = GridRows(v, "VelraVikDataSet_SystemGroup")
                ' The count and positions are checked here, so the report must list RG18A before
                ' RG18B and nothing else in that tag range.
                Assert.Equal(2, rows.Count)
                Assert.StartsWith("RG18A|", rows(0))
                Assert.StartsWith("RG18B|", rows(1))
            End Using
        Finally
            Exec("DELETE FROM SystemGroup WHERE SysGroupTag LIKE 'RG18%'")
        End Try
    End Sub
End Class
