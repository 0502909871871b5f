' The car-park range send, with the helpers of CarParkTests.
Partial Public Class CarParkTests

    ' A six-digit card kept from before the ten-digit setting and a ten-digit one issued after it,
    ' picked in list order.
    <Fact>
    Public Sub RemoveRangeOverSixAndTenDigitCardsSendsBoth()
        Cleanup()
        AddReader("Q02CP1", "21", "03")
        Dim sent As New List(Of String)
        Try
            For Each n In {"990020", "0000990021"}
                AddCardHolder(n, "Q02S" & n.Length, "Q02 Holder", "")
                Exec("INSERT INTO CP_Card (CardNo, StartDate, ExpiryDate, Car1, Car2, Car3, ParkingLotNo, SendBit, Description, SkipAPB, Blocked) " &
                     "VALUES ('" & n & "', '20000101', '20991231', '', '', '', '', '1', '', '0', '0')")
            Next
            Using mb As New MsgBoxAnswerer(DialogResult.Yes), frm = Open(sent, "0")
                Using OnDialog(Of CarPark.frmDownload_CPCard)(
                    Sub(d)
                        Ctl(Of RadioButton)(d, "rdoDL_CPCard_Remove").Checked = True
                        Ctl(Of ComboBox)(d, "cboDL_CPCard_Options").SelectedIndex = 1
                        Pick(Ctl(Of ComboBox)(d, "cboDL_CPCard_From"), "0000990021")
                        Pick(Ctl(Of ComboBox)(d, "cboDL_CPCard_To"), "990020")
                        Dim readers = Ctl(Of CheckedListBox)(d, "clbDL_CPCard_Readers")
                        readers.SetItemChecked(readers.Items.IndexOf("Q02CP1"), True)
                        Ctl(Of Button)(d, "btnDL_CPCard_Send").PerformClick()
                    End Sub)
                    Click(frm, "tsbtnCP_Upload")
                End Using
            End Using
            Assert.Equal({"3,021CCD0000990021", "3,021CCD990020"}, sent.Where(Function(c) c.StartsWith("3,021")).ToArray())
        Finally
            Exec("DELETE FROM CP_Card WHERE CardNo = '0000990021'", "DELETE FROM Cards WHERE CardNo = '0000990021'")
            Cleanup()
        End Try
    End Sub
End Class
