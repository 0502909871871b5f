' The report viewer's designer creates these TableAdapters and sets ClearBeforeFill; its reports
' fill their tables through clsDB instead, so that is all the ones 025 does not hold carry.
Namespace VelraVikDataSetTableAdapters

    <Global.System.ComponentModel.DesignerCategoryAttribute("code"), Global.System.ComponentModel.ToolboxItem(True)>
    Public Class ReaderTimezoneTableAdapter
        Inherits Global.System.ComponentModel.Component
        Public Property ClearBeforeFill As Boolean = True
    End Class

    <Global.System.ComponentModel.DesignerCategoryAttribute("code"), Global.System.ComponentModel.ToolboxItem(True)>
    Public Class AuditTrailTableAdapter
        Inherits Global.System.ComponentModel.Component
        Public Property ClearBeforeFill As Boolean = True
    End Class

    <Global.System.ComponentModel.DesignerCategoryAttribute("code"), Global.System.ComponentModel.ToolboxItem(True)>
    Public Class PositionTableAdapter
        Inherits Global.System.ComponentModel.Component
        Public Property ClearBeforeFill As Boolean = True
    End Class

    <Global.System.ComponentModel.DesignerCategoryAttribute("code"), Global.System.ComponentModel.ToolboxItem(True)>
    Public Class DepartmentTableAdapter
        Inherits Global.System.ComponentModel.Component
        Public Property ClearBeforeFill As Boolean = True
    End Class

    ' The TableAdapters 025 holds for the one DataSet, under the names the report viewer's designer uses.
    <Global.System.ComponentModel.DesignerCategoryAttribute("code"), Global.System.ComponentModel.ToolboxItem(True)>
    Public Class TimeAttd_DailyTableAdapter
        Inherits Global.frmBlockExt.VelraVikDataSetTableAdapters.TimeAttd_DailyTableAdapter
    End Class

    <Global.System.ComponentModel.DesignerCategoryAttribute("code"), Global.System.ComponentModel.ToolboxItem(True)>
    Public Class TimerTableAdapter
        Inherits Global.frmBlockExt.VelraVikDataSetTableAdapters.TimerTableAdapter
    End Class

    <Global.System.ComponentModel.DesignerCategoryAttribute("code"), Global.System.ComponentModel.ToolboxItem(True)>
    Public Class TransRecordTableAdapter
        Inherits Global.System.ComponentModel.Component
        Public Property ClearBeforeFill As Boolean = True
    End Class

    <Global.System.ComponentModel.DesignerCategoryAttribute("code"), Global.System.ComponentModel.ToolboxItem(True)>
    Public Class HolidayTableAdapter
        Inherits Global.System.ComponentModel.Component
        Public Property ClearBeforeFill As Boolean = True
    End Class

    <Global.System.ComponentModel.DesignerCategoryAttribute("code"), Global.System.ComponentModel.ToolboxItem(True)>
    Public Class CardTypeTableAdapter
        Inherits Global.System.ComponentModel.Component
        Public Property ClearBeforeFill As Boolean = True
    End Class

    <Global.System.ComponentModel.DesignerCategoryAttribute("code"), Global.System.ComponentModel.ToolboxItem(True)>
    Public Class TempCardTableAdapter
        Inherits Global.System.ComponentModel.Component
        Public Property ClearBeforeFill As Boolean = True
    End Class

    <Global.System.ComponentModel.DesignerCategoryAttribute("code"), Global.System.ComponentModel.ToolboxItem(True)>
    Public Class CardLocationTableAdapter
        Inherits Global.System.ComponentModel.Component
        Public Property ClearBeforeFill As Boolean = True
    End Class

    <Global.System.ComponentModel.DesignerCategoryAttribute("code"), Global.System.ComponentModel.ToolboxItem(True)>
    Public Class SystemUserTableAdapter
        Inherits Global.System.ComponentModel.Component
        Public Property ClearBeforeFill As Boolean = True
    End Class

    <Global.System.ComponentModel.DesignerCategoryAttribute("code"), Global.System.ComponentModel.ToolboxItem(True)>
    Public Class SystemGroupTableAdapter
        Inherits Global.System.ComponentModel.Component
        Public Property ClearBeforeFill As Boolean = True
    End Class

End Namespace
