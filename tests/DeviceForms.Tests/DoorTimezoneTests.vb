' 028 door timezones: Edit on the Door Timezone tab opens frmDoorTZSelection (owner: the settings
' form); ticking a timezone and Save writes ReaderTimezone/ReaderTimer, and the Device Settings
' tab's door timer send puts its TTN command through the caller's SendCmd.
Partial Public Class DeviceFormsTests

    <Fact>
    Public Sub DoorTimezoneAssignedInTheSelectionIsSavedAndSent()
        MakeDoor()
        Exec("DELETE FROM Timezone WHERE TZTag = 'Q16TZ'", "DELETE FROM Timer WHERE TimerTag = 'Q16TM'",
             "INSERT INTO Timer VALUES ('Q16TM', '0800', '1800', '0000', '0000', '0000', '0000', '0000', '0000')",
             "INSERT INTO Timezone VALUES ('Q16TZ', 'Q16TM', 'Q16TM', 'Q16TM', 'Q16TM', 'Q16TM', 'Q16TM', 'Q16TM', 'Q16TM')")
        Try
            Dim sent As New List(Of String)
            Dim f = NewDevSettings(sent, 4)
            Dim saved = False
            ' Edit opens the selection form modally, so PerformClick does not return until it
            ' closes; this timer's ticks run inside that modal loop and drive the dialog.
            Using mb As New MsgBoxAnswerer(), tmr As New Timer With {.Interval = 200}
                AddHandler tmr.Tick, Sub()
                                         ' A copy of OpenForms is walked because closing a form
                                         ' changes the collection.
                                         For Each o As Form In Application.OpenForms.Cast(Of Form).ToList()
                                             If o.Visible AndAlso o.GetType().Name = "frmDoorTZSelection" Then
                                                 ' Stopped first so later ticks cannot re-enter while
                                                 ' Save's message boxes pump messages.
                                                 tmr.Stop()
                                                 Dim clb = Ctl(Of CheckedListBox)(o, "clbDoorTZSel_TZ")
                                                 ' IndexOf gives -1 if Q16TZ is not listed, and
                                                 ' SetItemChecked then throws.
                                                 clb.SetItemChecked(clb.Items.IndexOf("Q16TZ"), True)
                                                 Ctl(Of Button)(o, "btnDoorTZSel_Save").PerformClick()
                                                 saved = True
                                                 ' Closed here if Save left it open, so the modal
                                                 ' loop ends and the Edit click returns.
                                                 If o.Visible Then o.Close()
                                                 Return
                                             End If
                                         Next
                                     End Sub
                f.Show() : Application.DoEvents()
                Dim grid = Ctl(Of DataGridView)(f, "dgvDevSet_DoorTZ")
                ' Edit works on the grid's current row; the first cell holds the padded reader
                ' tag, hence the Trim.
                grid.CurrentCell = grid.Rows.Cast(Of DataGridViewRow).First(Function(r) Convert.ToString(r.Cells(0).Value).Trim = "Q16D").Cells(0)
                tmr.Start()
                Ctl(Of Button)(f, "btnDevSet_DoorTZ_Edit").PerformClick()
                ' No DoEvents is needed here: the dialog was handled and closed before
                ' PerformClick returned.
                Assert.True(saved)
                Tab(f).SelectedIndex = 1 : Application.DoEvents()
                Tick(f, "clbDevSet_Dev_Rdr", "Q16D")
                Ctl(Of CheckBox)(f, "chkDevSet_Dev_DoorTmr").Checked = True
                Ctl(Of Button)(f, "btnDevSet_Dev_Send").PerformClick()
                Application.DoEvents()
                f.Dispose()
            End Using
            ' Rows output with spaces stripped: reader Q16D got set number 03 for Q16TZ.
            Assert.Equal("Q16D|03|Q16TZ|", Rows("SELECT ReaderTag, SetNo, TZTag FROM ReaderTimezone WHERE ReaderTag = 'Q16D' AND TZTag = 'Q16TZ'").Single().Replace(" ", ""))
            Assert.Equal("03|", Rows("SELECT RdrTmrSetNo FROM ReaderTimer WHERE ReaderTag = 'Q16D' AND TimerTag = 'Q16TM'").Single().Replace(" ", ""))
            ' The door timer send repeats the saved set number 03 nine times in the TTN command.
            Assert.Contains("3,062TTN030303030303030303", sent)
        Finally
            Exec("DELETE FROM Timezone WHERE TZTag = 'Q16TZ'", "DELETE FROM Timer WHERE TimerTag = 'Q16TM'")
            Cleanup()
        End Try
    End Sub
End Class
