' Import/export tool (041 frmImpExp) through the form's own buttons, against VelraVik.
Public Class ImpExpTests

    Private Shared Function Open() As ImpExpTool.frmImpExp
        Kit.Rows("SELECT COUNT(*) FROM SystemGroup")
        Dim f As New ImpExpTool.frmImpExp With {.DBPath = Kit.Server, .CardDigit = "0", .User = "t41"}
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    <Fact>
    Public Sub ImportTemplateReportsMalformedLineAndCounts()
        Kit.Exec("DELETE FROM Cards WHERE StaffNo IN ('T41A','T41B')", "DELETE FROM Personnel WHERE StaffNo IN ('T41A','T41B')",
                 "DELETE FROM Department WHERE DeptTag = 'T41Dept'", "DELETE FROM Position WHERE PostTag = 'T41Post'")
        Dim csv = Path.Combine(Path.GetTempPath(), "t41_import.csv")
        File.WriteAllLines(csv, {
            "Card No.,Staff No.,Staff Name,Date Joined,Expiry Date,Door Accessibility,Card Type,Skip APB,Position,Department,Lift Accessibility,Car Park Access,",
            "4101,T41A,Alice,20240101,20301231,,USR,0,T41Post,T41Dept,",
            "4102,T41B,Bob,20240201,20301231,,VST,0,T41Post,T41Dept,",
            "4103,T41C,Broken line"})
        Dim f = Open()
        Try
            Kit.Ctl(Of TextBox)(f, "txtImpCard").Text = csv
            Using mb As New MsgBoxAnswerer(DialogResult.Yes), fc As New Kit.FormCloser("frmSummary")
                Kit.Ctl(Of Button)(f, "btnImpCards").PerformClick()
                Assert.Contains(mb.Texts, Function(t) t.StartsWith("Incorrect imported files format."))
                Assert.Contains("frmSummary", fc.Seen)
            End Using
            Assert.Equal(3, CInt(Kit.Field(f, "TotalRecords")))
            Assert.Equal(2, CInt(Kit.Field(f, "TotalSuccess")))
            Assert.Equal(1, CInt(Kit.Field(f, "TotalFail")))
            Assert.Equal({"T41A|USR", "T41B|VST"}, Kit.Rows("SELECT StaffNo, CardType FROM Cards WHERE StaffNo IN ('T41A','T41B') ORDER BY StaffNo"))
            Assert.Equal({"T41A|Alice||20240101", "T41B|Bob||20240201"},
                         Kit.Rows("SELECT StaffNo, Name, BirthDate, DateJoined FROM Personnel WHERE StaffNo IN ('T41A','T41B') ORDER BY StaffNo"))
            Assert.Single(Kit.Rows("SELECT DeptTag FROM Department WHERE DeptTag = 'T41Dept'"))
            Assert.Single(Kit.Rows("SELECT PostTag FROM Position WHERE PostTag = 'T41Post'"))
            Assert.Equal(2, Kit.Rows("SELECT CardNo FROM CardLocation WHERE CardNo IN ('004101','004102')").Count)
        Finally
            f.Dispose()
        End Try
    End Sub
End Class
