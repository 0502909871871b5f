' The card and personnel reports of 026 frmCards: the form's own Report buttons open 033's
' frmReportViewer modally; its sort form gets a range of this test's rows and View, and the
' viewer's grid for the report's data source is read once the viewer shows itself.
' Rows: staff T14R*, department T14RD, position T14RP, cards 9141xx; removed again.
<Collection("VelraVik")>
Public Class CardsReportTests

    ''' <summary>
    ''' Deletes by prefix, so card numbers starting 9141 catch 914101 and 914102, and staff starting
    ''' T14R catch T14R1 and T14R2; it runs before and after each test so rows left by an aborted
    ''' run cannot collide or leak into a range.
    ''' </summary>
    Private Shared Sub Cleanup()
        CardsTests.Exec("DELETE FROM Cards WHERE CardNo LIKE '9141%'")
        CardsTests.Exec("DELETE FROM Personnel WHERE StaffNo LIKE 'T14R%'")
        CardsTests.Exec("DELETE FROM Department WHERE DeptTag = 'T14RD'")
        CardsTests.Exec("DELETE FROM Position WHERE PostTag = 'T14RP'")
    End Sub

    ' Two staff as 026 saves them (all columns, dates yyyyMMdd), each with one card.
    Private Shared Sub MakeRows()
        ' Clearing first lets the inserts below succeed even if an earlier run stopped before its
        ' own cleanup.
        Cleanup()
        CardsTests.Exec("INSERT INTO Department (DeptTag, DeptDesc) VALUES ('T14RD', 'T14 Report Dept')")
        CardsTests.Exec("INSERT INTO Position (PostTag, PostDesc) VALUES ('T14RP', 'T14 Report Post')")
        ' n = "1" makes staff T14R1 with card 914101, and n = "2" makes T14R2 with 914102; these
        ' are exactly the range ends the two tests type into the sort form.
        For Each n In {"1", "2"}
            CardsTests.Exec("INSERT INTO Personnel (StaffNo, Name, BirthDate, ICNo, Address, MobileNo, BusinessNo, EmailAddr, DeptTag, PostTag, DateJoined, PhotoTag, WorkSchd_Set) " &
                            "VALUES ('T14R" & n & "', 'T14 Report " & n & "', '19800315', '', '', '', '', '', 'T14RD', 'T14RP', '20240102', '', '2')")
            CardsTests.Exec("INSERT INTO Cards (CardNo, StaffNo, PIN, Start_Date, Expiry_Date, AccTag, LiftAccTag, CardType, TmpCardNo, SkipAPB, SendBit, ExpiryCheckBit, IMX_Mgmt, Blocked) " &
                            "VALUES ('91410" & n & "', 'T14R" & n & "', '1234', '20240101', '20991231', '', '', 'USR', '', '1', '0', '0', '0', '0')")
        Next
    End Sub

    ' Runs the report button's handler; while the modal viewer runs, a timer sets the sort form's range
    ' and presses View, then reads the viewer's grid once it is visible and closes it.
    Private Shared Function RunReport(f As Form, clickHandler As String, setRange As Action(Of Form), source As String) As List(Of String)
        ' Stays Nothing if the viewer never shows before the deadline, which the tests catch with
        ' Assert.NotNull.
        Dim rows As List(Of String) = Nothing
        ' Ensures the range is set and View pressed once only, even if the sort form is still
        ' visible on later ticks.
        Dim viewed = False
        Dim until = DateTime.Now.AddSeconds(30)
        Using tmr As New Timer With {.Interval = 200}
            AddHandler tmr.Tick,
                Sub()
                    ' A snapshot, because closing a form inside the loop changes
                    ' Application.OpenForms.
                    For Each o As Form In Application.OpenForms.Cast(Of Form).ToList()
                        If o.Visible AndAlso Not viewed AndAlso o.GetType().Name = "frmRptSort" Then
                            viewed = True
                            setRange(o)
                            CardsTests.Ctl(Of Button)(o, "btnRptSort_View").PerformClick()
                            Return
                        ElseIf o.Visible AndAlso TypeOf o Is frmReport.frmReportViewer AndAlso o.Text.StartsWith("Report :") Then
                            tmr.Stop()
                            ' Searches nested containers for the control named after the report's
                            ' data source; indexing (0) throws if no such grid exists.
                            Dim grid = CType(o.Controls.Find(source, True)(0), DataGridView)
                            ' Each row becomes its cell texts, trimmed and joined with "|"; a null
                            ' cell gives an empty string, which is why empty columns show as "||"
                            ' in the expected rows, and the grid's new-row placeholder is left
                            ' out.
                            rows = (From r As DataGridViewRow In grid.Rows Where Not r.IsNewRow
                                    Select String.Join("|", From c As DataGridViewCell In r.Cells Select Convert.ToString(c.Value).Trim())).ToList()
                            o.Close()
                            Return
                        End If
                    Next
                    ' After 30 seconds every form except the tested one is closed, ending any
                    ' modal dialogs so the test fails on a Nothing result instead of hanging.
                    If DateTime.Now > until Then
                        tmr.Stop()
                        For Each o As Form In Application.OpenForms.Cast(Of Form).ToList()
                            If o IsNot f Then o.Close()
                        Next
                    End If
                End Sub
            tmr.Start()
            CardsTests.Invoke(f, clickHandler, Nothing, EventArgs.Empty)
        End Using
        Return rows
    End Function

    <Fact>
    Public Sub CardReport_ViewerListsTheCardsOfTheRange()
        MakeRows()
        Try
            Using mb As New MsgBoxAnswerer(), f = CardsJobsTests.Open(New List(Of String))
                Dim rows = RunReport(f, "tsbtnCard_Report_Click",
                                     Sub(s)
                                         CardsTests.Ctl(Of CheckBox)(s, "chkRptSort_CardsCard").Checked = True
                                         CardsTests.Ctl(Of ComboBox)(s, "cboRptSort_CardsCardStart").Text = "914101"
                                         CardsTests.Ctl(Of ComboBox)(s, "cboRptSort_CardsCardEnd").Text = "914102"
                                     End Sub, "VelraVikDataSet_CardsReport")
                Assert.NotNull(rows)
                ' Columns follow the card, staff number, name, department and position
                ' descriptions, then the start and end dates saved as 20240101 and 20991231, shown
                ' as 01 Jan 2024 and 31 Dec 2099.
                Assert.Equal({"914101|T14R1|T14 Report 1|T14 Report Dept|T14 Report Post|01 Jan 2024|31 Dec 2099|||No",
                              "914102|T14R2|T14 Report 2|T14 Report Dept|T14 Report Post|01 Jan 2024|31 Dec 2099|||No"}, rows.ToArray())
                Assert.Empty(mb.Texts)
            End Using
        Finally
            Cleanup()
        End Try
    End Sub

    <Fact>
    Public Sub PersonnelReport_ViewerListsThePersonnelOfTheRange()
        MakeRows()
        Try
            Using mb As New MsgBoxAnswerer(), f = CardsJobsTests.Open(New List(Of String), 1)
                Dim rows = RunReport(f, "tsbtnPersonnel_StfReport_Click",
                                     Sub(s)
                                         CardsTests.Ctl(Of CheckBox)(s, "chkRptSort_PersonStfNo").Checked = True
                                         CardsTests.Ctl(Of ComboBox)(s, "cboRptSort_PersonStfNoStart").Text = "T14R1"
                                         CardsTests.Ctl(Of ComboBox)(s, "cboRptSort_PersonStfNoEnd").Text = "T14R2"
                                     End Sub, "VelraVikDataSet_Personnel")
                Assert.NotNull(rows)
                ' The range T14R1 to T14R2 holds just the two staff MakeRows inserted, because
                ' Cleanup cleared any other T14R rows first.
                Assert.Equal(2, rows.Count)
                Assert.StartsWith("T14R1|T14 Report 1|", rows(0))
                Assert.Contains("|T14 Report Dept|T14 Report Post|", rows(1))
                Assert.Empty(mb.Texts)
            End Using
        Finally
            Cleanup()
        End Try
    End Sub
End Class
