Imports System.Reflection

' 028 frmDeviceSettings: a PIN code edited and deleted, the select-all box of the Device Settings
' tab, and the door timezone box sent alone.
Partial Public Class DeviceFormsTests

    ''' <summary>
    ''' Rows joins a row's columns with "|", so cutting the trailing separator and padding at the
    ''' lookup below leaves the bare set number; Single throws unless exactly one row holds 4917.
    ''' </summary>
    <Fact>
    Public Sub EditedPinKeepsItsCodeAndDeleteClearsItsSet()
        MakeDoor()
        Try
            Dim sent As New List(Of String)
            Dim f = NewDevSettings(sent, 2)
            Using mb As New MsgBoxAnswerer(DialogResult.OK, DialogResult.OK, DialogResult.OK, DialogResult.Yes)
                f.Show() : Application.DoEvents()
                NewPIN(f, "4916", mb)
                NewPIN(f, "4917", mb)
                Dim setNo = Rows("SELECT PIN_SetNo FROM PIN_Codes WHERE PINCode = '4917'").Single().TrimEnd("|"c).Trim
                Ctl(Of TextBox)(f, "txtDevSet_PIN_Code").Text = "4917"
                ' Saving an edited PIN under its own code must not count as a duplicate; the "has
                ' been used" check below covers this.
                Ctl(Of Button)(f, "btnDevSet_PIN_Edit").PerformClick()
                Ctl(Of TextBox)(f, "txtDevSet_PIN_StaffName").Text = "Q16 staff"
                Ctl(Of Button)(f, "btnDevSet_PIN_Save").PerformClick()
                Application.DoEvents()
                Ctl(Of TextBox)(f, "txtDevSet_PIN_Code").Text = "4917"
                Ctl(Of Button)(f, "btnDevSet_PIN_Delete").PerformClick()
                Application.DoEvents()
                ' Disposed inside the Using so message boxes raised while the form closes are
                ' still answered.
                f.Dispose()
                Assert.DoesNotContain(mb.Texts, Function(t) t.Contains("has been used"))
                ' Delete sends CPA with the PIN's set number followed by 0000: set number 05 would
                ' give 3,062CPA050000.
                Assert.Contains("3,062CPA" & setNo & "0000", sent)
            End Using
            Assert.Empty(Rows("SELECT PIN_SetNo FROM PIN_Codes WHERE PINCode = '4917'"))
        Finally
            ' Runs even after a failed assertion, so a leftover 4917 row cannot break the Single
            ' lookup of a later run.
            Exec("DELETE FROM PIN_Codes WHERE PINCode = '4917'")
            Cleanup()
        End Try
    End Sub

    <Fact>
    Public Sub SelectAllStaysTickedWithoutALiftModule()
        MakeDoor()
        Try
            Dim f = NewDevSettings(New List(Of String), 1)
            Using mb As New MsgBoxAnswerer()
                f.Show() : Application.DoEvents()
                Dim all = Ctl(Of CheckBox)(f, "chkDevSet_Dev_All")
                ' OnClick is protected, so it is called through reflection; it toggles Checked and
                ' raises Click as a user click does.
                GetType(CheckBox).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(all, {EventArgs.Empty})
                Application.DoEvents()
                Assert.True(all.Checked)
                Assert.True(Ctl(Of CheckBox)(f, "chkDevSet_Dev_Date").Checked)
                f.Dispose()
            End Using
        Finally
            Cleanup()
        End Try
    End Sub

    <Fact>
    Public Sub DoorTimezoneBoxAloneSendsTheDoorTimezones()
        MakeDoor()
        Exec("INSERT INTO ReaderTimer VALUES ('01', 'Q16D', 'FreeAccTimer')", "INSERT INTO ReaderTimer VALUES ('02', 'Q16D', 'NoAccTimer')")
        Try
            Dim sent = SendFromDevicesTab("chkDevSet_Dev_DoorTZ")
            ' Each door timer row gives one TTN command that repeats its set number nine times: 01
            ' becomes 010101010101010101.
            Assert.Contains("3,062TTN010101010101010101", sent)
            Assert.Contains("3,062TTN020202020202020202", sent)
        Finally
            Cleanup()
        End Try
    End Sub
End Class
