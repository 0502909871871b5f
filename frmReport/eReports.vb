''' <summary>
''' The report numbers frmReportViewer.WhichReport takes (Shown picks the report routine by them).
''' Callers pass the same numbers as literals (044's report list: 1-31) or under their own names;
''' those names are members here with the same number.
''' </summary>
Public Enum eReports As Integer
    DoorTimer = 1
    Holiday = 2
    DoorTimezone = 3
    DoorAccessibility = 4
    Position = 5
    Department = 6
    Personnel = 7
    Card = 8
    CardCategory = 9
    TempCard = 10
    CardLocation = 11
    SystemUser = 12
    SystemGroup = 13
    Timer = 14
    Area = 15
    Audit = 16
    Activity = 17
    Timezone = 18
    FloorSelection = 19
    FloorZone = 20
    LiftFloorZone = 21
    LiftAccessibility = 22
    AlarmAck = 23
    Reader = 24
    ReaderTermSvr = 25
    ExpDateExtension = 26
    FireEvacDevGrp = 27
    Device = 28
    UnRegCardlist = 29
    APBTrans = 30
    SecurityStatus = 31
    ' Names the calling parts use for the same reports.
    RptHolidayDev = Holiday
    fCardReport = Card
    SystemUsers = SystemUser
    TimerReport = Timer
    ExtCardExpDateHist = ExpDateExtension
    ' Visitor reports (040, IsVisitorRpt=True): the lift-controller door timezones (the one that
    ' reads QueryCtrlType_L), the visitor door accessibility with its time zones, and the visitor
    ' lift (floor) accessibility.
    RPT_VISITOR_LIFTACC_CTRLTYPE = DoorTimezone
    RPT_VISITOR_TIMEACC = DoorAccessibility
    RPT_VISITOR_FLRACC = LiftAccessibility
End Enum

''' <summary>The sort form's views (frmRptSort.SortWhichReport) that the viewer names.</summary>
Public Enum Enum_case As Integer
    DoorTimers = 1
    DoorTimezone = 2
    DoorAcc = 3
    Personnel = 4
End Enum
