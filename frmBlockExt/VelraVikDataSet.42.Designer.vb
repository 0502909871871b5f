Partial Public Class VelraVikDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class AlarmArchiveRow
        Inherits Global.System.Data.DataRow
        
        Private tableAlarmArchive As AlarmArchiveDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DevTag() As String
            Get
                Return CType(Me(Me.tableAlarmArchive.DevTagColumn),String)
            End Get
            Set
                Me(Me.tableAlarmArchive.DevTagColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AlmType() As String
            Get
                Return CType(Me(Me.tableAlarmArchive.AlmTypeColumn),String)
            End Get
            Set
                Me(Me.tableAlarmArchive.AlmTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AlmAckUser() As String
            Get
                Return CType(Me(Me.tableAlarmArchive.AlmAckUserColumn),String)
            End Get
            Set
                Me(Me.tableAlarmArchive.AlmAckUserColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AlmActionDesc() As String
            Get
                Return CType(Me(Me.tableAlarmArchive.AlmActionDescColumn),String)
            End Get
            Set
                Me(Me.tableAlarmArchive.AlmActionDescColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AlmFdbackDesc() As String
            Get
                Return CType(Me(Me.tableAlarmArchive.AlmFdbackDescColumn),String)
            End Get
            Set
                Me(Me.tableAlarmArchive.AlmFdbackDescColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FeedbackDone() As String
            Get
                Return CType(Me(Me.tableAlarmArchive.FeedbackDoneColumn),String)
            End Get
            Set
                Me(Me.tableAlarmArchive.FeedbackDoneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SystemUser() As String
            Get
                Return CType(Me(Me.tableAlarmArchive.SystemUserColumn),String)
            End Get
            Set
                Me(Me.tableAlarmArchive.SystemUserColumn) = value
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class AlarmInstructionRow
        Inherits Global.System.Data.DataRow
        
        Private tableAlarmInstruction As AlarmInstructionDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableAlarmInstruction = CType(Me.Table,AlarmInstructionDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AlmInstrucTag() As String
            Get
                Return CType(Me(Me.tableAlarmInstruction.AlmInstrucTagColumn),String)
            End Get
            Set
                Me(Me.tableAlarmInstruction.AlmInstrucTagColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AlmInstrucDesc() As String
            Get
                Return CType(Me(Me.tableAlarmInstruction.AlmInstrucDescColumn),String)
            End Get
            Set
                Me(Me.tableAlarmInstruction.AlmInstrucDescColumn) = value
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class AlarmTriggeredListRow
        Inherits Global.System.Data.DataRow
        
        Private tableAlarmTriggeredList As AlarmTriggeredListDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableAlarmTriggeredList = CType(Me.Table,AlarmTriggeredListDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AT_Index() As String
            Get
                Return CType(Me(Me.tableAlarmTriggeredList.AT_IndexColumn),String)
            End Get
            Set
                Me(Me.tableAlarmTriggeredList.AT_IndexColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SDate() As String
            Get
                Return CType(Me(Me.tableAlarmTriggeredList.SDateColumn),String)
            End Get
            Set
                Me(Me.tableAlarmTriggeredList.SDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property STime() As String
            Get
                Return CType(Me(Me.tableAlarmTriggeredList.STimeColumn),String)
            End Get
            Set
                Me(Me.tableAlarmTriggeredList.STimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DeviceTag() As String
            Get
                Return CType(Me(Me.tableAlarmTriggeredList.DeviceTagColumn),String)
            End Get
            Set
                Me(Me.tableAlarmTriggeredList.DeviceTagColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AlmType() As String
            Get
                Return CType(Me(Me.tableAlarmTriggeredList.AlmTypeColumn),String)
            End Get
            Set
                Me(Me.tableAlarmTriggeredList.AlmTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Flag() As String
            Get
                Try 
                    Return CType(Me(Me.tableAlarmTriggeredList.FlagColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Flag' in table 'AlarmTriggeredList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAlarmTriggeredList.FlagColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsFlagNull() As Boolean
            Return Me.IsNull(Me.tableAlarmTriggeredList.FlagColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetFlagNull()
            Me(Me.tableAlarmTriggeredList.FlagColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class AntiPassbackRow
        Inherits Global.System.Data.DataRow
        
        Private tableAntiPassback As AntiPassbackDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableAntiPassback = CType(Me.Table,AntiPassbackDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AntiPassbackTag() As String
            Get
                Return CType(Me(Me.tableAntiPassback.AntiPassbackTagColumn),String)
            End Get
            Set
                Me(Me.tableAntiPassback.AntiPassbackTagColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Door01() As String
            Get
                Try 
                    Return CType(Me(Me.tableAntiPassback.Door01Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Door01' in table 'AntiPassback' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAntiPassback.Door01Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Door02() As String
            Get
                Try 
                    Return CType(Me(Me.tableAntiPassback.Door02Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Door02' in table 'AntiPassback' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAntiPassback.Door02Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Door03() As String
            Get
                Try 
                    Return CType(Me(Me.tableAntiPassback.Door03Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Door03' in table 'AntiPassback' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAntiPassback.Door03Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Door04() As String
            Get
                Try 
                    Return CType(Me(Me.tableAntiPassback.Door04Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Door04' in table 'AntiPassback' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAntiPassback.Door04Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Door05() As String
            Get
                Try 
                    Return CType(Me(Me.tableAntiPassback.Door05Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Door05' in table 'AntiPassback' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAntiPassback.Door05Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Door06() As String
            Get
                Try 
                    Return CType(Me(Me.tableAntiPassback.Door06Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Door06' in table 'AntiPassback' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAntiPassback.Door06Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Door07() As String
            Get
                Try 
                    Return CType(Me(Me.tableAntiPassback.Door07Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Door07' in table 'AntiPassback' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAntiPassback.Door07Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Door08() As String
            Get
                Try 
                    Return CType(Me(Me.tableAntiPassback.Door08Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Door08' in table 'AntiPassback' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAntiPassback.Door08Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InType01() As String
            Get
                Try 
                    Return CType(Me(Me.tableAntiPassback.InType01Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InType01' in table 'AntiPassback' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAntiPassback.InType01Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InType02() As String
            Get
                Try 
                    Return CType(Me(Me.tableAntiPassback.InType02Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InType02' in table 'AntiPassback' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAntiPassback.InType02Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InType03() As String
            Get
                Try 
                    Return CType(Me(Me.tableAntiPassback.InType03Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InType03' in table 'AntiPassback' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAntiPassback.InType03Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InType04() As String
            Get
                Try 
                    Return CType(Me(Me.tableAntiPassback.InType04Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InType04' in table 'AntiPassback' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAntiPassback.InType04Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InType05() As String
            Get
                Try 
                    Return CType(Me(Me.tableAntiPassback.InType05Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InType05' in table 'AntiPassback' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAntiPassback.InType05Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InType06() As String
            Get
                Try 
                    Return CType(Me(Me.tableAntiPassback.InType06Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InType06' in table 'AntiPassback' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAntiPassback.InType06Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InType07() As String
            Get
                Try 
                    Return CType(Me(Me.tableAntiPassback.InType07Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InType07' in table 'AntiPassback' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAntiPassback.InType07Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InType08() As String
            Get
                Try 
                    Return CType(Me(Me.tableAntiPassback.InType08Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InType08' in table 'AntiPassback' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAntiPassback.InType08Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OutType01() As String
            Get
                Try 
                    Return CType(Me(Me.tableAntiPassback.OutType01Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OutType01' in table 'AntiPassback' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAntiPassback.OutType01Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OutType02() As String
            Get
                Try 
                    Return CType(Me(Me.tableAntiPassback.OutType02Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OutType02' in table 'AntiPassback' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAntiPassback.OutType02Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OutType03() As String
            Get
                Try 
                    Return CType(Me(Me.tableAntiPassback.OutType03Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OutType03' in table 'AntiPassback' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAntiPassback.OutType03Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OutType04() As String
            Get
                Try 
                    Return CType(Me(Me.tableAntiPassback.OutType04Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OutType04' in table 'AntiPassback' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAntiPassback.OutType04Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OutType05() As String
            Get
                Try 
                    Return CType(Me(Me.tableAntiPassback.OutType05Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OutType05' in table 'AntiPassback' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAntiPassback.OutType05Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OutType06() As String
            Get
                Try 
                    Return CType(Me(Me.tableAntiPassback.OutType06Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OutType06' in table 'AntiPassback' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAntiPassback.OutType06Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OutType07() As String
            Get
                Try 
                    Return CType(Me(Me.tableAntiPassback.OutType07Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OutType07' in table 'AntiPassback' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAntiPassback.OutType07Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OutType08() As String
            Get
                Try 
                    Return CType(Me(Me.tableAntiPassback.OutType08Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OutType08' in table 'AntiPassback' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAntiPassback.OutType08Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDoor01Null() As Boolean
            Return Me.IsNull(Me.tableAntiPassback.Door01Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDoor01Null()
            Me(Me.tableAntiPassback.Door01Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDoor02Null() As Boolean
            Return Me.IsNull(Me.tableAntiPassback.Door02Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDoor02Null()
            Me(Me.tableAntiPassback.Door02Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDoor03Null() As Boolean
            Return Me.IsNull(Me.tableAntiPassback.Door03Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDoor03Null()
            Me(Me.tableAntiPassback.Door03Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDoor04Null() As Boolean
            Return Me.IsNull(Me.tableAntiPassback.Door04Column)
        End Function
        
    End Class
    
End Class
