Option Strict Off
Option Explicit On

Partial Public Class VelraVikDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class PositionDataTable
        Inherits Global.System.Data.TypedTableBase(Of PositionRow)
        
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
            attribute2.FixedValue = "PositionDataTable"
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
    Partial Public Class ReactionDataTable
        Inherits Global.System.Data.TypedTableBase(Of ReactionRow)
        
        Private columnReactionTag As Global.System.Data.DataColumn
        
        Private columnDevType1 As Global.System.Data.DataColumn
        
        Private columnDevType2 As Global.System.Data.DataColumn
        
        Private columnDevPointA1 As Global.System.Data.DataColumn
        
        Private columnDevPointA2 As Global.System.Data.DataColumn
        
        Private columnDevPointA3 As Global.System.Data.DataColumn
        
        Private columnDevPointA4 As Global.System.Data.DataColumn
        
        Private columnDevPointA5 As Global.System.Data.DataColumn
        
        Private columnDevPointA6 As Global.System.Data.DataColumn
        
        Private columnDevPointA7 As Global.System.Data.DataColumn
        
        Private columnDevPointA8 As Global.System.Data.DataColumn
        
        Private columnDevPointA9 As Global.System.Data.DataColumn
        
        Private columnDevPointA10 As Global.System.Data.DataColumn
        
        Private columnDevPointA11 As Global.System.Data.DataColumn
        
        Private columnDevPointA12 As Global.System.Data.DataColumn
        
        Private columnDevPointA13 As Global.System.Data.DataColumn
        
        Private columnDevPointA14 As Global.System.Data.DataColumn
        
        Private columnDevPointA15 As Global.System.Data.DataColumn
        
        Private columnDevPointA16 As Global.System.Data.DataColumn
        
        Private columnDevPointB1 As Global.System.Data.DataColumn
        
        Private columnDevPointB2 As Global.System.Data.DataColumn
        
        Private columnDevPointB3 As Global.System.Data.DataColumn
        
        Private columnDevPointB4 As Global.System.Data.DataColumn
        
        Private columnDevPointB5 As Global.System.Data.DataColumn
        
        Private columnDevPointB6 As Global.System.Data.DataColumn
        
        Private columnDevPointB7 As Global.System.Data.DataColumn
        
        Private columnDevPointB8 As Global.System.Data.DataColumn
        
        Private columnDevPointB9 As Global.System.Data.DataColumn
        
        Private columnDevPointB10 As Global.System.Data.DataColumn
        
        Private columnDevPointB11 As Global.System.Data.DataColumn
        
        Private columnDevPointB12 As Global.System.Data.DataColumn
        
        Private columnDevPointB13 As Global.System.Data.DataColumn
        
        Private columnDevPointB14 As Global.System.Data.DataColumn
        
        Private columnDevPointB15 As Global.System.Data.DataColumn
        
        Private columnDevPointB16 As Global.System.Data.DataColumn
        
        Private columnTimezoneTag As Global.System.Data.DataColumn
        
        Private columnOperationTag1 As Global.System.Data.DataColumn
        
        Private columnOperationTag2 As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Reaction"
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
        Public ReadOnly Property ReactionTagColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReactionTag
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DevType1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDevType1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DevType2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDevType2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DevPointA1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDevPointA1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DevPointA2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDevPointA2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DevPointA3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDevPointA3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DevPointA4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDevPointA4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DevPointA5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDevPointA5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DevPointA6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDevPointA6
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DevPointA7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDevPointA7
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DevPointA8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDevPointA8
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DevPointA9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDevPointA9
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DevPointA10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDevPointA10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DevPointA11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDevPointA11
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DevPointA12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDevPointA12
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DevPointA13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDevPointA13
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DevPointA14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDevPointA14
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DevPointA15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDevPointA15
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DevPointA16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDevPointA16
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DevPointB1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDevPointB1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DevPointB2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDevPointB2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DevPointB3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDevPointB3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DevPointB4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDevPointB4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DevPointB5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDevPointB5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DevPointB6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDevPointB6
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DevPointB7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDevPointB7
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DevPointB8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDevPointB8
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DevPointB9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDevPointB9
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DevPointB10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDevPointB10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DevPointB11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDevPointB11
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DevPointB12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDevPointB12
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DevPointB13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDevPointB13
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DevPointB14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDevPointB14
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DevPointB15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDevPointB15
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DevPointB16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDevPointB16
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TimezoneTagColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTimezoneTag
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OperationTag1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnOperationTag1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OperationTag2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnOperationTag2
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As ReactionRow
            Get
                Return CType(Me.Rows(index),ReactionRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ReactionRowChanging As ReactionRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ReactionRowChanged As ReactionRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ReactionRowDeleting As ReactionRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ReactionRowDeleted As ReactionRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddReactionRow(ByVal row As ReactionRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddReactionRow( _
                    ByVal ReactionTag As String,  _
                    ByVal DevType1 As String,  _
                    ByVal DevType2 As String,  _
                    ByVal DevPointA1 As String,  _
                    ByVal DevPointA2 As String,  _
                    ByVal DevPointA3 As String,  _
                    ByVal DevPointA4 As String,  _
                    ByVal DevPointA5 As String,  _
                    ByVal DevPointA6 As String,  _
                    ByVal DevPointA7 As String,  _
                    ByVal DevPointA8 As String,  _
                    ByVal DevPointA9 As String,  _
                    ByVal DevPointA10 As String,  _
                    ByVal DevPointA11 As String,  _
                    ByVal DevPointA12 As String,  _
                    ByVal DevPointA13 As String,  _
                    ByVal DevPointA14 As String,  _
                    ByVal DevPointA15 As String,  _
                    ByVal DevPointA16 As String,  _
                    ByVal DevPointB1 As String,  _
                    ByVal DevPointB2 As String,  _
                    ByVal DevPointB3 As String,  _
                    ByVal DevPointB4 As String,  _
                    ByVal DevPointB5 As String,  _
                    ByVal DevPointB6 As String,  _
                    ByVal DevPointB7 As String,  _
                    ByVal DevPointB8 As String,  _
                    ByVal DevPointB9 As String,  _
                    ByVal DevPointB10 As String,  _
                    ByVal DevPointB11 As String,  _
                    ByVal DevPointB12 As String,  _
                    ByVal DevPointB13 As String,  _
                    ByVal DevPointB14 As String,  _
                    ByVal DevPointB15 As String,  _
                    ByVal DevPointB16 As String,  _
                    ByVal TimezoneTag As String,  _
                    ByVal OperationTag1 As String,  _
                    ByVal OperationTag2 As String) As ReactionRow
            Dim rowReactionRow As ReactionRow = CType(Me.NewRow,ReactionRow)
            Dim columnValuesArray() As Object = New Object() {ReactionTag, DevType1, DevType2, DevPointA1, DevPointA2, DevPointA3, DevPointA4, DevPointA5, DevPointA6, DevPointA7, DevPointA8, DevPointA9, DevPointA10, DevPointA11, DevPointA12, DevPointA13, DevPointA14, DevPointA15, DevPointA16, DevPointB1, DevPointB2, DevPointB3, DevPointB4, DevPointB5, DevPointB6, DevPointB7, DevPointB8, DevPointB9, DevPointB10, DevPointB11, DevPointB12, DevPointB13, DevPointB14, DevPointB15, DevPointB16, TimezoneTag, OperationTag1, OperationTag2}
            rowReactionRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowReactionRow)
            Return rowReactionRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByReactionTag(ByVal ReactionTag As String) As ReactionRow
            Return CType(Me.Rows.Find(New Object() {ReactionTag}),ReactionRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ReactionDataTable = CType(MyBase.Clone,ReactionDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ReactionDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnReactionTag = MyBase.Columns("ReactionTag")
            Me.columnDevType1 = MyBase.Columns("DevType1")
            Me.columnDevType2 = MyBase.Columns("DevType2")
            Me.columnDevPointA1 = MyBase.Columns("DevPointA1")
            Me.columnDevPointA2 = MyBase.Columns("DevPointA2")
            Me.columnDevPointA3 = MyBase.Columns("DevPointA3")
            Me.columnDevPointA4 = MyBase.Columns("DevPointA4")
            Me.columnDevPointA5 = MyBase.Columns("DevPointA5")
            Me.columnDevPointA6 = MyBase.Columns("DevPointA6")
            Me.columnDevPointA7 = MyBase.Columns("DevPointA7")
            Me.columnDevPointA8 = MyBase.Columns("DevPointA8")
            Me.columnDevPointA9 = MyBase.Columns("DevPointA9")
            Me.columnDevPointA10 = MyBase.Columns("DevPointA10")
            Me.columnDevPointA11 = MyBase.Columns("DevPointA11")
            Me.columnDevPointA12 = MyBase.Columns("DevPointA12")
            Me.columnDevPointA13 = MyBase.Columns("DevPointA13")
            Me.columnDevPointA14 = MyBase.Columns("DevPointA14")
            Me.columnDevPointA15 = MyBase.Columns("DevPointA15")
            Me.columnDevPointA16 = MyBase.Columns("DevPointA16")
            Me.columnDevPointB1 = MyBase.Columns("DevPointB1")
            Me.columnDevPointB2 = MyBase.Columns("DevPointB2")
            Me.columnDevPointB3 = MyBase.Columns("DevPointB3")
            Me.columnDevPointB4 = MyBase.Columns("DevPointB4")
            Me.columnDevPointB5 = MyBase.Columns("DevPointB5")
            Me.columnDevPointB6 = MyBase.Columns("DevPointB6")
            Me.columnDevPointB7 = MyBase.Columns("DevPointB7")
            Me.columnDevPointB8 = MyBase.Columns("DevPointB8")
            Me.columnDevPointB9 = MyBase.Columns("DevPointB9")
            Me.columnDevPointB10 = MyBase.Columns("DevPointB10")
            Me.columnDevPointB11 = MyBase.Columns("DevPointB11")
            Me.columnDevPointB12 = MyBase.Columns("DevPointB12")
            Me.columnDevPointB13 = MyBase.Columns("DevPointB13")
            Me.columnDevPointB14 = MyBase.Columns("DevPointB14")
            Me.columnDevPointB15 = MyBase.Columns("DevPointB15")
            Me.columnDevPointB16 = MyBase.Columns("DevPointB16")
            Me.columnTimezoneTag = MyBase.Columns("TimezoneTag")
            Me.columnOperationTag1 = MyBase.Columns("OperationTag1")
            Me.columnOperationTag2 = MyBase.Columns("OperationTag2")
        End Sub
        
    End Class
    
End Class
