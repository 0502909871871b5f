Option Strict Off
Option Explicit On

Partial Public Class VelraVikDataSet
    Inherits Global.System.Data.DataSet
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As VelraVikDataSet = CType(MyBase.Clone,VelraVikDataSet)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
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
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
End Class
