' The typed DataSet of the report screens (and of the car-park and visitor report screens).
' Each table holds the columns, in the order, that the report code and the TableAdapters read:
' a report merges the rows of its own query into the table by column name and then rewrites
' cells by position, so the order below follows each report's query and its positional rewrites.
' All text columns are String (the schema keeps dates, times and flags as text); the attendance
' tables keep the schema's int/float columns.
<Global.System.ComponentModel.DesignerCategoryAttribute("code"), Global.System.Serializable()>
Partial Public Class VelraVikDataSet
    Inherits Global.System.Data.DataSet

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "VelraVikDataSet"
        InitClass()
    End Sub

    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
    End Sub

    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As VelraVikDataSet = CType(MyBase.Clone, VelraVikDataSet)
        Return cln
    End Function

    ''' <summary>A table of the set: its name and its columns, all String unless given.</summary>
    Public MustInherit Class VelraVikDataTable
        Inherits Global.System.Data.DataTable
        Protected Sub New(ByVal name As String, ByVal columns As String)
            MyBase.New(name)
            For Each c As String In columns.Split(","c)
                Dim parts As String() = c.Split(":"c)
                Dim col As New Global.System.Data.DataColumn(parts(0), If(parts.Length > 1, Global.System.Type.GetType("System." & parts(1)), GetType(String)))
                Me.Columns.Add(col)
            Next
        End Sub
    End Class

    Private Sub InitClass()
        Me.Tables.Add(New APBTransactionDataTable())
        Me.Tables.Add(New ActivityDataTable())
        Me.Tables.Add(New AlarmAcknowledgeListDataTable())
        Me.Tables.Add(New AreaDataTable())
        Me.Tables.Add(New AuditTrailDataTable())
        Me.Tables.Add(New AuditTrail2DataTable())
        Me.Tables.Add(New CPTagResourceDataTable())
        Me.Tables.Add(New CP_CardDataTable())
        Me.Tables.Add(New CP_CardRptDataTable())
        Me.Tables.Add(New CP_ActivityRptDataTable())
        Me.Tables.Add(New CP_IncompProcDataDataTable())
        Me.Tables.Add(New CardLocationDataTable())
        Me.Tables.Add(New CardTypeDataTable())
        Me.Tables.Add(New CardsReportDataTable())
        Me.Tables.Add(New CardsSortDataTable())
        Me.Tables.Add(New DepartmentDataTable())
        Me.Tables.Add(New DevInfoDataTable())
        Me.Tables.Add(New DoorAccRptDataTable())
        Me.Tables.Add(New DoorTimerDataTable())
        Me.Tables.Add(New ExpDateHistDataTable())
        Me.Tables.Add(New FireEvacDevGrpRptDataTable())
        Me.Tables.Add(New FloorzoneDataTable())
        Me.Tables.Add(New FlrSelectionDataTable())
        Me.Tables.Add(New HolidayDataTable())
        Me.Tables.Add(New InputDeviceDataTable())
        Me.Tables.Add(New LiftAccessibilityDataTable())
        Me.Tables.Add(New LiftFlrZoneDataTable())
        Me.Tables.Add(New New_TimeAttd_DailyDataTable())
        Me.Tables.Add(New New_TimeAttd_DailyWorkDataTable())
        Me.Tables.Add(New OutputDeviceDataTable())
        Me.Tables.Add(New PersonnelDataTable())
        Me.Tables.Add(New PositionDataTable())
        Me.Tables.Add(New ReaderDataTable())
        Me.Tables.Add(New ReaderTimezoneDataTable())
        Me.Tables.Add(New SecurityStaDataTable())
        Me.Tables.Add(New SystemGroupDataTable())
        Me.Tables.Add(New SystemUserDataTable())
        Me.Tables.Add(New TempCardDataTable())
        Me.Tables.Add(New TerminalServerDataTable())
        Me.Tables.Add(New TimeAttd_DailyDataTable())
        Me.Tables.Add(New TimeAttd_MonthDataTable())
        Me.Tables.Add(New VisitorRecordsDataTable())
        Me.Tables.Add(New TimerDataTable())
        Me.Tables.Add(New TimezoneDataTable())
        Me.Tables.Add(New TransRecordDataTable())
        Me.Tables.Add(New UnRegCardListDataTable())
        Me.Tables.Add(New UserDeviceDataTable())
    End Sub

    Public ReadOnly Property APBTransaction() As APBTransactionDataTable
        Get
            Return CType(Me.Tables("APBTransaction"), APBTransactionDataTable)
        End Get
    End Property

    Public Class APBTransactionDataTable
        Inherits VelraVikDataTable
        Public Sub New()
            MyBase.New("APBTransaction", "sDate,sTime,CardNo,DevTag,APBTransCode,Name,Department,Position,CardSkipAPB,DevDateTime")
        End Sub
    End Class

    Public ReadOnly Property Activity() As ActivityDataTable
        Get
            Return CType(Me.Tables("Activity"), ActivityDataTable)
        End Get
    End Property

    Public Class ActivityDataTable
        Inherits VelraVikDataTable
        Public Sub New()
            MyBase.New("Activity", "TransDate,TransTime,DevTag,CardNo,StaffName,ActivityType,StaffNo,TransTSecond,DeptDesc")
        End Sub
    End Class

    Public ReadOnly Property AlarmAcknowledgeList() As AlarmAcknowledgeListDataTable
        Get
            Return CType(Me.Tables("AlarmAcknowledgeList"), AlarmAcknowledgeListDataTable)
        End Get
    End Property

    Public Class AlarmAcknowledgeListDataTable
        Inherits VelraVikDataTable
        Public Sub New()
            MyBase.New("AlarmAcknowledgeList", "SDate,STime,DevTag,AlmType,AlmAckUser,AlmActionDesc,AlmFdbackDesc,FeedbackDone")
        End Sub
    End Class

    Public ReadOnly Property Area() As AreaDataTable
        Get
            Return CType(Me.Tables("Area"), AreaDataTable)
        End Get
    End Property

    Public Class AreaDataTable
        Inherits VelraVikDataTable
        Public Sub New()
            MyBase.New("Area", "AreaTag,AreaDesc,FlrPlanTag")
        End Sub
    End Class

    Public ReadOnly Property AuditTrail() As AuditTrailDataTable
        Get
            Return CType(Me.Tables("AuditTrail"), AuditTrailDataTable)
        End Get
    End Property

    Public Class AuditTrailDataTable
        Inherits VelraVikDataTable
        Public Sub New()
            MyBase.New("AuditTrail", "sDate,sTime,SystemUser,Description,WorkStation,FormName,Actions")
        End Sub
    End Class

    Public ReadOnly Property AuditTrail2() As AuditTrail2DataTable
        Get
            Return CType(Me.Tables("AuditTrail2"), AuditTrail2DataTable)
        End Get
    End Property

    Public Class AuditTrail2DataTable
        Inherits VelraVikDataTable
        Public Sub New()
            MyBase.New("AuditTrail2", "sDate,sTime,SystemUser,Description,WorkStation,FormName,Actions")
        End Sub
    End Class

    Public ReadOnly Property CPTagResource() As CPTagResourceDataTable
        Get
            Return CType(Me.Tables("CPTagResource"), CPTagResourceDataTable)
        End Get
    End Property

    Public Class CPTagResourceDataTable
        Inherits VelraVikDataTable
        Public Sub New()
            MyBase.New("CPTagResource", "CPersonnel,CStaff,CDepartment,CPosition")
        End Sub
    End Class

    ' The car-park tables (001): CP_Card as its TableAdapter reads it, and the three car-park reports' queries.
    Public ReadOnly Property CP_Card() As CP_CardDataTable
        Get
            Return CType(Me.Tables("CP_Card"), CP_CardDataTable)
        End Get
    End Property

    Public Class CP_CardDataTable
        Inherits VelraVikDataTable
        Public Sub New()
            MyBase.New("CP_Card", "CardNo,StartDate,ExpiryDate,Car1,Car2,Car3,ParkingLotNo,SendBit,Description")
        End Sub
    End Class

    Public ReadOnly Property CP_CardRpt() As CP_CardRptDataTable
        Get
            Return CType(Me.Tables("CP_CardRpt"), CP_CardRptDataTable)
        End Get
    End Property

    Public Class CP_CardRptDataTable
        Inherits VelraVikDataTable
        Public Sub New()
            MyBase.New("CP_CardRpt", "CardNo,StartDate,ExpiryDate,Car1,Car2,Car3,ParkingLotNo,Description,Name,DeptDesc,AccTag")
        End Sub
    End Class

    Public ReadOnly Property CP_ActivityRpt() As CP_ActivityRptDataTable
        Get
            Return CType(Me.Tables("CP_ActivityRpt"), CP_ActivityRptDataTable)
        End Get
    End Property

    Public Class CP_ActivityRptDataTable
        Inherits VelraVikDataTable
        Public Sub New()
            MyBase.New("CP_ActivityRpt", "TransDate,TransTime,DevTag,TransCode,TransData,TransUser,StaffNo,TransTSecond")
        End Sub
    End Class

    Public ReadOnly Property CP_IncompProcData() As CP_IncompProcDataDataTable
        Get
            Return CType(Me.Tables("CP_IncompProcData"), CP_IncompProcDataDataTable)
        End Get
    End Property

    Public Class CP_IncompProcDataDataTable
        Inherits VelraVikDataTable
        Public Sub New()
            MyBase.New("CP_IncompProcData", "SDate,StaffNo,Name,CardNo,VInTime,VOutTime,Status")
        End Sub
    End Class

    Public ReadOnly Property CardLocation() As CardLocationDataTable
        Get
            Return CType(Me.Tables("CardLocation"), CardLocationDataTable)
        End Get
    End Property

    Public Class CardLocationDataTable
        Inherits VelraVikDataTable
        Public Sub New()
            MyBase.New("CardLocation", "CardNo,clDate,Time,AreaTag")
        End Sub
    End Class

    Public ReadOnly Property CardType() As CardTypeDataTable
        Get
            Return CType(Me.Tables("CardType"), CardTypeDataTable)
        End Get
    End Property

    Public Class CardTypeDataTable
        Inherits VelraVikDataTable
        Public Sub New()
            MyBase.New("CardType", "CardType,Description,TransColor")
        End Sub
    End Class

    Public ReadOnly Property CardsReport() As CardsReportDataTable
        Get
            Return CType(Me.Tables("CardsReport"), CardsReportDataTable)
        End Get
    End Property

    Public Class CardsReportDataTable
        Inherits VelraVikDataTable
        Public Sub New()
            MyBase.New("CardsReport", "CardNo,StaffNo,Name,DeptTag,PostTag,Start_Date,Expiry_Date,AccTag,LiftAccTag,CPAccess")
        End Sub
    End Class

    Public ReadOnly Property CardsSort() As CardsSortDataTable
        Get
            Return CType(Me.Tables("CardsSort"), CardsSortDataTable)
        End Get
    End Property

    Public Class CardsSortDataTable
        Inherits VelraVikDataTable
        Public Sub New()
            MyBase.New("CardsSort", "CardNo,StaffNo,Name,DeptTag,PostTag,Start_Date,Expiry_Date,AccTag")
        End Sub
    End Class

    Public ReadOnly Property Department() As DepartmentDataTable
        Get
            Return CType(Me.Tables("Department"), DepartmentDataTable)
        End Get
    End Property

    Public Class DepartmentDataTable
        Inherits VelraVikDataTable
        Public Sub New()
            MyBase.New("Department", "DeptTag,DeptDesc")
        End Sub
    End Class

    Public ReadOnly Property DevInfo() As DevInfoDataTable
        Get
            Return CType(Me.Tables("DevInfo"), DevInfoDataTable)
        End Get
    End Property

    Public Class DevInfoDataTable
        Inherits VelraVikDataTable
        Public Sub New()
            MyBase.New("DevInfo", "ReaderTag,UnitNo,ControllerType,AreaIn,AreaOut,Description")
        End Sub
    End Class

    Public ReadOnly Property DoorAccRpt() As DoorAccRptDataTable
        Get
            Return CType(Me.Tables("DoorAccRpt"), DoorAccRptDataTable)
        End Get
    End Property

    Public Class DoorAccRptDataTable
        Inherits VelraVikDataTable
        Public Sub New()
            MyBase.New("DoorAccRpt", "DoorAccTag,RdrTag,RdrTZTag,Description,TimerMon,TimerTue,TimerWed,TimerThu,TimerFri,TimerSat,TimerSun,TimerHol")
        End Sub
    End Class

    Public ReadOnly Property DoorTimer() As DoorTimerDataTable
        Get
            Return CType(Me.Tables("DoorTimer"), DoorTimerDataTable)
        End Get
    End Property

    Public Class DoorTimerDataTable
        Inherits VelraVikDataTable
        Public Sub New()
            MyBase.New("DoorTimer", "ReaderTag,RdrTmrSetNo,RdrTmrTag,StartTime01,EndTime01,StartTime02,EndTime02")
        End Sub
    End Class

    Public ReadOnly Property ExpDateHist() As ExpDateHistDataTable
        Get
            Return CType(Me.Tables("ExpDateHist"), ExpDateHistDataTable)
        End Get
    End Property

    Public Class ExpDateHistDataTable
        Inherits VelraVikDataTable
        Public Sub New()
            MyBase.New("ExpDateHist", "CardNo,StaffNo,Name,CurExpDate,ExtExpDate,Remark")
        End Sub
    End Class

    Public ReadOnly Property FireEvacDevGrpRpt() As FireEvacDevGrpRptDataTable
        Get
            Return CType(Me.Tables("FireEvacDevGrpRpt"), FireEvacDevGrpRptDataTable)
        End Get
    End Property

    Public Class FireEvacDevGrpRptDataTable
        Inherits VelraVikDataTable
        Public Sub New()
            MyBase.New("FireEvacDevGrpRpt", "DevGrpTag,ReaderTag")
        End Sub
    End Class

    Public ReadOnly Property Floorzone() As FloorzoneDataTable
        Get
            Return CType(Me.Tables("Floorzone"), FloorzoneDataTable)
        End Get
    End Property

    Public Class FloorzoneDataTable
        Inherits VelraVikDataTable
        Public Sub New()
            MyBase.New("Floorzone", "FlrZoneTag,MonFlrZone,TueFlrZone,WedFlrZone,ThuFlrZone,FriFlrZone,SatFlrZone,SunFlrZone,HolFlrZone")
        End Sub
    End Class

    Public ReadOnly Property FlrSelection() As FlrSelectionDataTable
        Get
            Return CType(Me.Tables("FlrSelection"), FlrSelectionDataTable)
        End Get
    End Property

    Public Class FlrSelectionDataTable
        Inherits VelraVikDataTable
        Public Sub New()
            MyBase.New("FlrSelection", "FlrSelTag,Flr01,Flr02,Flr03,Flr04")
        End Sub
    End Class

    Public ReadOnly Property Holiday() As HolidayDataTable
        Get
            Return CType(Me.Tables("Holiday"), HolidayDataTable)
        End Get
    End Property

    Public Class HolidayDataTable
        Inherits VelraVikDataTable
        Public Sub New()
            MyBase.New("Holiday", "HolidayTag,sDate,Description")
        End Sub
    End Class

    Public ReadOnly Property InputDevice() As InputDeviceDataTable
        Get
            Return CType(Me.Tables("InputDevice"), InputDeviceDataTable)
        End Get
    End Property

    Public Class InputDeviceDataTable
        Inherits VelraVikDataTable
        Public Sub New()
            MyBase.New("InputDevice", "InputDevTag,InputDev_UNo,InputDev_OpType,InputDev_Desc,InputDev_Location,InputDev_DisarmTZ,InputDev_ArmDelay,InputDev_ArmDesc,InputDev_DisarmDesc,InputDev_FlrPlan")
        End Sub
    End Class

    Public ReadOnly Property LiftAccessibility() As LiftAccessibilityDataTable
        Get
            Return CType(Me.Tables("LiftAccessibility"), LiftAccessibilityDataTable)
        End Get
    End Property

    Public Class LiftAccessibilityDataTable
        Inherits VelraVikDataTable
        Public Sub New()
            MyBase.New("LiftAccessibility", "LiftAccTag,LiftTag,FlrZoneTag,Description,MonFlrZone,TueFlrZone,WedFlrZone,ThuFlrZone,FriFlrZone,SatFlrZone,SunFlrZone,HolFlrZone")
        End Sub
    End Class

    Public ReadOnly Property LiftFlrZone() As LiftFlrZoneDataTable
        Get
            Return CType(Me.Tables("LiftFlrZone"), LiftFlrZoneDataTable)
        End Get
    End Property

    Public Class LiftFlrZoneDataTable
        Inherits VelraVikDataTable
        Public Sub New()
            MyBase.New("LiftFlrZone", "LiftTag,LiftZoneSetNo,FlrZoneTag,MonFlrZone,TueFlrZone,WedFlrZone,ThuFlrZone,FriFlrZone,SatFlrZone,SunFlrZone,HolFlrZone")
        End Sub
    End Class

    Public ReadOnly Property New_TimeAttd_Daily() As New_TimeAttd_DailyDataTable
        Get
            Return CType(Me.Tables("New_TimeAttd_Daily"), New_TimeAttd_DailyDataTable)
        End Get
    End Property

    Public Class New_TimeAttd_DailyDataTable
        Inherits VelraVikDataTable
        Public Sub New()
            MyBase.New("New_TimeAttd_Daily", "StaffNo,Name,DeptDesc,Dates,Day,WorkHours:Double,WorkOT:Double,WorkShort:Double,Valid:Int32,Absent:Int32,EarlyOut:Int32,LateIn:Int32,EarlyOut_LateIn:Int32,Incomplete:Int32,OffDay:Int32,UsrModified:Int32,Remarks,TWorkHours,TWorkOT,TWorkShort")
        End Sub
    End Class

    Public ReadOnly Property New_TimeAttd_DailyWork() As New_TimeAttd_DailyWorkDataTable
        Get
            Return CType(Me.Tables("New_TimeAttd_DailyWork"), New_TimeAttd_DailyWorkDataTable)
        End Get
    End Property

    Public Class New_TimeAttd_DailyWorkDataTable
        Inherits VelraVikDataTable
        Public Sub New()
            MyBase.New("New_TimeAttd_DailyWork", "StaffNo,Name,DeptDesc,Dates,WorkIn,WorkOut,WorkHours:Double,WorkOT:Double,Remarks,UsrModified:Int32,TWorkHoursPerStaff:Double,TWorkOTPerStaff:Double")
        End Sub
    End Class

    Public ReadOnly Property OutputDevice() As OutputDeviceDataTable
        Get
            Return CType(Me.Tables("OutputDevice"), OutputDeviceDataTable)
        End Get
    End Property

    Public Class OutputDeviceDataTable
        Inherits VelraVikDataTable
        Public Sub New()
            MyBase.New("OutputDevice", "OutputDevTag,OutputDev_UNo,OutputDev_Desc,OutputDev_Location,OutputDev_ArmTZ,OutputDev_FlrPlan")
        End Sub
    End Class

    Public ReadOnly Property Personnel() As PersonnelDataTable
        Get
            Return CType(Me.Tables("Personnel"), PersonnelDataTable)
        End Get
    End Property

    Public Class PersonnelDataTable
        Inherits VelraVikDataTable
        Public Sub New()
            MyBase.New("Personnel", "StaffNo,Name,BirthDate,ICNo,Address,MobileNo,BusinessNo,EmailAddr,DeptTag,PostTag,DateJoined,PhotoTag,WorkSchd_Set")
        End Sub
    End Class

    Public ReadOnly Property Position() As PositionDataTable
        Get
            Return CType(Me.Tables("Position"), PositionDataTable)
        End Get
    End Property

    Public Class PositionDataTable
        Inherits VelraVikDataTable
        Public Sub New()
            MyBase.New("Position", "PostTag,PostDesc")
        End Sub
    End Class

    Public ReadOnly Property Reader() As ReaderDataTable
        Get
            Return CType(Me.Tables("Reader"), ReaderDataTable)
        End Get
    End Property

    Public Class ReaderDataTable
        Inherits VelraVikDataTable
        Public Sub New()
            MyBase.New("Reader", "ReaderTag,UnitNo,ControllerType,Description,LockReleaseTime,ATZ_LockRelease,Enable_ATZLR,ATZ_PIN,AntiPassback,CardDatabase,CardPIN,DoorSensor,EventType,EventDuration,KeypadType,TermSvrTag,AreaIn,AreaOut,CommType,DoorOpenTime")
        End Sub
    End Class

    Public ReadOnly Property ReaderTimezone() As ReaderTimezoneDataTable
        Get
            Return CType(Me.Tables("ReaderTimezone"), ReaderTimezoneDataTable)
        End Get
    End Property

    Public Class ReaderTimezoneDataTable
        Inherits VelraVikDataTable
        Public Sub New()
            MyBase.New("ReaderTimezone", "RdrTZSetNo,RdrTZTag,ReaderTag,TimerMon,TimerTue,TimerWed,TimerThu,TimerFri,TimerSat,TimerSun,TimerHol")
        End Sub
    End Class

    Public ReadOnly Property SecuritySta() As SecurityStaDataTable
        Get
            Return CType(Me.Tables("SecuritySta"), SecurityStaDataTable)
        End Get
    End Property

    Public Class SecurityStaDataTable
        Inherits VelraVikDataTable
        Public Sub New()
            MyBase.New("SecuritySta", "TransDate,TransTime,DevGrpTag,DevTag,TransUser,TransData,TransTSecond")
        End Sub
    End Class

    Public ReadOnly Property SystemGroup() As SystemGroupDataTable
        Get
            Return CType(Me.Tables("SystemGroup"), SystemGroupDataTable)
        End Get
    End Property

    Public Class SystemGroupDataTable
        Inherits VelraVikDataTable
        Public Sub New()
            MyBase.New("SystemGroup", "SysGroupTag,GroupFunction")
        End Sub
    End Class

    Public ReadOnly Property SystemUser() As SystemUserDataTable
        Get
            Return CType(Me.Tables("SystemUser"), SystemUserDataTable)
        End Get
    End Property

    Public Class SystemUserDataTable
        Inherits VelraVikDataTable
        Public Sub New()
            MyBase.New("SystemUser", "Username,Name,Password,SysGroupTag,Description")
        End Sub
    End Class

    Public ReadOnly Property TempCard() As TempCardDataTable
        Get
            Return CType(Me.Tables("TempCard"), TempCardDataTable)
        End Get
    End Property

    Public Class TempCardDataTable
        Inherits VelraVikDataTable
        Public Sub New()
            MyBase.New("TempCard", "sDate,StaffNo,CardNo,ExpDate")
        End Sub
    End Class

    Public ReadOnly Property TerminalServer() As TerminalServerDataTable
        Get
            Return CType(Me.Tables("TerminalServer"), TerminalServerDataTable)
        End Get
    End Property

    Public Class TerminalServerDataTable
        Inherits VelraVikDataTable
        Public Sub New()
            MyBase.New("TerminalServer", "TermSvrTag,IPAddr,Description")
        End Sub
    End Class

    Public ReadOnly Property TimeAttd_Daily() As TimeAttd_DailyDataTable
        Get
            Return CType(Me.Tables("TimeAttd_Daily"), TimeAttd_DailyDataTable)
        End Get
    End Property

    Public Class TimeAttd_DailyDataTable
        Inherits VelraVikDataTable
        Public Sub New()
            MyBase.New("TimeAttd_Daily", "StaffNo,Name,DeptDesc,Dates,Day,WorkIN,WorkOUT,WorkHours:Double,WorkOT:Double,WorkShort:Double,Remarks,Valid:Int32,Absent:Int32,EarlyOut:Int32,LateIn:Int32,EarlyOut_LateIn:Int32,Incomplete:Int32,TotalWorkHours,TotalWorkOT,TotalWorkShort,UsrModified:Int32")
        End Sub
    End Class

    Public ReadOnly Property TimeAttd_Month() As TimeAttd_MonthDataTable
        Get
            Return CType(Me.Tables("TimeAttd_Month"), TimeAttd_MonthDataTable)
        End Get
    End Property

    Public Class TimeAttd_MonthDataTable
        Inherits VelraVikDataTable
        Public Sub New()
            MyBase.New("TimeAttd_Month", "StaffNo,AttdMonth,AttdYear,Name,DeptDesc,Valid:Int32,Absent:Int32,EarlyOut:Int32,LateIn:Int32,EarlyOut_LateIn:Int32,Incomplete:Int32,TotalWorkHours:Double,TotalWorkOT:Double,TotalWorkShort:Double,SummWorkHours,SummWorkOT,SummWorkShorts,OffDay:Int32,UsrModified:Int32")
        End Sub
    End Class

    Public ReadOnly Property Timer() As TimerDataTable
        Get
            Return CType(Me.Tables("Timer"), TimerDataTable)
        End Get
    End Property

    Public Class TimerDataTable
        Inherits VelraVikDataTable
        Public Sub New()
            MyBase.New("Timer", "TimerTag,StartTime01,EndTime01,StartTime02,EndTime02,StartTime03,EndTime03,StartTime04,EndTime04")
        End Sub
    End Class

    Public ReadOnly Property VisitorRecords() As VisitorRecordsDataTable
        Get
            Return CType(Me.Tables("VisitorRecords"), VisitorRecordsDataTable)
        End Get
    End Property

    ' The visitor records report (040): the columns of Visitor_Records in its query's order.
    Public Class VisitorRecordsDataTable
        Inherits VelraVikDataTable
        Public Sub New()
            MyBase.New("VisitorRecords", "RegisterDate,RegisterTime,CardNo,Name,LiftAccTag,DoorAccTag,ExpDate,ReturnDate,ReturnTime")
        End Sub
    End Class

    Public ReadOnly Property Timezone() As TimezoneDataTable
        Get
            Return CType(Me.Tables("Timezone"), TimezoneDataTable)
        End Get
    End Property

    Public Class TimezoneDataTable
        Inherits VelraVikDataTable
        Public Sub New()
            MyBase.New("Timezone", "TZTag,MonTmr,TueTmr,WedTmr,ThuTmr,FriTmr,SatTmr,SunTmr,HolTmr")
        End Sub
    End Class

    Public ReadOnly Property TransRecord() As TransRecordDataTable
        Get
            Return CType(Me.Tables("TransRecord"), TransRecordDataTable)
        End Get
    End Property

    Public Class TransRecordDataTable
        Inherits VelraVikDataTable
        Public Sub New()
            MyBase.New("TransRecord", "StaffNo,Name,DeptDesc,TransDate,TransTime,DevTag,TransCode")
        End Sub
    End Class

    Public ReadOnly Property UnRegCardList() As UnRegCardListDataTable
        Get
            Return CType(Me.Tables("UnRegCardList"), UnRegCardListDataTable)
        End Get
    End Property

    Public Class UnRegCardListDataTable
        Inherits VelraVikDataTable
        Public Sub New()
            MyBase.New("UnRegCardList", "TransDate,TransTime,TransData,DevTag,TransCode,TransTSecond")
        End Sub
    End Class

    Public ReadOnly Property UserDevice() As UserDeviceDataTable
        Get
            Return CType(Me.Tables("UserDevice"), UserDeviceDataTable)
        End Get
    End Property

    Public Class UserDeviceDataTable
        Inherits VelraVikDataTable
        Public Sub New()
            MyBase.New("UserDevice", "UserDevTag,UserDevDesc,UserDevCmd,Floorplan")
        End Sub
    End Class

End Class
