Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("VelraVikDataSet"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class VelraVikDataSet
    Inherits Global.System.Data.DataSet
    
    Private tableAccessibility As AccessibilityDataTable
    
    Private tableAction As ActionDataTable
    
    Private tableAlarmAcknowledgeList As AlarmAcknowledgeListDataTable
    
    Private tableAlarmArchive As AlarmArchiveDataTable
    
    Private tableAlarmInstruction As AlarmInstructionDataTable
    
    Private tableAlarmTriggeredList As AlarmTriggeredListDataTable
    
    Private tableAntiPassback As AntiPassbackDataTable
    
    Private tableAntiPassback_ExcludeCard As AntiPassback_ExcludeCardDataTable
    
    Private tableAPBTransaction As APBTransactionDataTable
    
    Private tableArea As AreaDataTable
    
    Private tableAuditTrail As AuditTrailDataTable
    
    Private tableCardLocation As CardLocationDataTable
    
    Private tableCards As CardsDataTable
    
    Private tableCardType As CardTypeDataTable
    
    Private tableCP_Bay_Group As CP_Bay_GroupDataTable
    
    Private tableCP_Card As CP_CardDataTable
    
    Private tableCP_Info As CP_InfoDataTable
    
    Private tableCP_Summary As CP_SummaryDataTable
    
    Private tableDB_Version As DB_VersionDataTable
    
    Private tableDepartment As DepartmentDataTable
    
    Private tableExtCardExpDateHist As ExtCardExpDateHistDataTable
    
    Private tableFireEvacDeviceGroup As FireEvacDeviceGroupDataTable
    
    Private tableFloorDeviceMap As FloorDeviceMapDataTable
    
    Private tableFloorPlan As FloorPlanDataTable
    
    Private tableFlrSelection As FlrSelectionDataTable
    
    Private tableFlrZone As FlrZoneDataTable
    
    Private tableHoliday As HolidayDataTable
    
    Private tableIMX_BlockCards As IMX_BlockCardsDataTable
    
    Private tableIMX_Cards As IMX_CardsDataTable
    
    Private tableIMX_CardSerial As IMX_CardSerialDataTable
    
    Private tableIMX_CardsHistory As IMX_CardsHistoryDataTable
    
    Private tableIMX_FlrSelection As IMX_FlrSelectionDataTable
    
    Private tableInputDevice As InputDeviceDataTable
    
    Private tableLiftAccessibility As LiftAccessibilityDataTable
    
    Private tableLiftFlrSelection As LiftFlrSelectionDataTable
    
    Private tableLiftFlrZone As LiftFlrZoneDataTable
    
    Private tableOutputDevice As OutputDeviceDataTable
    
    Private tablePersonnel As PersonnelDataTable
    
    Private tablePhoto As PhotoDataTable
    
    Private tablePIN_Codes As PIN_CodesDataTable
    
    Private tablePosition As PositionDataTable
    
    Private tableReaction As ReactionDataTable
    
    Private tableReader As ReaderDataTable
    
    Private tableReaderTimer As ReaderTimerDataTable
    
    Private tableReaderTimezone As ReaderTimezoneDataTable
    
    Private tableSystemGroup As SystemGroupDataTable
    
    Private tableSystemInformation As SystemInformationDataTable
    
    Private tableSystemUser As SystemUserDataTable
    
    Private tableSystemUserLogin As SystemUserLoginDataTable
    
    Private tableTempCard As TempCardDataTable
    
    Private tableTerminalServer As TerminalServerDataTable
    
    Private tableTimeAttd_Daily As TimeAttd_DailyDataTable
    
    Private tableTimeAttd_Device As TimeAttd_DeviceDataTable
    
    Private tableTimeAttd_FlexWorkSchd As TimeAttd_FlexWorkSchdDataTable
    
    Private tableTimeAttd_Month As TimeAttd_MonthDataTable
    
    Private tableTimeAttd_Remarks As TimeAttd_RemarksDataTable
    
    Private tableTimeAttd_Schedule As TimeAttd_ScheduleDataTable
    
    Private tableTimeAttd_WorkSchd As TimeAttd_WorkSchdDataTable
    
    Private tableTimer As TimerDataTable
    
    Private tableTimezone As TimezoneDataTable
    
    Private tableTransColor As TransColorDataTable
    
    Private tableTransRecord As TransRecordDataTable
    
    Private tableUpdateDateTime As UpdateDateTimeDataTable
    
    Private tableUserDefinedFields As UserDefinedFieldsDataTable
    
    Private tableUserDefinedTitle As UserDefinedTitleDataTable
    
    Private tableUserDevice As UserDeviceDataTable
    
    Private tableVisitor_DoorAccessibility As Visitor_DoorAccessibilityDataTable
    
    Private tableVisitor_LiftAccessibility As Visitor_LiftAccessibilityDataTable
    
    Private tableVisitor_Records As Visitor_RecordsDataTable
    
    Private tableVisitor_Registered As Visitor_RegisteredDataTable
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("Accessibility")) Is Nothing) Then
                MyBase.Tables.Add(New AccessibilityDataTable(ds.Tables("Accessibility")))
            End If
            If (Not (ds.Tables("Action")) Is Nothing) Then
                MyBase.Tables.Add(New ActionDataTable(ds.Tables("Action")))
            End If
            If (Not (ds.Tables("AlarmAcknowledgeList")) Is Nothing) Then
                MyBase.Tables.Add(New AlarmAcknowledgeListDataTable(ds.Tables("AlarmAcknowledgeList")))
            End If
            If (Not (ds.Tables("AlarmArchive")) Is Nothing) Then
                MyBase.Tables.Add(New AlarmArchiveDataTable(ds.Tables("AlarmArchive")))
            End If
            If (Not (ds.Tables("AlarmInstruction")) Is Nothing) Then
                MyBase.Tables.Add(New AlarmInstructionDataTable(ds.Tables("AlarmInstruction")))
            End If
            If (Not (ds.Tables("AlarmTriggeredList")) Is Nothing) Then
                MyBase.Tables.Add(New AlarmTriggeredListDataTable(ds.Tables("AlarmTriggeredList")))
            End If
            If (Not (ds.Tables("AntiPassback")) Is Nothing) Then
                MyBase.Tables.Add(New AntiPassbackDataTable(ds.Tables("AntiPassback")))
            End If
            If (Not (ds.Tables("AntiPassback_ExcludeCard")) Is Nothing) Then
                MyBase.Tables.Add(New AntiPassback_ExcludeCardDataTable(ds.Tables("AntiPassback_ExcludeCard")))
            End If
            If (Not (ds.Tables("APBTransaction")) Is Nothing) Then
                MyBase.Tables.Add(New APBTransactionDataTable(ds.Tables("APBTransaction")))
            End If
            If (Not (ds.Tables("Area")) Is Nothing) Then
                MyBase.Tables.Add(New AreaDataTable(ds.Tables("Area")))
            End If
            If (Not (ds.Tables("AuditTrail")) Is Nothing) Then
                MyBase.Tables.Add(New AuditTrailDataTable(ds.Tables("AuditTrail")))
            End If
            If (Not (ds.Tables("CardLocation")) Is Nothing) Then
                MyBase.Tables.Add(New CardLocationDataTable(ds.Tables("CardLocation")))
            End If
            If (Not (ds.Tables("Cards")) Is Nothing) Then
                MyBase.Tables.Add(New CardsDataTable(ds.Tables("Cards")))
            End If
            If (Not (ds.Tables("CardType")) Is Nothing) Then
                MyBase.Tables.Add(New CardTypeDataTable(ds.Tables("CardType")))
            End If
            If (Not (ds.Tables("CP_Bay_Group")) Is Nothing) Then
                MyBase.Tables.Add(New CP_Bay_GroupDataTable(ds.Tables("CP_Bay_Group")))
            End If
            If (Not (ds.Tables("CP_Card")) Is Nothing) Then
                MyBase.Tables.Add(New CP_CardDataTable(ds.Tables("CP_Card")))
            End If
            If (Not (ds.Tables("CP_Info")) Is Nothing) Then
                MyBase.Tables.Add(New CP_InfoDataTable(ds.Tables("CP_Info")))
            End If
            If (Not (ds.Tables("CP_Summary")) Is Nothing) Then
                MyBase.Tables.Add(New CP_SummaryDataTable(ds.Tables("CP_Summary")))
            End If
            If (Not (ds.Tables("DB_Version")) Is Nothing) Then
                MyBase.Tables.Add(New DB_VersionDataTable(ds.Tables("DB_Version")))
            End If
            If (Not (ds.Tables("Department")) Is Nothing) Then
                MyBase.Tables.Add(New DepartmentDataTable(ds.Tables("Department")))
            End If
            If (Not (ds.Tables("ExtCardExpDateHist")) Is Nothing) Then
                MyBase.Tables.Add(New ExtCardExpDateHistDataTable(ds.Tables("ExtCardExpDateHist")))
            End If
            If (Not (ds.Tables("FireEvacDeviceGroup")) Is Nothing) Then
                MyBase.Tables.Add(New FireEvacDeviceGroupDataTable(ds.Tables("FireEvacDeviceGroup")))
            End If
            If (Not (ds.Tables("FloorDeviceMap")) Is Nothing) Then
                MyBase.Tables.Add(New FloorDeviceMapDataTable(ds.Tables("FloorDeviceMap")))
            End If
            If (Not (ds.Tables("FloorPlan")) Is Nothing) Then
                MyBase.Tables.Add(New FloorPlanDataTable(ds.Tables("FloorPlan")))
            End If
            If (Not (ds.Tables("FlrSelection")) Is Nothing) Then
                MyBase.Tables.Add(New FlrSelectionDataTable(ds.Tables("FlrSelection")))
            End If
            If (Not (ds.Tables("FlrZone")) Is Nothing) Then
                MyBase.Tables.Add(New FlrZoneDataTable(ds.Tables("FlrZone")))
            End If
            If (Not (ds.Tables("Holiday")) Is Nothing) Then
                MyBase.Tables.Add(New HolidayDataTable(ds.Tables("Holiday")))
            End If
            If (Not (ds.Tables("IMX_BlockCards")) Is Nothing) Then
                MyBase.Tables.Add(New IMX_BlockCardsDataTable(ds.Tables("IMX_BlockCards")))
            End If
            If (Not (ds.Tables("IMX_Cards")) Is Nothing) Then
                MyBase.Tables.Add(New IMX_CardsDataTable(ds.Tables("IMX_Cards")))
            End If
            If (Not (ds.Tables("IMX_CardSerial")) Is Nothing) Then
                MyBase.Tables.Add(New IMX_CardSerialDataTable(ds.Tables("IMX_CardSerial")))
            End If
            If (Not (ds.Tables("IMX_CardsHistory")) Is Nothing) Then
                MyBase.Tables.Add(New IMX_CardsHistoryDataTable(ds.Tables("IMX_CardsHistory")))
            End If
            If (Not (ds.Tables("IMX_FlrSelection")) Is Nothing) Then
                MyBase.Tables.Add(New IMX_FlrSelectionDataTable(ds.Tables("IMX_FlrSelection")))
            End If
            If (Not (ds.Tables("InputDevice")) Is Nothing) Then
                MyBase.Tables.Add(New InputDeviceDataTable(ds.Tables("InputDevice")))
            End If
            If (Not (ds.Tables("LiftAccessibility")) Is Nothing) Then
                MyBase.Tables.Add(New LiftAccessibilityDataTable(ds.Tables("LiftAccessibility")))
            End If
            If (Not (ds.Tables("LiftFlrSelection")) Is Nothing) Then
                MyBase.Tables.Add(New LiftFlrSelectionDataTable(ds.Tables("LiftFlrSelection")))
            End If
            If (Not (ds.Tables("LiftFlrZone")) Is Nothing) Then
                MyBase.Tables.Add(New LiftFlrZoneDataTable(ds.Tables("LiftFlrZone")))
            End If
            If (Not (ds.Tables("OutputDevice")) Is Nothing) Then
                MyBase.Tables.Add(New OutputDeviceDataTable(ds.Tables("OutputDevice")))
            End If
            If (Not (ds.Tables("Personnel")) Is Nothing) Then
                MyBase.Tables.Add(New PersonnelDataTable(ds.Tables("Personnel")))
            End If
            If (Not (ds.Tables("Photo")) Is Nothing) Then
                MyBase.Tables.Add(New PhotoDataTable(ds.Tables("Photo")))
            End If
            If (Not (ds.Tables("PIN_Codes")) Is Nothing) Then
                MyBase.Tables.Add(New PIN_CodesDataTable(ds.Tables("PIN_Codes")))
            End If
            If (Not (ds.Tables("Position")) Is Nothing) Then
                MyBase.Tables.Add(New PositionDataTable(ds.Tables("Position")))
            End If
            If (Not (ds.Tables("Reaction")) Is Nothing) Then
                MyBase.Tables.Add(New ReactionDataTable(ds.Tables("Reaction")))
            End If
            If (Not (ds.Tables("Reader")) Is Nothing) Then
                MyBase.Tables.Add(New ReaderDataTable(ds.Tables("Reader")))
            End If
            If (Not (ds.Tables("ReaderTimer")) Is Nothing) Then
                MyBase.Tables.Add(New ReaderTimerDataTable(ds.Tables("ReaderTimer")))
            End If
            If (Not (ds.Tables("ReaderTimezone")) Is Nothing) Then
                MyBase.Tables.Add(New ReaderTimezoneDataTable(ds.Tables("ReaderTimezone")))
            End If
            If (Not (ds.Tables("SystemGroup")) Is Nothing) Then
                MyBase.Tables.Add(New SystemGroupDataTable(ds.Tables("SystemGroup")))
            End If
            If (Not (ds.Tables("SystemInformation")) Is Nothing) Then
                MyBase.Tables.Add(New SystemInformationDataTable(ds.Tables("SystemInformation")))
            End If
            If (Not (ds.Tables("SystemUser")) Is Nothing) Then
                MyBase.Tables.Add(New SystemUserDataTable(ds.Tables("SystemUser")))
            End If
            If (Not (ds.Tables("SystemUserLogin")) Is Nothing) Then
                MyBase.Tables.Add(New SystemUserLoginDataTable(ds.Tables("SystemUserLogin")))
            End If
            If (Not (ds.Tables("TempCard")) Is Nothing) Then
                MyBase.Tables.Add(New TempCardDataTable(ds.Tables("TempCard")))
            End If
            If (Not (ds.Tables("TerminalServer")) Is Nothing) Then
                MyBase.Tables.Add(New TerminalServerDataTable(ds.Tables("TerminalServer")))
            End If
            If (Not (ds.Tables("TimeAttd_Daily")) Is Nothing) Then
                MyBase.Tables.Add(New TimeAttd_DailyDataTable(ds.Tables("TimeAttd_Daily")))
            End If
            If (Not (ds.Tables("TimeAttd_Device")) Is Nothing) Then
                MyBase.Tables.Add(New TimeAttd_DeviceDataTable(ds.Tables("TimeAttd_Device")))
            End If
            If (Not (ds.Tables("TimeAttd_FlexWorkSchd")) Is Nothing) Then
                MyBase.Tables.Add(New TimeAttd_FlexWorkSchdDataTable(ds.Tables("TimeAttd_FlexWorkSchd")))
            End If
            If (Not (ds.Tables("TimeAttd_Month")) Is Nothing) Then
                MyBase.Tables.Add(New TimeAttd_MonthDataTable(ds.Tables("TimeAttd_Month")))
            End If
            If (Not (ds.Tables("TimeAttd_Remarks")) Is Nothing) Then
                MyBase.Tables.Add(New TimeAttd_RemarksDataTable(ds.Tables("TimeAttd_Remarks")))
            End If
            If (Not (ds.Tables("TimeAttd_Schedule")) Is Nothing) Then
                MyBase.Tables.Add(New TimeAttd_ScheduleDataTable(ds.Tables("TimeAttd_Schedule")))
            End If
            If (Not (ds.Tables("TimeAttd_WorkSchd")) Is Nothing) Then
                MyBase.Tables.Add(New TimeAttd_WorkSchdDataTable(ds.Tables("TimeAttd_WorkSchd")))
            End If
            If (Not (ds.Tables("Timer")) Is Nothing) Then
                MyBase.Tables.Add(New TimerDataTable(ds.Tables("Timer")))
            End If
            If (Not (ds.Tables("Timezone")) Is Nothing) Then
                MyBase.Tables.Add(New TimezoneDataTable(ds.Tables("Timezone")))
            End If
            If (Not (ds.Tables("TransColor")) Is Nothing) Then
                MyBase.Tables.Add(New TransColorDataTable(ds.Tables("TransColor")))
            End If
            If (Not (ds.Tables("TransRecord")) Is Nothing) Then
                MyBase.Tables.Add(New TransRecordDataTable(ds.Tables("TransRecord")))
            End If
            If (Not (ds.Tables("UpdateDateTime")) Is Nothing) Then
                MyBase.Tables.Add(New UpdateDateTimeDataTable(ds.Tables("UpdateDateTime")))
            End If
            If (Not (ds.Tables("UserDefinedFields")) Is Nothing) Then
                MyBase.Tables.Add(New UserDefinedFieldsDataTable(ds.Tables("UserDefinedFields")))
            End If
            If (Not (ds.Tables("UserDefinedTitle")) Is Nothing) Then
                MyBase.Tables.Add(New UserDefinedTitleDataTable(ds.Tables("UserDefinedTitle")))
            End If
            If (Not (ds.Tables("UserDevice")) Is Nothing) Then
                MyBase.Tables.Add(New UserDeviceDataTable(ds.Tables("UserDevice")))
            End If
            If (Not (ds.Tables("Visitor_DoorAccessibility")) Is Nothing) Then
                MyBase.Tables.Add(New Visitor_DoorAccessibilityDataTable(ds.Tables("Visitor_DoorAccessibility")))
            End If
            If (Not (ds.Tables("Visitor_LiftAccessibility")) Is Nothing) Then
                MyBase.Tables.Add(New Visitor_LiftAccessibilityDataTable(ds.Tables("Visitor_LiftAccessibility")))
            End If
            If (Not (ds.Tables("Visitor_Records")) Is Nothing) Then
                MyBase.Tables.Add(New Visitor_RecordsDataTable(ds.Tables("Visitor_Records")))
            End If
            If (Not (ds.Tables("Visitor_Registered")) Is Nothing) Then
                MyBase.Tables.Add(New Visitor_RegisteredDataTable(ds.Tables("Visitor_Registered")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Accessibility() As AccessibilityDataTable
        Get
            Return Me.tableAccessibility
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Action() As ActionDataTable
        Get
            Return Me.tableAction
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property AlarmAcknowledgeList() As AlarmAcknowledgeListDataTable
        Get
            Return Me.tableAlarmAcknowledgeList
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property AlarmArchive() As AlarmArchiveDataTable
        Get
            Return Me.tableAlarmArchive
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property AlarmInstruction() As AlarmInstructionDataTable
        Get
            Return Me.tableAlarmInstruction
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property AlarmTriggeredList() As AlarmTriggeredListDataTable
        Get
            Return Me.tableAlarmTriggeredList
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property AntiPassback() As AntiPassbackDataTable
        Get
            Return Me.tableAntiPassback
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property AntiPassback_ExcludeCard() As AntiPassback_ExcludeCardDataTable
        Get
            Return Me.tableAntiPassback_ExcludeCard
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property APBTransaction() As APBTransactionDataTable
        Get
            Return Me.tableAPBTransaction
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Area() As AreaDataTable
        Get
            Return Me.tableArea
        End Get
    End Property
    
End Class
