' 026 frmAdvCards opened as frmCards' Advance Card button opens it, batch Create with the form's own
' default expiry (ten years ahead), under the culture the programs run in here. Cards 914301-914302.
<Collection("VelraVik")>
Public Class AdvCardsExpiryTests

    <Fact>
    Public Sub BatchCreate_WithTheDefaultExpiry_MakesCardsExpiringInTenYears()
        CardsTests.Cleanup()
        Try
            ' The form is shown non-modally, outside frmCards, so the test drives it directly
            ' without a Driver; the answerer replies Yes and collects the message texts checked
            ' below.
            Using a As New frmCards.frmAdvCards With {.DBPath = "127.0.0.1", .CardDigit = "0", .MaxCards = 500000,
                                                     .arrModule = New ArrayList From {"Door"}, .User = "T14User"},
                  mb As New MsgBoxAnswerer(DialogResult.Yes)
                a.Show()
                Application.DoEvents()
                CardsTests.Ctl(Of TabControl)(a, "tabAdvCard").SelectedIndex = 1
                CardsTests.Ctl(Of TextBox)(a, "txtBatch_FrmCard").Text = "914301"
                CardsTests.Ctl(Of TextBox)(a, "txtBatch_ToCard").Text = "914302"
                Dim ct = CardsTests.Ctl(Of ComboBox)(a, "cboCardType")
                ct.SelectedIndex = ct.Items.IndexOf("User Card")
                CardsTests.Ctl(Of Button)(a, "BtnPerform").PerformClick()
                ' ComboExpiry is never set, so the form's own default expiry is what gets checked;
                ' this message would mean that default fell on or before the start date.
                Assert.DoesNotContain("Card expiry date must be greater than the card start date.", mb.Texts)
            End Using
            ' Computed after the form has closed, in the yyyyMMdd shape that Expiry_Date is
            ' compared with; both cards of the inclusive range 914301 to 914302 must match, hence
            ' the count of 2.
            Dim expiry = Now.AddYears(10).ToString("yyyyMMdd")
            Assert.Equal(2, CardsTests.Rows("SELECT CardNo FROM Cards WHERE CardNo IN ('914301', '914302') AND Expiry_Date = '" & expiry & "'").Count)
        Finally
            CardsTests.Cleanup()
        End Try
    End Sub
End Class
