' Stand-in for the VB runtime's MsgBox, which throws in a web request under Mono
' (TypeInitializationException from WindowsFormsSynchronizationContext): it shows the prompt to the
' person at the browser as an alert of the current page, as the pages' own alerts do, and returns.
Public Module BrowserMsgBox

    Public Function MsgBox(Prompt As Object, Optional Buttons As MsgBoxStyle = MsgBoxStyle.OkOnly, Optional Title As Object = Nothing) As MsgBoxResult
        Dim page As Page = CType(HttpContext.Current.Handler, Page)
        page.ClientScript.RegisterStartupScript(page.GetType(), "MsgBox", "alert(" & HttpUtility.JavaScriptStringEncode(CStr(Prompt), True) & ");", True)
        Return MsgBoxResult.Ok
    End Function

End Module
