Imports System.Reflection

' 040 Visitor, opened as the client's visitor menus open it (rights VST10..VST40, module "Visitor").
<Collection("Modules")>
Public Class VisitorTests

    ''' <summary>
    ''' Access rights handed to the form, one for each of its four menus.
    ''' </summary>
    Private Shared ReadOnly Rights As New ArrayList From {"VST10", "VST20", "VST30", "VST40"}
    Private Const MF As String = " WHERE (ControllerType < 'A%') "
    ''' <summary>
    ''' A filter fragment matching controller types '04', '07' and '0A', passed to the form as its
    ''' QueryCtrlType_L.
    ''' </summary>
    Private Const L As String = " (ControllerType = '04' OR ControllerType = '07' OR ControllerType = '0A') "

    ''' <summary>
    ''' Shared across tests: Open creates it on first use, and Cleanup disposes it and clears it, so
    ''' the next Open makes a fresh one.
    ''' </summary>
    Private Shared config As ClientConfigBeside

    Private Shared Function Open(ByVal selTab As Integer) As frmVisitor.Visitor
        ' Its floor-access tab reads ClientConfig.xml beside the program.
        If config Is Nothing Then config = New ClientConfigBeside
        ' The form gets the test server as its database, the rights list and the tab to show
        ' first; MF serves as both the MF and MFR filters.
        Dim frm As New frmVisitor.Visitor With {.DBPath = Server, .Visitor = Rights, .SelTab = selTab, .User = "admin",
            .QueryCtrlType_MF = MF, .QueryCtrlType_MFR = MF, .QueryCtrlType_L = L}
        ' The module list is set after construction and before Show, so it is in place when the
        ' form loads.
        frm.arrModule = New ArrayList From {"Visitor"}
        frm.Show()
        ' Processes the messages that Show queued, so the form has finished loading before the
        ' caller reads its controls.
        Application.DoEvents()
        Return frm
    End Function

    Private Shared Function Item(ByVal frm As Form, ByVal name As String) As ToolStripItem
        ' A ToolStripItem is not a Control, so it is not among a form's child controls. It is read
        ' instead as an instance property of the same name, public or not. If no such property
        ' exists, GetProperty returns Nothing and the GetValue call throws.
        Return CType(frm.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(frm), ToolStripItem)
    End Function

    ' Timers Q40TM1/2, timezones Q40TZ1/2 (one timer every day), lift reader Q40L1 with the default
    ' timezones, floor selections Q40FS1/2 in floor zones Q40FZ1/2 on Q40L1 (sets 03/04).
    Private Shared Sub Setup(ByVal withTZ As Boolean)
        ' Starts from Cleanup, so rows left by an earlier failed run do not collide with the
        ' inserts below.
        Cleanup()
        AddReader("Q40L1", "240", "04")
        ' Each entry is "tag|start|end".
        For Each t In {"Q40TM1|0800|1800", "Q40TM2|0900|1700"}
            Dim v = t.Split("|"c)
            ' The timer row takes the two times and six '0000' fields. The timezone tag is built
            ' from the timer tag's last character, so Q40TM1 gives Q40TZ1, and its eight day
            ' columns all name that timer.
            Exec("INSERT INTO Timer VALUES ('" & v(0) & "', '" & v(1) & "', '" & v(2) & "', '0000', '0000', '0000', '0000', '0000', '0000')",
                 "INSERT INTO Timezone VALUES ('Q40TZ" & v(0).Last & "'" & String.Concat(Enumerable.Repeat(", '" & v(0) & "'", 8)) & ")")
        Next
        ' Sets 01 and 02 of Q40L1 hold FreeAccTZ and NoAccTZ, so the next free sets are 03 and 04.
        ' Each floor selection string is 32 characters long. Each floor zone names its selection
        ' in all eight columns, and the lift maps zone Q40FZ1 to set 03 and Q40FZ2 to set 04.
        Exec("INSERT INTO ReaderTimezone VALUES ('Q40L1', '01', 'FreeAccTZ')", "INSERT INTO ReaderTimezone VALUES ('Q40L1', '02', 'NoAccTZ')",
             "INSERT INTO FlrSelection VALUES ('Q40FS1', '11" & New String("0"c, 30) & "', '" & New String("0"c, 32) & "', '', '')",
             "INSERT INTO FlrSelection VALUES ('Q40FS2', '0011" & New String("0"c, 28) & "', '" & New String("0"c, 32) & "', '', '')",
             "INSERT INTO FlrZone VALUES ('Q40FZ1'" & String.Concat(Enumerable.Repeat(", 'Q40FS1'", 8)) & ")",
             "INSERT INTO FlrZone VALUES ('Q40FZ2'" & String.Concat(Enumerable.Repeat(", 'Q40FS2'", 8)) & ")",
             "INSERT INTO LiftFlrZone VALUES ('Q40L1', '03', 'Q40FZ1')", "INSERT INTO LiftFlrZone VALUES ('Q40L1', '04', 'Q40FZ2')")
        ' When withTZ is False, sets 03 and 04 stay empty, so LiftTimezonesSavedForLift can fill
        ' them through the dialog.
        If withTZ Then Exec("INSERT INTO ReaderTimezone VALUES ('Q40L1', '03', 'Q40TZ1')", "INSERT INTO ReaderTimezone VALUES ('Q40L1', '04', 'Q40TZ2')")
    End Sub

    Private Shared Sub Cleanup()
        ' The config is disposed before the rows are deleted, and the field is cleared so a later
        ' Open builds it again.
        If config IsNot Nothing Then config.Dispose() : config = Nothing
        Exec("DELETE FROM ReaderTimezone WHERE ReaderTag = 'Q40L1'", "DELETE FROM ReaderTimer WHERE ReaderTag = 'Q40L1'",
             "DELETE FROM Reader WHERE ReaderTag = 'Q40L1'", "DELETE FROM Timer WHERE TimerTag LIKE 'Q40%'",
             "DELETE FROM Timezone WHERE TZTag LIKE 'Q40%'", "DELETE FROM FlrSelection WHERE FlrSelTag LIKE 'Q40%'",
             "DELETE FROM FlrZone WHERE FlrZoneTag LIKE 'Q40%'", "DELETE FROM LiftFlrZone WHERE LiftTag = 'Q40L1'",
             "DELETE FROM Accessibility WHERE AccTag LIKE 'Q40%'", "DELETE FROM Visitor_DoorAccessibility WHERE AccTag LIKE 'Q40%'",
             "DELETE FROM LiftAccessibility WHERE LiftAccTag LIKE 'Q40%'", "DELETE FROM Visitor_LiftAccessibility WHERE LiftAccTag LIKE 'Q40%'",
             "DELETE FROM Cards WHERE CardNo LIKE 'Q40%'", "DELETE FROM Visitor_Records WHERE CardNo LIKE 'Q40%'")
    End Sub

    ' Made as the time-access and floor-access tabs make them.
    Private Shared Sub AddAccesses()
        ' Each access gets a row in its visitor table plus a detail row. The set numbers 03 and 04
        ' are the ones Setup filled with Q40TZ1 and Q40TZ2.
        Exec("INSERT INTO Visitor_DoorAccessibility VALUES ('Q40TA1')", "INSERT INTO Accessibility VALUES ('Q40TA1', 'Q40L1', '03', 'Q40 door 1')",
             "INSERT INTO Visitor_DoorAccessibility VALUES ('Q40TA2')", "INSERT INTO Accessibility VALUES ('Q40TA2', 'Q40L1', '04', 'Q40 door 2')",
             "INSERT INTO Visitor_LiftAccessibility VALUES ('Q40LA1')", "INSERT INTO LiftAccessibility VALUES ('Q40LA1', 'Q40L1', '03', 'Q40 lift 1')")
    End Sub

    ' Lift timezones: Q40TZ1 and Q40TZ2 ticked for lift Q40L1 in the edit dialog are saved in the
    ' first free sets (03, 04) with their timers; the defaults stay.
    <Fact>
    Public Sub LiftTimezonesSavedForLift()
        Try
            Setup(False)
            Using mb As New MsgBoxAnswerer(), frm = Open(0)
                Dim grid = Ctl(Of DataGridView)(frm, "dgvLiftTZ_VS")
                ' Q40L1's row is made current before the edit button is pressed.
                grid.CurrentCell = grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = "Q40L1").Cells(0)
                ' The handler is registered before the click that opens the dialog, because the
                ' dialog runs while PerformClick is still on the stack.
                Using d As New OnDialog(Of frmVisitor.frmLiftTZSel)(
                        Sub(f)
                            Dim clb = Ctl(Of CheckedListBox)(f, "clbLiftTZSel_TZ")
                            clb.SetItemChecked(clb.Items.IndexOf("Q40TZ1"), True)
                            clb.SetItemChecked(clb.Items.IndexOf("Q40TZ2"), True)
                            Press(Ctl(Of Button)(f, "btnLiftTZSel_Save"))
                        End Sub)
                    Item(frm, "tsbtnLiftTZEdit_VS").PerformClick()
                    ' Done shows the dialog actually appeared, so the assertions below are not
                    ' checking an unchanged grid.
                    Assert.True(d.Done)
                End Using
                ' The grid cell lists all of the lift's timezone tags in one string, joined by ",
                ' ".
                Assert.Equal("FreeAccTZ, NoAccTZ, Q40TZ1, Q40TZ2", CStr(grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = "Q40L1").Cells(1).Value))
            End Using
            Assert.Equal({"01 FreeAccTZ", "02 NoAccTZ", "03 Q40TZ1", "04 Q40TZ2"}, Rows("SELECT SetNo, TZTag FROM ReaderTimezone WHERE ReaderTag = 'Q40L1' ORDER BY SetNo").Select(Function(r) String.Join(" ", r)).ToArray())
            ' Saving the two timezones also writes a ReaderTimer row in the same set for each,
            ' naming the timer its timezone uses: Q40TZ1 gives Q40TM1 in set 03.
            Assert.Equal({"03 Q40TM1", "04 Q40TM2"}, Rows("SELECT RdrTmrSetNo, TimerTag FROM ReaderTimer WHERE ReaderTag = 'Q40L1' ORDER BY RdrTmrSetNo").Select(Function(r) String.Join(" ", r)).ToArray())
        Finally
            Cleanup()
        End Try
    End Sub

    ' Time and floor accesses: two of each made on their tabs, seen with their timer times and
    ' floors in VW_VisitorAccessibility and VW_VisitorLiftAccessibility.
    <Fact>
    Public Sub TimeAndFloorAccessesSavedAndInViews()
        Try
            Setup(True)
            Using mb As New MsgBoxAnswerer(), frm = Open(1)
                ' The loop runs once per access, and t selects both the tag suffix and the
                ' matching timezone.
                For Each t In {"1", "2"}
                    Item(frm, "tsbtnTimeAccNew_VS").PerformClick()
                    Ctl(Of TextBox)(frm, "txtTimeAccTag_VS").Text = "Q40TA" & t
                    Using d As New OnDialog(Of frmVisitor.frmSelectTZTag)(
                            Sub(f)
                                Dim g = Ctl(Of DataGridView)(f, "dgvSel_TZInfo")
                                ' Cell values are trimmed before they are compared with the tag.
                                g.CurrentCell = g.Rows.Cast(Of DataGridViewRow).First(Function(r) Trim(CStr(r.Cells(0).Value)) = "Q40TZ" & t).Cells(0)
                                Press(Ctl(Of Button)(f, "btnSel_TZInfo_Add"))
                            End Sub)
                        Press(Ctl(Of Button)(frm, "btnTZAdd_VS"))
                    End Using
                    ' The lift is moved from the no-access list into the access before saving.
                    Ctl(Of ListBox)(frm, "lstNoAccLiftTag_VS").SelectedItem = "Q40L1"
                    Press(Ctl(Of Button)(frm, "btnDevTagAdd_VS"))
                    Item(frm, "tsbtnTimeAccSave_VS").PerformClick()
                Next
                ' Selecting the floor-access tab, then pumping messages, lets that tab load its
                ' lists before they are used.
                Ctl(Of TabControl)(frm, "tcVisitor").SelectedIndex = 2
                Application.DoEvents()
                For Each t In {"1", "2"}
                    Press(Ctl(Of Button)(frm, "btnFlrAccNew_VS"))
                    Ctl(Of TextBox)(frm, "txtFlrAccTag_VS").Text = "Q40LA" & t
                    Ctl(Of ListBox)(frm, "lstboxLiftTag_VS").SelectedItem = "Q40L1"
                    Ctl(Of ListBox)(frm, "lstboxFZ_VS").SelectedItem = "Q40FZ" & t
                    Press(Ctl(Of Button)(frm, "btnFlrAccAdd_VS"))
                    Press(Ctl(Of Button)(frm, "btnFlrAccSave_VS"))
                Next
            End Using
            ' Each time access takes the set number of its timezone on Q40L1: 03 for Q40TZ1 and 04
            ' for Q40TZ2.
            Assert.Equal({"Q40TA1 Q40L1 03", "Q40TA2 Q40L1 04"}, Rows("SELECT AccTag, DoorTag, SetNo FROM Accessibility WHERE AccTag LIKE 'Q40%' ORDER BY AccTag").Select(Function(r) String.Join(" ", r)).ToArray())
            ' The view follows access, then set, then timezone, then timer. Q40TA1 resolves to
            ' Q40TM1, whose times are 0800 and 1800.
            Assert.Equal({"Q40TA1 0800 1800", "Q40TA2 0900 1700"}, Rows("SELECT AccTag, StartTime01, EndTime01 FROM VW_VisitorAccessibility WHERE AccTag LIKE 'Q40%' ORDER BY AccTag").Select(Function(r) String.Join(" ", r)).ToArray())
            Assert.Equal({"Q40LA1 Q40L1 03", "Q40LA2 Q40L1 04"}, Rows("SELECT LiftAccTag, LiftTag, LiftZoneSetNo FROM LiftAccessibility WHERE LiftAccTag LIKE 'Q40%' ORDER BY LiftAccTag").Select(Function(r) String.Join(" ", r)).ToArray())
            ' Flr01 comes back as exactly the 32-character string stored in each floor zone's
            ' selection.
            Assert.Equal({"Q40LA1 11" & New String("0"c, 30), "Q40LA2 0011" & New String("0"c, 28)}, Rows("SELECT LiftAccTag, Flr01 FROM VW_VisitorLiftAccessibility WHERE LiftAccTag LIKE 'Q40%' ORDER BY LiftAccTag").Select(Function(r) String.Join(" ", r)).ToArray())
        Finally
            Cleanup()
        End Try
    End Sub

    ' Delete: a time access and a floor access that a card holds are refused; an unused time access
    ' is deleted after the confirmation.
    <Fact>
    Public Sub AccessInUseRefusedOnDelete()
        Try
            Setup(True)
            AddAccesses()
            ' The card holds Q40TA1 and Q40LA1, which makes both of them in use. Q40TA2 and Q40LA2
            ' stay unused.
            Exec("INSERT INTO Cards (CardNo, StaffNo, PIN, Start_Date, Expiry_Date, AccTag, LiftAccTag, CardType, TmpCardNo) VALUES ('Q40V1', 'Q40V1', '0000', '20240101', '20301231', 'Q40TA1', 'Q40LA1', 'VST', '')")
            ' The three answers are given in the order the message boxes appear: OK to the first
            ' refusal, Yes to the delete confirmation, OK to the lift refusal.
            Using mb As New MsgBoxAnswerer(DialogResult.OK, DialogResult.Yes, DialogResult.OK), frm = Open(1)
                Dim tv = Ctl(Of TreeView)(frm, "tvTimeAcc_VS")
                For Each t In {"Q40TA1", "Q40TA2"}
                    ' Access nodes sit under the tree's first root node.
                    tv.SelectedNode = tv.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = t)
                    Item(frm, "tsbtnTimeAccDel_VS").PerformClick()
                Next
                Ctl(Of TabControl)(frm, "tcVisitor").SelectedIndex = 2
                Application.DoEvents()
                Dim tf = Ctl(Of TreeView)(frm, "tvFlrAcc_VS")
                tf.SelectedNode = tf.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "Q40LA1")
                Press(Ctl(Of Button)(frm, "btnFlrAccDel_VS"))
                ' The messages are compared word for word, so any change to their wording fails
                ' this test.
                Assert.Equal({"The selected time accessibility <Q40TA1> cannot be deleted because it is currently in used",
                              "Are you sure want to delete the selected visitor time accessibility <Q40TA2>?",
                              "The selected lift accessibility cannot be deleted because it is currently in used"}, mb.Texts.ToArray())
            End Using
            ' Only the in-use Q40TA1 remains; Q40TA2 was removed after the Yes.
            Assert.Equal({"Q40TA1"}, Rows("SELECT AccTag FROM Visitor_DoorAccessibility WHERE AccTag LIKE 'Q40%'").Select(Function(r) r(0)).ToArray())
            Assert.Single(Rows("SELECT LiftAccTag FROM LiftAccessibility WHERE LiftAccTag = 'Q40LA1'"))
        Finally
            Cleanup()
        End Try
    End Sub

    ''' <summary>
    ''' Picks a report, optionally sets both record dates to 4 March 2024, and opens the viewer. It
    ''' returns the viewer rows that contain "Q40", each as trimmed formatted cell values joined by
    ''' commas. It returns Nothing if the viewer never opens.
    ''' </summary>
    Private Shared Function Shown(ByVal frm As frmVisitor.Visitor, ByVal report As Integer, Optional ByVal setDates As Boolean = True) As String()
        Dim seen As String() = Nothing
        Ctl(Of ComboBox)(frm, "cboCPRpt_RptSelect").SelectedIndex = report
        ' When setDates is False, the pickers keep whatever the caller set.
        For Each d In If(setDates, {"dtpVSRec_DateS", "dtpVSRec_DateE"}, New String() {})
            Ctl(Of DateTimePicker)(frm, d).Value = New Date(2024, 3, 4)
        Next
        Using d As New OnDialog(Of frmVisitor.frmRptViewer_VS)(
                Sub(f)
                    Application.DoEvents()
                    ' Single throws unless the viewer holds exactly one grid at any depth.
                    Dim g = AllControls(f).OfType(Of DataGridView).Single()
                    ' The new-row placeholder is skipped. FormattedValue is used so the values
                    ' appear as the grid displays them.
                    seen = g.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).
                        Select(Function(r) String.Join(",", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.FormattedValue).Trim))).
                        Where(Function(s) s.Contains("Q40")).ToArray()
                    ' Only when Q40_SHOT is set: it runs the import command on the root window,
                    ' saves the image to the variable's value plus the report index and ".png",
                    ' and waits for it to finish.
                    If Environment.GetEnvironmentVariable("Q40_SHOT") <> "" Then
                        Process.Start("import", "-window root " & Environment.GetEnvironmentVariable("Q40_SHOT") & report & ".png").WaitForExit()
                    End If
                    f.Close()
                End Sub)
            Press(Ctl(Of Button)(frm, "btnViewRpt_VS"))
        End Using
        Return seen
    End Function

    Private Shared Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
        ' Recursive and depth-first: each control comes before its own descendants.
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

    ' Reports: the visitor records of the day (the card holding the accesses) shown in the viewer.
    ' The report list offers only this report (the activity panel cannot be chosen).
    <Fact>
    Public Sub VisitorReportsShowTheRows()
        Try
            Setup(True)
            AddAccesses()
            ' The record's dates and times are stored as digit strings such as '20240304' and
            ' '0915'.
            Exec("INSERT INTO Cards (CardNo, StaffNo, PIN, Start_Date, Expiry_Date, AccTag, LiftAccTag, CardType, TmpCardNo) VALUES ('Q40V1', 'Q40V1', '0000', '20240101', '20301231', 'Q40TA1', 'Q40LA1', 'VST', '')",
                 "INSERT INTO Visitor_Records VALUES ('20240304', '0915', 'Q40V1', 'Q40 Guest', 'Q40LA1', 'Q40TA1', '20240304', '20240304', '1700')")
            Using mb As New MsgBoxAnswerer(), frm = Open(3)
                ' The viewer shows '20240304' as "04 Mar 2024" and '0915' as "09:15".
                Assert.Equal({"04 Mar 2024,09:15,Q40V1,Q40 Guest,Q40LA1,Q40TA1,04 Mar 2024,04 Mar 2024,17:00"}, Shown(frm, 0))
            End Using
        Finally
            Cleanup()
        End Try
    End Sub

    ' A register start date moved past the end date takes the end date along, so the day's
    ' visitor is listed.
    <Fact>
    Public Sub VisitorRecordsReportListsTheDayAfterTheStartDatePassesTheEnd()
        Try
            Setup(True)
            AddAccesses()
            ' No card is inserted here, and the record is still listed.
            Exec("INSERT INTO Visitor_Records VALUES ('20240304', '0915', 'Q40V1', 'Q40 Guest', 'Q40LA1', 'Q40TA1', '20240304', '20240304', '1700')")
            Using mb As New MsgBoxAnswerer(), frm = Open(3)
                ' The end date is set first, to 1 March. Setting the start to 4 March then puts
                ' the start past the end.
                Ctl(Of DateTimePicker)(frm, "dtpVSRec_DateE").Value = New Date(2024, 3, 1)
                Ctl(Of DateTimePicker)(frm, "dtpVSRec_DateS").Value = New Date(2024, 3, 4)
                ' setDates False keeps the pickers as set above, so the single row shows that the
                ' end date followed the start.
                Assert.Equal({"04 Mar 2024,09:15,Q40V1,Q40 Guest,Q40LA1,Q40TA1,04 Mar 2024,04 Mar 2024,17:00"}, Shown(frm, 0, False))
            End Using
        Finally
            Cleanup()
        End Try
    End Sub

    ' The timezone search lists only the tag searched for.
    <Fact>
    Public Sub TimezoneSearchListsOnlyTheTagSearchedFor()
        Try
            Setup(True)
            Dim seen As String() = Nothing
            Using mb As New MsgBoxAnswerer(), frm = Open(1)
                ' Starting a new access enables the timezone add button that opens the search
                ' dialog.
                Item(frm, "tsbtnTimeAccNew_VS").PerformClick()
                Using d As New OnDialog(Of frmVisitor.frmSelectTZTag)(
                        Sub(f)
                            Ctl(Of TextBox)(f, "txtSearch").Text = "Q40TZ2"
                            Press(Ctl(Of Button)(f, "btnSearch"))
                            ' Only the listed tags are collected; the dialog is then closed
                            ' without adding anything.
                            seen = Ctl(Of DataGridView)(f, "dgvSel_TZInfo").Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) Trim(CStr(r.Cells(0).Value))).ToArray()
                            f.Close()
                        End Sub)
                    Press(Ctl(Of Button)(frm, "btnTZAdd_VS"))
                End Using
            End Using
            Assert.Equal({"Q40TZ2"}, seen)
        Finally
            Cleanup()
        End Try
    End Sub
End Class
