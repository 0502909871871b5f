Option Strict Off
Option Explicit On

Partial Public Class VelraVikDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class InputDeviceDataTable
        Inherits Global.System.Data.TypedTableBase(Of InputDeviceRow)
        
        Private columnInputDevTag As Global.System.Data.DataColumn
        
        Private columnInputDevice_UNo As Global.System.Data.DataColumn
        
        Private columnInputDev_OpType As Global.System.Data.DataColumn
        
        Private columnInputDev_Desc As Global.System.Data.DataColumn
        
        Private columnInputDev_Location As Global.System.Data.DataColumn
        
        Private columnInputDev_DisarmTZ As Global.System.Data.DataColumn
        
        Private columnInputDev_ArmDelay As Global.System.Data.DataColumn
        
        Private columnInputDev_ArmDesc As Global.System.Data.DataColumn
        
        Private columnInputDev_DisarmDesc As Global.System.Data.DataColumn
        
        Private columnInputDev_FlrPlan As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddInputDeviceRow(ByVal InputDevTag As String, ByVal InputDevice_UNo As String, ByVal InputDev_OpType As String, ByVal InputDev_Desc As String, ByVal InputDev_Location As String, ByVal InputDev_DisarmTZ As String, ByVal InputDev_ArmDelay As String, ByVal InputDev_ArmDesc As String, ByVal InputDev_DisarmDesc As String, ByVal InputDev_FlrPlan As String) As InputDeviceRow
            Dim rowInputDeviceRow As InputDeviceRow = CType(Me.NewRow,InputDeviceRow)
            Dim columnValuesArray() As Object = New Object() {InputDevTag, InputDevice_UNo, InputDev_OpType, InputDev_Desc, InputDev_Location, InputDev_DisarmTZ, InputDev_ArmDelay, InputDev_ArmDesc, InputDev_DisarmDesc, InputDev_FlrPlan}
            rowInputDeviceRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowInputDeviceRow)
            Return rowInputDeviceRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByInputDevTag(ByVal InputDevTag As String) As InputDeviceRow
            Return CType(Me.Rows.Find(New Object() {InputDevTag}),InputDeviceRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As InputDeviceDataTable = CType(MyBase.Clone,InputDeviceDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New InputDeviceDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnInputDevTag = MyBase.Columns("InputDevTag")
            Me.columnInputDevice_UNo = MyBase.Columns("InputDevice_UNo")
            Me.columnInputDev_OpType = MyBase.Columns("InputDev_OpType")
            Me.columnInputDev_Desc = MyBase.Columns("InputDev_Desc")
            Me.columnInputDev_Location = MyBase.Columns("InputDev_Location")
            Me.columnInputDev_DisarmTZ = MyBase.Columns("InputDev_DisarmTZ")
            Me.columnInputDev_ArmDelay = MyBase.Columns("InputDev_ArmDelay")
            Me.columnInputDev_ArmDesc = MyBase.Columns("InputDev_ArmDesc")
            Me.columnInputDev_DisarmDesc = MyBase.Columns("InputDev_DisarmDesc")
            Me.columnInputDev_FlrPlan = MyBase.Columns("InputDev_FlrPlan")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnInputDevTag = New Global.System.Data.DataColumn("InputDevTag", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInputDevTag)
            Me.columnInputDevice_UNo = New Global.System.Data.DataColumn("InputDevice_UNo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInputDevice_UNo)
            Me.columnInputDev_OpType = New Global.System.Data.DataColumn("InputDev_OpType", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInputDev_OpType)
            Me.columnInputDev_Desc = New Global.System.Data.DataColumn("InputDev_Desc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInputDev_Desc)
            Me.columnInputDev_Location = New Global.System.Data.DataColumn("InputDev_Location", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInputDev_Location)
            Me.columnInputDev_DisarmTZ = New Global.System.Data.DataColumn("InputDev_DisarmTZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInputDev_DisarmTZ)
            Me.columnInputDev_ArmDelay = New Global.System.Data.DataColumn("InputDev_ArmDelay", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInputDev_ArmDelay)
            Me.columnInputDev_ArmDesc = New Global.System.Data.DataColumn("InputDev_ArmDesc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInputDev_ArmDesc)
            Me.columnInputDev_DisarmDesc = New Global.System.Data.DataColumn("InputDev_DisarmDesc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInputDev_DisarmDesc)
            Me.columnInputDev_FlrPlan = New Global.System.Data.DataColumn("InputDev_FlrPlan", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInputDev_FlrPlan)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnInputDevTag}, true))
            Me.columnInputDevTag.AllowDBNull = false
            Me.columnInputDevTag.Unique = true
            Me.columnInputDevTag.MaxLength = 25
            Me.columnInputDevice_UNo.AllowDBNull = false
            Me.columnInputDevice_UNo.MaxLength = 4
            Me.columnInputDev_OpType.AllowDBNull = false
            Me.columnInputDev_OpType.MaxLength = 10
            Me.columnInputDev_Desc.MaxLength = 255
            Me.columnInputDev_Location.MaxLength = 25
            Me.columnInputDev_DisarmTZ.MaxLength = 25
            Me.columnInputDev_ArmDelay.MaxLength = 2
            Me.columnInputDev_ArmDesc.MaxLength = 50
            Me.columnInputDev_DisarmDesc.MaxLength = 50
            Me.columnInputDev_FlrPlan.AllowDBNull = false
            Me.columnInputDev_FlrPlan.MaxLength = 25
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewInputDeviceRow() As InputDeviceRow
            Return CType(Me.NewRow,InputDeviceRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New InputDeviceRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(InputDeviceRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.InputDeviceRowChangedEvent) Is Nothing) Then
                RaiseEvent InputDeviceRowChanged(Me, New InputDeviceRowChangeEvent(CType(e.Row,InputDeviceRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.InputDeviceRowChangingEvent) Is Nothing) Then
                RaiseEvent InputDeviceRowChanging(Me, New InputDeviceRowChangeEvent(CType(e.Row,InputDeviceRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.InputDeviceRowDeletedEvent) Is Nothing) Then
                RaiseEvent InputDeviceRowDeleted(Me, New InputDeviceRowChangeEvent(CType(e.Row,InputDeviceRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.InputDeviceRowDeletingEvent) Is Nothing) Then
                RaiseEvent InputDeviceRowDeleting(Me, New InputDeviceRowChangeEvent(CType(e.Row,InputDeviceRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveInputDeviceRow(ByVal row As InputDeviceRow)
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
            attribute2.FixedValue = "InputDeviceDataTable"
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
    Partial Public Class LiftAccessibilityDataTable
        Inherits Global.System.Data.TypedTableBase(Of LiftAccessibilityRow)
        
        Private columnLiftAccTag As Global.System.Data.DataColumn
        
        Private columnLiftTag As Global.System.Data.DataColumn
        
        Private columnLiftZoneSetNo As Global.System.Data.DataColumn
        
        Private columnDescription As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "LiftAccessibility"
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
        Public ReadOnly Property LiftAccTagColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLiftAccTag
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LiftTagColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLiftTag
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LiftZoneSetNoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLiftZoneSetNo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DescriptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDescription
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As LiftAccessibilityRow
            Get
                Return CType(Me.Rows(index),LiftAccessibilityRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event LiftAccessibilityRowChanging As LiftAccessibilityRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event LiftAccessibilityRowChanged As LiftAccessibilityRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event LiftAccessibilityRowDeleting As LiftAccessibilityRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event LiftAccessibilityRowDeleted As LiftAccessibilityRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddLiftAccessibilityRow(ByVal row As LiftAccessibilityRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddLiftAccessibilityRow(ByVal LiftAccTag As String, ByVal LiftTag As String, ByVal LiftZoneSetNo As String, ByVal Description As String) As LiftAccessibilityRow
            Dim rowLiftAccessibilityRow As LiftAccessibilityRow = CType(Me.NewRow,LiftAccessibilityRow)
            Dim columnValuesArray() As Object = New Object() {LiftAccTag, LiftTag, LiftZoneSetNo, Description}
            rowLiftAccessibilityRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowLiftAccessibilityRow)
            Return rowLiftAccessibilityRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As LiftAccessibilityDataTable = CType(MyBase.Clone,LiftAccessibilityDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New LiftAccessibilityDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnLiftAccTag = MyBase.Columns("LiftAccTag")
            Me.columnLiftTag = MyBase.Columns("LiftTag")
            Me.columnLiftZoneSetNo = MyBase.Columns("LiftZoneSetNo")
            Me.columnDescription = MyBase.Columns("Description")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnLiftAccTag = New Global.System.Data.DataColumn("LiftAccTag", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLiftAccTag)
            Me.columnLiftTag = New Global.System.Data.DataColumn("LiftTag", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLiftTag)
            Me.columnLiftZoneSetNo = New Global.System.Data.DataColumn("LiftZoneSetNo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLiftZoneSetNo)
            Me.columnDescription = New Global.System.Data.DataColumn("Description", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescription)
            Me.columnLiftAccTag.AllowDBNull = false
            Me.columnLiftAccTag.MaxLength = 25
            Me.columnLiftTag.AllowDBNull = false
            Me.columnLiftTag.MaxLength = 25
            Me.columnLiftZoneSetNo.AllowDBNull = false
            Me.columnLiftZoneSetNo.MaxLength = 2
            Me.columnDescription.MaxLength = 255
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewLiftAccessibilityRow() As LiftAccessibilityRow
            Return CType(Me.NewRow,LiftAccessibilityRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New LiftAccessibilityRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(LiftAccessibilityRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.LiftAccessibilityRowChangedEvent) Is Nothing) Then
                RaiseEvent LiftAccessibilityRowChanged(Me, New LiftAccessibilityRowChangeEvent(CType(e.Row,LiftAccessibilityRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.LiftAccessibilityRowChangingEvent) Is Nothing) Then
                RaiseEvent LiftAccessibilityRowChanging(Me, New LiftAccessibilityRowChangeEvent(CType(e.Row,LiftAccessibilityRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.LiftAccessibilityRowDeletedEvent) Is Nothing) Then
                RaiseEvent LiftAccessibilityRowDeleted(Me, New LiftAccessibilityRowChangeEvent(CType(e.Row,LiftAccessibilityRow), e.Action))
            End If
        End Sub
        
    End Class
    
End Class
