''' <summary>
''' Una sesión de navegador contra el sitio de ejemplo (start.sh), firmada con el ingreso de stubs/.
''' </summary>
Public Class Sitio
    Public Const a_str_raiz As String = "http://127.0.0.1:8080/"
    ''' <summary>
    ''' Every request of this instance shares this container, so the session cookie set at sign-in
    ''' carries the user and company to later pages.
    ''' </summary>
    Private ReadOnly a_cck As New CookieContainer

    Public Sub New(ByVal p_int_usuario As Integer, ByVal p_str_empresa As String)
        ' ingreso.ashx puts the user and company in the session and redirects to default.aspx;
        ' f_str_pedir follows the redirect and requires 200, so a failed sign-in fails the
        ' constructor.
        f_str_pedir("ingreso.ashx?usuario=" & p_int_usuario & "&empresa=" & p_str_empresa)
    End Sub

    ''' <summary>
    ''' Pide la dirección (relativa a la raíz) y devuelve el HTML; con p_str_formulario, por POST.
    ''' </summary>
    Public Function f_str_pedir(ByVal p_str_url As String, Optional ByVal p_str_formulario As String = Nothing) As String
        ' True follows redirects, so the HTML returned is that of the final page.
        Using l_rsp = f_rsp_pedir(p_str_url, True, p_str_formulario), l_lector As New IO.StreamReader(l_rsp.GetResponseStream())
            Assert.Equal(HttpStatusCode.OK, l_rsp.StatusCode)
            Return l_lector.ReadToEnd()
        End Using
    End Function

    Public Function f_rsp_pedir(ByVal p_str_url As String, ByVal p_bol_seguir As Boolean, Optional ByVal p_str_formulario As String = Nothing) As HttpWebResponse
        ' Relative addresses such as ../../forms/doc/documento.aspx are resolved against
        ' a_str_raiz.
        Dim l_req = CType(WebRequest.Create(New Uri(New Uri(a_str_raiz), p_str_url)), HttpWebRequest)
        l_req.CookieContainer = a_cck
        ' With False, a redirect comes back as the response itself, carrying its status and
        ' Location header.
        l_req.AllowAutoRedirect = p_bol_seguir
        If p_str_formulario IsNot Nothing Then
            l_req.Method = "POST"
            l_req.ContentType = "application/x-www-form-urlencoded"
            ' The body must be written and the stream closed before GetResponse sends the request.
            Using l_esc As New IO.StreamWriter(l_req.GetRequestStream())
                l_esc.Write(p_str_formulario)
            End Using
        End If
        Return CType(l_req.GetResponse(), HttpWebResponse)
    End Function

    Public Shared Function f_str_campo(ByVal p_str_html As String, ByVal p_str_nombre As String) As String
        ' Matches a field whose id is followed directly by its value, and URL-encodes that value
        ' so it can go into a form body as it is.
        Return WebUtility.UrlEncode(Regex.Match(p_str_html, "id=""" & p_str_nombre & """ value=""([^""]*)""").Groups(1).Value)
    End Function
End Class
