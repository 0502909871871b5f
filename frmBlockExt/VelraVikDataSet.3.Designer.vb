Partial Public Class VelraVikDataSet
    Inherits Global.System.Data.DataSet
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableAccessibility = CType(MyBase.Tables("Accessibility"), AccessibilityDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAccessibility) Is Nothing) Then
                Me.tableAccessibility.InitVars
            End If
        End If
        Me.tableAction = CType(MyBase.Tables("Action"), ActionDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAction) Is Nothing) Then
                Me.tableAction.InitVars
            End If
        End If
        Me.tableAlarmAcknowledgeList = CType(MyBase.Tables("AlarmAcknowledgeList"), AlarmAcknowledgeListDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAlarmAcknowledgeList) Is Nothing) Then
                Me.tableAlarmAcknowledgeList.InitVars
            End If
        End If
        Me.tableAlarmArchive = CType(MyBase.Tables("AlarmArchive"), AlarmArchiveDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAlarmArchive) Is Nothing) Then
                Me.tableAlarmArchive.InitVars
            End If
        End If
        Me.tableAlarmInstruction = CType(MyBase.Tables("AlarmInstruction"), AlarmInstructionDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAlarmInstruction) Is Nothing) Then
                Me.tableAlarmInstruction.InitVars
            End If
        End If
        Me.tableAlarmTriggeredList = CType(MyBase.Tables("AlarmTriggeredList"), AlarmTriggeredListDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAlarmTriggeredList) Is Nothing) Then
                Me.tableAlarmTriggeredList.InitVars
            End If
        End If
        Me.tableAntiPassback = CType(MyBase.Tables("AntiPassback"), AntiPassbackDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAntiPassback) Is Nothing) Then
                Me.tableAntiPassback.InitVars
            End If
        End If
        Me.tableAntiPassback_ExcludeCard = CType(MyBase.Tables("AntiPassback_ExcludeCard"), AntiPassback_ExcludeCardDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAntiPassback_ExcludeCard) Is Nothing) Then
                Me.tableAntiPassback_ExcludeCard.InitVars
            End If
        End If
        Me.tableAPBTransaction = CType(MyBase.Tables("APBTransaction"), APBTransactionDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAPBTransaction) Is Nothing) Then
                Me.tableAPBTransaction.InitVars
            End If
        End If
        Me.tableArea = CType(MyBase.Tables("Area"), AreaDataTable)
        If (initTable = true) Then
            If (Not (Me.tableArea) Is Nothing) Then
                Me.tableArea.InitVars
            End If
        End If
        Me.tableAuditTrail = CType(MyBase.Tables("AuditTrail"), AuditTrailDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAuditTrail) Is Nothing) Then
                Me.tableAuditTrail.InitVars
            End If
        End If
        Me.tableCardLocation = CType(MyBase.Tables("CardLocation"), CardLocationDataTable)
        If (initTable = true) Then
            If (Not (Me.tableCardLocation) Is Nothing) Then
                Me.tableCardLocation.InitVars
            End If
        End If
        Me.tableCards = CType(MyBase.Tables("Cards"), CardsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableCards) Is Nothing) Then
                Me.tableCards.InitVars
            End If
        End If
        Me.tableCardType = CType(MyBase.Tables("CardType"), CardTypeDataTable)
        If (initTable = true) Then
            If (Not (Me.tableCardType) Is Nothing) Then
                Me.tableCardType.InitVars
            End If
        End If
        Me.tableCP_Bay_Group = CType(MyBase.Tables("CP_Bay_Group"), CP_Bay_GroupDataTable)
        If (initTable = true) Then
            If (Not (Me.tableCP_Bay_Group) Is Nothing) Then
                Me.tableCP_Bay_Group.InitVars
            End If
        End If
        Me.tableCP_Card = CType(MyBase.Tables("CP_Card"), CP_CardDataTable)
        If (initTable = true) Then
            If (Not (Me.tableCP_Card) Is Nothing) Then
                Me.tableCP_Card.InitVars
            End If
        End If
        Me.tableCP_Info = CType(MyBase.Tables("CP_Info"), CP_InfoDataTable)
        If (initTable = true) Then
            If (Not (Me.tableCP_Info) Is Nothing) Then
                Me.tableCP_Info.InitVars
            End If
        End If
        Me.tableCP_Summary = CType(MyBase.Tables("CP_Summary"), CP_SummaryDataTable)
        If (initTable = true) Then
            If (Not (Me.tableCP_Summary) Is Nothing) Then
                Me.tableCP_Summary.InitVars
            End If
        End If
        Me.tableDB_Version = CType(MyBase.Tables("DB_Version"), DB_VersionDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDB_Version) Is Nothing) Then
                Me.tableDB_Version.InitVars
            End If
        End If
        Me.tableDepartment = CType(MyBase.Tables("Department"), DepartmentDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDepartment) Is Nothing) Then
                Me.tableDepartment.InitVars
            End If
        End If
        Me.tableExtCardExpDateHist = CType(MyBase.Tables("ExtCardExpDateHist"), ExtCardExpDateHistDataTable)
        If (initTable = true) Then
            If (Not (Me.tableExtCardExpDateHist) Is Nothing) Then
                Me.tableExtCardExpDateHist.InitVars
            End If
        End If
        Me.tableFireEvacDeviceGroup = CType(MyBase.Tables("FireEvacDeviceGroup"), FireEvacDeviceGroupDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFireEvacDeviceGroup) Is Nothing) Then
                Me.tableFireEvacDeviceGroup.InitVars
            End If
        End If
        Me.tableFloorDeviceMap = CType(MyBase.Tables("FloorDeviceMap"), FloorDeviceMapDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFloorDeviceMap) Is Nothing) Then
                Me.tableFloorDeviceMap.InitVars
            End If
        End If
        Me.tableFloorPlan = CType(MyBase.Tables("FloorPlan"), FloorPlanDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFloorPlan) Is Nothing) Then
                Me.tableFloorPlan.InitVars
            End If
        End If
        Me.tableFlrSelection = CType(MyBase.Tables("FlrSelection"), FlrSelectionDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFlrSelection) Is Nothing) Then
                Me.tableFlrSelection.InitVars
            End If
        End If
        Me.tableFlrZone = CType(MyBase.Tables("FlrZone"), FlrZoneDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFlrZone) Is Nothing) Then
                Me.tableFlrZone.InitVars
            End If
        End If
        Me.tableHoliday = CType(MyBase.Tables("Holiday"), HolidayDataTable)
        If (initTable = true) Then
            If (Not (Me.tableHoliday) Is Nothing) Then
                Me.tableHoliday.InitVars
            End If
        End If
        Me.tableIMX_BlockCards = CType(MyBase.Tables("IMX_BlockCards"), IMX_BlockCardsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableIMX_BlockCards) Is Nothing) Then
                Me.tableIMX_BlockCards.InitVars
            End If
        End If
        Me.tableIMX_Cards = CType(MyBase.Tables("IMX_Cards"), IMX_CardsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableIMX_Cards) Is Nothing) Then
                Me.tableIMX_Cards.InitVars
            End If
        End If
        Me.tableIMX_CardSerial = CType(MyBase.Tables("IMX_CardSerial"), IMX_CardSerialDataTable)
        If (initTable = true) Then
            If (Not (Me.tableIMX_CardSerial) Is Nothing) Then
                Me.tableIMX_CardSerial.InitVars
            End If
        End If
        Me.tableIMX_CardsHistory = CType(MyBase.Tables("IMX_CardsHistory"), IMX_CardsHistoryDataTable)
        If (initTable = true) Then
            If (Not (Me.tableIMX_CardsHistory) Is Nothing) Then
                Me.tableIMX_CardsHistory.InitVars
            End If
        End If
        Me.tableIMX_FlrSelection = CType(MyBase.Tables("IMX_FlrSelection"), IMX_FlrSelectionDataTable)
        If (initTable = true) Then
            If (Not (Me.tableIMX_FlrSelection) Is Nothing) Then
                Me.tableIMX_FlrSelection.InitVars
            End If
        End If
        Me.tableInputDevice = CType(MyBase.Tables("InputDevice"), InputDeviceDataTable)
        If (initTable = true) Then
            If (Not (Me.tableInputDevice) Is Nothing) Then
                Me.tableInputDevice.InitVars
            End If
        End If
        Me.tableLiftAccessibility = CType(MyBase.Tables("LiftAccessibility"), LiftAccessibilityDataTable)
        If (initTable = true) Then
            If (Not (Me.tableLiftAccessibility) Is Nothing) Then
                Me.tableLiftAccessibility.InitVars
            End If
        End If
        Me.tableLiftFlrSelection = CType(MyBase.Tables("LiftFlrSelection"), LiftFlrSelectionDataTable)
        If (initTable = true) Then
            If (Not (Me.tableLiftFlrSelection) Is Nothing) Then
                Me.tableLiftFlrSelection.InitVars
            End If
        End If
        Me.tableLiftFlrZone = CType(MyBase.Tables("LiftFlrZone"), LiftFlrZoneDataTable)
        If (initTable = true) Then
            If (Not (Me.tableLiftFlrZone) Is Nothing) Then
                Me.tableLiftFlrZone.InitVars
            End If
        End If
        Me.tableOutputDevice = CType(MyBase.Tables("OutputDevice"), OutputDeviceDataTable)
        If (initTable = true) Then
            If (Not (Me.tableOutputDevice) Is Nothing) Then
                Me.tableOutputDevice.InitVars
            End If
        End If
        Me.tablePersonnel = CType(MyBase.Tables("Personnel"), PersonnelDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePersonnel) Is Nothing) Then
                Me.tablePersonnel.InitVars
            End If
        End If
        Me.tablePhoto = CType(MyBase.Tables("Photo"), PhotoDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePhoto) Is Nothing) Then
                Me.tablePhoto.InitVars
            End If
        End If
        Me.tablePIN_Codes = CType(MyBase.Tables("PIN_Codes"), PIN_CodesDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePIN_Codes) Is Nothing) Then
                Me.tablePIN_Codes.InitVars
            End If
        End If
        Me.tablePosition = CType(MyBase.Tables("Position"), PositionDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePosition) Is Nothing) Then
                Me.tablePosition.InitVars
            End If
        End If
        Me.tableReaction = CType(MyBase.Tables("Reaction"), ReactionDataTable)
        If (initTable = true) Then
            If (Not (Me.tableReaction) Is Nothing) Then
                Me.tableReaction.InitVars
            End If
        End If
        Me.tableReader = CType(MyBase.Tables("Reader"), ReaderDataTable)
        If (initTable = true) Then
            If (Not (Me.tableReader) Is Nothing) Then
                Me.tableReader.InitVars
            End If
        End If
        Me.tableReaderTimer = CType(MyBase.Tables("ReaderTimer"), ReaderTimerDataTable)
        If (initTable = true) Then
            If (Not (Me.tableReaderTimer) Is Nothing) Then
                Me.tableReaderTimer.InitVars
            End If
        End If
        Me.tableReaderTimezone = CType(MyBase.Tables("ReaderTimezone"), ReaderTimezoneDataTable)
        If (initTable = true) Then
            If (Not (Me.tableReaderTimezone) Is Nothing) Then
                Me.tableReaderTimezone.InitVars
            End If
        End If
        Me.tableSystemGroup = CType(MyBase.Tables("SystemGroup"), SystemGroupDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSystemGroup) Is Nothing) Then
                Me.tableSystemGroup.InitVars
            End If
        End If
        Me.tableSystemInformation = CType(MyBase.Tables("SystemInformation"), SystemInformationDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSystemInformation) Is Nothing) Then
                Me.tableSystemInformation.InitVars
            End If
        End If
        Me.tableSystemUser = CType(MyBase.Tables("SystemUser"), SystemUserDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSystemUser) Is Nothing) Then
                Me.tableSystemUser.InitVars
            End If
        End If
        Me.tableSystemUserLogin = CType(MyBase.Tables("SystemUserLogin"), SystemUserLoginDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSystemUserLogin) Is Nothing) Then
                Me.tableSystemUserLogin.InitVars
            End If
        End If
        Me.tableTempCard = CType(MyBase.Tables("TempCard"), TempCardDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTempCard) Is Nothing) Then
                Me.tableTempCard.InitVars
            End If
        End If
        Me.tableTerminalServer = CType(MyBase.Tables("TerminalServer"), TerminalServerDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTerminalServer) Is Nothing) Then
                Me.tableTerminalServer.InitVars
            End If
        End If
        Me.tableTimeAttd_Daily = CType(MyBase.Tables("TimeAttd_Daily"), TimeAttd_DailyDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTimeAttd_Daily) Is Nothing) Then
                Me.tableTimeAttd_Daily.InitVars
            End If
        End If
        Me.tableTimeAttd_Device = CType(MyBase.Tables("TimeAttd_Device"), TimeAttd_DeviceDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTimeAttd_Device) Is Nothing) Then
                Me.tableTimeAttd_Device.InitVars
            End If
        End If
        Me.tableTimeAttd_FlexWorkSchd = CType(MyBase.Tables("TimeAttd_FlexWorkSchd"), TimeAttd_FlexWorkSchdDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTimeAttd_FlexWorkSchd) Is Nothing) Then
                Me.tableTimeAttd_FlexWorkSchd.InitVars
            End If
        End If
        Me.tableTimeAttd_Month = CType(MyBase.Tables("TimeAttd_Month"), TimeAttd_MonthDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTimeAttd_Month) Is Nothing) Then
                Me.tableTimeAttd_Month.InitVars
            End If
        End If
        Me.tableTimeAttd_Remarks = CType(MyBase.Tables("TimeAttd_Remarks"), TimeAttd_RemarksDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTimeAttd_Remarks) Is Nothing) Then
                Me.tableTimeAttd_Remarks.InitVars
            End If
        End If
        Me.tableTimeAttd_Schedule = CType(MyBase.Tables("TimeAttd_Schedule"), TimeAttd_ScheduleDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTimeAttd_Schedule) Is Nothing) Then
                Me.tableTimeAttd_Schedule.InitVars
            End If
        End If
        Me.tableTimeAttd_WorkSchd = CType(MyBase.Tables("TimeAttd_WorkSchd"), TimeAttd_WorkSchdDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTimeAttd_WorkSchd) Is Nothing) Then
                Me.tableTimeAttd_WorkSchd.InitVars
            End If
        End If
        Me.tableTimer = CType(MyBase.Tables("Timer"), TimerDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTimer) Is Nothing) Then
                Me.tableTimer.InitVars
            End If
        End If
        Me.tableTimezone = CType(MyBase.Tables("Timezone"), TimezoneDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTimezone) Is Nothing) Then
                Me.tableTimezone.InitVars
            End If
        End If
        Me.tableTransColor = CType(MyBase.Tables("TransColor"), TransColorDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTransColor) Is Nothing) Then
                Me.tableTransColor.InitVars
            End If
        End If
        Me.tableTransRecord = CType(MyBase.Tables("TransRecord"), TransRecordDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTransRecord) Is Nothing) Then
                Me.tableTransRecord.InitVars
            End If
        End If
        Me.tableUpdateDateTime = CType(MyBase.Tables("UpdateDateTime"), UpdateDateTimeDataTable)
        If (initTable = true) Then
            If (Not (Me.tableUpdateDateTime) Is Nothing) Then
                Me.tableUpdateDateTime.InitVars
            End If
        End If
        Me.tableUserDefinedFields = CType(MyBase.Tables("UserDefinedFields"), UserDefinedFieldsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableUserDefinedFields) Is Nothing) Then
                Me.tableUserDefinedFields.InitVars
            End If
        End If
        Me.tableUserDefinedTitle = CType(MyBase.Tables("UserDefinedTitle"), UserDefinedTitleDataTable)
        If (initTable = true) Then
            If (Not (Me.tableUserDefinedTitle) Is Nothing) Then
                Me.tableUserDefinedTitle.InitVars
            End If
        End If
        Me.tableUserDevice = CType(MyBase.Tables("UserDevice"), UserDeviceDataTable)
        If (initTable = true) Then
            If (Not (Me.tableUserDevice) Is Nothing) Then
                Me.tableUserDevice.InitVars
            End If
        End If
        Me.tableVisitor_DoorAccessibility = CType(MyBase.Tables("Visitor_DoorAccessibility"), Visitor_DoorAccessibilityDataTable)
        If (initTable = true) Then
            If (Not (Me.tableVisitor_DoorAccessibility) Is Nothing) Then
                Me.tableVisitor_DoorAccessibility.InitVars
            End If
        End If
        Me.tableVisitor_LiftAccessibility = CType(MyBase.Tables("Visitor_LiftAccessibility"), Visitor_LiftAccessibilityDataTable)
        If (initTable = true) Then
            If (Not (Me.tableVisitor_LiftAccessibility) Is Nothing) Then
                Me.tableVisitor_LiftAccessibility.InitVars
            End If
        End If
        Me.tableVisitor_Records = CType(MyBase.Tables("Visitor_Records"), Visitor_RecordsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableVisitor_Records) Is Nothing) Then
                Me.tableVisitor_Records.InitVars
            End If
        End If
        Me.tableVisitor_Registered = CType(MyBase.Tables("Visitor_Registered"), Visitor_RegisteredDataTable)
        If (initTable = true) Then
            If (Not (Me.tableVisitor_Registered) Is Nothing) Then
                Me.tableVisitor_Registered.InitVars
            End If
        End If
    End Sub
    
End Class
