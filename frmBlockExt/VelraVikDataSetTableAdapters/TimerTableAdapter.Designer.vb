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
    Public Class TimerTableAdapter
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
            tableMapping.DataSetTable = "Timer"
            tableMapping.ColumnMappings.Add("TimerTag", "TimerTag")
            tableMapping.ColumnMappings.Add("StartTime01", "StartTime01")
            tableMapping.ColumnMappings.Add("EndTime01", "EndTime01")
            tableMapping.ColumnMappings.Add("StartTime02", "StartTime02")
            tableMapping.ColumnMappings.Add("EndTime02", "EndTime02")
            tableMapping.ColumnMappings.Add("StartTime03", "StartTime03")
            tableMapping.ColumnMappings.Add("EndTime03", "EndTime03")
            tableMapping.ColumnMappings.Add("StartTime04", "StartTime04")
            tableMapping.ColumnMappings.Add("EndTime04", "EndTime04")
            Me._adapter.TableMappings.Add(tableMapping)
            Me._adapter.DeleteCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.DeleteCommand.Connection = Me.Connection
            Me._adapter.DeleteCommand.CommandText = "DELETE FROM [dbo].[Timer] WHERE (([TimerTag] = @Original_TimerTag) AND ([StartTim"& _ 
                "e01] = @Original_StartTime01) AND ([EndTime01] = @Original_EndTime01) AND ([Star"& _ 
                "tTime02] = @Original_StartTime02) AND ([EndTime02] = @Original_EndTime02) AND (["& _ 
                "StartTime03] = @Original_StartTime03) AND ([EndTime03] = @Original_EndTime03) AN"& _ 
                "D ([StartTime04] = @Original_StartTime04) AND ([EndTime04] = @Original_EndTime04"& _ 
                "))"
            Me._adapter.DeleteCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_TimerTag", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "TimerTag", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_StartTime01", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "StartTime01", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_EndTime01", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "EndTime01", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_StartTime02", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "StartTime02", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_EndTime02", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "EndTime02", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_StartTime03", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "StartTime03", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_EndTime03", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "EndTime03", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_StartTime04", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "StartTime04", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_EndTime04", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "EndTime04", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.InsertCommand.Connection = Me.Connection
            Me._adapter.InsertCommand.CommandText = "INSERT INTO [dbo].[Timer] ([TimerTag], [StartTime01], [EndTime01], [StartTime02],"& _ 
                " [EndTime02], [StartTime03], [EndTime03], [StartTime04], [EndTime04]) VALUES (@T"& _ 
                "imerTag, @StartTime01, @EndTime01, @StartTime02, @EndTime02, @StartTime03, @EndT"& _ 
                "ime03, @StartTime04, @EndTime04);"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
                "SELECT TimerTag, StartTime01, EndTime01, StartTime02, EndTime02, StartTime03, En"& _ 
                "dTime03, StartTime04, EndTime04 FROM Timer WHERE (TimerTag = @TimerTag)"
            Me._adapter.InsertCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@TimerTag", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "TimerTag", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@StartTime01", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "StartTime01", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@EndTime01", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "EndTime01", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@StartTime02", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "StartTime02", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@EndTime02", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "EndTime02", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@StartTime03", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "StartTime03", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@EndTime03", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "EndTime03", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@StartTime04", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "StartTime04", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@EndTime04", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "EndTime04", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.UpdateCommand.Connection = Me.Connection
            Me._adapter.UpdateCommand.CommandText = "UPDATE [dbo].[Timer] SET [TimerTag] = @TimerTag, [StartTime01] = @StartTime01, [E"& _ 
                "ndTime01] = @EndTime01, [StartTime02] = @StartTime02, [EndTime02] = @EndTime02, "& _ 
                "[StartTime03] = @StartTime03, [EndTime03] = @EndTime03, [StartTime04] = @StartTi"& _ 
                "me04, [EndTime04] = @EndTime04 WHERE (([TimerTag] = @Original_TimerTag) AND ([St"& _ 
                "artTime01] = @Original_StartTime01) AND ([EndTime01] = @Original_EndTime01) AND "& _ 
                "([StartTime02] = @Original_StartTime02) AND ([EndTime02] = @Original_EndTime02) "& _ 
                "AND ([StartTime03] = @Original_StartTime03) AND ([EndTime03] = @Original_EndTime"& _ 
                "03) AND ([StartTime04] = @Original_StartTime04) AND ([EndTime04] = @Original_End"& _ 
                "Time04));"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT TimerTag, StartTime01, EndTi"& _ 
                "me01, StartTime02, EndTime02, StartTime03, EndTime03, StartTime04, EndTime04 FRO"& _ 
                "M Timer WHERE (TimerTag = @TimerTag)"
            Me._adapter.UpdateCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@TimerTag", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "TimerTag", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@StartTime01", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "StartTime01", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@EndTime01", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "EndTime01", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@StartTime02", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "StartTime02", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@EndTime02", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "EndTime02", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@StartTime03", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "StartTime03", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@EndTime03", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "EndTime03", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@StartTime04", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "StartTime04", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@EndTime04", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "EndTime04", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_TimerTag", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "TimerTag", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_StartTime01", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "StartTime01", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_EndTime01", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "EndTime01", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_StartTime02", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "StartTime02", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_EndTime02", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "EndTime02", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_StartTime03", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "StartTime03", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_EndTime03", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "EndTime03", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_StartTime04", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "StartTime04", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_EndTime04", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "EndTime04", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SqlClient.SqlConnection()
            Me._connection.ConnectionString = My.MySettings.Default.VelraVikConnectionString
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(0) {}
            Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "SELECT TimerTag, StartTime01, EndTime01, StartTime02, EndTime02, StartTime03, End"& _ 
                "Time03, StartTime04, EndTime04 FROM dbo.Timer"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As VelraVikDataSet.TimerDataTable) As Integer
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
        Public Overloads Overridable Function GetData() As VelraVikDataSet.TimerDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            Dim dataTable As VelraVikDataSet.TimerDataTable = New VelraVikDataSet.TimerDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataTable As VelraVikDataSet.TimerDataTable) As Integer
            Return Me.Adapter.Update(dataTable)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataSet As VelraVikDataSet) As Integer
            Return Me.Adapter.Update(dataSet, "Timer")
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
        Public Overloads Overridable Function Delete(ByVal Original_TimerTag As String, ByVal Original_StartTime01 As String, ByVal Original_EndTime01 As String, ByVal Original_StartTime02 As String, ByVal Original_EndTime02 As String, ByVal Original_StartTime03 As String, ByVal Original_EndTime03 As String, ByVal Original_StartTime04 As String, ByVal Original_EndTime04 As String) As Integer
            If (Original_TimerTag Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_TimerTag")
            Else
                Me.Adapter.DeleteCommand.Parameters(0).Value = CType(Original_TimerTag,String)
            End If
            If (Original_StartTime01 Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_StartTime01")
            Else
                Me.Adapter.DeleteCommand.Parameters(1).Value = CType(Original_StartTime01,String)
            End If
            If (Original_EndTime01 Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_EndTime01")
            Else
                Me.Adapter.DeleteCommand.Parameters(2).Value = CType(Original_EndTime01,String)
            End If
            If (Original_StartTime02 Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_StartTime02")
            Else
                Me.Adapter.DeleteCommand.Parameters(3).Value = CType(Original_StartTime02,String)
            End If
            If (Original_EndTime02 Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_EndTime02")
            Else
                Me.Adapter.DeleteCommand.Parameters(4).Value = CType(Original_EndTime02,String)
            End If
            If (Original_StartTime03 Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_StartTime03")
            Else
                Me.Adapter.DeleteCommand.Parameters(5).Value = CType(Original_StartTime03,String)
            End If
            If (Original_EndTime03 Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_EndTime03")
            Else
                Me.Adapter.DeleteCommand.Parameters(6).Value = CType(Original_EndTime03,String)
            End If
            If (Original_StartTime04 Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_StartTime04")
            Else
                Me.Adapter.DeleteCommand.Parameters(7).Value = CType(Original_StartTime04,String)
            End If
            If (Original_EndTime04 Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_EndTime04")
            Else
                Me.Adapter.DeleteCommand.Parameters(8).Value = CType(Original_EndTime04,String)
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
        Public Overloads Overridable Function Insert(ByVal TimerTag As String, ByVal StartTime01 As String, ByVal EndTime01 As String, ByVal StartTime02 As String, ByVal EndTime02 As String, ByVal StartTime03 As String, ByVal EndTime03 As String, ByVal StartTime04 As String, ByVal EndTime04 As String) As Integer
            If (TimerTag Is Nothing) Then
                Throw New Global.System.ArgumentNullException("TimerTag")
            Else
                Me.Adapter.InsertCommand.Parameters(0).Value = CType(TimerTag,String)
            End If
            If (StartTime01 Is Nothing) Then
                Throw New Global.System.ArgumentNullException("StartTime01")
            Else
                Me.Adapter.InsertCommand.Parameters(1).Value = CType(StartTime01,String)
            End If
            If (EndTime01 Is Nothing) Then
                Throw New Global.System.ArgumentNullException("EndTime01")
            Else
                Me.Adapter.InsertCommand.Parameters(2).Value = CType(EndTime01,String)
            End If
            If (StartTime02 Is Nothing) Then
                Throw New Global.System.ArgumentNullException("StartTime02")
            Else
                Me.Adapter.InsertCommand.Parameters(3).Value = CType(StartTime02,String)
            End If
            If (EndTime02 Is Nothing) Then
                Throw New Global.System.ArgumentNullException("EndTime02")
            Else
                Me.Adapter.InsertCommand.Parameters(4).Value = CType(EndTime02,String)
            End If
            If (StartTime03 Is Nothing) Then
                Throw New Global.System.ArgumentNullException("StartTime03")
            Else
                Me.Adapter.InsertCommand.Parameters(5).Value = CType(StartTime03,String)
            End If
            If (EndTime03 Is Nothing) Then
                Throw New Global.System.ArgumentNullException("EndTime03")
            Else
                Me.Adapter.InsertCommand.Parameters(6).Value = CType(EndTime03,String)
            End If
            If (StartTime04 Is Nothing) Then
                Throw New Global.System.ArgumentNullException("StartTime04")
            Else
                Me.Adapter.InsertCommand.Parameters(7).Value = CType(StartTime04,String)
            End If
            If (EndTime04 Is Nothing) Then
                Throw New Global.System.ArgumentNullException("EndTime04")
            Else
                Me.Adapter.InsertCommand.Parameters(8).Value = CType(EndTime04,String)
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
        Public Overloads Overridable Function Update(ByVal TimerTag As String, ByVal StartTime01 As String, ByVal EndTime01 As String, ByVal StartTime02 As String, ByVal EndTime02 As String, ByVal StartTime03 As String, ByVal EndTime03 As String, ByVal StartTime04 As String, ByVal EndTime04 As String, ByVal Original_TimerTag As String, ByVal Original_StartTime01 As String, ByVal Original_EndTime01 As String, ByVal Original_StartTime02 As String, ByVal Original_EndTime02 As String, ByVal Original_StartTime03 As String, ByVal Original_EndTime03 As String, ByVal Original_StartTime04 As String, ByVal Original_EndTime04 As String) As Integer
            If (TimerTag Is Nothing) Then
                Throw New Global.System.ArgumentNullException("TimerTag")
            Else
                Me.Adapter.UpdateCommand.Parameters(0).Value = CType(TimerTag,String)
            End If
            If (StartTime01 Is Nothing) Then
                Throw New Global.System.ArgumentNullException("StartTime01")
            Else
                Me.Adapter.UpdateCommand.Parameters(1).Value = CType(StartTime01,String)
            End If
            If (EndTime01 Is Nothing) Then
                Throw New Global.System.ArgumentNullException("EndTime01")
            Else
                Me.Adapter.UpdateCommand.Parameters(2).Value = CType(EndTime01,String)
            End If
            If (StartTime02 Is Nothing) Then
                Throw New Global.System.ArgumentNullException("StartTime02")
            Else
                Me.Adapter.UpdateCommand.Parameters(3).Value = CType(StartTime02,String)
            End If
            If (EndTime02 Is Nothing) Then
                Throw New Global.System.ArgumentNullException("EndTime02")
            Else
                Me.Adapter.UpdateCommand.Parameters(4).Value = CType(EndTime02,String)
            End If
            If (StartTime03 Is Nothing) Then
                Throw New Global.System.ArgumentNullException("StartTime03")
            Else
                Me.Adapter.UpdateCommand.Parameters(5).Value = CType(StartTime03,String)
            End If
            If (EndTime03 Is Nothing) Then
                Throw New Global.System.ArgumentNullException("EndTime03")
            Else
                Me.Adapter.UpdateCommand.Parameters(6).Value = CType(EndTime03,String)
            End If
            If (StartTime04 Is Nothing) Then
                Throw New Global.System.ArgumentNullException("StartTime04")
            Else
                Me.Adapter.UpdateCommand.Parameters(7).Value = CType(StartTime04,String)
            End If
            If (EndTime04 Is Nothing) Then
                Throw New Global.System.ArgumentNullException("EndTime04")
            Else
                Me.Adapter.UpdateCommand.Parameters(8).Value = CType(EndTime04,String)
            End If
            If (Original_TimerTag Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_TimerTag")
            Else
                Me.Adapter.UpdateCommand.Parameters(9).Value = CType(Original_TimerTag,String)
            End If
            If (Original_StartTime01 Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_StartTime01")
            Else
                Me.Adapter.UpdateCommand.Parameters(10).Value = CType(Original_StartTime01,String)
            End If
            If (Original_EndTime01 Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_EndTime01")
            Else
                Me.Adapter.UpdateCommand.Parameters(11).Value = CType(Original_EndTime01,String)
            End If
            If (Original_StartTime02 Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_StartTime02")
            Else
                Me.Adapter.UpdateCommand.Parameters(12).Value = CType(Original_StartTime02,String)
            End If
            If (Original_EndTime02 Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_EndTime02")
            Else
                Me.Adapter.UpdateCommand.Parameters(13).Value = CType(Original_EndTime02,String)
            End If
            If (Original_StartTime03 Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_StartTime03")
            Else
                Me.Adapter.UpdateCommand.Parameters(14).Value = CType(Original_StartTime03,String)
            End If
            If (Original_EndTime03 Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_EndTime03")
            Else
                Me.Adapter.UpdateCommand.Parameters(15).Value = CType(Original_EndTime03,String)
            End If
            If (Original_StartTime04 Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_StartTime04")
            Else
                Me.Adapter.UpdateCommand.Parameters(16).Value = CType(Original_StartTime04,String)
            End If
            If (Original_EndTime04 Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_EndTime04")
            Else
                Me.Adapter.UpdateCommand.Parameters(17).Value = CType(Original_EndTime04,String)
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
        Public Overloads Overridable Function Update(ByVal StartTime01 As String, ByVal EndTime01 As String, ByVal StartTime02 As String, ByVal EndTime02 As String, ByVal StartTime03 As String, ByVal EndTime03 As String, ByVal StartTime04 As String, ByVal EndTime04 As String, ByVal Original_TimerTag As String, ByVal Original_StartTime01 As String, ByVal Original_EndTime01 As String, ByVal Original_StartTime02 As String, ByVal Original_EndTime02 As String, ByVal Original_StartTime03 As String, ByVal Original_EndTime03 As String, ByVal Original_StartTime04 As String, ByVal Original_EndTime04 As String) As Integer
            Return Me.Update(Original_TimerTag, StartTime01, EndTime01, StartTime02, EndTime02, StartTime03, EndTime03, StartTime04, EndTime04, Original_TimerTag, Original_StartTime01, Original_EndTime01, Original_StartTime02, Original_EndTime02, Original_StartTime03, Original_EndTime03, Original_StartTime04, Original_EndTime04)
        End Function
    End Class
    
End Namespace
