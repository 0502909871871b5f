Option Strict Off
Option Explicit On

Partial Public Class VelraVikDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class AntiPassbackDataTable
        Inherits Global.System.Data.TypedTableBase(Of AntiPassbackRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AntiPassbackTagColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAntiPassbackTag
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Door01Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDoor01
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Door02Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDoor02
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Door03Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDoor03
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Door04Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDoor04
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Door05Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDoor05
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Door06Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDoor06
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Door07Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDoor07
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Door08Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDoor08
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property InType01Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnInType01
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property InType02Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnInType02
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property InType03Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnInType03
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property InType04Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnInType04
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property InType05Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnInType05
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property InType06Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnInType06
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property InType07Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnInType07
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property InType08Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnInType08
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OutType01Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnOutType01
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OutType02Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnOutType02
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OutType03Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnOutType03
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OutType04Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnOutType04
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OutType05Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnOutType05
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OutType06Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnOutType06
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OutType07Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnOutType07
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OutType08Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnOutType08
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As AntiPassbackRow
            Get
                Return CType(Me.Rows(index),AntiPassbackRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddAntiPassbackRow(ByVal row As AntiPassbackRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddAntiPassbackRow(ByVal AntiPassbackTag As String, ByVal Door01 As String, ByVal Door02 As String, ByVal Door03 As String, ByVal Door04 As String, ByVal Door05 As String, ByVal Door06 As String, ByVal Door07 As String, ByVal Door08 As String, ByVal InType01 As String, ByVal InType02 As String, ByVal InType03 As String, ByVal InType04 As String, ByVal InType05 As String, ByVal InType06 As String, ByVal InType07 As String, ByVal InType08 As String, ByVal OutType01 As String, ByVal OutType02 As String, ByVal OutType03 As String, ByVal OutType04 As String, ByVal OutType05 As String, ByVal OutType06 As String, ByVal OutType07 As String, ByVal OutType08 As String) As AntiPassbackRow
            Dim rowAntiPassbackRow As AntiPassbackRow = CType(Me.NewRow,AntiPassbackRow)
            Dim columnValuesArray() As Object = New Object() {AntiPassbackTag, Door01, Door02, Door03, Door04, Door05, Door06, Door07, Door08, InType01, InType02, InType03, InType04, InType05, InType06, InType07, InType08, OutType01, OutType02, OutType03, OutType04, OutType05, OutType06, OutType07, OutType08}
            rowAntiPassbackRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowAntiPassbackRow)
            Return rowAntiPassbackRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByAntiPassbackTag(ByVal AntiPassbackTag As String) As AntiPassbackRow
            Return CType(Me.Rows.Find(New Object() {AntiPassbackTag}),AntiPassbackRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As AntiPassbackDataTable = CType(MyBase.Clone,AntiPassbackDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New AntiPassbackDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnAntiPassbackTag = MyBase.Columns("AntiPassbackTag")
            Me.columnDoor01 = MyBase.Columns("Door01")
            Me.columnDoor02 = MyBase.Columns("Door02")
            Me.columnDoor03 = MyBase.Columns("Door03")
            Me.columnDoor04 = MyBase.Columns("Door04")
            Me.columnDoor05 = MyBase.Columns("Door05")
            Me.columnDoor06 = MyBase.Columns("Door06")
            Me.columnDoor07 = MyBase.Columns("Door07")
            Me.columnDoor08 = MyBase.Columns("Door08")
            Me.columnInType01 = MyBase.Columns("InType01")
            Me.columnInType02 = MyBase.Columns("InType02")
            Me.columnInType03 = MyBase.Columns("InType03")
            Me.columnInType04 = MyBase.Columns("InType04")
            Me.columnInType05 = MyBase.Columns("InType05")
            Me.columnInType06 = MyBase.Columns("InType06")
            Me.columnInType07 = MyBase.Columns("InType07")
            Me.columnInType08 = MyBase.Columns("InType08")
            Me.columnOutType01 = MyBase.Columns("OutType01")
            Me.columnOutType02 = MyBase.Columns("OutType02")
            Me.columnOutType03 = MyBase.Columns("OutType03")
            Me.columnOutType04 = MyBase.Columns("OutType04")
            Me.columnOutType05 = MyBase.Columns("OutType05")
            Me.columnOutType06 = MyBase.Columns("OutType06")
            Me.columnOutType07 = MyBase.Columns("OutType07")
            Me.columnOutType08 = MyBase.Columns("OutType08")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnAntiPassbackTag = New Global.System.Data.DataColumn("AntiPassbackTag", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAntiPassbackTag)
            Me.columnDoor01 = New Global.System.Data.DataColumn("Door01", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDoor01)
            Me.columnDoor02 = New Global.System.Data.DataColumn("Door02", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDoor02)
            Me.columnDoor03 = New Global.System.Data.DataColumn("Door03", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDoor03)
            Me.columnDoor04 = New Global.System.Data.DataColumn("Door04", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDoor04)
            Me.columnDoor05 = New Global.System.Data.DataColumn("Door05", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDoor05)
            Me.columnDoor06 = New Global.System.Data.DataColumn("Door06", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDoor06)
            Me.columnDoor07 = New Global.System.Data.DataColumn("Door07", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDoor07)
            Me.columnDoor08 = New Global.System.Data.DataColumn("Door08", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDoor08)
            Me.columnInType01 = New Global.System.Data.DataColumn("InType01", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInType01)
            Me.columnInType02 = New Global.System.Data.DataColumn("InType02", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInType02)
            Me.columnInType03 = New Global.System.Data.DataColumn("InType03", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInType03)
            Me.columnInType04 = New Global.System.Data.DataColumn("InType04", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInType04)
            Me.columnInType05 = New Global.System.Data.DataColumn("InType05", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInType05)
            Me.columnInType06 = New Global.System.Data.DataColumn("InType06", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInType06)
            Me.columnInType07 = New Global.System.Data.DataColumn("InType07", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInType07)
            Me.columnInType08 = New Global.System.Data.DataColumn("InType08", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInType08)
            Me.columnOutType01 = New Global.System.Data.DataColumn("OutType01", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOutType01)
            Me.columnOutType02 = New Global.System.Data.DataColumn("OutType02", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOutType02)
            Me.columnOutType03 = New Global.System.Data.DataColumn("OutType03", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOutType03)
            Me.columnOutType04 = New Global.System.Data.DataColumn("OutType04", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOutType04)
            Me.columnOutType05 = New Global.System.Data.DataColumn("OutType05", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOutType05)
            Me.columnOutType06 = New Global.System.Data.DataColumn("OutType06", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOutType06)
            Me.columnOutType07 = New Global.System.Data.DataColumn("OutType07", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOutType07)
            Me.columnOutType08 = New Global.System.Data.DataColumn("OutType08", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOutType08)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnAntiPassbackTag}, true))
            Me.columnAntiPassbackTag.AllowDBNull = false
            Me.columnAntiPassbackTag.Unique = true
            Me.columnAntiPassbackTag.MaxLength = 25
            Me.columnDoor01.MaxLength = 25
            Me.columnDoor02.MaxLength = 25
            Me.columnDoor03.MaxLength = 25
            Me.columnDoor04.MaxLength = 25
            Me.columnDoor05.MaxLength = 25
            Me.columnDoor06.MaxLength = 25
            Me.columnDoor07.MaxLength = 25
            Me.columnDoor08.MaxLength = 25
            Me.columnInType01.MaxLength = 25
            Me.columnInType02.MaxLength = 25
            Me.columnInType03.MaxLength = 25
            Me.columnInType04.MaxLength = 25
            Me.columnInType05.MaxLength = 25
            Me.columnInType06.MaxLength = 25
            Me.columnInType07.MaxLength = 25
            Me.columnInType08.MaxLength = 25
            Me.columnOutType01.MaxLength = 25
            Me.columnOutType02.MaxLength = 25
            Me.columnOutType03.MaxLength = 25
            Me.columnOutType04.MaxLength = 25
            Me.columnOutType05.MaxLength = 25
            Me.columnOutType06.MaxLength = 25
            Me.columnOutType07.MaxLength = 25
            Me.columnOutType08.MaxLength = 25
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewAntiPassbackRow() As AntiPassbackRow
            Return CType(Me.NewRow,AntiPassbackRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New AntiPassbackRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(AntiPassbackRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent AntiPassbackRowChanged(Me, New AntiPassbackRowChangeEvent(CType(e.Row,AntiPassbackRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent AntiPassbackRowChanging(Me, New AntiPassbackRowChangeEvent(CType(e.Row,AntiPassbackRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent AntiPassbackRowDeleted(Me, New AntiPassbackRowChangeEvent(CType(e.Row,AntiPassbackRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent AntiPassbackRowDeleting(Me, New AntiPassbackRowChangeEvent(CType(e.Row,AntiPassbackRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveAntiPassbackRow(ByVal row As AntiPassbackRow)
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
            attribute2.FixedValue = "AntiPassbackDataTable"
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
    Partial Public Class AntiPassback_ExcludeCardDataTable
        Inherits Global.System.Data.TypedTableBase(Of AntiPassback_ExcludeCardRow)
        
        Private columnAntiPassbackTag As Global.System.Data.DataColumn
        
        Private columnCardNo As Global.System.Data.DataColumn
        
    End Class
    
End Class
