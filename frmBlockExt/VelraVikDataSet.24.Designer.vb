Partial Public Class VelraVikDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ReactionDataTable
        Inherits Global.System.Data.TypedTableBase(Of ReactionRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnReactionTag = New Global.System.Data.DataColumn("ReactionTag", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReactionTag)
            Me.columnDevType1 = New Global.System.Data.DataColumn("DevType1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDevType1)
            Me.columnDevType2 = New Global.System.Data.DataColumn("DevType2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDevType2)
            Me.columnDevPointA1 = New Global.System.Data.DataColumn("DevPointA1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDevPointA1)
            Me.columnDevPointA2 = New Global.System.Data.DataColumn("DevPointA2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDevPointA2)
            Me.columnDevPointA3 = New Global.System.Data.DataColumn("DevPointA3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDevPointA3)
            Me.columnDevPointA4 = New Global.System.Data.DataColumn("DevPointA4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDevPointA4)
            Me.columnDevPointA5 = New Global.System.Data.DataColumn("DevPointA5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDevPointA5)
            Me.columnDevPointA6 = New Global.System.Data.DataColumn("DevPointA6", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDevPointA6)
            Me.columnDevPointA7 = New Global.System.Data.DataColumn("DevPointA7", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDevPointA7)
            Me.columnDevPointA8 = New Global.System.Data.DataColumn("DevPointA8", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDevPointA8)
            Me.columnDevPointA9 = New Global.System.Data.DataColumn("DevPointA9", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDevPointA9)
            Me.columnDevPointA10 = New Global.System.Data.DataColumn("DevPointA10", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDevPointA10)
            Me.columnDevPointA11 = New Global.System.Data.DataColumn("DevPointA11", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDevPointA11)
            Me.columnDevPointA12 = New Global.System.Data.DataColumn("DevPointA12", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDevPointA12)
            Me.columnDevPointA13 = New Global.System.Data.DataColumn("DevPointA13", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDevPointA13)
            Me.columnDevPointA14 = New Global.System.Data.DataColumn("DevPointA14", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDevPointA14)
            Me.columnDevPointA15 = New Global.System.Data.DataColumn("DevPointA15", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDevPointA15)
            Me.columnDevPointA16 = New Global.System.Data.DataColumn("DevPointA16", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDevPointA16)
            Me.columnDevPointB1 = New Global.System.Data.DataColumn("DevPointB1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDevPointB1)
            Me.columnDevPointB2 = New Global.System.Data.DataColumn("DevPointB2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDevPointB2)
            Me.columnDevPointB3 = New Global.System.Data.DataColumn("DevPointB3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDevPointB3)
            Me.columnDevPointB4 = New Global.System.Data.DataColumn("DevPointB4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDevPointB4)
            Me.columnDevPointB5 = New Global.System.Data.DataColumn("DevPointB5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDevPointB5)
            Me.columnDevPointB6 = New Global.System.Data.DataColumn("DevPointB6", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDevPointB6)
            Me.columnDevPointB7 = New Global.System.Data.DataColumn("DevPointB7", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDevPointB7)
            Me.columnDevPointB8 = New Global.System.Data.DataColumn("DevPointB8", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDevPointB8)
            Me.columnDevPointB9 = New Global.System.Data.DataColumn("DevPointB9", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDevPointB9)
            Me.columnDevPointB10 = New Global.System.Data.DataColumn("DevPointB10", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDevPointB10)
            Me.columnDevPointB11 = New Global.System.Data.DataColumn("DevPointB11", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDevPointB11)
            Me.columnDevPointB12 = New Global.System.Data.DataColumn("DevPointB12", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDevPointB12)
            Me.columnDevPointB13 = New Global.System.Data.DataColumn("DevPointB13", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDevPointB13)
            Me.columnDevPointB14 = New Global.System.Data.DataColumn("DevPointB14", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDevPointB14)
            Me.columnDevPointB15 = New Global.System.Data.DataColumn("DevPointB15", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDevPointB15)
            Me.columnDevPointB16 = New Global.System.Data.DataColumn("DevPointB16", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDevPointB16)
            Me.columnTimezoneTag = New Global.System.Data.DataColumn("TimezoneTag", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTimezoneTag)
            Me.columnOperationTag1 = New Global.System.Data.DataColumn("OperationTag1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOperationTag1)
            Me.columnOperationTag2 = New Global.System.Data.DataColumn("OperationTag2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOperationTag2)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnReactionTag}, true))
            Me.columnReactionTag.AllowDBNull = false
            Me.columnReactionTag.Unique = true
            Me.columnReactionTag.MaxLength = 25
            Me.columnDevType1.AllowDBNull = false
            Me.columnDevType1.MaxLength = 2
            Me.columnDevType2.AllowDBNull = false
            Me.columnDevType2.MaxLength = 2
            Me.columnDevPointA1.AllowDBNull = false
            Me.columnDevPointA1.MaxLength = 25
            Me.columnDevPointA2.AllowDBNull = false
            Me.columnDevPointA2.MaxLength = 25
            Me.columnDevPointA3.AllowDBNull = false
            Me.columnDevPointA3.MaxLength = 25
            Me.columnDevPointA4.AllowDBNull = false
            Me.columnDevPointA4.MaxLength = 25
            Me.columnDevPointA5.AllowDBNull = false
            Me.columnDevPointA5.MaxLength = 25
            Me.columnDevPointA6.AllowDBNull = false
            Me.columnDevPointA6.MaxLength = 25
            Me.columnDevPointA7.AllowDBNull = false
            Me.columnDevPointA7.MaxLength = 25
            Me.columnDevPointA8.AllowDBNull = false
            Me.columnDevPointA8.MaxLength = 25
            Me.columnDevPointA9.AllowDBNull = false
            Me.columnDevPointA9.MaxLength = 25
            Me.columnDevPointA10.AllowDBNull = false
            Me.columnDevPointA10.MaxLength = 25
            Me.columnDevPointA11.AllowDBNull = false
            Me.columnDevPointA11.MaxLength = 25
            Me.columnDevPointA12.AllowDBNull = false
            Me.columnDevPointA12.MaxLength = 25
            Me.columnDevPointA13.AllowDBNull = false
            Me.columnDevPointA13.MaxLength = 25
            Me.columnDevPointA14.AllowDBNull = false
            Me.columnDevPointA14.MaxLength = 25
            Me.columnDevPointA15.AllowDBNull = false
            Me.columnDevPointA15.MaxLength = 25
            Me.columnDevPointA16.AllowDBNull = false
            Me.columnDevPointA16.MaxLength = 25
            Me.columnDevPointB1.AllowDBNull = false
            Me.columnDevPointB1.MaxLength = 25
            Me.columnDevPointB2.AllowDBNull = false
            Me.columnDevPointB2.MaxLength = 25
            Me.columnDevPointB3.AllowDBNull = false
            Me.columnDevPointB3.MaxLength = 25
            Me.columnDevPointB4.AllowDBNull = false
            Me.columnDevPointB4.MaxLength = 25
            Me.columnDevPointB5.AllowDBNull = false
            Me.columnDevPointB5.MaxLength = 25
            Me.columnDevPointB6.AllowDBNull = false
            Me.columnDevPointB6.MaxLength = 25
            Me.columnDevPointB7.AllowDBNull = false
            Me.columnDevPointB7.MaxLength = 25
            Me.columnDevPointB8.AllowDBNull = false
            Me.columnDevPointB8.MaxLength = 25
            Me.columnDevPointB9.AllowDBNull = false
            Me.columnDevPointB9.MaxLength = 25
            Me.columnDevPointB10.AllowDBNull = false
            Me.columnDevPointB10.MaxLength = 25
            Me.columnDevPointB11.AllowDBNull = false
            Me.columnDevPointB11.MaxLength = 25
            Me.columnDevPointB12.AllowDBNull = false
            Me.columnDevPointB12.MaxLength = 25
            Me.columnDevPointB13.AllowDBNull = false
            Me.columnDevPointB13.MaxLength = 25
            Me.columnDevPointB14.AllowDBNull = false
            Me.columnDevPointB14.MaxLength = 25
            Me.columnDevPointB15.AllowDBNull = false
            Me.columnDevPointB15.MaxLength = 25
            Me.columnDevPointB16.AllowDBNull = false
            Me.columnDevPointB16.MaxLength = 25
            Me.columnTimezoneTag.AllowDBNull = false
            Me.columnTimezoneTag.MaxLength = 25
            Me.columnOperationTag1.AllowDBNull = false
            Me.columnOperationTag1.MaxLength = 25
            Me.columnOperationTag2.AllowDBNull = false
            Me.columnOperationTag2.MaxLength = 25
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewReactionRow() As ReactionRow
            Return CType(Me.NewRow,ReactionRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ReactionRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ReactionRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ReactionRowChanged(Me, New ReactionRowChangeEvent(CType(e.Row,ReactionRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ReactionRowChanging(Me, New ReactionRowChangeEvent(CType(e.Row,ReactionRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ReactionRowDeleted(Me, New ReactionRowChangeEvent(CType(e.Row,ReactionRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ReactionRowDeleting(Me, New ReactionRowChangeEvent(CType(e.Row,ReactionRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveReactionRow(ByVal row As ReactionRow)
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
            attribute2.FixedValue = "ReactionDataTable"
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
    Partial Public Class ReaderDataTable
        Inherits Global.System.Data.TypedTableBase(Of ReaderRow)
        
        Private columnReaderTag As Global.System.Data.DataColumn
        
        Private columnUnitNo As Global.System.Data.DataColumn
        
        Private columnControllerType As Global.System.Data.DataColumn
        
        Private columnDescription As Global.System.Data.DataColumn
        
        Private columnAreaIn As Global.System.Data.DataColumn
        
        Private columnAreaOut As Global.System.Data.DataColumn
        
        Private columnPINOffset As Global.System.Data.DataColumn
        
        Private columnLockReleaseTime As Global.System.Data.DataColumn
        
        Private columnATZ_LockRelease As Global.System.Data.DataColumn
        
        Private columnEnable_ATZLR As Global.System.Data.DataColumn
        
        Private columnATZ_PIN As Global.System.Data.DataColumn
        
        Private columnAntiPassback As Global.System.Data.DataColumn
        
        Private columnInhibitAccess As Global.System.Data.DataColumn
        
        Private columnCardDatabase As Global.System.Data.DataColumn
        
        Private columnCardPIN As Global.System.Data.DataColumn
        
        Private columnDoorSensor As Global.System.Data.DataColumn
        
        Private columnEventType As Global.System.Data.DataColumn
        
        Private columnEventDuration As Global.System.Data.DataColumn
        
        Private columnKeypadType As Global.System.Data.DataColumn
        
        Private columnFloorPlan As Global.System.Data.DataColumn
        
        Private columnDoorOpenTime As Global.System.Data.DataColumn
        
        Private columnCommType As Global.System.Data.DataColumn
        
        Private columnTermSvrTag As Global.System.Data.DataColumn
        
        Private columnSecurityStatus As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Reader"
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
        Public ReadOnly Property ReaderTagColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReaderTag
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property UnitNoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUnitNo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ControllerTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnControllerType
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AreaInColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAreaIn
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AreaOutColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAreaOut
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PINOffsetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPINOffset
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LockReleaseTimeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLockReleaseTime
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ATZ_LockReleaseColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnATZ_LockRelease
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Enable_ATZLRColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEnable_ATZLR
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ATZ_PINColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnATZ_PIN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AntiPassbackColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAntiPassback
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property InhibitAccessColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnInhibitAccess
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CardDatabaseColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCardDatabase
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CardPINColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCardPIN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DoorSensorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDoorSensor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property EventTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEventType
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property EventDurationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEventDuration
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property KeypadTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKeypadType
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property FloorPlanColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFloorPlan
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DoorOpenTimeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDoorOpenTime
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CommTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCommType
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TermSvrTagColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTermSvrTag
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SecurityStatusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSecurityStatus
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ReaderRowChanging As ReaderRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ReaderRowChanged As ReaderRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ReaderRowDeleting As ReaderRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ReaderRowDeleted As ReaderRowChangeEventHandler
        
    End Class
    
End Class
