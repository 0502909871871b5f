Partial Public Class VelraVikDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class IMX_CardSerialRow
        Inherits Global.System.Data.DataRow
        
        Private tableIMX_CardSerial As IMX_CardSerialDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CardNo() As String
            Get
                Return CType(Me(Me.tableIMX_CardSerial.CardNoColumn),String)
            End Get
            Set
                Me(Me.tableIMX_CardSerial.CardNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CardSerialNo() As String
            Get
                Try 
                    Return CType(Me(Me.tableIMX_CardSerial.CardSerialNoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CardSerialNo' in table 'IMX_CardSerial' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIMX_CardSerial.CardSerialNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCardSerialNoNull() As Boolean
            Return Me.IsNull(Me.tableIMX_CardSerial.CardSerialNoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCardSerialNoNull()
            Me(Me.tableIMX_CardSerial.CardSerialNoColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class IMX_CardsHistoryRow
        Inherits Global.System.Data.DataRow
        
        Private tableIMX_CardsHistory As IMX_CardsHistoryDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableIMX_CardsHistory = CType(Me.Table,IMX_CardsHistoryDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Issued_Date() As String
            Get
                Return CType(Me(Me.tableIMX_CardsHistory.Issued_DateColumn),String)
            End Get
            Set
                Me(Me.tableIMX_CardsHistory.Issued_DateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Issued_Time() As String
            Get
                Return CType(Me(Me.tableIMX_CardsHistory.Issued_TimeColumn),String)
            End Get
            Set
                Me(Me.tableIMX_CardsHistory.Issued_TimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Card_Type() As String
            Get
                Return CType(Me(Me.tableIMX_CardsHistory.Card_TypeColumn),String)
            End Get
            Set
                Me(Me.tableIMX_CardsHistory.Card_TypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CardNo() As String
            Get
                Return CType(Me(Me.tableIMX_CardsHistory.CardNoColumn),String)
            End Get
            Set
                Me(Me.tableIMX_CardsHistory.CardNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Staff_ID() As String
            Get
                Try 
                    Return CType(Me(Me.tableIMX_CardsHistory.Staff_IDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Staff_ID' in table 'IMX_CardsHistory' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIMX_CardsHistory.Staff_IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Issued_By() As String
            Get
                Return CType(Me(Me.tableIMX_CardsHistory.Issued_ByColumn),String)
            End Get
            Set
                Me(Me.tableIMX_CardsHistory.Issued_ByColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Recycled_Date() As String
            Get
                Try 
                    Return CType(Me(Me.tableIMX_CardsHistory.Recycled_DateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Recycled_Date' in table 'IMX_CardsHistory' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIMX_CardsHistory.Recycled_DateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Recycled_Time() As String
            Get
                Try 
                    Return CType(Me(Me.tableIMX_CardsHistory.Recycled_TimeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Recycled_Time' in table 'IMX_CardsHistory' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIMX_CardsHistory.Recycled_TimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Recycled_By() As String
            Get
                Try 
                    Return CType(Me(Me.tableIMX_CardsHistory.Recycled_ByColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Recycled_By' in table 'IMX_CardsHistory' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIMX_CardsHistory.Recycled_ByColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Blocked_Date() As String
            Get
                Try 
                    Return CType(Me(Me.tableIMX_CardsHistory.Blocked_DateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Blocked_Date' in table 'IMX_CardsHistory' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIMX_CardsHistory.Blocked_DateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Blocked_Time() As String
            Get
                Try 
                    Return CType(Me(Me.tableIMX_CardsHistory.Blocked_TimeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Blocked_Time' in table 'IMX_CardsHistory' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIMX_CardsHistory.Blocked_TimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Blocked_By() As String
            Get
                Try 
                    Return CType(Me(Me.tableIMX_CardsHistory.Blocked_ByColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Blocked_By' in table 'IMX_CardsHistory' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIMX_CardsHistory.Blocked_ByColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Unblocked_Date() As String
            Get
                Try 
                    Return CType(Me(Me.tableIMX_CardsHistory.Unblocked_DateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Unblocked_Date' in table 'IMX_CardsHistory' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIMX_CardsHistory.Unblocked_DateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Unblocked_Time() As String
            Get
                Try 
                    Return CType(Me(Me.tableIMX_CardsHistory.Unblocked_TimeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Unblocked_Time' in table 'IMX_CardsHistory' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIMX_CardsHistory.Unblocked_TimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Unblocked_By() As String
            Get
                Try 
                    Return CType(Me(Me.tableIMX_CardsHistory.Unblocked_ByColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Unblocked_By' in table 'IMX_CardsHistory' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIMX_CardsHistory.Unblocked_ByColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Remarks() As String
            Get
                Try 
                    Return CType(Me(Me.tableIMX_CardsHistory.RemarksColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Remarks' in table 'IMX_CardsHistory' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableIMX_CardsHistory.RemarksColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsStaff_IDNull() As Boolean
            Return Me.IsNull(Me.tableIMX_CardsHistory.Staff_IDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetStaff_IDNull()
            Me(Me.tableIMX_CardsHistory.Staff_IDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsRecycled_DateNull() As Boolean
            Return Me.IsNull(Me.tableIMX_CardsHistory.Recycled_DateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetRecycled_DateNull()
            Me(Me.tableIMX_CardsHistory.Recycled_DateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsRecycled_TimeNull() As Boolean
            Return Me.IsNull(Me.tableIMX_CardsHistory.Recycled_TimeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetRecycled_TimeNull()
            Me(Me.tableIMX_CardsHistory.Recycled_TimeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsRecycled_ByNull() As Boolean
            Return Me.IsNull(Me.tableIMX_CardsHistory.Recycled_ByColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetRecycled_ByNull()
            Me(Me.tableIMX_CardsHistory.Recycled_ByColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsBlocked_DateNull() As Boolean
            Return Me.IsNull(Me.tableIMX_CardsHistory.Blocked_DateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetBlocked_DateNull()
            Me(Me.tableIMX_CardsHistory.Blocked_DateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsBlocked_TimeNull() As Boolean
            Return Me.IsNull(Me.tableIMX_CardsHistory.Blocked_TimeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetBlocked_TimeNull()
            Me(Me.tableIMX_CardsHistory.Blocked_TimeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsBlocked_ByNull() As Boolean
            Return Me.IsNull(Me.tableIMX_CardsHistory.Blocked_ByColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetBlocked_ByNull()
            Me(Me.tableIMX_CardsHistory.Blocked_ByColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsUnblocked_DateNull() As Boolean
            Return Me.IsNull(Me.tableIMX_CardsHistory.Unblocked_DateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetUnblocked_DateNull()
            Me(Me.tableIMX_CardsHistory.Unblocked_DateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsUnblocked_TimeNull() As Boolean
            Return Me.IsNull(Me.tableIMX_CardsHistory.Unblocked_TimeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetUnblocked_TimeNull()
            Me(Me.tableIMX_CardsHistory.Unblocked_TimeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsUnblocked_ByNull() As Boolean
            Return Me.IsNull(Me.tableIMX_CardsHistory.Unblocked_ByColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetUnblocked_ByNull()
            Me(Me.tableIMX_CardsHistory.Unblocked_ByColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsRemarksNull() As Boolean
            Return Me.IsNull(Me.tableIMX_CardsHistory.RemarksColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetRemarksNull()
            Me(Me.tableIMX_CardsHistory.RemarksColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class IMX_FlrSelectionRow
        Inherits Global.System.Data.DataRow
        
        Private tableIMX_FlrSelection As IMX_FlrSelectionDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableIMX_FlrSelection = CType(Me.Table,IMX_FlrSelectionDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CardNo() As String
            Get
                Return CType(Me(Me.tableIMX_FlrSelection.CardNoColumn),String)
            End Get
            Set
                Me(Me.tableIMX_FlrSelection.CardNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FlrSelTag() As String
            Get
                Return CType(Me(Me.tableIMX_FlrSelection.FlrSelTagColumn),String)
            End Get
            Set
                Me(Me.tableIMX_FlrSelection.FlrSelTagColumn) = value
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class InputDeviceRow
        Inherits Global.System.Data.DataRow
        
        Private tableInputDevice As InputDeviceDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableInputDevice = CType(Me.Table,InputDeviceDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InputDevTag() As String
            Get
                Return CType(Me(Me.tableInputDevice.InputDevTagColumn),String)
            End Get
            Set
                Me(Me.tableInputDevice.InputDevTagColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InputDevice_UNo() As String
            Get
                Return CType(Me(Me.tableInputDevice.InputDevice_UNoColumn),String)
            End Get
            Set
                Me(Me.tableInputDevice.InputDevice_UNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InputDev_OpType() As String
            Get
                Return CType(Me(Me.tableInputDevice.InputDev_OpTypeColumn),String)
            End Get
            Set
                Me(Me.tableInputDevice.InputDev_OpTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InputDev_Desc() As String
            Get
                Try 
                    Return CType(Me(Me.tableInputDevice.InputDev_DescColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InputDev_Desc' in table 'InputDevice' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInputDevice.InputDev_DescColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InputDev_Location() As String
            Get
                Try 
                    Return CType(Me(Me.tableInputDevice.InputDev_LocationColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InputDev_Location' in table 'InputDevice' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInputDevice.InputDev_LocationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InputDev_DisarmTZ() As String
            Get
                Try 
                    Return CType(Me(Me.tableInputDevice.InputDev_DisarmTZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InputDev_DisarmTZ' in table 'InputDevice' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInputDevice.InputDev_DisarmTZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InputDev_ArmDelay() As String
            Get
                Try 
                    Return CType(Me(Me.tableInputDevice.InputDev_ArmDelayColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InputDev_ArmDelay' in table 'InputDevice' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInputDevice.InputDev_ArmDelayColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InputDev_ArmDesc() As String
            Get
                Try 
                    Return CType(Me(Me.tableInputDevice.InputDev_ArmDescColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InputDev_ArmDesc' in table 'InputDevice' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInputDevice.InputDev_ArmDescColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InputDev_DisarmDesc() As String
            Get
                Try 
                    Return CType(Me(Me.tableInputDevice.InputDev_DisarmDescColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InputDev_DisarmDesc' in table 'InputDevice' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInputDevice.InputDev_DisarmDescColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InputDev_FlrPlan() As String
            Get
                Return CType(Me(Me.tableInputDevice.InputDev_FlrPlanColumn),String)
            End Get
            Set
                Me(Me.tableInputDevice.InputDev_FlrPlanColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
