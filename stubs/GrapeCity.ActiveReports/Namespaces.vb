' Plain stand-in for ActiveReports: namespaces that src/ imports but uses nothing from.
Namespace Export.Excel
    Public NotInheritable Class ExcelExportStandIn
    End Class
End Namespace

Namespace Extensibility
    Public NotInheritable Class ExtensibilityStandIn
    End Class
End Namespace

Namespace LayoutEngine.Common
    Public NotInheritable Class LayoutEngineStandIn
    End Class
End Namespace
