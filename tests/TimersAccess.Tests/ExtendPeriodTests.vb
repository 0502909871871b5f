' 025 frmBlock as the client's Cards > Block/Extend Cards opens it: Extend by period, under the
' culture the programs run in here (short date MM/dd/yyyy), on a day that is no month.
Public Class ExtendPeriodTests

    <Fact>
    Public Sub ExtendByOneMonth_MovesTheGridAndTheCardsExpiry()
        StartAnswering()
        JobsTests.SeedCard("S33P", "C33P", "20370214", "AC33P")
        Dim f As New frmBlockExt.frmBlock With {.DBPath = Server, .User = "t33", .CardDigit = "0", .QueuePrioMed = 3,
            .QueryCtrlType_MF = " WHERE (ControllerType < 'A%') ", .QueryCtrlType_MFR = " WHERE Reader.ControllerType < 'A%' "}
        f.SendCmd = Sub(s)
                    End Sub
        Try
            f.Show() : Pump()
            Ctl(Of ComboBox)(f, "cboExtend_StaffNo").Text = "S33P | Staff S33P"
            Ctl(Of Button)(f, "btnExtend_Search").PerformClick() : Pump()
            Dim grid = Ctl(Of DataGridView)(f, "dgvExtend")
            Assert.Equal("14/02/2037", grid.Rows(0).Cells(3).Value)
            Ctl(Of RadioButton)(f, "rbtnPeriod_ExtDate").Checked = True
            Ctl(Of NumericUpDown)(f, "nudMonth_ExtDate").Value = 1
            Ctl(Of Button)(f, "btnExtend_All").PerformClick() : Pump()
            Assert.Equal("14/03/2037", grid.Rows(0).Cells(3).Value)
            Ctl(Of Button)(f, "btnApply").PerformClick() : Pump(1000)
            Assert.Equal("20370314", Rows("SELECT Expiry_Date FROM Cards WHERE CardNo = 'C33P'").Single())
        Finally
            f.Close()
            Exec("DELETE FROM Cards WHERE CardNo = 'C33P'")
            Exec("DELETE FROM Personnel WHERE StaffNo = 'S33P'")
        End Try
    End Sub
End Class
