Namespace VelraVikDataSetTableAdapters

    '''<summary>
    '''Represents the connection and commands used to retrieve and save data.
    '''</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code"), _
     Global.System.ComponentModel.ToolboxItem(True), _
     Global.System.ComponentModel.DataObjectAttribute(True), _
     Global.System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner" & _
        ", Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"), _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")> _
    Public Class ReaderTableAdapter
        Inherits Global.System.ComponentModel.Component

        Private WithEvents _adapter As Global.System.Data.SqlClient.SqlDataAdapter

        Private _connection As Global.System.Data.SqlClient.SqlConnection

        Private _commandCollection() As Global.System.Data.SqlClient.SqlCommand

        Private _clearBeforeFill As Boolean

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Sub New()
            MyBase.New()
            Me.ClearBeforeFill = True
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Private ReadOnly Property Adapter() As Global.System.Data.SqlClient.SqlDataAdapter
            Get
                If (Me._adapter Is Nothing) Then
                    Me.InitAdapter()
                End If
                Return Me._adapter
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Friend Property Connection() As Global.System.Data.SqlClient.SqlConnection
            Get
                If (Me._connection Is Nothing) Then
                    Me.InitConnection()
                End If
                Return Me._connection
            End Get
            Set(value As Global.System.Data.SqlClient.SqlConnection)
                Me._connection = value
                If (Not (Me.Adapter.InsertCommand) Is Nothing) Then
                    Me.Adapter.InsertCommand.Connection = value
                End If
                If (Not (Me.Adapter.DeleteCommand) Is Nothing) Then
                    Me.Adapter.DeleteCommand.Connection = value
                End If
                If (Not (Me.Adapter.UpdateCommand) Is Nothing) Then
                    Me.Adapter.UpdateCommand.Connection = value
                End If
                Dim i As Integer = 0
                Do While (i < Me.CommandCollection.Length)
                    If (Not (Me.CommandCollection(i)) Is Nothing) Then
                        CType(Me.CommandCollection(i), Global.System.Data.SqlClient.SqlCommand).Connection = value
                    End If
                    i = (i + 1)
                Loop
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Protected ReadOnly Property CommandCollection() As Global.System.Data.SqlClient.SqlCommand()
            Get
                If (Me._commandCollection Is Nothing) Then
                    Me.InitCommandCollection()
                End If
                Return Me._commandCollection
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property ClearBeforeFill() As Boolean
            Get
                Return Me._clearBeforeFill
            End Get
            Set(value As Boolean)
                Me._clearBeforeFill = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Private Sub InitAdapter()
            Me._adapter = New Global.System.Data.SqlClient.SqlDataAdapter()
            Dim tableMapping As Global.System.Data.Common.DataTableMapping = New Global.System.Data.Common.DataTableMapping()
            tableMapping.SourceTable = "Table"
            tableMapping.DataSetTable = "Reader"
            tableMapping.ColumnMappings.Add("ReaderTag", "ReaderTag")
            tableMapping.ColumnMappings.Add("UnitNo", "UnitNo")
            tableMapping.ColumnMappings.Add("ControllerType", "ControllerType")
            tableMapping.ColumnMappings.Add("Description", "Description")
            tableMapping.ColumnMappings.Add("LockReleaseTime", "LockReleaseTime")
            tableMapping.ColumnMappings.Add("ATZ_LockRelease", "ATZ_LockRelease")
            tableMapping.ColumnMappings.Add("Enable_ATZLR", "Enable_ATZLR")
            tableMapping.ColumnMappings.Add("ATZ_PIN", "ATZ_PIN")
            tableMapping.ColumnMappings.Add("AntiPassback", "AntiPassback")
            tableMapping.ColumnMappings.Add("CardDatabase", "CardDatabase")
            tableMapping.ColumnMappings.Add("CardPIN", "CardPIN")
            tableMapping.ColumnMappings.Add("DoorSensor", "DoorSensor")
            tableMapping.ColumnMappings.Add("EventType", "EventType")
            tableMapping.ColumnMappings.Add("EventDuration", "EventDuration")
            tableMapping.ColumnMappings.Add("KeypadType", "KeypadType")
            tableMapping.ColumnMappings.Add("TermSvrTag", "TermSvrTag")
            tableMapping.ColumnMappings.Add("AreaIn", "AreaIn")
            tableMapping.ColumnMappings.Add("AreaOut", "AreaOut")
            tableMapping.ColumnMappings.Add("CommType", "CommType")
            tableMapping.ColumnMappings.Add("DoorOpenTime", "DoorOpenTime")
            Me._adapter.TableMappings.Add(tableMapping)
            Me._adapter.DeleteCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.DeleteCommand.Connection = Me.Connection
            Me._adapter.DeleteCommand.CommandText = "DELETE FROM [Reader] WHERE (([ReaderTag] = @Original_ReaderTag) AND ([UnitNo] = " & _
                "@Original_UnitNo) AND ([ControllerType] = @Original_ControllerType) AND ((@IsNu" & _
                "ll_Description = 1 AND [Description] IS NULL) OR ([Description] = @Original_Desc" & _
                "ription)) AND ((@IsNull_AreaIn = 1 AND [AreaIn] IS NULL) OR ([AreaIn] = @Origina" & _
                "l_AreaIn)) AND ((@IsNull_AreaOut = 1 AND [AreaOut] IS NULL) OR ([AreaOut] = @Ori" & _
                "ginal_AreaOut)) AND ([LockReleaseTime] = @Original_LockReleaseTime) AND ([ATZ_L" & _
                "ockRelease] = @Original_ATZ_LockRelease) AND ([Enable_ATZLR] = @Original_Enable_" & _
                "ATZLR) AND ([ATZ_PIN] = @Original_ATZ_PIN) AND ([AntiPassback] = @Original_AntiP" & _
                "assback) AND ([CardDatabase] = @Original_CardDatabase) AND ([CardPIN] = @Origina" & _
                "l_CardPIN) AND ([DoorSensor] = @Original_DoorSensor) AND ([EventType] = @Origina" & _
                "l_EventType) AND ([EventDuration] = @Original_EventDuration) AND ([KeypadType] =" & _
                " @Original_KeypadType) AND ([CommType] = @Original_CommType) AND ([DoorOpenTime]" & _
                " = @Original_DoorOpenTime) AND ([TermSvrTag] = @Original_TermSvrTag))"
            Me._adapter.DeleteCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_ReaderTag", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ReaderTag", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_UnitNo", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "UnitNo", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_ControllerType", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ControllerType", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Description", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Description", Global.System.Data.DataRowVersion.Original, True, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Description", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Description", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_AreaIn", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AreaIn", Global.System.Data.DataRowVersion.Original, True, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_AreaIn", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AreaIn", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_AreaOut", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AreaOut", Global.System.Data.DataRowVersion.Original, True, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_AreaOut", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AreaOut", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LockReleaseTime", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LockReleaseTime", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_ATZ_LockRelease", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ATZ_LockRelease", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Enable_ATZLR", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Enable_ATZLR", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_ATZ_PIN", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ATZ_PIN", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_AntiPassback", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AntiPassback", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CardDatabase", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CardDatabase", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CardPIN", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CardPIN", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DoorSensor", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DoorSensor", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_EventType", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "EventType", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_EventDuration", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "EventDuration", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_KeypadType", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "KeypadType", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CommType", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CommType", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DoorOpenTime", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DoorOpenTime", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_TermSvrTag", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "TermSvrTag", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.UpdateCommand.Connection = Me.Connection
            Me._adapter.UpdateCommand.CommandText = "UPDATE [Reader] SET [ReaderTag] = @ReaderTag, [UnitNo] = @UnitNo, [ControllerType" & _
                "] = @ControllerType, [Description] = @Description, [AreaIn] = @AreaIn, [AreaOut]" & _
                " = @AreaOut, [LockReleaseTime] = @LockReleaseTime, [ATZ_LockRelease] = @ATZ_Lock" & _
                "Release, [Enable_ATZLR] = @Enable_ATZLR, [ATZ_PIN] = @ATZ_PIN, [AntiPassback] = " & _
                "@AntiPassback, [CardDatabase] = @CardDatabase, [CardPIN] = @CardPIN, [DoorSensor" & _
                "] = @DoorSensor, [EventType] = @EventType, [EventDuration] = @EventDuration, [Ke" & _
                "ypadType] = @KeypadType, [CommType] = @CommType, [DoorOpenTime] = @DoorOpenTime," & _
                " [TermSvrTag] = @TermSvrTag WHERE (([ReaderTag] = @Original_ReaderTag) AND ([Uni" & _
                "tNo] = @Original_UnitNo) AND ([ControllerType] = @Original_ControllerType) AND (" & _
                "(@IsNull_Description = 1 AND [Description] IS NULL) OR ([Description] = @Origina" & _
                "l_Description)) AND ((@IsNull_AreaIn = 1 AND [AreaIn] IS NULL) OR ([AreaIn] = @O" & _
                "riginal_AreaIn)) AND ((@IsNull_AreaOut = 1 AND [AreaOut] IS NULL) OR ([AreaOut] " & _
                "= @Original_AreaOut)) AND ([LockReleaseTime] = @Original_LockReleaseTime) AND (" & _
                "[ATZ_LockRelease] = @Original_ATZ_LockRelease) AND ([Enable_ATZLR] = @Original_E" & _
                "nable_ATZLR) AND ([ATZ_PIN] = @Original_ATZ_PIN) AND ([AntiPassback] = @Original" & _
                "_AntiPassback) AND ([CardDatabase] = @Original_CardDatabase) AND ([CardPIN] = @O" & _
                "riginal_CardPIN) AND ([DoorSensor] = @Original_DoorSensor) AND ([EventType] = @O" & _
                "riginal_EventType) AND ([EventDuration] = @Original_EventDuration) AND ([KeypadT" & _
                "ype] = @Original_KeypadType) AND ([CommType] = @Original_CommType) AND ([DoorOpe" & _
                "nTime] = @Original_DoorOpenTime) AND ([TermSvrTag] = @Original_TermSvrTag));" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "SELECT ReaderTag, UnitNo, ControllerType, Description, AreaIn, AreaOut, LockReleaseTime," & _
                " ATZ_LockRelease, Enable_ATZLR, ATZ_PIN, AntiPassback, CardDatabase, CardPIN, Do" & _
                "orSensor, EventType, EventDuration, KeypadType, CommType, DoorOpenTime, TermSvrT" & _
                "ag FROM Reader WHERE (ReaderTag = @ReaderTag)"
            Me._adapter.UpdateCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ReaderTag", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ReaderTag", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@UnitNo", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "UnitNo", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ControllerType", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ControllerType", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Description", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Description", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@AreaIn", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AreaIn", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@AreaOut", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AreaOut", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LockReleaseTime", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LockReleaseTime", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ATZ_LockRelease", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ATZ_LockRelease", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Enable_ATZLR", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Enable_ATZLR", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ATZ_PIN", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ATZ_PIN", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@AntiPassback", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AntiPassback", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CardDatabase", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CardDatabase", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CardPIN", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CardPIN", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DoorSensor", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DoorSensor", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@EventType", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "EventType", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@EventDuration", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "EventDuration", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@KeypadType", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "KeypadType", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CommType", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CommType", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DoorOpenTime", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DoorOpenTime", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@TermSvrTag", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "TermSvrTag", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_ReaderTag", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ReaderTag", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_UnitNo", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "UnitNo", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_ControllerType", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ControllerType", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Description", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Description", Global.System.Data.DataRowVersion.Original, True, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Description", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Description", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_AreaIn", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AreaIn", Global.System.Data.DataRowVersion.Original, True, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_AreaIn", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AreaIn", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_AreaOut", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AreaOut", Global.System.Data.DataRowVersion.Original, True, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_AreaOut", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AreaOut", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LockReleaseTime", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LockReleaseTime", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_ATZ_LockRelease", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ATZ_LockRelease", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Enable_ATZLR", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Enable_ATZLR", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_ATZ_PIN", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ATZ_PIN", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_AntiPassback", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AntiPassback", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CardDatabase", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CardDatabase", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CardPIN", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CardPIN", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DoorSensor", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DoorSensor", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_EventType", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "EventType", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_EventDuration", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "EventDuration", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_KeypadType", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "KeypadType", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CommType", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CommType", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DoorOpenTime", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DoorOpenTime", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_TermSvrTag", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "TermSvrTag", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SqlClient.SqlConnection()
            Me._connection.ConnectionString = My.MySettings.Default.VelraVikConnectionString3
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(0) {}
            Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "SELECT     ReaderTag, UnitNo, ControllerType, Description, AreaIn, AreaOut, Lo" & _
                "ckReleaseTime, ATZ_LockRelease, Enable_ATZLR, ATZ_PIN, AntiPassback, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                  " & _
                "    CardDatabase, CardPIN, DoorSensor, EventType, EventDuration, Keyp" & _
                "adType, CommType, DoorOpenTime, TermSvrTag" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "FROM         Reader"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"), _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"), _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, True)> _
        Public Overridable Overloads Function Fill(ByVal dataTable As VelraVikDataSet.ReaderDataTable) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"), _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"), _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.[Select], True)> _
        Public Overridable Overloads Function GetData() As VelraVikDataSet.ReaderDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            Dim dataTable As VelraVikDataSet.ReaderDataTable = New VelraVikDataSet.ReaderDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"), _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")> _
        Public Overridable Overloads Function Update(ByVal dataTable As VelraVikDataSet.ReaderDataTable) As Integer
            Return Me.Adapter.Update(dataTable)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"), _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")> _
        Public Overridable Overloads Function Update(ByVal dataSet As VelraVikDataSet) As Integer
            Return Me.Adapter.Update(dataSet, "Reader")
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"), _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")> _
        Public Overridable Overloads Function Update(ByVal dataRow As Global.System.Data.DataRow) As Integer
            Return Me.Adapter.Update(New Global.System.Data.DataRow() {dataRow})
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"), _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")> _
        Public Overridable Overloads Function Update(ByVal dataRows() As Global.System.Data.DataRow) As Integer
            Return Me.Adapter.Update(dataRows)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"), _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"), _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Delete, True)> _
        Public Overridable Overloads Function Delete(ByVal Original_ReaderTag As String, ByVal Original_UnitNo As String, ByVal Original_ControllerType As String, ByVal Original_Description As String, ByVal Original_AreaIn As String, ByVal Original_AreaOut As String, ByVal Original_LockReleaseTime As String, ByVal Original_ATZ_LockRelease As String, ByVal Original_Enable_ATZLR As String, ByVal Original_ATZ_PIN As String, ByVal Original_AntiPassback As String, ByVal Original_CardDatabase As String, ByVal Original_CardPIN As String, ByVal Original_DoorSensor As String, ByVal Original_EventType As String, ByVal Original_EventDuration As String, ByVal Original_KeypadType As String, ByVal Original_CommType As String, ByVal Original_DoorOpenTime As String, ByVal Original_TermSvrTag As String) As Integer
            If (Original_ReaderTag Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_ReaderTag")
            Else
                Me.Adapter.DeleteCommand.Parameters(0).Value = CType(Original_ReaderTag, String)
            End If
            If (Original_UnitNo Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_UnitNo")
            Else
                Me.Adapter.DeleteCommand.Parameters(1).Value = CType(Original_UnitNo, String)
            End If
            If (Original_ControllerType Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_ControllerType")
            Else
                Me.Adapter.DeleteCommand.Parameters(2).Value = CType(Original_ControllerType, String)
            End If
            If (Original_Description Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(3).Value = CType(1, Object)
                Me.Adapter.DeleteCommand.Parameters(4).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(3).Value = CType(0, Object)
                Me.Adapter.DeleteCommand.Parameters(4).Value = CType(Original_Description, String)
            End If
            If (Original_AreaIn Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(5).Value = CType(1, Object)
                Me.Adapter.DeleteCommand.Parameters(6).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(5).Value = CType(0, Object)
                Me.Adapter.DeleteCommand.Parameters(6).Value = CType(Original_AreaIn, String)
            End If
            If (Original_AreaOut Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(7).Value = CType(1, Object)
                Me.Adapter.DeleteCommand.Parameters(8).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(7).Value = CType(0, Object)
                Me.Adapter.DeleteCommand.Parameters(8).Value = CType(Original_AreaOut, String)
            End If
            If (Original_LockReleaseTime Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_LockReleaseTime")
            Else
                Me.Adapter.DeleteCommand.Parameters(9).Value = CType(Original_LockReleaseTime, String)
            End If
            If (Original_ATZ_LockRelease Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_ATZ_LockRelease")
            Else
                Me.Adapter.DeleteCommand.Parameters(10).Value = CType(Original_ATZ_LockRelease, String)
            End If
            If (Original_Enable_ATZLR Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_Enable_ATZLR")
            Else
                Me.Adapter.DeleteCommand.Parameters(11).Value = CType(Original_Enable_ATZLR, String)
            End If
            If (Original_ATZ_PIN Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_ATZ_PIN")
            Else
                Me.Adapter.DeleteCommand.Parameters(12).Value = CType(Original_ATZ_PIN, String)
            End If
            If (Original_AntiPassback Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_AntiPassback")
            Else
                Me.Adapter.DeleteCommand.Parameters(13).Value = CType(Original_AntiPassback, String)
            End If
            If (Original_CardDatabase Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_CardDatabase")
            Else
                Me.Adapter.DeleteCommand.Parameters(14).Value = CType(Original_CardDatabase, String)
            End If
            If (Original_CardPIN Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_CardPIN")
            Else
                Me.Adapter.DeleteCommand.Parameters(15).Value = CType(Original_CardPIN, String)
            End If
            If (Original_DoorSensor Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_DoorSensor")
            Else
                Me.Adapter.DeleteCommand.Parameters(16).Value = CType(Original_DoorSensor, String)
            End If
            If (Original_EventType Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_EventType")
            Else
                Me.Adapter.DeleteCommand.Parameters(17).Value = CType(Original_EventType, String)
            End If
            If (Original_EventDuration Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_EventDuration")
            Else
                Me.Adapter.DeleteCommand.Parameters(18).Value = CType(Original_EventDuration, String)
            End If
            If (Original_KeypadType Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_KeypadType")
            Else
                Me.Adapter.DeleteCommand.Parameters(19).Value = CType(Original_KeypadType, String)
            End If
            If (Original_CommType Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_CommType")
            Else
                Me.Adapter.DeleteCommand.Parameters(20).Value = CType(Original_CommType, String)
            End If
            If (Original_DoorOpenTime Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_DoorOpenTime")
            Else
                Me.Adapter.DeleteCommand.Parameters(21).Value = CType(Original_DoorOpenTime, String)
            End If
            If (Original_TermSvrTag Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_TermSvrTag")
            Else
                Me.Adapter.DeleteCommand.Parameters(22).Value = CType(Original_TermSvrTag, String)
            End If
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.DeleteCommand.Connection.State
            If ((Me.Adapter.DeleteCommand.Connection.State And Global.System.Data.ConnectionState.Open) _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.DeleteCommand.Connection.Open()
            End If
            Try
                Dim returnValue As Integer = Me.Adapter.DeleteCommand.ExecuteNonQuery
                Return returnValue
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.DeleteCommand.Connection.Close()
                End If
            End Try
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"), _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"), _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Update, True)> _
        Public Overridable Overloads Function Update(ByVal ReaderTag As String, ByVal UnitNo As String, ByVal ControllerType As String, ByVal Description As String, ByVal AreaIn As String, ByVal AreaOut As String, ByVal LockReleaseTime As String, ByVal ATZ_LockRelease As String, ByVal Enable_ATZLR As String, ByVal ATZ_PIN As String, ByVal AntiPassback As String, ByVal CardDatabase As String, ByVal CardPIN As String, ByVal DoorSensor As String, ByVal EventType As String, ByVal EventDuration As String, ByVal KeypadType As String, ByVal CommType As String, ByVal DoorOpenTime As String, ByVal TermSvrTag As String, ByVal Original_ReaderTag As String, ByVal Original_UnitNo As String, ByVal Original_ControllerType As String, ByVal Original_Description As String, ByVal Original_AreaIn As String, ByVal Original_AreaOut As String, ByVal Original_LockReleaseTime As String, ByVal Original_ATZ_LockRelease As String, ByVal Original_Enable_ATZLR As String, ByVal Original_ATZ_PIN As String, ByVal Original_AntiPassback As String, ByVal Original_CardDatabase As String, ByVal Original_CardPIN As String, ByVal Original_DoorSensor As String, ByVal Original_EventType As String, ByVal Original_EventDuration As String, ByVal Original_KeypadType As String, ByVal Original_CommType As String, ByVal Original_DoorOpenTime As String, ByVal Original_TermSvrTag As String) As Integer
            If (ReaderTag Is Nothing) Then
                Throw New Global.System.ArgumentNullException("ReaderTag")
            Else
                Me.Adapter.UpdateCommand.Parameters(0).Value = CType(ReaderTag, String)
            End If
            If (UnitNo Is Nothing) Then
                Throw New Global.System.ArgumentNullException("UnitNo")
            Else
                Me.Adapter.UpdateCommand.Parameters(1).Value = CType(UnitNo, String)
            End If
            If (ControllerType Is Nothing) Then
                Throw New Global.System.ArgumentNullException("ControllerType")
            Else
                Me.Adapter.UpdateCommand.Parameters(2).Value = CType(ControllerType, String)
            End If
            If (Description Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(3).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(3).Value = CType(Description, String)
            End If
            If (AreaIn Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(4).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(4).Value = CType(AreaIn, String)
            End If
            If (AreaOut Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(5).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(5).Value = CType(AreaOut, String)
            End If
            If (LockReleaseTime Is Nothing) Then
                Throw New Global.System.ArgumentNullException("LockReleaseTime")
            Else
                Me.Adapter.UpdateCommand.Parameters(6).Value = CType(LockReleaseTime, String)
            End If
            If (ATZ_LockRelease Is Nothing) Then
                Throw New Global.System.ArgumentNullException("ATZ_LockRelease")
            Else
                Me.Adapter.UpdateCommand.Parameters(7).Value = CType(ATZ_LockRelease, String)
            End If
            If (Enable_ATZLR Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Enable_ATZLR")
            Else
                Me.Adapter.UpdateCommand.Parameters(8).Value = CType(Enable_ATZLR, String)
            End If
            If (ATZ_PIN Is Nothing) Then
                Throw New Global.System.ArgumentNullException("ATZ_PIN")
            Else
                Me.Adapter.UpdateCommand.Parameters(9).Value = CType(ATZ_PIN, String)
            End If
            If (AntiPassback Is Nothing) Then
                Throw New Global.System.ArgumentNullException("AntiPassback")
            Else
                Me.Adapter.UpdateCommand.Parameters(10).Value = CType(AntiPassback, String)
            End If
            If (CardDatabase Is Nothing) Then
                Throw New Global.System.ArgumentNullException("CardDatabase")
            Else
                Me.Adapter.UpdateCommand.Parameters(11).Value = CType(CardDatabase, String)
            End If
            If (CardPIN Is Nothing) Then
                Throw New Global.System.ArgumentNullException("CardPIN")
            Else
                Me.Adapter.UpdateCommand.Parameters(12).Value = CType(CardPIN, String)
            End If
            If (DoorSensor Is Nothing) Then
                Throw New Global.System.ArgumentNullException("DoorSensor")
            Else
                Me.Adapter.UpdateCommand.Parameters(13).Value = CType(DoorSensor, String)
            End If
            If (EventType Is Nothing) Then
                Throw New Global.System.ArgumentNullException("EventType")
            Else
                Me.Adapter.UpdateCommand.Parameters(14).Value = CType(EventType, String)
            End If
            If (EventDuration Is Nothing) Then
                Throw New Global.System.ArgumentNullException("EventDuration")
            Else
                Me.Adapter.UpdateCommand.Parameters(15).Value = CType(EventDuration, String)
            End If
            If (KeypadType Is Nothing) Then
                Throw New Global.System.ArgumentNullException("KeypadType")
            Else
                Me.Adapter.UpdateCommand.Parameters(16).Value = CType(KeypadType, String)
            End If
            If (CommType Is Nothing) Then
                Throw New Global.System.ArgumentNullException("CommType")
            Else
                Me.Adapter.UpdateCommand.Parameters(17).Value = CType(CommType, String)
            End If
            If (DoorOpenTime Is Nothing) Then
                Throw New Global.System.ArgumentNullException("DoorOpenTime")
            Else
                Me.Adapter.UpdateCommand.Parameters(18).Value = CType(DoorOpenTime, String)
            End If
            If (TermSvrTag Is Nothing) Then
                Throw New Global.System.ArgumentNullException("TermSvrTag")
            Else
                Me.Adapter.UpdateCommand.Parameters(19).Value = CType(TermSvrTag, String)
            End If
            If (Original_ReaderTag Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_ReaderTag")
            Else
                Me.Adapter.UpdateCommand.Parameters(20).Value = CType(Original_ReaderTag, String)
            End If
            If (Original_UnitNo Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_UnitNo")
            Else
                Me.Adapter.UpdateCommand.Parameters(21).Value = CType(Original_UnitNo, String)
            End If
            If (Original_ControllerType Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_ControllerType")
            Else
                Me.Adapter.UpdateCommand.Parameters(22).Value = CType(Original_ControllerType, String)
            End If
            If (Original_Description Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(23).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(24).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(23).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(24).Value = CType(Original_Description, String)
            End If
            If (Original_AreaIn Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(25).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(26).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(25).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(26).Value = CType(Original_AreaIn, String)
            End If
            If (Original_AreaOut Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(27).Value = CType(1, Object)
                Me.Adapter.UpdateCommand.Parameters(28).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(27).Value = CType(0, Object)
                Me.Adapter.UpdateCommand.Parameters(28).Value = CType(Original_AreaOut, String)
            End If
            If (Original_LockReleaseTime Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_LockReleaseTime")
            Else
                Me.Adapter.UpdateCommand.Parameters(29).Value = CType(Original_LockReleaseTime, String)
            End If
            If (Original_ATZ_LockRelease Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_ATZ_LockRelease")
            Else
                Me.Adapter.UpdateCommand.Parameters(30).Value = CType(Original_ATZ_LockRelease, String)
            End If
            If (Original_Enable_ATZLR Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_Enable_ATZLR")
            Else
                Me.Adapter.UpdateCommand.Parameters(31).Value = CType(Original_Enable_ATZLR, String)
            End If
            If (Original_ATZ_PIN Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_ATZ_PIN")
            Else
                Me.Adapter.UpdateCommand.Parameters(32).Value = CType(Original_ATZ_PIN, String)
            End If
            If (Original_AntiPassback Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_AntiPassback")
            Else
                Me.Adapter.UpdateCommand.Parameters(33).Value = CType(Original_AntiPassback, String)
            End If
            If (Original_CardDatabase Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_CardDatabase")
            Else
                Me.Adapter.UpdateCommand.Parameters(34).Value = CType(Original_CardDatabase, String)
            End If
            If (Original_CardPIN Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_CardPIN")
            Else
                Me.Adapter.UpdateCommand.Parameters(35).Value = CType(Original_CardPIN, String)
            End If
            If (Original_DoorSensor Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_DoorSensor")
            Else
                Me.Adapter.UpdateCommand.Parameters(36).Value = CType(Original_DoorSensor, String)
            End If
            If (Original_EventType Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_EventType")
            Else
                Me.Adapter.UpdateCommand.Parameters(37).Value = CType(Original_EventType, String)
            End If
            If (Original_EventDuration Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_EventDuration")
            Else
                Me.Adapter.UpdateCommand.Parameters(38).Value = CType(Original_EventDuration, String)
            End If
            If (Original_KeypadType Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_KeypadType")
            Else
                Me.Adapter.UpdateCommand.Parameters(39).Value = CType(Original_KeypadType, String)
            End If
            If (Original_CommType Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_CommType")
            Else
                Me.Adapter.UpdateCommand.Parameters(40).Value = CType(Original_CommType, String)
            End If
            If (Original_DoorOpenTime Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_DoorOpenTime")
            Else
                Me.Adapter.UpdateCommand.Parameters(41).Value = CType(Original_DoorOpenTime, String)
            End If
            If (Original_TermSvrTag Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_TermSvrTag")
            Else
                Me.Adapter.UpdateCommand.Parameters(42).Value = CType(Original_TermSvrTag, String)
            End If
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.UpdateCommand.Connection.State
            If ((Me.Adapter.UpdateCommand.Connection.State And Global.System.Data.ConnectionState.Open) _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.UpdateCommand.Connection.Open()
            End If
            Try
                Dim returnValue As Integer = Me.Adapter.UpdateCommand.ExecuteNonQuery
                Return returnValue
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.UpdateCommand.Connection.Close()
                End If
            End Try
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"), _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"), _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Update, True)> _
        Public Overridable Overloads Function Update(ByVal UnitNo As String, ByVal ControllerType As String, ByVal Description As String, ByVal AreaIn As String, ByVal AreaOut As String, ByVal LockReleaseTime As String, ByVal ATZ_LockRelease As String, ByVal Enable_ATZLR As String, ByVal ATZ_PIN As String, ByVal AntiPassback As String, ByVal CardDatabase As String, ByVal CardPIN As String, ByVal DoorSensor As String, ByVal EventType As String, ByVal EventDuration As String, ByVal KeypadType As String, ByVal CommType As String, ByVal DoorOpenTime As String, ByVal TermSvrTag As String, ByVal Original_ReaderTag As String, ByVal Original_UnitNo As String, ByVal Original_ControllerType As String, ByVal Original_Description As String, ByVal Original_AreaIn As String, ByVal Original_AreaOut As String, ByVal Original_LockReleaseTime As String, ByVal Original_ATZ_LockRelease As String, ByVal Original_Enable_ATZLR As String, ByVal Original_ATZ_PIN As String, ByVal Original_AntiPassback As String, ByVal Original_CardDatabase As String, ByVal Original_CardPIN As String, ByVal Original_DoorSensor As String, ByVal Original_EventType As String, ByVal Original_EventDuration As String, ByVal Original_KeypadType As String, ByVal Original_CommType As String, ByVal Original_DoorOpenTime As String, ByVal Original_TermSvrTag As String) As Integer
            Return Me.Update(Original_ReaderTag, UnitNo, ControllerType, Description, AreaIn, AreaOut, LockReleaseTime, ATZ_LockRelease, Enable_ATZLR, ATZ_PIN, AntiPassback, CardDatabase, CardPIN, DoorSensor, EventType, EventDuration, KeypadType, CommType, DoorOpenTime, TermSvrTag, Original_ReaderTag, Original_UnitNo, Original_ControllerType, Original_Description, Original_AreaIn, Original_AreaOut, Original_LockReleaseTime, Original_ATZ_LockRelease, Original_Enable_ATZLR, Original_ATZ_PIN, Original_AntiPassback, Original_CardDatabase, Original_CardPIN, Original_DoorSensor, Original_EventType, Original_EventDuration, Original_KeypadType, Original_CommType, Original_DoorOpenTime, Original_TermSvrTag)
        End Function
    End Class

End Namespace
