''' <summary>
''' El popup de las páginas: al iniciarse se entrega a su página (FormularioASPX.popup).
''' </summary>
Partial Public Class controles_samm7_popup
    Inherits System.Web.UI.UserControl

    Protected WithEvents lbl_tituloPopup As Label
    Protected WithEvents hdd_estadoPop As HiddenField

    Public a_str_titulo As String
    Public a_str_control As String
    Public a_str_parametro As String
    Public a_bol_mostrarSAMM As Boolean
    Public a_bol_visible As Boolean

    Protected Sub Page_Init(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Init
        CType(Page, samm_web.FormularioASPX).popup = Me
    End Sub
End Class
