''' <summary>
''' The alarm screens through their own code: the triggered-alarm popup (051), the acknowledge list
''' and its archive dialog (023), and the alarm archive with restore/purge (024).
''' Needs the SQL Server stand-in (stubs/start.sh) with VelraVik; the rows are the tests' own.
''' </summary>
<Collection("Alarms")>
Public Class AlarmsTests
    Implements IDisposable

    ''' <summary>
    ''' Both the constructor and Dispose call Clean, so each test starts and ends with no TDate rows
    ''' in the three alarm tables. xUnit builds a new instance for each test and disposes it even
    ''' when the test fails, so a failed test's rows do not reach the next test.
    ''' </summary>
    Public Sub New()
        Clean()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Clean()
    End Sub

    ''' <summary>
    ''' The values are positional, so they must follow the table's column order: date, time,
    ''' controller TST13, type '7', user, action 'went', feedback 'ok', then done as FeedbackDone
    ''' ('1' replied, '0' not).
    ''' </summary>
    Private Shared Sub AddAck(ByVal time As String, ByVal done As String)
        Exec("INSERT INTO AlarmAcknowledgeList VALUES ('" & TDate & "', '" & time & "', 'TST13', '7', 'tuser', 'went', 'ok', '" & done & "')")
    End Sub

    ''' <summary>
    ''' This is the same row shape with type '8' and a ninth value naming the archiving user. After
    ''' a restore the expected rows keep type 8 but lose that ninth value.
    ''' </summary>
    Private Shared Sub AddArchive(ByVal time As String, ByVal done As String)
        Exec("INSERT INTO AlarmArchive VALUES ('" & TDate & "', '" & time & "', 'TST13', '8', 'tuser', 'went', 'ok', '" & done & "', 'archiver')")
    End Sub

    ' The Alarm Acknowledgment form as "archiver": its Archive button opens the archive dialog, which
    ' onDialog drives, and every prompt gets answer. Returns the prompts' texts.
    Private Shared Function ArchiveFromAckForm(ByVal QueryCtrlType As String, ByVal answer As DialogResult, ByVal onDialog As Action(Of Form)) As List(Of String)
        Dim frm As New frmAlarm_Ack.frmAlarm_Ack
        frm.DBPath = DB : frm.SysUsr = "archiver" : frm.QueryCtrlType_MF = QueryCtrlType
        ' Showing the form runs its load code before the button is clicked.
        frm.Show()
        Try
            ' The archive dialog opens modally, so PerformClick blocks until onDialog closes it.
            ' Meanwhile the timer keeps answering prompts. Finally disposes the form even when a
            ' prompt or assertion fails.
            Return WithDialogs(Sub() CType(Ctl(frm, "btnArchive"), Button).PerformClick(), answer, onDialog)
        Finally
            frm.Dispose()
        End Try
    End Function

    <Fact>
    Public Sub Triggered_Acknowledge_MovesAlarmToAcknowledgeList()
        ' The type is stored as '07', yet the list shows TransCode(7) "Door Force Open" and the
        ' acknowledge row stores '7'. The expectations rest on that conversion.
        Exec("INSERT INTO AlarmTriggeredList VALUES ('T1310000', '" & TDate & "', '101500', 'TST13', '07', '')")
        Dim checked As Integer = 0
        Dim frm As New frmAlarm_Triggered.frmAlarm_Triggered
        frm.DBPath = DB : frm.SysUsr = "tuser" : frm.TransCode = {"0", "1", "2", "3", "4", "5", "6", "Door Force Open"}
        ' The callback only counts calls. The test expects exactly one call for one
        ' acknowledgement.
        frm.checkAlarmList = Sub() checked += 1
        frm.FormControl("N")
        frm.Show()
        Dim lv As ListView = Ctl(frm, "lvAlarm")
        Dim item As ListViewItem = lv.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(2).Text = "TST13")
        Assert.Equal("Door Force Open", item.SubItems(3).Text)
        item.Selected = True
        CType(Ctl(frm, "txtAction"), TextBox).Text = "Guard sent"
        CType(Ctl(frm, "btnAck"), Button).PerformClick()
        frm.Dispose()

        Assert.Empty(Query("SELECT AT_Index FROM AlarmTriggeredList WHERE SDate = '" & TDate & "'"))
        ' The expected strings show Query returning each row as its columns, each followed by "|".
        ' The action comes from txtAction, the feedback is empty and FeedbackDone is 0.
        Assert.Equal({"19990101|101500|TST13|7|tuser|Guard sent||0|"}, Query("SELECT * FROM AlarmAcknowledgeList WHERE SDate = '" & TDate & "'"))
        Assert.Equal(1, checked)
    End Sub

    <Fact>
    Public Sub Triggered_AcknowledgedAlarm_IsArchivedByItsType()
        Exec("INSERT INTO AlarmTriggeredList VALUES ('T1310000', '" & TDate & "', '101500', 'TST13', '07', '')")
        ' Two alarms on one controller, type 07 at 101500 and type 08 at 111500, are both
        ' acknowledged before archiving.
        Exec("INSERT INTO AlarmTriggeredList VALUES ('T1310001', '" & TDate & "', '111500', 'TST13', '08', '')")
        Dim pop As New frmAlarm_Triggered.frmAlarm_Triggered
        pop.DBPath = DB : pop.SysUsr = "tuser"
        pop.Show()
        Dim lv As ListView = Ctl(pop, "lvAlarm")
        For n As Integer = 1 To 2
            ' Only one item may be selected per pass. The acknowledged item leaves the list, so
            ' First finds the other alarm on the second pass.
            lv.SelectedItems.Clear()
            lv.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(2).Text = "TST13").Selected = True
            CType(Ctl(pop, "btnAck"), Button).PerformClick()
        Next
        pop.Dispose()

        ArchiveFromAckForm("", DialogResult.Yes,
                           Sub(dlg)
                               CType(Ctl(dlg, "chkAlarmType"), CheckBox).Checked = True
                               ' Only the first entry of the type list is checked. The assertions
                               ' show that this archives the type-7 alarm alone and leaves the
                               ' type-8 one acknowledged.
                               CType(Ctl(dlg, "chklstAlarmType"), CheckedListBox).SetItemChecked(0, True)
                               CType(Ctl(dlg, "btnStart"), Button).PerformClick()
                           End Sub)
        Assert.Equal({"101500|"}, Query("SELECT STime FROM AlarmArchive WHERE SDate = '" & TDate & "'"))
        Assert.Equal({"111500|"}, Query("SELECT STime FROM AlarmAcknowledgeList WHERE SDate = '" & TDate & "'"))
    End Sub

    <Fact>
    Public Sub Ack_SaveFeedback_MarksAlarmReplied()
        Exec("INSERT INTO AlarmAcknowledgeList VALUES ('" & TDate & "', '101500', 'TST13', '7', 'tuser', 'Guard sent', '', '0')")
        Dim frm As New frmAlarm_Ack.frmAlarm_Ack
        frm.DBPath = DB : frm.SysUsr = "tuser"
        frm.Show()
        Dim dgv As DataGridView = Ctl(frm, "dgvAlarm")
        ' TDate shows as "01/01/1999" whichever of day or month comes first, so the match does not
        ' depend on the display order.
        dgv.CurrentCell = dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = "01/01/1999").Cells(0)
        CType(Ctl(frm, "txtFeedback"), TextBox).Text = "Door closed"
        CType(Ctl(frm, "btnSave"), Button).PerformClick()
        frm.Dispose()
        ' Saving sets the feedback text and FeedbackDone to 1 and keeps the action text.
        Assert.Equal({"Guard sent|Door closed|1|"}, Query("SELECT AlmActionDesc, AlmFdbackDesc, FeedbackDone FROM AlarmAcknowledgeList WHERE SDate = '" & TDate & "'"))
    End Sub

    <Fact>
    Public Sub Ack_ArchiveDialog_ArchivesAndDeletesSelectedAlarms()
        AddAck("101500", "1") : AddAck("111500", "0")
        ' The filter string is passed to the form as it stands. With both date bounds on TDay,
        ' both rows go to the archive, replied or not, each stamped with "archiver".
        ArchiveFromAckForm(" WHERE (ControllerType < 'A%') ", DialogResult.Yes,
                           Sub(dlg)
                               CType(Ctl(dlg, "chkDate"), CheckBox).Checked = True
                               CType(Ctl(dlg, "dtpSDate"), DateTimePicker).Value = TDay
                               CType(Ctl(dlg, "dtpEDate"), DateTimePicker).Value = TDay
                               CType(Ctl(dlg, "btnStart"), Button).PerformClick()
                           End Sub)
        Assert.Empty(Query("SELECT SDate FROM AlarmAcknowledgeList WHERE SDate = '" & TDate & "'"))
        Assert.Equal({"19990101|101500|TST13|7|tuser|went|ok|1|archiver|", "19990101|111500|TST13|7|tuser|went|ok|0|archiver|"},
                     Query("SELECT * FROM AlarmArchive WHERE SDate = '" & TDate & "' ORDER BY STime"))
    End Sub

    <Fact>
    Public Sub Ack_ArchiveDialog_WithNoFilter_AsksBeforeArchivingAll()
        AddAck("101500", "1")
        ' Every prompt is answered No, so the archive-everything question is refused and nothing
        ' moves.
        Dim asked As List(Of String) = ArchiveFromAckForm("", DialogResult.No,
                           Sub(dlg)
                               CType(Ctl(dlg, "btnStart"), Button).PerformClick()
                               ' The dialog must be closed for the modal call under PerformClick
                               ' to return. Visible is checked first in case it closed itself.
                               If dlg.Visible Then CType(Ctl(dlg, "btnClose"), Button).PerformClick()
                           End Sub)
        Assert.Contains(asked, Function(m) m.Contains("all alarms will be archived"))
        Assert.Single(Query("SELECT SDate FROM AlarmAcknowledgeList WHERE SDate = '" & TDate & "'"))
        Assert.Empty(Query("SELECT SDate FROM AlarmArchive WHERE SDate = '" & TDate & "'"))
    End Sub

    <Fact>
    Public Sub Archive_ExportThenImport_RestoresTheSameRows()
        AddArchive("101500", "1") : AddArchive("111500", "0")
        Dim before As List(Of String) = Query("SELECT * FROM AlarmArchive WHERE SDate = '" & TDate & "' ORDER BY STime")
        ' A GUID in the name keeps separate runs from sharing one export file.
        Dim file As String = Path.Combine(Path.GetTempPath(), "alarms13_" & Guid.NewGuid().ToString("N") & ".mcsv")
        Dim frm As New frmAlarm_Archive.frmAlarm_Archive
        frm.DBPath = DB : frm.SysUsr = "tuser" : frm.TransCode = Enumerable.Range(0, 30).Select(Function(i) "T" & i).ToArray()
        frm.Show()
        ' Setting ExpFileName directly stands in for a file chosen by the user. ProcessExport is
        ' expected to return True when it writes the file.
        SetField(frm, "ExpFileName", file)
        Assert.True(CallPrivate(frm, "ProcessExport"))
        ' Only the tests' own lines go back in, so other rows of the shared table are not doubled.
        IO.File.WriteAllLines(file, IO.File.ReadAllLines(file).Where(Function(l) l.StartsWith(TDate & "|")))
        ' The rows are removed so that only the import can bring them back.
        Exec("DELETE FROM AlarmArchive WHERE SDate = '" & TDate & "'")
        frm.Dispose()

        ' The import in a fresh window, as after reopening the archive.
        frm = New frmAlarm_Archive.frmAlarm_Archive
        frm.DBPath = DB : frm.SysUsr = "tuser" : frm.TransCode = Enumerable.Range(0, 30).Select(Function(i) "T" & i).ToArray()
        frm.Show()
        ' The import button's handler is invoked directly with no sender before the path box is
        ' filled and the import button clicked.
        CallPrivate(frm, "tsbtnImport_AlmArch_Click", Nothing, EventArgs.Empty)
        CType(Ctl(frm, "txtBrows_AlmArch"), TextBox).Text = file
        CType(Ctl(frm, "btnImp_AlmArch"), Button).PerformClick()
        frm.Dispose()
        IO.File.Delete(file)
        ' Both lists are ordered by STime, so this compares row for row, every column included.
        Assert.Equal(before, Query("SELECT * FROM AlarmArchive WHERE SDate = '" & TDate & "' ORDER BY STime"))
    End Sub

    ' Returns the messages shown; restored is the form's count of restored rows.
    Private Shared Function RunRestoreDialog(ByVal title As String, Optional ByRef restored As Integer = 0) As List(Of String)
        Dim frm As New frmAlarm_Archive.frmAlarm_Archive
        frm.DBPath = DB : frm.SysUsr = "tuser" : frm.TransCode = Enumerable.Range(0, 30).Select(Function(i) "T" & i).ToArray()
        frm.Show()
        ' The restore dialog is shown modeless, owned by the archive form. Its title alone makes
        ' it restore or purge, and each message box is answered OK.
        Dim texts = WithDialogs(Sub()
                        Dim dlg As New frmAlarm_Archive.frmRestore
                        dlg.Text = title
                        dlg.Show(frm)
                        CType(Ctl(dlg, "chkDate"), CheckBox).Checked = True
                        CType(Ctl(dlg, "dtpSDate"), DateTimePicker).Value = TDay
                        CType(Ctl(dlg, "dtpEDate"), DateTimePicker).Value = TDay
                        CType(Ctl(dlg, "btnStart"), Button).PerformClick()
                    End Sub, DialogResult.OK)
        ' The count is read before disposal, as the form keeps it after the dialog ends.
        restored = frm.ResRecords
        frm.Dispose()
        Return texts
    End Function

    <Fact>
    Public Sub Archive_Restore_MovesRowsBackToAcknowledgeList()
        AddArchive("101500", "1") : AddArchive("111500", "0")
        Dim restored As Integer
        RunRestoreDialog("Restore Archived Alarm", restored)
        ' The count takes the replied row too, though the grid shows only the unreplied one.
        Assert.Equal(2, restored)
        Assert.Empty(Query("SELECT SDate FROM AlarmArchive WHERE SDate = '" & TDate & "'"))
        ' Restored rows keep type 8, the user, the texts and FeedbackDone, and drop the archiver
        ' column.
        Assert.Equal({"19990101|101500|TST13|8|tuser|went|ok|1|", "19990101|111500|TST13|8|tuser|went|ok|0|"},
                     Query("SELECT * FROM AlarmAcknowledgeList WHERE SDate = '" & TDate & "' ORDER BY STime"))
    End Sub

    <Fact>
    Public Sub Archive_Purge_DeletesRows()
        AddArchive("101500", "1") : AddArchive("111500", "0")
        ' The purge reports the count of deleted rows, including the trailing space. Nothing goes
        ' back to the acknowledge list.
        Assert.Contains("2 archive alarm info was deleted. ", RunRestoreDialog("Purge Archived Alarm"))
        Assert.Empty(Query("SELECT SDate FROM AlarmArchive WHERE SDate = '" & TDate & "'"))
        Assert.Empty(Query("SELECT SDate FROM AlarmAcknowledgeList WHERE SDate = '" & TDate & "'"))
    End Sub

    <Fact>
    Public Sub Archive_Counts_SeparateRepliedAndUnreplied()
        ' With two replied rows and one unreplied, the boxes are compared with counts over the
        ' whole shared table rather than with 1 and 2. Other rows there would be counted too.
        AddArchive("101500", "1") : AddArchive("111500", "1") : AddArchive("121500", "0")
        Dim frm As New frmAlarm_Archive.frmAlarm_Archive
        frm.DBPath = DB : frm.SysUsr = "tuser" : frm.TransCode = Enumerable.Range(0, 30).Select(Function(i) "T" & i).ToArray()
        frm.Show()
        Dim unack As String = CType(Ctl(frm, "txtAlarmAck_TUnack"), TextBox).Text
        Dim ack As String = CType(Ctl(frm, "txtAlarmAck_TAck"), TextBox).Text
        frm.Dispose()
        Assert.Equal(Query("SELECT SDate FROM AlarmArchive WHERE FeedbackDone = '0'").Count.ToString, unack)
        Assert.Equal(Query("SELECT SDate FROM AlarmArchive WHERE FeedbackDone = '1'").Count.ToString, ack)
    End Sub
End Class
