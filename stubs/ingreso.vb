' Stand-in for the application's sign-in, which is not part of this project: ingreso.ashx
' (mapped in src/web.config) puts the user and company given as ?usuario=N&empresa=X into the
' session, as the real sign-in does, and opens default.aspx. It checks no password.
Public Class ingreso
    Implements System.Web.IHttpHandler, System.Web.SessionState.IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements System.Web.IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal p_ctx As System.Web.HttpContext) Implements System.Web.IHttpHandler.ProcessRequest
        p_ctx.Session("id_usuario") = CInt(p_ctx.Request.QueryString("usuario"))
        p_ctx.Session("id_empresa") = p_ctx.Request.QueryString("empresa")
        p_ctx.Response.Redirect("default.aspx")
    End Sub
End Class
