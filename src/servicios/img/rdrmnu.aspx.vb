''' <summary>
''' El destino de los enlaces del menú (?rdr=url&amp;func=nombre&amp;col=color): guarda el elemento
''' en los menús recientes de la sesión y redirige a su url.
''' </summary>
Partial Public Class servicios_img_rdrmnu
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Dim l_dtt As DataTable = samm_web.web.f_dtt_menusRecientes
        Dim l_str_url As String = Request.QueryString("rdr")
        Dim l_row As DataRow
        For l_int_i As Integer = l_dtt.Rows.Count - 1 To 0 Step -1
            If CStr(l_dtt.Rows(l_int_i)("url")) = l_str_url Then l_dtt.Rows.RemoveAt(l_int_i)
        Next
        l_row = l_dtt.NewRow
        l_row("url") = l_str_url
        l_row("nombre") = Request.QueryString("func")
        l_dtt.Rows.InsertAt(l_row, 0)
        Response.Redirect(l_str_url)
    End Sub
End Class
