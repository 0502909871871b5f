' The report DataSet of fRptViewer: one table per report, holding the columns, in the order, of the
' report's query in fIMXcessModule.8.vb (the viewer merges the query's rows by column name and then
' rewrites cells by position). All columns are String, as the schema keeps them.
<Global.System.ComponentModel.DesignerCategoryAttribute("code"), Global.System.Serializable()>
Partial Public Class dsIMXcess
    Inherits Global.System.Data.DataSet

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "dsIMXcess"
        Me.Tables.Add(New IMX_CardsDataTable())
        Me.Tables.Add(New IMX_BlockCardsDataTable())
        Me.Tables.Add(New IMX_CardsHistoryDataTable())
        Me.Tables.Add(New Registered_CardsDataTable())
        Me.Tables.Add(New Registered_MgmtCardsDataTable())
        Me.Tables.Add(New IMX_FlrSelectionDataTable())
    End Sub

    Public MustInherit Class dsIMXcessTable
        Inherits Global.System.Data.DataTable
        Protected Sub New(ByVal name As String, ByVal columns As String)
            MyBase.New(name)
            For Each c As String In columns.Split(","c)
                Me.Columns.Add(c, GetType(String))
            Next
        End Sub
    End Class

    Public ReadOnly Property IMX_Cards() As IMX_CardsDataTable
        Get
            Return CType(Me.Tables("IMX_Cards"), IMX_CardsDataTable)
        End Get
    End Property

    Public Class IMX_CardsDataTable
        Inherits dsIMXcessTable
        Public Sub New()
            MyBase.New("IMX_Cards", "Issued_Date,Issued_Time,Card_Type,CardNo,Staff_ID,Managed_CardNo,Issued_By")
        End Sub
    End Class

    Public ReadOnly Property IMX_BlockCards() As IMX_BlockCardsDataTable
        Get
            Return CType(Me.Tables("IMX_BlockCards"), IMX_BlockCardsDataTable)
        End Get
    End Property

    Public Class IMX_BlockCardsDataTable
        Inherits dsIMXcessTable
        Public Sub New()
            MyBase.New("IMX_BlockCards", "Blocked_Date,Blocked_Time,Issued_Date,Issued_Time,Card_Type,CardNo,Staff_ID,Issued_By,Blocked_By")
        End Sub
    End Class

    Public ReadOnly Property IMX_CardsHistory() As IMX_CardsHistoryDataTable
        Get
            Return CType(Me.Tables("IMX_CardsHistory"), IMX_CardsHistoryDataTable)
        End Get
    End Property

    Public Class IMX_CardsHistoryDataTable
        Inherits dsIMXcessTable
        Public Sub New()
            MyBase.New("IMX_CardsHistory", "Issued_Date,Issued_Time,Card_Type,CardNo,Staff_ID,Issued_By,Recycled_Date,Recycled_Time,Recycled_By,Blocked_Date,Blocked_Time,Blocked_By,Unblocked_Date,Unblocked_Time,Unblocked_By,Remarks")
        End Sub
    End Class

    Public ReadOnly Property Registered_Cards() As Registered_CardsDataTable
        Get
            Return CType(Me.Tables("Registered_Cards"), Registered_CardsDataTable)
        End Get
    End Property

    Public Class Registered_CardsDataTable
        Inherits dsIMXcessTable
        Public Sub New()
            MyBase.New("Registered_Cards", "CardNo,Staff Name,PostDesc,DeptDesc")
        End Sub
    End Class

    Public ReadOnly Property Registered_MgmtCards() As Registered_MgmtCardsDataTable
        Get
            Return CType(Me.Tables("Registered_MgmtCards"), Registered_MgmtCardsDataTable)
        End Get
    End Property

    Public Class Registered_MgmtCardsDataTable
        Inherits dsIMXcessTable
        Public Sub New()
            MyBase.New("Registered_MgmtCards", "CardNo")
        End Sub
    End Class

    Public ReadOnly Property IMX_FlrSelection() As IMX_FlrSelectionDataTable
        Get
            Return CType(Me.Tables("IMX_FlrSelection"), IMX_FlrSelectionDataTable)
        End Get
    End Property

    Public Class IMX_FlrSelectionDataTable
        Inherits dsIMXcessTable
        Public Sub New()
            MyBase.New("IMX_FlrSelection", "CardNo,StaffName,Flr_Selection")
        End Sub
    End Class
End Class
