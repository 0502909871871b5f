' Import/export tool (041 frmImpExp) through the form's own buttons, against VelraVik.
Public Class ImpExpTests

    Private Shared Function Open() As ImpExpTool.frmImpExp
        ' The count's result is not used. The call only reaches the database before the form opens
        ' with DBPath set to Kit.Server. User "t41" is the name whose AuditTrail rows later tests
        ' delete.
        Kit.Rows("SELECT COUNT(*) FROM SystemGroup")
        Dim f As New ImpExpTool.frmImpExp With {.DBPath = Kit.Server, .CardDigit = "0", .User = "t41"}
        f.Show()
        ' Lets the form's load-time handlers run before the test touches its controls.
        Application.DoEvents()
        Return f
    End Function

    <Fact>
    Public Sub ImportTemplateReportsMalformedLineAndCounts()
        ' Clears rows left by an earlier run, so the counts and row checks below start from
        ' nothing.
        Kit.Exec("DELETE FROM Cards WHERE StaffNo IN ('T41A','T41B')", "DELETE FROM Personnel WHERE StaffNo IN ('T41A','T41B')",
                 "DELETE FROM Department WHERE DeptTag = 'T41Dept'", "DELETE FROM Position WHERE PostTag = 'T41Post'")
        Dim csv = Path.Combine(Path.GetTempPath(), "t41_import.csv")
        ' A header, two well-formed rows and one row of only three fields. The broken row is
        ' reported and skipped while the other two are still imported.
        File.WriteAllLines(csv, {
            "Card No.,Staff No.,Staff Name,Date Joined,Expiry Date,Door Accessibility,Card Type,Skip APB,Position,Department,Lift Accessibility,Car Park Access,",
            "4101,T41A,Alice,20240101,20301231,,USR,0,T41Post,T41Dept,",
            "4102,T41B,Bob,20240201,20301231,,VST,0,T41Post,T41Dept,",
            "4103,T41C,Broken line"})
        Dim f = Open()
        Try
            Kit.Ctl(Of TextBox)(f, "txtImpCard").Text = csv
            ' Every message box is answered Yes, and the summary form is closed as soon as it
            ' shows, so the modal windows do not stop the click.
            Using mb As New MsgBoxAnswerer(DialogResult.Yes), fc As New Kit.FormCloser("frmSummary")
                Kit.Ctl(Of Button)(f, "btnImpCards").PerformClick()
                Assert.Contains(mb.Texts, Function(t) t.StartsWith("Incorrect imported files format."))
                Assert.Contains("frmSummary", fc.Seen)
            End Using
            ' Three data lines give 3 records: 2 succeed and 1, the broken line, fails. The header
            ' is not counted.
            Assert.Equal(3, CInt(Kit.Field(f, "TotalRecords")))
            Assert.Equal(2, CInt(Kit.Field(f, "TotalSuccess")))
            Assert.Equal(1, CInt(Kit.Field(f, "TotalFail")))
            Assert.Equal({"T41A|USR", "T41B|VST"}, Kit.Rows("SELECT StaffNo, CardType FROM Cards WHERE StaffNo IN ('T41A','T41B') ORDER BY StaffNo"))
            ' BirthDate stays empty because the template has no such column, and DateJoined comes
            ' from the "Date Joined" field.
            Assert.Equal({"T41A|Alice||20240101", "T41B|Bob||20240201"},
                         Kit.Rows("SELECT StaffNo, Name, BirthDate, DateJoined FROM Personnel WHERE StaffNo IN ('T41A','T41B') ORDER BY StaffNo"))
            ' The department and position named in the CSV exist afterwards as single rows.
            Assert.Single(Kit.Rows("SELECT DeptTag FROM Department WHERE DeptTag = 'T41Dept'"))
            Assert.Single(Kit.Rows("SELECT PostTag FROM Position WHERE PostTag = 'T41Post'"))
            ' Card numbers are stored padded to six digits, so 4101 becomes 004101.
            Assert.Equal(2, Kit.Rows("SELECT CardNo FROM CardLocation WHERE CardNo IN ('004101','004102')").Count)
        Finally
            f.Dispose()
        End Try
    End Sub
    <Fact>
    Public Sub AMissingImportFileIsReportedAndTheProgressWindowCloses()
        Dim f = Open()
        Try
            ' A GUID in the name makes sure no such file exists.
            Kit.Ctl(Of TextBox)(f, "txtImpCard").Text = Path.Combine(Path.GetTempPath(), "t41_missing_" & Guid.NewGuid().ToString("N") & ".csv")
            Using mb As New MsgBoxAnswerer()
                Kit.Ctl(Of Button)(f, "btnImpCards").PerformClick()
                Assert.Contains("Import card data failed!", mb.Texts)
            End Using
            ' The progress bar must not be left visible after the failure.
            Assert.DoesNotContain(Application.OpenForms.Cast(Of Form)(), Function(o) TypeOf o Is ImpExpTool.frmPrgBar AndAlso o.Visible)
        Finally
            f.Dispose()
        End Try
    End Sub

    ' Chooses controls on a modal form of the given type once it is shown (inside the caller's modal loop).
    Private Shared Function OnForm(typeName As String, act As Action(Of Form)) As Timer
        ' A Forms timer ticks through the message loop, so it still fires while a modal dialog
        ' runs its own loop, and act runs on the UI thread.
        Dim t As New Timer With {.Interval = 150}
        AddHandler t.Tick, Sub()
                               For Each o As Form In Application.OpenForms
                                   If o.GetType().Name = typeName AndAlso o.Visible Then
                                       ' The timer stops before act runs, so a dialog that stays
                                       ' open for a moment is not acted on twice.
                                       t.Stop()
                                       act(o)
                                       Return
                                   End If
                               Next
                           End Sub
        t.Start()
        ' Returned so the caller can dispose it with Using, which stops polling if the dialog
        ' never appears.
        Return t
    End Function

    <Fact>
    Public Sub DataFormatTemplateIsSavedToTheChosenFile()
        Dim csv = Path.Combine(Path.GetTempPath(), "t41_template_" & Guid.NewGuid().ToString("N") & ".csv")
        Dim f = Open()
        Try
            ' The file dialog is answered with csv, and the OnForm timer fills in and saves the
            ' data format dialog while it is modal.
            Using fd As New Kit.FileDialogAnswerer(csv),
                  t = OnForm("frmDataFormat", Sub(d)
                                                  Kit.Ctl(Of TextBox)(d, "txtImp_CardNo").Text = "4111"
                                                  Kit.Ctl(Of TextBox)(d, "txtImp_StfNo").Text = "T41T"
                                                  Kit.Ctl(Of TextBox)(d, "txtImp_StfName").Text = "Template"
                                                  Kit.Ctl(Of ComboBox)(d, "cbbImp_CardType").Text = "USR"
                                                  Kit.Ctl(Of ComboBox)(d, "cbbImp_Dept").Text = "T41Dept"
                                                  Kit.Ctl(Of ComboBox)(d, "cbbImp_Post").Text = "T41Post"
                                                  Kit.Ctl(Of ComboBox)(d, "cbbImp_DoorAccTag").Text = "T41Acc"
                                                  Kit.Ctl(Of DateTimePicker)(d, "dtpImp_SDate").Value = New Date(2024, 1, 1)
                                                  Kit.Ctl(Of DateTimePicker)(d, "dtpImp_EDate").Value = New Date(2030, 12, 31)
                                                  Kit.Ctl(Of RadioButton)(d, "rbtnImp_No").Checked = True
                                                  Kit.Ctl(Of ToolStripButton)(d, "tsbtnCard_Save").PerformClick()
                                              End Sub)
                ' The link's private handler is called directly, and it only returns after the
                ' modal dialog closes.
                Kit.Invoke(f, "linklblDataFormat_LinkClicked", Nothing, Nothing)
                ' Exactly one file dialog is shown during the save.
                Assert.Single(fd.Titles)
            End Using
            ' The dates are written as yyyyMMdd, the No radio button gives "No" in the Car Park
            ' Access column, and Lift Accessibility is left empty. Each line ends with a trailing
            ' comma.
            Assert.Equal({"Card No.,Staff No.,Staff Name,Date Joined,Expiry Date,Door Accessibility,Card Type,Skip APB,Position,Department,Lift Accessibility,Car Park Access,",
                          "4111,T41T,Template,20240101,20301231,T41Acc,USR,0,T41Post,T41Dept,,No,"}, File.ReadAllLines(csv))
        Finally
            f.Dispose()
            File.Delete(csv)
        End Try
    End Sub

    <Fact>
    Public Sub CardDatabaseAndChosenFieldsExportedThenReimported()
        ' Removes every row this test creates. It runs before setup, before the re-import and in
        ' Finally.
        Dim clean = Sub() Kit.Exec("DELETE FROM Cards WHERE StaffNo = 'T41X'", "DELETE FROM Personnel WHERE StaffNo = 'T41X'",
                                   "DELETE FROM CardLocation WHERE CardNo = '004151'",
                                   "DELETE FROM Department WHERE DeptTag = 'T41XDept'", "DELETE FROM Position WHERE PostTag = 'T41XPost'")
        clean()
        ' The INSERTs give no column lists, so the values follow each table's column order.
        Kit.Exec("INSERT INTO Department VALUES ('T41XDept', 'T41XDept')", "INSERT INTO Position VALUES ('T41XPost', 'T41XPost')",
                 "INSERT INTO Personnel VALUES ('T41X', 'Export One', '', '', '', '', '', '', 'T41XDept', 'T41XPost', '20240301', '', '')",
                 "INSERT INTO Cards VALUES ('004151', 'T41X', '', '20240301', '20301231', 'T41XAcc', '', 'VST', '', '1', 0, 0, '0', '0')")
        Dim dbFile = Path.Combine(Path.GetTempPath(), "t41_cards_" & Guid.NewGuid().ToString("N") & ".csv")
        Dim fieldsFile = Path.Combine(Path.GetTempPath(), "t41_fields_" & Guid.NewGuid().ToString("N") & ".csv")
        Dim mine = Path.Combine(Path.GetTempPath(), "t41_reimport.csv")
        Dim f = Open()
        Try
            ' Index 1 is selected before the export handlers run, and index 0 before the import.
            Kit.Ctl(Of TabControl)(f, "tabctrlImpExp").SelectedIndex = 1
            Using fd As New Kit.FileDialogAnswerer(dbFile), mb As New MsgBoxAnswerer()
                Kit.Invoke(f, "btnExpCard_Click", Nothing, EventArgs.Empty)
                Assert.Contains("Export card data sucessful!", mb.Texts)
            End Using
            ' The export holds the whole card table, so only this test's card line is picked out.
            Dim line = File.ReadAllLines(dbFile).Single(Function(l) l.StartsWith("004151,"))
            ' SkipAPB 1 and card type VST come through as stored, and the last two fields are
            ' empty.
            Assert.Equal("004151,T41X,Export One,20240301,20301231,T41XAcc,VST,1,T41XPost,T41XDept,,", line)

            ' Chosen fields: Card No, Name, Department, the rest <Blank>.
            Dim pick = {1, 3, 5, 0, 0, 0, 0, 0}
            For i = 1 To 8
                ' The combo indices come from pick, one per box; a box set to 0 adds no column.
                Kit.Ctl(Of ComboBox)(f, "cboExpField" & i).SelectedIndex = pick(i - 1)
            Next
            Using fd As New Kit.FileDialogAnswerer(fieldsFile), mb As New MsgBoxAnswerer()
                Kit.Invoke(f, "btnExp2File_Click", Nothing, EventArgs.Empty)
                Assert.Contains("Export card data successful!", mb.Texts)
            End Using
            ' Only the three chosen fields appear, followed by a trailing comma.
            Assert.Contains("004151,Export One,T41XDept,", File.ReadAllLines(fieldsFile))

            ' Re-import the card database export (this test's line of it) after the rows are gone.
            clean()
            ' The file holds just this test's exported line with no header row, and the import
            ' must raise no message box for it.
            File.WriteAllLines(mine, {line})
            Kit.Ctl(Of TabControl)(f, "tabctrlImpExp").SelectedIndex = 0
            Kit.Ctl(Of TextBox)(f, "txtImpCard").Text = mine
            Using mb As New MsgBoxAnswerer(), fc As New Kit.FormCloser("frmSummary")
                Kit.Ctl(Of Button)(f, "btnImpCards").PerformClick()
                Assert.Empty(mb.Texts)
            End Using
            ' The card row is rebuilt exactly from the exported line.
            Assert.Equal({"004151|T41X|20240301|20301231|T41XAcc|VST|1"},
                         Kit.Rows("SELECT CardNo, StaffNo, Start_Date, Expiry_Date, AccTag, CardType, SkipAPB FROM Cards WHERE StaffNo = 'T41X'"))
            ' The Personnel row is rebuilt from the same line, with the department and position
            ' that clean() had removed.
            Assert.Equal({"Export One|T41XDept|T41XPost|20240301"}, Kit.Rows("SELECT Name, DeptTag, PostTag, DateJoined FROM Personnel WHERE StaffNo = 'T41X'"))
        Finally
            f.Dispose()
            clean()
            ' Removes the audit rows written under the user "t41" that Open sets.
            Kit.Exec("DELETE FROM AuditTrail WHERE SystemUser = 't41' AND FormName = 'Import/Export'")
            For Each p In {dbFile, fieldsFile, mine}
                File.Delete(p)
            Next
        End Try
    End Sub

    <Fact>
    Public Sub ChosenFieldsExportToAFileThatCannotBeWrittenIsReportedFailed()
        ' No file can be made in /proc, as a file that another program holds open cannot be replaced.
        Dim f = Open()
        Try
            Kit.Ctl(Of TabControl)(f, "tabctrlImpExp").SelectedIndex = 1
            ' Picks one field so that there is something to export.
            Kit.Ctl(Of ComboBox)(f, "cboExpField1").SelectedIndex = 1
            Using fd As New Kit.FileDialogAnswerer("/proc/t41_export.csv"), mb As New MsgBoxAnswerer()
                Kit.Invoke(f, "btnExp2File_Click", Nothing, EventArgs.Empty)
                Assert.Contains("Export card data failed!", mb.Texts)
            End Using
            ' After the failed write the progress bar must be closed.
            Assert.DoesNotContain(Application.OpenForms.Cast(Of Form)(), Function(o) TypeOf o Is ImpExpTool.frmPrgBar AndAlso o.Visible)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub TransactionsOfChosenTypesInTheDateRangeAreExported()
        Kit.Exec("DELETE FROM TransRecord WHERE DevTag = 'T41Dev'")
        ' The rows carry types 01, 07, 03 and 01 on the dates 0102, 0103, 0103 and 0110 of 1999.
        Kit.Exec("INSERT INTO TransRecord VALUES ('19990102', '0800', '01', 'T41Dev', '01', '004161', '3', '', '10')",
                 "INSERT INTO TransRecord VALUES ('19990103', '0900', '01', 'T41Dev', '07', '', '1', '', '20')",
                 "INSERT INTO TransRecord VALUES ('19990103', '1000', '01', 'T41Dev', '03', '004162', '3', '', '30')",
                 "INSERT INTO TransRecord VALUES ('19990110', '1100', '01', 'T41Dev', '01', '004163', '3', '', '40')")
        Dim csv = Path.Combine(Path.GetTempPath(), "t41_trans_" & Guid.NewGuid().ToString("N") & ".csv")
        Dim f = Open()
        Try
            ' Valid In (1) and Door Force Open Alarm (7) through the type picker.
            Using t = OnForm("frmSelExpTransType", Sub(d)
                                                       Dim clb = Kit.Ctl(Of CheckedListBox)(d, "clbTransType")
                                                       ' The checked indices 1 and 7 match the type codes
                                                       ' 01 and 07 of the rows kept below.
                                                       clb.SetItemChecked(1, True)
                                                       clb.SetItemChecked(7, True)
                                                       Kit.Ctl(Of Button)(d, "btnOK").PerformClick()
                                                   End Sub)
                Kit.Invoke(f, "btnSelTrans_Click", Nothing, EventArgs.Empty)
            End Using
            Assert.Equal({"Valid In", "Door Force Open Alarm"}, Kit.Ctl(Of ListBox)(f, "lstTransType").Items.Cast(Of String)())
            Kit.Ctl(Of DateTimePicker)(f, "dtpStDate").Value = New Date(1999, 1, 1)
            ' The range 1999-01-01 to 1999-01-05 leaves out the 19990110 row, and the type choice
            ' leaves out type 03.
            Kit.Ctl(Of DateTimePicker)(f, "dtpEnDate").Value = New Date(1999, 1, 5)
            Using fd As New Kit.FileDialogAnswerer(csv), mb As New MsgBoxAnswerer()
                Kit.Invoke(f, "btnExpTrans_Click", Nothing, EventArgs.Empty)
                Assert.Contains("Export transaction to file successful!", mb.Texts)
            End Using
            ' Fields are trimmed before comparing so that padding does not matter. The ninth
            ' column's values (10, 20) are not written; each line ends with two empty fields.
            Assert.Equal({"19990102,0800,01,T41Dev,01,004161,3,,", "19990103,0900,01,T41Dev,07,,1,,"},
                         File.ReadAllLines(csv).Where(Function(l) l.Contains("T41Dev")).Select(Function(l) String.Join(",", l.Split(","c).Select(Function(x) x.Trim()))))
        Finally
            f.Dispose()
            Kit.Exec("DELETE FROM TransRecord WHERE DevTag = 'T41Dev'", "DELETE FROM AuditTrail WHERE SystemUser = 't41' AND FormName = 'Import/Export'")
            File.Delete(csv)
        End Try
    End Sub
End Class
