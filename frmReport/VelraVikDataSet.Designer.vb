' The report screens' typed DataSet (also the car-park, visitor and attendance report screens'):
' the suite's one VelraVikDataSet, 025's (frmBlockExt), whose tables it inherits, with the report
' tables that only these screens fill. A report merges the rows of its own query into its table by
' column name and then rewrites cells by position, so each report table below keeps its query's
' columns in order. All text columns are String; the attendance tables keep the schema's int/float columns.
<Global.System.ComponentModel.DesignerCategoryAttribute("code"), Global.System.Serializable()>
Partial Public Class VelraVikDataSet
    Inherits Global.frmBlockExt.VelraVikDataSet

    Public Sub New()
        MyBase.New()
        ' The reports write display text (formatted dates, descriptions) into the inherited tables'
        ' cells and merge query rows that hold only some of their columns.
        Me.EnforceConstraints = False
        For Each table As Global.System.Data.DataTable In Me.Tables
            For Each column As Global.System.Data.DataColumn In table.Columns
                column.AllowDBNull = True
                column.MaxLength = -1
            Next
        Next
        For Each entry As String In ReportColumns
            Dim table As Global.System.Data.DataTable = Me.Tables(entry.Split("|"c)(0))
            table.Constraints.Clear()
            table.Columns.Clear()
            VelraVikDataTable.AddColumns(table, entry.Split("|"c)(1))
        Next
        InitClass()
    End Sub

    ' The inherited tables whose reports select other columns than the table holds, or in another
    ' order: they take the columns of their reports' queries, in the order the reports rewrite them.
    Private Shared ReadOnly ReportColumns As String() = {
        "APBTransaction|sDate,sTime,CardNo,DevTag,APBTransCode,Name,Department,Position,CardSkipAPB,DevDateTime",
        "CardLocation|CardNo,clDate,Time,AreaTag",
        "LiftAccessibility|LiftAccTag,LiftTag,FlrZoneTag,Description,MonFlrZone,TueFlrZone,WedFlrZone,ThuFlrZone,FriFlrZone,SatFlrZone,SunFlrZone,HolFlrZone",
        "LiftFlrZone|LiftTag,LiftZoneSetNo,FlrZoneTag,MonFlrZone,TueFlrZone,WedFlrZone,ThuFlrZone,FriFlrZone,SatFlrZone,SunFlrZone,HolFlrZone",
        "Reader|ReaderTag,UnitNo,ControllerType,Description,LockReleaseTime,ATZ_LockRelease,Enable_ATZLR,ATZ_PIN,AntiPassback,CardDatabase,CardPIN,DoorSensor,EventType,EventDuration,KeypadType,TermSvrTag,AreaIn,AreaOut,CommType,DoorOpenTime",
        "ReaderTimezone|RdrTZSetNo,RdrTZTag,ReaderTag,TimerMon,TimerTue,TimerWed,TimerThu,TimerFri,TimerSat,TimerSun,TimerHol",
        "TimeAttd_Daily|StaffNo,Name,DeptDesc,Dates,Day,WorkIN,WorkOUT,WorkHours:Double,WorkOT:Double,WorkShort:Double,Remarks,Valid:Int32,Absent:Int32,EarlyOut:Int32,LateIn:Int32,EarlyOut_LateIn:Int32,Incomplete:Int32,TotalWorkHours,TotalWorkOT,TotalWorkShort,UsrModified:Int32",
        "TimeAttd_Month|StaffNo,AttdMonth,AttdYear,Name,DeptDesc,Valid:Int32,Absent:Int32,EarlyOut:Int32,LateIn:Int32,EarlyOut_LateIn:Int32,Incomplete:Int32,TotalWorkHours:Double,TotalWorkOT:Double,TotalWorkShort:Double,SummWorkHours,SummWorkOT,SummWorkShorts,OffDay:Int32,UsrModified:Int32",
        "TransRecord|StaffNo,Name,DeptDesc,TransDate,TransTime,DevTag,TransCode"}

    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
    End Sub

    ''' <summary>A table of the set: its name and its columns, all String unless given.</summary>
    Public MustInherit Class VelraVikDataTable
        Inherits Global.System.Data.DataTable
        Protected Sub New(ByVal name As String, ByVal columns As String)
            MyBase.New(name)
            AddColumns(Me, columns)
        End Sub

        Friend Shared Sub AddColumns(ByVal table As Global.System.Data.DataTable, ByVal columns As String)
            For Each c As String In columns.Split(","c)
                Dim parts As String() = c.Split(":"c)
                Dim col As New Global.System.Data.DataColumn(parts(0), If(parts.Length > 1, Global.System.Type.GetType("System." & parts(1)), GetType(String)))
                table.Columns.Add(col)
            Next
        End Sub
    End Class

    Private Sub InitClass()
        Me.Tables.Add(New ActivityDataTable())
        Me.Tables.Add(New AuditTrail2DataTable())
        Me.Tables.Add(New CPTagResourceDataTable())
        Me.Tables.Add(New CP_CardRptDataTable())
        Me.Tables.Add(New CP_ActivityRptDataTable())
        Me.Tables.Add(New CP_IncompProcDataDataTable())
        Me.Tables.Add(New CardsReportDataTable())
        Me.Tables.Add(New CardsSortDataTable())
        Me.Tables.Add(New DevInfoDataTable())
        Me.Tables.Add(New DoorAccRptDataTable())
        Me.Tables.Add(New DoorTimerDataTable())
        Me.Tables.Add(New ExpDateHistDataTable())
        Me.Tables.Add(New FireEvacDevGrpRptDataTable())
        Me.Tables.Add(New FloorzoneDataTable())
        Me.Tables.Add(New New_TimeAttd_DailyDataTable())
        Me.Tables.Add(New New_TimeAttd_DailyWorkDataTable())
        Me.Tables.Add(New SecurityStaDataTable())
        Me.Tables.Add(New VisitorRecordsDataTable())
        Me.Tables.Add(New UnRegCardListDataTable())
    End Sub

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

End Class
