Imports frmReport

' The report tests open WinForms windows; run one at a time (Mono's font lookup is not thread-safe).
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' One test per report family. Each opens the numbered reports as the client's report list (044)
' opens them: the viewer gets the client's controller-type conditions and captions, runs its own
' sort dialog (whose View button is pressed after the filters below are set), queries, rewrites the
' columns and binds them; the test reads the rows back from the viewer's grid for the data source.
Public Class ReportFamilyTests
    ''' <summary>
    ''' Runs body between two passes of the clean-up statements. The first pass clears rows that an
    ''' earlier run may have left behind. The Finally pass removes the seeded rows even when an
    ''' assertion inside body throws, so every test starts and ends with the same tables.
    ''' </summary>
    Private Shared Sub Seeded(body As Action)
        For Each s In ReportData.Clean : ReportViewerTests.Exec(s) : Next
        Try
            ' Seeding sits inside the Try, so a seed statement that fails partway still has its
            ' rows removed by the Finally pass.
            For Each s In ReportData.Seed : ReportViewerTests.Exec(s) : Next
            body()
        Finally
            For Each s In ReportData.Clean : ReportViewerTests.Exec(s) : Next
        End Try
    End Sub

    ''' <summary>The viewer as 044's report list sets it up (frmMain's CtrlType constants).</summary>
    Private Shared Sub Client(v As frmReportViewer)
        ' arrModule starts empty here. The visitor test adds "Visitor" to it through configure,
        ' which Open runs only after Client.
        v.arrModule = New ArrayList()
        ' The _L and _CP controller conditions and the DevType condition are bare parenthesised
        ' terms, while _MF and _MFR carry their own WHERE; each is kept exactly as the client
        ' passes it, spaces included.
        v.QueryCtrlType_L = " (ControllerType = '04' OR ControllerType = '07' OR ControllerType = '0A') "
        v.QueryCtrlType_MF = " WHERE (ControllerType < 'A%') "
        v.QueryCtrlType_MFR = " WHERE Reader.ControllerType < 'A%' "
        v.QueryCtrlType_CP = " (ControllerType = '03' OR ControllerType = '06' OR ControllerType = '09') "
        v.QueryDevType_CP = " (DevType = '03' OR DevType = '06' OR DevType = '09') "
        v.CPersonnel = "Personnel" : v.CStaff = "Staff" : v.CDepartment = "Department" : v.CPosition = "Position"
    End Sub

    ''' <summary>
    ''' Searches every child level of f and takes the first match. A missing name throws on the (0)
    ''' index, and a control of another type throws from CType, so a renamed control fails the test
    ''' at once.
    ''' </summary>
    Private Shared Function Ctl(Of T As Control)(f As Form, name As String) As T
        Return CType(f.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>Selects the list item that reads text (the lists come from the database).</summary>
    Private Shared Sub Pick(f As Form, name As String, text As String)
        Dim cb = Ctl(Of ComboBox)(f, name)
        ' FindStringExact returns -1 when no list item reads text. In that case the text is typed
        ' into the box instead, which is what the system group test does directly.
        Dim i = cb.FindStringExact(text)
        If i >= 0 Then cb.SelectedIndex = i Else cb.Text = text
    End Sub

    ''' <summary>
    ''' Builds the usual start/end filter as a deferred action. Open hands it on as setFilter, and
    ''' OpenReport runs it on the sort form just before pressing the View button.
    ''' </summary>
    Private Shared Function Range(startName As String, startText As String, endName As String, endText As String) As Action(Of Form)
        Return Sub(f)
                   Pick(f, startName, startText)
                   Pick(f, endName, endText)
               End Sub
    End Function

    ''' <summary>
    ''' Only ever ticks, never clears. The report tests tick the box that goes with a range before
    ''' picking that range's two ends.
    ''' </summary>
    Private Shared Sub Tick(f As Form, name As String)
        Ctl(Of CheckBox)(f, name).Checked = True
    End Sub

    ''' <summary>
    ''' Sets both pickers; a value outside a picker's MinDate/MaxDate throws here rather than
    ''' reaching the report.
    ''' </summary>
    Private Shared Sub Dates(f As Form, startName As String, endName As String, d1 As Date, d2 As Date)
        Ctl(Of DateTimePicker)(f, startName).Value = d1
        Ctl(Of DateTimePicker)(f, endName).Value = d2
    End Sub

    ''' <summary>Opens a report; with a sort form, sets its filters and presses its View button.</summary>
    Private Shared Function Open(which As Integer, Optional viewButton As String = Nothing, Optional setFilter As Action(Of Form) = Nothing, Optional configure As Action(Of frmReportViewer) = Nothing) As frmReportViewer
        ' configure runs after Client, so a test can change or add to the client's settings, as
        ' the visitor test does with IsVisitorRpt and arrModule.
        Return ReportViewerTests.OpenReport(which, viewButton, setFilter,
                                            Sub(v)
                                                Client(v)
                                                If configure IsNot Nothing Then configure(v)
                                            End Sub)
    End Function

    Private Shared Function Rows(which As Integer, source As String, Optional viewButton As String = Nothing, Optional setFilter As Action(Of Form) = Nothing, Optional configure As Action(Of frmReportViewer) = Nothing) As List(Of String)
        ' mb records the message boxes raised while the report opens. The viewer is disposed first
        ' when the Using ends, but only after its rows have been read.
        Using mb As New MsgBoxAnswerer(), v = Open(which, viewButton, setFilter, configure)
            ' A hidden viewer means OpenReport's wait ended without a loaded report, either
            ' because the viewer closed itself or because 20 s passed; the collected message texts
            ' explain which.
            Assert.True(v.Visible, "report " & which & " did not open: " & String.Join(" / ", mb.Texts))
            Return ReportViewerTests.GridRows(v, source)
        End Using
    End Function

    ' A report's rows, in any order: the reports' queries leave the order of some rows open.
    Private Shared Sub SameRows(expected As IEnumerable(Of String), actual As IEnumerable(Of String))
        ' Both sides are sorted by ordinal comparison, so only order is ignored. Counts still
        ' matter: a row that appears twice in actual but once in expected fails the comparison.
        Assert.Equal(expected.OrderBy(Function(r) r, StringComparer.Ordinal), actual.OrderBy(Function(r) r, StringComparer.Ordinal))
    End Sub

    ''' <summary>
    ''' Keeps only rows containing "Z8" anywhere, such as a tag or the name "Ann Z8". Rows already
    ''' in shared tables therefore drop out of reports that have no range filter.
    ''' </summary>
    Private Shared Function Z8(rows As List(Of String)) As List(Of String)
        Return rows.Where(Function(r) r.Contains("Z8")).ToList()
    End Function

    <Fact>
    Public Sub CardAndPersonnelReports()
        Seeded(Sub()
                   ' The Position report is opened without a view button, so no sort form is used
                   ' and Z8 narrows the full list.
                   SameRows({"Z8P1|Clerk", "Z8P2|Guard"}, Z8(Rows(eReports.Position, "VelraVikDataSet_Position")))
                   ' Personnel, narrowed by staff number: dates, department/position descriptions, schedule name.
                   SameRows({"Z8S1|Ann Z8|01 Jan 1980|IC1|addr|0123|0456|a@b|Accounts|Clerk|01 Jan 2020||Schedule A", "Z8S2|Bob Z8|02 Feb 1981|IC2|addr|0124|0457|b@b|Stores|Guard|02 Feb 2020||Schedule B"},
                                Rows(eReports.Personnel, "VelraVikDataSet_Personnel", "btnRptSort_View",
                                     Sub(f)
                                         ' The staff-number box is ticked before its range is
                                         ' picked, matching the order a user would follow on the
                                         ' sort form.
                                         Tick(f, "chkRptSort_PersonStfNo")
                                         Pick(f, "cboRptSort_PersonStfNoStart", "Z8S1") : Pick(f, "cboRptSort_PersonStfNoEnd", "Z8S2")
                                     End Sub))
                   ' Cards, narrowed by card number; the last column says whether the card has car park access.
                   SameRows({"Z8C1|Z8S1|Ann Z8|Accounts|Clerk|01 Jan 2024|31 Dec 2030|Z8A1|Z8L1|Yes", "Z8C2|Z8S2|Bob Z8|Stores|Guard|01 Jan 2024|31 Dec 2030|Z8A2|Z8L2|No"},
                                Rows(eReports.Card, "VelraVikDataSet_CardsReport", "btnRptSort_View",
                                     Sub(f)
                                         Tick(f, "chkRptSort_CardsCard")
                                         Pick(f, "cboRptSort_CardsCardStart", "Z8C1") : Pick(f, "cboRptSort_CardsCardEnd", "Z8C2")
                                     End Sub))
                   ' Card categories are read unfiltered, like positions.
                   SameRows({"Z8Y1|staff|Red", "Z8Y2|guest|Blue"}, Z8(Rows(eReports.CardCategory, "VelraVikDataSet_CardType")))
                   ' View is pressed with the sort form's default choices, and Z8 keeps the seeded
                   ' rows from whatever those choices return.
                   SameRows({"05 Jan 2024|Z8S1|Z8C1|10 Jan 2024", "06 Jan 2024|Z8S2|Z8C2|11 Jan 2024"},
                                Z8(Rows(eReports.TempCard, "VelraVikDataSet_TempCard", "btnRptSort_View")))
                   SameRows({"Z8C1|05 Jan 2024|08:00|Lobby", "Z8C2|05 Jan 2024|09:00|Office"},
                                Z8(Rows(eReports.CardLocation, "VelraVikDataSet_CardLocation", "btnRptSort_View")))
                   ' 031's card expiry sorting form hands over its query.
                   SameRows({"Z8C1|Z8S1|Ann Z8|31/12/2024|31/12/2025|ext one", "Z8C2|Z8S2|Bob Z8|31/12/2024|31/12/2026|ext two"},
                                Z8(Rows(eReports.ExtCardExpDateHist, "VelraVikDataSet_ExpDateHist",
                                        configure:=Sub(v) v.RptQuery = "SELECT ExtCardExpDateHist.CardNo, ExtCardExpDateHist.StaffNo, Personnel.Name, ExtCardExpDateHist.CurExpDate, " &
                                                    "ExtCardExpDateHist.ExtExpDate, ExtCardExpDateHist.Remark FROM    ExtCardExpDateHist INNER JOIN " &
                                                    " Personnel ON ExtCardExpDateHist.StaffNo = Personnel.StaffNo WHERE CardType = 'DAC' ORDER BY ExtCardExpDateHist.CardNo")))
               End Sub)
    End Sub
    <Fact>
    Public Sub DeviceReports()
        Seeded(Sub()
                   ' Both door timers belong to reader Z8R1, so the Z8R1–Z8R2 range returns both
                   ' of them.
                   SameRows({"Z8R1|01|Z8T1|0800|1200|1300|1700", "Z8R1|02|Z8T2|0900|1800|0000|0000"}, Rows(eReports.DoorTimer, "VelraVikDataSet_DoorTimer", "btnRptSort_View",
                                Range("cboRptSort_DoorTmrStart", "Z8R1", "cboRptSort_DoorTmrEnd", "Z8R2")))
                   ' tz1 and tz2 are the eight day cells the timezone reports render, each joining
                   ' a timer's two start-end pairs with a line break. For example, Z8T1's
                   ' 0800/1200/1300/1700 in the door timer row above gives "0800-1200" CrLf
                   ' "1300-1700". tz1 has five Z8T1 cells and then three Z8T2 cells, matching
                   ' timezone Z8Z1 below; tz2 is the reverse, matching Z8Z2.
                   Dim tz1 = "0800-1200" & vbCrLf & "1300-1700" & "|" & "0800-1200" & vbCrLf & "1300-1700" & "|" & "0800-1200" & vbCrLf & "1300-1700" & "|" & "0800-1200" & vbCrLf & "1300-1700" & "|" & "0800-1200" & vbCrLf & "1300-1700" & "|" & "0900-1800" & vbCrLf & "0000-0000" & "|" & "0900-1800" & vbCrLf & "0000-0000" & "|" & "0900-1800" & vbCrLf & "0000-0000", tz2 = "0900-1800" & vbCrLf & "0000-0000" & "|" & "0900-1800" & vbCrLf & "0000-0000" & "|" & "0900-1800" & vbCrLf & "0000-0000" & "|" & "0900-1800" & vbCrLf & "0000-0000" & "|" & "0900-1800" & vbCrLf & "0000-0000" & "|" & "0800-1200" & vbCrLf & "1300-1700" & "|" & "0800-1200" & vbCrLf & "1300-1700" & "|" & "0800-1200" & vbCrLf & "1300-1700"
                   SameRows({"03|Z8Z1|Z8R1|" & tz1, "04|Z8Z2|Z8R1|" & tz2}, Rows(eReports.DoorTimezone, "VelraVikDataSet_ReaderTimezone", "btnRptSort_View",
                                Range("cboRptSort_DoorTZStart", "Z8R1", "cboRptSort_DoorTZEnd", "Z8R2")))
                   ' Access groups Z8A1 and Z8A2 point at timezones Z8Z1 and Z8Z2, so their day
                   ' cells repeat tz1 and tz2.
                   SameRows({"Z8A1|Z8R1|Z8Z1|acc one|" & tz1, "Z8A2|Z8R1|Z8Z2|acc two|" & tz2}, Rows(eReports.DoorAccessibility, "VelraVikDataSet_DoorAccRpt", "btnRptSort_View",
                                Range("cboRptSort_DoorAccStart", "Z8A1", "cboRptSort_DoorAccEnd", "Z8A2")))
                   ' The Reader report has its own sort form, with its own view button and list
                   ' names.
                   SameRows({"Z8R1|88|DAC200|door one|05|Z8Z1|Enable|Z8Z1|Enable|Disable|Disable|Disable|Valid IN|05||Z8TS1|Z8AR1|Z8AR2|COM Port|10", "Z8R2|89|LFT500|lift one|05|Z8Z1|Disable|Z8Z1|Disable|Enable|Enable|Enable|Valid OUT|05||Z8TS1|Z8AR2|Z8AR1|Terminal Server|10"}, Rows(eReports.Reader, "VelraVikDataSet_Reader", "btnRptSortRdr_View",
                                Sub(f)
                                    Tick(f, "chkRptSortRdr_RdrTag")
                                    Pick(f, "CboRptSortRdr_RdrTagS", "Z8R1") : Pick(f, "cboRptSortRdr_RdrTagE", "Z8R2")
                                End Sub))
                   SameRows({"Z8TS1|127.0.0.1|ts one", "Z8TS2|127.0.0.2|ts two"}, Z8(Rows(eReports.ReaderTermSvr, "VelraVikDataSet_TerminalServer")))
                   ' Group Z8E1 gives one row per device, so the tag repeats.
                   SameRows({"Z8E1|Z8R1", "Z8E1|Z8R2"}, Z8(Rows(eReports.FireEvacDevGrp, "VelraVikDataSet_FireEvacDevGrpRpt")))
                   ' Column 5 becomes the number of cards with access through the device.
                   SameRows({"Z8R1|88|DAC200|Z8AR1|Z8AR2|2", "Z8R2|89|LFT500|Z8AR2|Z8AR1|0"}, Z8(Rows(eReports.Device, "VelraVikDataSet_DevInfo", "btnRptSort_View")))
                   SameRows({"Z8H1|01 Jan|new year", "Z8H2|25 Dec|christmas"}, Z8(Rows(eReports.Holiday, "VelraVikDataSet_Holiday")))
                   SameRows({"Z8AR1|Lobby|", "Z8AR2|Office|"}, Z8(Rows(eReports.Area, "VelraVikDataSet_Area")))
                   ' The timezone rows list timer tags, where the door timezone rows list the
                   ' timers' times.
                   SameRows({"Z8Z1|Z8T1|Z8T1|Z8T1|Z8T1|Z8T1|Z8T2|Z8T2|Z8T2", "Z8Z2|Z8T2|Z8T2|Z8T2|Z8T2|Z8T2|Z8T1|Z8T1|Z8T1"}, Z8(Rows(eReports.Timezone, "VelraVikDataSet_Timezone")))
               End Sub)
    End Sub

    <Fact>
    Public Sub TransactionAndActivityReports()
        Seeded(Sub()
                   ' d serves as both the start and the end date, so the selection covers only 8
                   ' Jan 2024.
                   Dim d = New Date(2024, 1, 8)
                   SameRows({"08 Jan 2024|08:00:05|Z8R1|Z8C1|Ann Z8|Valid IN|Z8S1|05|Accounts", "08 Jan 2024|09:00:06|Z8R1|Z8C2|Bob Z8|Valid OUT|Z8S2|06|Stores"}, Rows(eReports.Activity, "VelraVikDataSet_Activity", "btnRptActSort_View",
                                Sub(f)
                                    Dates(f, "dtpRptActSort_SDate", "dtpRptActSort_EDate", d, d)
                                    ' The all-transactions box is ticked after the dates are set.
                                    Tick(f, "chkRptActSort_AllTrans")
                                End Sub))
                   SameRows({"08 Jan 2024|10:00:07|Z8X8|Z8R1|Invalid Out|07", "08 Jan 2024|10:01:08|Z8X9|Z8R2|Invalid Out|08"}, Rows(eReports.UnRegCardlist, "VelraVikDataSet_UnRegCardList", "btnRptSort_View",
                                Sub(f) Dates(f, "dtpRptSort_SDate", "dtpRptSort_EDate", d, d)))
                   ' A selection without rows shows an empty report.
                   Assert.Empty(Rows(eReports.UnRegCardlist, "VelraVikDataSet_UnRegCardList", "btnRptSort_View",
                                Sub(f) Dates(f, "dtpRptSort_SDate", "dtpRptSort_EDate", New Date(2001, 1, 1), New Date(2001, 1, 2))))
                   ' In the rows expected here, a 1 in the second-last column goes with "(Skip
                   ' APB)" in the status text and a 0 goes with "(No Skip APB)".
                   SameRows({"10 Jan 2024|09:00|Z8C2|Z8R1|Valid OUT - (Skip APB)|Bob Z8|Stores|Guard|1|0", "10 Jan 2024|08:00|Z8C1|Z8R1|Valid IN - (No Skip APB)|Ann Z8|Accounts|Clerk|0|0"}, Rows(eReports.APBTrans, "VelraVikDataSet_APBTransaction", "btnRptSort_View",
                                Sub(f) Dates(f, "dtpAPB_sDate", "dtpAPB_eDate", New Date(2024, 1, 10), New Date(2024, 1, 10))))
                   ' The same group tag at both ends selects the single group Z8E1.
                   SameRows({"08 Jan 2024|11:00:09|Z8E1|Z8R1|Z8U1|ON|09", "08 Jan 2024|12:00:10|Z8E1|Z8R1|Z8U1|OFF|10"}, Rows(eReports.SecurityStatus, "VelraVikDataSet_SecuritySta", "btnRptSort_View",
                                Range("cbbSecurity_SGrpTag", "Z8E1", "cbbSecurity_EGrpTag", "Z8E1")))
                   ' The audit report's grid is bound to a source named DataSet1, not one of the
                   ' named data sets used elsewhere.
                   SameRows({"07 Jan 2024|10:10|Z8U1|Z8 audit one|PC1|frmZ8|Add", "07 Jan 2024|11:11|Z8U2|Z8 audit two|PC1|frmZ8|Edit"}, Rows(eReports.Audit, "DataSet1", "btnRptSort_View",
                                Range("cboRptSort_AuditTrail_UsrStart", "Z8U1", "cboRptSort_AuditTrail_UsrEnd", "Z8U2")))
                   SameRows({"09 Jan 2024|08:00|Z8R1|Valid IN|Una Z8|act one|fb one|Yes", "09 Jan 2024|09:00|Z8R1|Valid OUT|Vic Z8|act two|fb two|No"}, Rows(eReports.AlarmAck, "VelraVikDataSet_AlarmAcknowledgeList", "btnRptSortAlmAck_View",
                                Sub(f)
                                    Tick(f, "chkRptSortAlmAck_DevTag")
                                    Pick(f, "cboRptSortAlmAck_DevTagSt", "Z8R1") : Pick(f, "cboRptSortAlmAck_DevTagEd", "Z8R1")
                                End Sub))
               End Sub)
    End Sub

    <Fact>
    Public Sub APBTrans_AnUnknownStatusCode_TellsTheUserAndClosesTheViewer()
        ' The extra row is dated 11 Jan 2024, so it alone falls in the range picked below. The
        ' viewer is expected to tell the user it cannot load the report and to dispose itself.
        Seeded(Sub()
                   ReportViewerTests.Exec("INSERT INTO apbtransaction VALUES ('20240111','080000','Z8C1','Z8R1','05','0','0')")
                   ' Open is used instead of Rows, because Rows asserts that the viewer is
                   ' visible. Since this viewer never shows a "Report :" title, OpenReport waits
                   ' its full 20 s.
                   Using mb As New MsgBoxAnswerer(), v = Open(eReports.APBTrans, "btnRptSort_View", Sub(f) Dates(f, "dtpAPB_sDate", "dtpAPB_eDate", New Date(2024, 1, 11), New Date(2024, 1, 11)))
                       Assert.Contains("Unable to load the anti-passback transaction report", mb.Texts)
                       ' A viewer that was only hidden would also fail the visibility check;
                       ' IsDisposed shows it was actually closed.
                       Assert.True(v.IsDisposed, "the hidden viewer was left open")
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub LiftAndVisitorReports()
        Seeded(Sub()
                   SameRows({"Z8F1|1, 2|0000000000000000||", "Z8F2|3, 4|0000000000000000||"}, Z8(Rows(eReports.FloorSelection, "VelraVikDataSet_FlrSelection")))
                   ' Each floor zone cell shows a floor selection tag and its floors, for example
                   ' "Z8F1 : 1, 2".
                   SameRows({"Z8FZ1|Z8F1 : 1, 2|Z8F1 : 1, 2|Z8F1 : 1, 2|Z8F1 : 1, 2|Z8F1 : 1, 2|Z8F2 : 3, 4|Z8F2 : 3, 4|Z8F2 : 3, 4", "Z8FZ2|Z8F2 : 3, 4|Z8F2 : 3, 4|Z8F2 : 3, 4|Z8F2 : 3, 4|Z8F2 : 3, 4|Z8F1 : 1, 2|Z8F1 : 1, 2|Z8F1 : 1, 2"}, Z8(Rows(eReports.FloorZone, "VelraVikDataSet_Floorzone")))
                   ' Z8R2 at both ends of the range selects only that lift's zones.
                   SameRows({"Z8R2|01|Z8FZ1|1, 2|1, 2|1, 2|1, 2|1, 2|3, 4|3, 4|3, 4", "Z8R2|02|Z8FZ2|3, 4|3, 4|3, 4|3, 4|3, 4|1, 2|1, 2|1, 2"}, Rows(eReports.LiftFloorZone, "VelraVikDataSet_LiftFlrZone", "btnRptSortLift_View",
                                Range("cboRptSortLift_LiftZone_Start", "Z8R2", "cboRptSortLift_LiftZone_Until", "Z8R2")))
                   ' 040's visitor door accessibility report: only access groups listed for visitors.
                   ReportViewerTests.Exec("DELETE FROM Visitor_DoorAccessibility WHERE AccTag = 'Z8A2'")
                   ' Access group Z8A2 was removed from the visitor list above, so the Z8A1–Z8A2
                   ' range returns only Z8A1. Its day cells are tz1 written out. The Finally
                   ' clean-up in Seeded resets that table.
                   SameRows({"Z8A1|Z8R1|Z8Z1|acc one|" & "0800-1200" & vbCrLf & "1300-1700" & "|" & "0800-1200" & vbCrLf & "1300-1700" & "|" & "0800-1200" & vbCrLf & "1300-1700" & "|" & "0800-1200" & vbCrLf & "1300-1700" & "|" & "0800-1200" & vbCrLf & "1300-1700" & "|" & "0900-1800" & vbCrLf & "0000-0000" & "|" & "0900-1800" & vbCrLf & "0000-0000" & "|" & "0900-1800" & vbCrLf & "0000-0000"}, Rows(eReports.RPT_VISITOR_TIMEACC, "VelraVikDataSet_DoorAccRpt", "btnRptSort_View",
                                Range("cboRptSort_DoorAccStart", "Z8A1", "cboRptSort_DoorAccEnd", "Z8A2"),
                                Sub(v)
                                    ' These are set after Client has created arrModule, so Add
                                    ' does not fail on an empty reference.
                                    v.IsVisitorRpt = True
                                    v.arrModule.Add("Visitor")
                                End Sub))
                   SameRows({"Z8U1|Una Z8|pw|Z8G1|user one", "Z8U2|Vic Z8|pw|Z8G2|user two"}, Z8(Rows(eReports.SystemUser, "VelraVikDataSet_SystemUser", "btnRptSort_View")))
                   ' Needs the stand-in built from this tree (a UNION ordered by a qualified column).
                   SameRows({"Z8L1|Z8R2|Z8FZ1|lacc one", "Z8L2|Z8R2|Z8FZ2|lacc two"}, (From r In Rows(eReports.LiftAccessibility, "VelraVikDataSet_LiftAccessibility", "btnRptSortLift_View",
                                Range("cboRptSortLift_LiftAcc_Start", "Z8L1", "cboRptSortLift_LiftAcc_Until", "Z8L2")) Select String.Join("|", r.Split("|"c).Take(4))).ToList())
               End Sub)
    End Sub
End Class
