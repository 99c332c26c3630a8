' Stand-in for the AjaxControlToolkit ToolkitScriptManager (the toolkit is not served here): the
' page's script manager, as ASP.NET's own ScriptManager.
Namespace AjaxControlToolkit

    Public Class ToolkitScriptManager
        Inherits System.Web.UI.ScriptManager
    End Class

End Namespace
