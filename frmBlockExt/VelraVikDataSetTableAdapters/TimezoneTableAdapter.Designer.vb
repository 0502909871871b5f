Namespace VelraVikDataSetTableAdapters
    
    '''<summary>
    '''Represents the connection and commands used to retrieve and save data.
    '''</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true),  _
     Global.System.ComponentModel.DataObjectAttribute(true),  _
     Global.System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner"& _ 
        ", Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"),  _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
    Public Class TimezoneTableAdapter
        Inherits Global.System.ComponentModel.Component
        
        Private WithEvents _adapter As Global.System.Data.SqlClient.SqlDataAdapter
        
        Private _connection As Global.System.Data.SqlClient.SqlConnection
        
        Private _commandCollection() As Global.System.Data.SqlClient.SqlCommand
        
        Private _clearBeforeFill As Boolean
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.ClearBeforeFill = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private ReadOnly Property Adapter() As Global.System.Data.SqlClient.SqlDataAdapter
            Get
                If (Me._adapter Is Nothing) Then
                    Me.InitAdapter
                End If
                Return Me._adapter
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Property Connection() As Global.System.Data.SqlClient.SqlConnection
            Get
                If (Me._connection Is Nothing) Then
                    Me.InitConnection
                End If
                Return Me._connection
            End Get
            Set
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
                        CType(Me.CommandCollection(i),Global.System.Data.SqlClient.SqlCommand).Connection = value
                    End If
                    i = (i + 1)
                Loop
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected ReadOnly Property CommandCollection() As Global.System.Data.SqlClient.SqlCommand()
            Get
                If (Me._commandCollection Is Nothing) Then
                    Me.InitCommandCollection
                End If
                Return Me._commandCollection
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ClearBeforeFill() As Boolean
            Get
                Return Me._clearBeforeFill
            End Get
            Set
                Me._clearBeforeFill = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitAdapter()
            Me._adapter = New Global.System.Data.SqlClient.SqlDataAdapter()
            Dim tableMapping As Global.System.Data.Common.DataTableMapping = New Global.System.Data.Common.DataTableMapping()
            tableMapping.SourceTable = "Table"
            tableMapping.DataSetTable = "Timezone"
            tableMapping.ColumnMappings.Add("TZTag", "TZTag")
            tableMapping.ColumnMappings.Add("MonTmr", "MonTmr")
            tableMapping.ColumnMappings.Add("TueTmr", "TueTmr")
            tableMapping.ColumnMappings.Add("WedTmr", "WedTmr")
            tableMapping.ColumnMappings.Add("ThuTmr", "ThuTmr")
            tableMapping.ColumnMappings.Add("FriTmr", "FriTmr")
            tableMapping.ColumnMappings.Add("SatTmr", "SatTmr")
            tableMapping.ColumnMappings.Add("SunTmr", "SunTmr")
            tableMapping.ColumnMappings.Add("HolTmr", "HolTmr")
            Me._adapter.TableMappings.Add(tableMapping)
            Me._adapter.DeleteCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.DeleteCommand.Connection = Me.Connection
            Me._adapter.DeleteCommand.CommandText = "DELETE FROM [dbo].[Timezone] WHERE (([TZTag] = @Original_TZTag) AND ([MonTmr] = "& _ 
                "@Original_MonTmr) AND ([TueTmr] = @Original_TueTmr) AND ([WedTmr] = @Original_We"& _ 
                "dTmr) AND ([ThuTmr] = @Original_ThuTmr) AND ([FriTmr] = @Original_FriTmr) AND (["& _ 
                "SatTmr] = @Original_SatTmr) AND ([SunTmr] = @Original_SunTmr) AND ([HolTmr] = @O"& _ 
                "riginal_HolTmr))"
            Me._adapter.DeleteCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_TZTag", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "TZTag", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_MonTmr", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MonTmr", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_TueTmr", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "TueTmr", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_WedTmr", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "WedTmr", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_ThuTmr", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ThuTmr", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_FriTmr", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "FriTmr", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SatTmr", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SatTmr", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SunTmr", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SunTmr", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_HolTmr", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "HolTmr", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.InsertCommand.Connection = Me.Connection
            Me._adapter.InsertCommand.CommandText = "INSERT INTO [dbo].[Timezone] ([TZTag], [MonTmr], [TueTmr], [WedTmr], [ThuTmr], ["& _ 
                "FriTmr], [SatTmr], [SunTmr], [HolTmr]) VALUES (@TZTag, @MonTmr, @TueTmr, @WedTmr"& _ 
                ", @ThuTmr, @FriTmr, @SatTmr, @SunTmr, @HolTmr);"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT TZTag, MonTmr, TueTmr, WedTmr, "& _ 
                "ThuTmr, FriTmr, SatTmr, SunTmr, HolTmr FROM Timezone WHERE (TZTag = @TZTag)"
            Me._adapter.InsertCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@TZTag", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "TZTag", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MonTmr", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MonTmr", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@TueTmr", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "TueTmr", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@WedTmr", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "WedTmr", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ThuTmr", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ThuTmr", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@FriTmr", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "FriTmr", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SatTmr", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SatTmr", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SunTmr", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SunTmr", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@HolTmr", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "HolTmr", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.UpdateCommand.Connection = Me.Connection
            Me._adapter.UpdateCommand.CommandText = "UPDATE [dbo].[Timezone] SET [TZTag] = @TZTag, [MonTmr] = @MonTmr, [TueTmr] = @Tu"& _ 
                "eTmr, [WedTmr] = @WedTmr, [ThuTmr] = @ThuTmr, [FriTmr] = @FriTmr, [SatTmr] = @Sa"& _ 
                "tTmr, [SunTmr] = @SunTmr, [HolTmr] = @HolTmr WHERE (([TZTag] = @Original_TZTag) "& _ 
                "AND ([MonTmr] = @Original_MonTmr) AND ([TueTmr] = @Original_TueTmr) AND ([WedTmr"& _ 
                "] = @Original_WedTmr) AND ([ThuTmr] = @Original_ThuTmr) AND ([FriTmr] = @Origina"& _ 
                "l_FriTmr) AND ([SatTmr] = @Original_SatTmr) AND ([SunTmr] = @Original_SunTmr) AN"& _ 
                "D ([HolTmr] = @Original_HolTmr));"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT TZTag, MonTmr, TueTmr, WedTmr, ThuTmr,"& _ 
                " FriTmr, SatTmr, SunTmr, HolTmr FROM Timezone WHERE (TZTag = @TZTag)"
            Me._adapter.UpdateCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@TZTag", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "TZTag", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MonTmr", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MonTmr", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@TueTmr", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "TueTmr", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@WedTmr", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "WedTmr", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ThuTmr", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ThuTmr", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@FriTmr", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "FriTmr", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SatTmr", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SatTmr", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SunTmr", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SunTmr", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@HolTmr", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "HolTmr", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_TZTag", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "TZTag", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_MonTmr", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MonTmr", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_TueTmr", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "TueTmr", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_WedTmr", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "WedTmr", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_ThuTmr", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ThuTmr", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_FriTmr", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "FriTmr", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SatTmr", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SatTmr", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SunTmr", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SunTmr", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_HolTmr", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "HolTmr", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SqlClient.SqlConnection()
            Me._connection.ConnectionString = Global.frmBlockExt.My.MySettings.Default.VelraVikConnectionString
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(0) {}
            Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "SELECT TZTag, MonTmr, TueTmr, WedTmr, ThuTmr, FriTmr, SatTmr, SunTmr, HolTmr FROM"& _ 
                " dbo.Timezone"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As VelraVikDataSet.TimezoneDataTable) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.[Select], true)>  _
        Public Overloads Overridable Function GetData() As VelraVikDataSet.TimezoneDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            Dim dataTable As VelraVikDataSet.TimezoneDataTable = New VelraVikDataSet.TimezoneDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataTable As VelraVikDataSet.TimezoneDataTable) As Integer
            Return Me.Adapter.Update(dataTable)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataSet As VelraVikDataSet) As Integer
            Return Me.Adapter.Update(dataSet, "Timezone")
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataRow As Global.System.Data.DataRow) As Integer
            Return Me.Adapter.Update(New Global.System.Data.DataRow() {dataRow})
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataRows() As Global.System.Data.DataRow) As Integer
            Return Me.Adapter.Update(dataRows)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Delete, true)>  _
        Public Overloads Overridable Function Delete(ByVal Original_TZTag As String, ByVal Original_MonTmr As String, ByVal Original_TueTmr As String, ByVal Original_WedTmr As String, ByVal Original_ThuTmr As String, ByVal Original_FriTmr As String, ByVal Original_SatTmr As String, ByVal Original_SunTmr As String, ByVal Original_HolTmr As String) As Integer
            If (Original_TZTag Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_TZTag")
            Else
                Me.Adapter.DeleteCommand.Parameters(0).Value = CType(Original_TZTag,String)
            End If
            If (Original_MonTmr Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_MonTmr")
            Else
                Me.Adapter.DeleteCommand.Parameters(1).Value = CType(Original_MonTmr,String)
            End If
            If (Original_TueTmr Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_TueTmr")
            Else
                Me.Adapter.DeleteCommand.Parameters(2).Value = CType(Original_TueTmr,String)
            End If
            If (Original_WedTmr Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_WedTmr")
            Else
                Me.Adapter.DeleteCommand.Parameters(3).Value = CType(Original_WedTmr,String)
            End If
            If (Original_ThuTmr Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_ThuTmr")
            Else
                Me.Adapter.DeleteCommand.Parameters(4).Value = CType(Original_ThuTmr,String)
            End If
            If (Original_FriTmr Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_FriTmr")
            Else
                Me.Adapter.DeleteCommand.Parameters(5).Value = CType(Original_FriTmr,String)
            End If
            If (Original_SatTmr Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_SatTmr")
            Else
                Me.Adapter.DeleteCommand.Parameters(6).Value = CType(Original_SatTmr,String)
            End If
            If (Original_SunTmr Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_SunTmr")
            Else
                Me.Adapter.DeleteCommand.Parameters(7).Value = CType(Original_SunTmr,String)
            End If
            If (Original_HolTmr Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_HolTmr")
            Else
                Me.Adapter.DeleteCommand.Parameters(8).Value = CType(Original_HolTmr,String)
            End If
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.DeleteCommand.Connection.State
            If ((Me.Adapter.DeleteCommand.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.DeleteCommand.Connection.Open
            End If
            Try 
                Dim returnValue As Integer = Me.Adapter.DeleteCommand.ExecuteNonQuery
                Return returnValue
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.DeleteCommand.Connection.Close
                End If
            End Try
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Insert, true)>  _
        Public Overloads Overridable Function Insert(ByVal TZTag As String, ByVal MonTmr As String, ByVal TueTmr As String, ByVal WedTmr As String, ByVal ThuTmr As String, ByVal FriTmr As String, ByVal SatTmr As String, ByVal SunTmr As String, ByVal HolTmr As String) As Integer
            If (TZTag Is Nothing) Then
                Throw New Global.System.ArgumentNullException("TZTag")
            Else
                Me.Adapter.InsertCommand.Parameters(0).Value = CType(TZTag,String)
            End If
            If (MonTmr Is Nothing) Then
                Throw New Global.System.ArgumentNullException("MonTmr")
            Else
                Me.Adapter.InsertCommand.Parameters(1).Value = CType(MonTmr,String)
            End If
            If (TueTmr Is Nothing) Then
                Throw New Global.System.ArgumentNullException("TueTmr")
            Else
                Me.Adapter.InsertCommand.Parameters(2).Value = CType(TueTmr,String)
            End If
            If (WedTmr Is Nothing) Then
                Throw New Global.System.ArgumentNullException("WedTmr")
            Else
                Me.Adapter.InsertCommand.Parameters(3).Value = CType(WedTmr,String)
            End If
            If (ThuTmr Is Nothing) Then
                Throw New Global.System.ArgumentNullException("ThuTmr")
            Else
                Me.Adapter.InsertCommand.Parameters(4).Value = CType(ThuTmr,String)
            End If
            If (FriTmr Is Nothing) Then
                Throw New Global.System.ArgumentNullException("FriTmr")
            Else
                Me.Adapter.InsertCommand.Parameters(5).Value = CType(FriTmr,String)
            End If
            If (SatTmr Is Nothing) Then
                Throw New Global.System.ArgumentNullException("SatTmr")
            Else
                Me.Adapter.InsertCommand.Parameters(6).Value = CType(SatTmr,String)
            End If
            If (SunTmr Is Nothing) Then
                Throw New Global.System.ArgumentNullException("SunTmr")
            Else
                Me.Adapter.InsertCommand.Parameters(7).Value = CType(SunTmr,String)
            End If
            If (HolTmr Is Nothing) Then
                Throw New Global.System.ArgumentNullException("HolTmr")
            Else
                Me.Adapter.InsertCommand.Parameters(8).Value = CType(HolTmr,String)
            End If
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.InsertCommand.Connection.State
            If ((Me.Adapter.InsertCommand.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.InsertCommand.Connection.Open
            End If
            Try 
                Dim returnValue As Integer = Me.Adapter.InsertCommand.ExecuteNonQuery
                Return returnValue
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.InsertCommand.Connection.Close
                End If
            End Try
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Update, true)>  _
        Public Overloads Overridable Function Update(ByVal TZTag As String, ByVal MonTmr As String, ByVal TueTmr As String, ByVal WedTmr As String, ByVal ThuTmr As String, ByVal FriTmr As String, ByVal SatTmr As String, ByVal SunTmr As String, ByVal HolTmr As String, ByVal Original_TZTag As String, ByVal Original_MonTmr As String, ByVal Original_TueTmr As String, ByVal Original_WedTmr As String, ByVal Original_ThuTmr As String, ByVal Original_FriTmr As String, ByVal Original_SatTmr As String, ByVal Original_SunTmr As String, ByVal Original_HolTmr As String) As Integer
            If (TZTag Is Nothing) Then
                Throw New Global.System.ArgumentNullException("TZTag")
            Else
                Me.Adapter.UpdateCommand.Parameters(0).Value = CType(TZTag,String)
            End If
            If (MonTmr Is Nothing) Then
                Throw New Global.System.ArgumentNullException("MonTmr")
            Else
                Me.Adapter.UpdateCommand.Parameters(1).Value = CType(MonTmr,String)
            End If
            If (TueTmr Is Nothing) Then
                Throw New Global.System.ArgumentNullException("TueTmr")
            Else
                Me.Adapter.UpdateCommand.Parameters(2).Value = CType(TueTmr,String)
            End If
            If (WedTmr Is Nothing) Then
                Throw New Global.System.ArgumentNullException("WedTmr")
            Else
                Me.Adapter.UpdateCommand.Parameters(3).Value = CType(WedTmr,String)
            End If
            If (ThuTmr Is Nothing) Then
                Throw New Global.System.ArgumentNullException("ThuTmr")
            Else
                Me.Adapter.UpdateCommand.Parameters(4).Value = CType(ThuTmr,String)
            End If
            If (FriTmr Is Nothing) Then
                Throw New Global.System.ArgumentNullException("FriTmr")
            Else
                Me.Adapter.UpdateCommand.Parameters(5).Value = CType(FriTmr,String)
            End If
            If (SatTmr Is Nothing) Then
                Throw New Global.System.ArgumentNullException("SatTmr")
            Else
                Me.Adapter.UpdateCommand.Parameters(6).Value = CType(SatTmr,String)
            End If
            If (SunTmr Is Nothing) Then
                Throw New Global.System.ArgumentNullException("SunTmr")
            Else
                Me.Adapter.UpdateCommand.Parameters(7).Value = CType(SunTmr,String)
            End If
            If (HolTmr Is Nothing) Then
                Throw New Global.System.ArgumentNullException("HolTmr")
            Else
                Me.Adapter.UpdateCommand.Parameters(8).Value = CType(HolTmr,String)
            End If
            If (Original_TZTag Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_TZTag")
            Else
                Me.Adapter.UpdateCommand.Parameters(9).Value = CType(Original_TZTag,String)
            End If
            If (Original_MonTmr Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_MonTmr")
            Else
                Me.Adapter.UpdateCommand.Parameters(10).Value = CType(Original_MonTmr,String)
            End If
            If (Original_TueTmr Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_TueTmr")
            Else
                Me.Adapter.UpdateCommand.Parameters(11).Value = CType(Original_TueTmr,String)
            End If
            If (Original_WedTmr Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_WedTmr")
            Else
                Me.Adapter.UpdateCommand.Parameters(12).Value = CType(Original_WedTmr,String)
            End If
            If (Original_ThuTmr Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_ThuTmr")
            Else
                Me.Adapter.UpdateCommand.Parameters(13).Value = CType(Original_ThuTmr,String)
            End If
            If (Original_FriTmr Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_FriTmr")
            Else
                Me.Adapter.UpdateCommand.Parameters(14).Value = CType(Original_FriTmr,String)
            End If
            If (Original_SatTmr Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_SatTmr")
            Else
                Me.Adapter.UpdateCommand.Parameters(15).Value = CType(Original_SatTmr,String)
            End If
            If (Original_SunTmr Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_SunTmr")
            Else
                Me.Adapter.UpdateCommand.Parameters(16).Value = CType(Original_SunTmr,String)
            End If
            If (Original_HolTmr Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_HolTmr")
            Else
                Me.Adapter.UpdateCommand.Parameters(17).Value = CType(Original_HolTmr,String)
            End If
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.UpdateCommand.Connection.State
            If ((Me.Adapter.UpdateCommand.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.UpdateCommand.Connection.Open
            End If
            Try 
                Dim returnValue As Integer = Me.Adapter.UpdateCommand.ExecuteNonQuery
                Return returnValue
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.UpdateCommand.Connection.Close
                End If
            End Try
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Update, true)>  _
        Public Overloads Overridable Function Update(ByVal MonTmr As String, ByVal TueTmr As String, ByVal WedTmr As String, ByVal ThuTmr As String, ByVal FriTmr As String, ByVal SatTmr As String, ByVal SunTmr As String, ByVal HolTmr As String, ByVal Original_TZTag As String, ByVal Original_MonTmr As String, ByVal Original_TueTmr As String, ByVal Original_WedTmr As String, ByVal Original_ThuTmr As String, ByVal Original_FriTmr As String, ByVal Original_SatTmr As String, ByVal Original_SunTmr As String, ByVal Original_HolTmr As String) As Integer
            Return Me.Update(Original_TZTag, MonTmr, TueTmr, WedTmr, ThuTmr, FriTmr, SatTmr, SunTmr, HolTmr, Original_TZTag, Original_MonTmr, Original_TueTmr, Original_WedTmr, Original_ThuTmr, Original_FriTmr, Original_SatTmr, Original_SunTmr, Original_HolTmr)
        End Function
    End Class
    
End Namespace
