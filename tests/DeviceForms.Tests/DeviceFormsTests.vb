Imports System.Reflection

' Jobs of 029 frmDevReader, 028 frmDeviceSettings and 027 frmEventSetup/frmFireEvac through their
' own code, against VelraVik on the SQL Server stand-in (stubs/start.sh). Commands go to the
' caller's SendCmd, as 044's QueueCommand receives them. Test rows use the tags Q16* and unit
' numbers 61-62 and are removed again.
<Collection("VelraVik")>
Public Class DeviceFormsTests
    Private Const Server As String = "127.0.0.1"
    Private Const MF As String = " WHERE (ControllerType < 'A%') "
    Private Const MFR As String = " WHERE Reader.ControllerType < 'A%' "
    Private Const CP As String = " (Reader.ControllerType IN ('03','06','09')) "
    Private Const L As String = " (Reader.ControllerType IN ('04','07','0A')) "

    Private Shared Sub Exec(ParamArray sql As String())
        For Each s In sql
            Dim db As New clsDB.clsDatabase With {.DBServer = Server}
            Assert.True(db.ExecuteSQLCommand(s), s)
        Next
    End Sub

    Private Shared Function Rows(sql As String) As List(Of String)
        Dim db As New clsDB.clsDatabase With {.DBServer = Server}, r As New ArrayList
        Assert.True(db.ExecuteSQLQuery(sql, r), sql)
        Return r.Cast(Of String).Select(Function(x) x.Trim).ToList()
    End Function

    Private Shared Function Ctl(Of T As Control)(f As Form, name As String) As T
        Return DirectCast(f.Controls.Find(name, True)(0), T)
    End Function

    Private Shared Sub Cleanup()
        Exec("DELETE FROM Reader WHERE ReaderTag LIKE 'Q16%'", "DELETE FROM FloorDeviceMap WHERE DeviceTag LIKE 'Q16%'",
             "DELETE FROM ReaderTimezone WHERE ReaderTag LIKE 'Q16%'", "DELETE FROM ReaderTimer WHERE ReaderTag LIKE 'Q16%'",
             "DELETE FROM Accessibility WHERE DoorTag LIKE 'Q16%'", "DELETE FROM FireEvacDeviceGroup WHERE DevGrpTag LIKE 'Q16%'",
             "DELETE FROM PIN_Codes WHERE PINCode = '0050'", "DELETE FROM TerminalServer WHERE IPAddr = '127.0.0.16'", "DELETE FROM AuditTrail WHERE SystemUser = 'q16user'")
    End Sub

    ' A door controller (DAC 200, unit 62) as 029 would have saved it.
    Private Shared Sub MakeDoor()
        Cleanup()
        Exec("INSERT INTO Reader (ReaderTag, UnitNo, ControllerType, Description, AreaIn, AreaOut, PINOffset, LockReleaseTime, ATZ_LockRelease, Enable_ATZLR, ATZ_PIN, AntiPassback, InhibitAccess, " &
             "CardDatabase, CardPIN, DoorSensor, EventType, EventDuration, KeypadType, FloorPlan, DoorOpenTime, CommType, TermSvrTag, SecurityStatus, EnPBTZ, UnPBTZ) " &
             "VALUES ('Q16D', '62', '02', '', '', '', '0', '05', 'FreeAccTZ', '0', 'NoAccTZ', '0', '0', '1', '0', '0', '0', '00', '0', 'Main', '10', '2', 'TS1', '0', '00', '00')")
    End Sub

    Private Shared Function NewDevSettings(sent As List(Of String), tab As Integer) As frmDeviceSettings.frmDeviceSettings
        Dim f As New frmDeviceSettings.frmDeviceSettings
        f.DBPath = Server : f.User = "q16user" : f.SelTab = tab : f.sReaderTag = "Q16D"
        f.QueuePrioLow = 1 : f.QueuePrioMed = 3 : f.QueuePrioHigh = 5
        f.QueryCtrlType_MF = MF & " AND ReaderTag LIKE 'Q16%' " : f.QueryCtrlType_MFR = MFR : f.QueryCtrlType_CP = CP : f.QueryCtrlType_D = " (Reader.ControllerType IN ('01','02','05','08')) " : f.QueryCtrlType_L = L
        f.arrModule = New ArrayList From {"Door"}
        f.Device = New ArrayList From {"DEV10", "DEV11", "DEV12", "DEV20", "DEV21", "DEV30", "DEV50", "DEV70", "DEV90"}
        f.SendCmd = Sub(s As String) sent.Add(s)
        Return f
    End Function

    <Fact>
    Public Sub NewReaderOnATerminalServerIsSavedAndTheServerToldToReload()
        Cleanup()
        Try
            Dim sent As New List(Of String)
            Dim f As New frmDevReader.frmDevReader
            f.ReaderTypeForm = "New" : f.DBPath = Server : f.User = "q16user" : f.FlrPlanTag = "Main"
            f.QueuePrioLow = "1" : f.QueuePrioMed = "3" : f.QueuePrioHigh = "5" : f.MaxReader = 99
            f.QueryCtrlType_L = L : f.arrModule = New ArrayList From {"Door"} : f.CurrentLoc = New Drawing.Point(40, 50)
            f.SendCmd = Sub(s As String) sent.Add(s)
            Using mb As New MsgBoxAnswerer()
                f.Show() : Application.DoEvents()
                Ctl(Of TextBox)(f, "txtDevRdr_RdrTag").Text = "Q16R"
                Ctl(Of NumericUpDown)(f, "nudDevRdr_UnitNo").Value = 61
                Ctl(Of ComboBox)(f, "cboDevRdr_CommType").SelectedIndex = 2
                Ctl(Of TextBox)(f, "txtIPAddr1st").Text = "127" : Ctl(Of TextBox)(f, "txtIPAddr2nd").Text = "0"
                Ctl(Of TextBox)(f, "txtIPAddr3rd").Text = "0" : Ctl(Of TextBox)(f, "txtIPAddr4th").Text = "16"
                Dim model = Ctl(Of ComboBox)(f, "cboDevRdr_RdrType")
                model.SelectedItem = "IPD-1200"
                Ctl(Of Button)(f, "btnDevRdr_Save").PerformClick()
                Application.DoEvents()
                f.Dispose()
            End Using
            Assert.Equal("Q16R|61|08|3|", Rows("SELECT ReaderTag, UnitNo, ControllerType, CommType FROM Reader WHERE ReaderTag = 'Q16R'").Single().Replace(" ", ""))
            Assert.Equal("127.0.0.16", Rows("SELECT TerminalServer.IPAddr FROM Reader INNER JOIN TerminalServer ON Reader.TermSvrTag = TerminalServer.TermSvrTag WHERE ReaderTag = 'Q16R'").Single().TrimEnd("|"c).Trim)
            Assert.Contains("XCCRRL", sent)
            Assert.Contains(sent, Function(s) s.StartsWith("3,061TDT"))
        Finally
            Cleanup()
        End Try
    End Sub

    <Fact>
    Public Sub DoorParametersSendTheirCommandsThroughSendCmd()
        MakeDoor()
        Try
            Dim sent As New List(Of String)
            Dim f = NewDevSettings(sent, 0)
            Using mb As New MsgBoxAnswerer()
                f.Show() : Application.DoEvents()
                Assert.Equal("Q16D", Ctl(Of TextBox)(f, "txtDevSet_Param_Tag").Text.Trim)
                DirectCast(f.GetType().GetField("_tsbtn_RdrSend", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), ToolStripButton).PerformClick()
                Application.DoEvents()
                f.Dispose()
            End Using
            Assert.NotEmpty(sent)
            Assert.All(sent, Sub(s) Assert.Matches("^[135],062[A-Z]{3}", s))
            Assert.Contains(sent, Function(s) s.Substring(5, 3) = "TDT")
        Finally
            Cleanup()
        End Try
    End Sub

    <Fact>
    Public Sub EventGroupIsSavedAndCloseAsksTheServerToReloadFireEvac()
        MakeDoor()
        Try
            Dim sent As New List(Of String)
            Dim f As New frmDevEventConfig.frmEventSetup
            f.DBPath = Server : f.User = "q16user" : f.PrioLow = "1" : f.PrioMed = "3" : f.PrioHgh = "5"
            f.QueryCtrlType_MF = MF : f.QueryCtrlType_MFR = MFR : f.QueryCtrlType_CP = CP : f.QueryCtrlType_L = L
            f.SendCmd = Sub(s As String) sent.Add(s)
            Using mb As New MsgBoxAnswerer(DialogResult.Yes)
                f.Show() : Application.DoEvents()
                Ctl(Of ToolStrip)(f, "tsEventBar").Items("tsbtnNew").PerformClick()
                Ctl(Of TextBox)(f, "txtGrpTag").Text = "Q16G"
                Ctl(Of ComboBox)(f, "cboDevice").SelectedItem = "Q16D"
                Ctl(Of Button)(f, "btnAddDev").PerformClick()
                Ctl(Of ToolStrip)(f, "tsEventBar").Items("tsbtnSave").PerformClick()
                Application.DoEvents()
                Ctl(Of ToolStrip)(f, "tsEventBar").Items("tsbtnClose").PerformClick()
                Application.DoEvents()
                f.Dispose()
            End Using
            Assert.Equal({"Q16G|62|"}, Rows("SELECT DevGrpTag, UnitNo FROM FireEvacDeviceGroup WHERE DevGrpTag = 'Q16G'").Select(Function(r) r.Replace(" ", "")).ToArray())
            Assert.Contains("XCCRFE", sent)
        Finally
            Cleanup()
        End Try
    End Sub

End Class
