Option Strict Off
Option Explicit On

Partial Public Class VelraVikDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ReaderDataTable
        Inherits Global.System.Data.TypedTableBase(Of ReaderRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As ReaderRow
            Get
                Return CType(Me.Rows(index),ReaderRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddReaderRow(ByVal row As ReaderRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddReaderRow(ByVal ReaderTag As String, ByVal UnitNo As String, ByVal ControllerType As String, ByVal Description As String, ByVal AreaIn As String, ByVal AreaOut As String, ByVal PINOffset As String, ByVal LockReleaseTime As String, ByVal ATZ_LockRelease As String, ByVal Enable_ATZLR As String, ByVal ATZ_PIN As String, ByVal AntiPassback As String, ByVal InhibitAccess As String, ByVal CardDatabase As String, ByVal CardPIN As String, ByVal DoorSensor As String, ByVal EventType As String, ByVal EventDuration As String, ByVal KeypadType As String, ByVal FloorPlan As String, ByVal DoorOpenTime As String, ByVal CommType As String, ByVal TermSvrTag As String, ByVal SecurityStatus As String) As ReaderRow
            Dim rowReaderRow As ReaderRow = CType(Me.NewRow,ReaderRow)
            Dim columnValuesArray() As Object = New Object() {ReaderTag, UnitNo, ControllerType, Description, AreaIn, AreaOut, PINOffset, LockReleaseTime, ATZ_LockRelease, Enable_ATZLR, ATZ_PIN, AntiPassback, InhibitAccess, CardDatabase, CardPIN, DoorSensor, EventType, EventDuration, KeypadType, FloorPlan, DoorOpenTime, CommType, TermSvrTag, SecurityStatus}
            rowReaderRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowReaderRow)
            Return rowReaderRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByReaderTag(ByVal ReaderTag As String) As ReaderRow
            Return CType(Me.Rows.Find(New Object() {ReaderTag}),ReaderRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ReaderDataTable = CType(MyBase.Clone,ReaderDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ReaderDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnReaderTag = MyBase.Columns("ReaderTag")
            Me.columnUnitNo = MyBase.Columns("UnitNo")
            Me.columnControllerType = MyBase.Columns("ControllerType")
            Me.columnDescription = MyBase.Columns("Description")
            Me.columnAreaIn = MyBase.Columns("AreaIn")
            Me.columnAreaOut = MyBase.Columns("AreaOut")
            Me.columnPINOffset = MyBase.Columns("PINOffset")
            Me.columnLockReleaseTime = MyBase.Columns("LockReleaseTime")
            Me.columnATZ_LockRelease = MyBase.Columns("ATZ_LockRelease")
            Me.columnEnable_ATZLR = MyBase.Columns("Enable_ATZLR")
            Me.columnATZ_PIN = MyBase.Columns("ATZ_PIN")
            Me.columnAntiPassback = MyBase.Columns("AntiPassback")
            Me.columnInhibitAccess = MyBase.Columns("InhibitAccess")
            Me.columnCardDatabase = MyBase.Columns("CardDatabase")
            Me.columnCardPIN = MyBase.Columns("CardPIN")
            Me.columnDoorSensor = MyBase.Columns("DoorSensor")
            Me.columnEventType = MyBase.Columns("EventType")
            Me.columnEventDuration = MyBase.Columns("EventDuration")
            Me.columnKeypadType = MyBase.Columns("KeypadType")
            Me.columnFloorPlan = MyBase.Columns("FloorPlan")
            Me.columnDoorOpenTime = MyBase.Columns("DoorOpenTime")
            Me.columnCommType = MyBase.Columns("CommType")
            Me.columnTermSvrTag = MyBase.Columns("TermSvrTag")
            Me.columnSecurityStatus = MyBase.Columns("SecurityStatus")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnReaderTag = New Global.System.Data.DataColumn("ReaderTag", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReaderTag)
            Me.columnUnitNo = New Global.System.Data.DataColumn("UnitNo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUnitNo)
            Me.columnControllerType = New Global.System.Data.DataColumn("ControllerType", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnControllerType)
            Me.columnDescription = New Global.System.Data.DataColumn("Description", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescription)
            Me.columnAreaIn = New Global.System.Data.DataColumn("AreaIn", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAreaIn)
            Me.columnAreaOut = New Global.System.Data.DataColumn("AreaOut", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAreaOut)
            Me.columnPINOffset = New Global.System.Data.DataColumn("PINOffset", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPINOffset)
            Me.columnLockReleaseTime = New Global.System.Data.DataColumn("LockReleaseTime", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLockReleaseTime)
            Me.columnATZ_LockRelease = New Global.System.Data.DataColumn("ATZ_LockRelease", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnATZ_LockRelease)
            Me.columnEnable_ATZLR = New Global.System.Data.DataColumn("Enable_ATZLR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEnable_ATZLR)
            Me.columnATZ_PIN = New Global.System.Data.DataColumn("ATZ_PIN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnATZ_PIN)
            Me.columnAntiPassback = New Global.System.Data.DataColumn("AntiPassback", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAntiPassback)
            Me.columnInhibitAccess = New Global.System.Data.DataColumn("InhibitAccess", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInhibitAccess)
            Me.columnCardDatabase = New Global.System.Data.DataColumn("CardDatabase", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCardDatabase)
            Me.columnCardPIN = New Global.System.Data.DataColumn("CardPIN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCardPIN)
            Me.columnDoorSensor = New Global.System.Data.DataColumn("DoorSensor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDoorSensor)
            Me.columnEventType = New Global.System.Data.DataColumn("EventType", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEventType)
            Me.columnEventDuration = New Global.System.Data.DataColumn("EventDuration", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEventDuration)
            Me.columnKeypadType = New Global.System.Data.DataColumn("KeypadType", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKeypadType)
            Me.columnFloorPlan = New Global.System.Data.DataColumn("FloorPlan", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFloorPlan)
            Me.columnDoorOpenTime = New Global.System.Data.DataColumn("DoorOpenTime", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDoorOpenTime)
            Me.columnCommType = New Global.System.Data.DataColumn("CommType", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCommType)
            Me.columnTermSvrTag = New Global.System.Data.DataColumn("TermSvrTag", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTermSvrTag)
            Me.columnSecurityStatus = New Global.System.Data.DataColumn("SecurityStatus", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSecurityStatus)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnReaderTag}, true))
            Me.columnReaderTag.AllowDBNull = false
            Me.columnReaderTag.Unique = true
            Me.columnReaderTag.MaxLength = 25
            Me.columnUnitNo.AllowDBNull = false
            Me.columnUnitNo.MaxLength = 4
            Me.columnControllerType.AllowDBNull = false
            Me.columnControllerType.MaxLength = 2
            Me.columnDescription.MaxLength = 255
            Me.columnAreaIn.MaxLength = 25
            Me.columnAreaOut.MaxLength = 25
            Me.columnPINOffset.AllowDBNull = false
            Me.columnPINOffset.MaxLength = 2
            Me.columnLockReleaseTime.AllowDBNull = false
            Me.columnLockReleaseTime.MaxLength = 2
            Me.columnATZ_LockRelease.AllowDBNull = false
            Me.columnATZ_LockRelease.MaxLength = 25
            Me.columnEnable_ATZLR.AllowDBNull = false
            Me.columnEnable_ATZLR.MaxLength = 1
            Me.columnATZ_PIN.AllowDBNull = false
            Me.columnATZ_PIN.MaxLength = 25
            Me.columnAntiPassback.AllowDBNull = false
            Me.columnAntiPassback.MaxLength = 1
            Me.columnInhibitAccess.AllowDBNull = false
            Me.columnInhibitAccess.MaxLength = 1
            Me.columnCardDatabase.AllowDBNull = false
            Me.columnCardDatabase.MaxLength = 1
            Me.columnCardPIN.AllowDBNull = false
            Me.columnCardPIN.MaxLength = 1
            Me.columnDoorSensor.AllowDBNull = false
            Me.columnDoorSensor.MaxLength = 1
            Me.columnEventType.AllowDBNull = false
            Me.columnEventType.MaxLength = 2
            Me.columnEventDuration.AllowDBNull = false
            Me.columnEventDuration.MaxLength = 2
            Me.columnKeypadType.AllowDBNull = false
            Me.columnKeypadType.MaxLength = 2
            Me.columnFloorPlan.AllowDBNull = false
            Me.columnFloorPlan.MaxLength = 25
            Me.columnDoorOpenTime.AllowDBNull = false
            Me.columnDoorOpenTime.MaxLength = 2
            Me.columnCommType.AllowDBNull = false
            Me.columnCommType.MaxLength = 2
            Me.columnTermSvrTag.AllowDBNull = false
            Me.columnTermSvrTag.MaxLength = 25
            Me.columnSecurityStatus.AllowDBNull = false
            Me.columnSecurityStatus.MaxLength = 1
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewReaderRow() As ReaderRow
            Return CType(Me.NewRow,ReaderRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ReaderRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ReaderRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ReaderRowChanged(Me, New ReaderRowChangeEvent(CType(e.Row,ReaderRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ReaderRowChanging(Me, New ReaderRowChangeEvent(CType(e.Row,ReaderRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ReaderRowDeleted(Me, New ReaderRowChangeEvent(CType(e.Row,ReaderRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ReaderRowDeleting(Me, New ReaderRowChangeEvent(CType(e.Row,ReaderRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveReaderRow(ByVal row As ReaderRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As VelraVikDataSet = New VelraVikDataSet()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "ReaderDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class ReaderTimerDataTable
        Inherits Global.System.Data.TypedTableBase(Of ReaderTimerRow)
        
        Private columnRdrTmrSetNo As Global.System.Data.DataColumn
        
        Private columnReaderTag As Global.System.Data.DataColumn
        
        Private columnTimerTag As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "ReaderTimer"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property RdrTmrSetNoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRdrTmrSetNo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ReaderTagColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReaderTag
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TimerTagColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTimerTag
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As ReaderTimerRow
            Get
                Return CType(Me.Rows(index),ReaderTimerRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ReaderTimerRowChanging As ReaderTimerRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ReaderTimerRowChanged As ReaderTimerRowChangeEventHandler
        
    End Class
    
End Class
