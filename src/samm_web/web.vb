Namespace Global.samm_web

    ''' <summary>
    ''' Lo común a las páginas: el usuario y la empresa de la sesión, los textos de los recursos
    ''' globales y los menús recientes.
    ''' </summary>
    Public Module web

        Public Function f_int_usuarioActual() As Integer
            Return CInt(HttpContext.Current.Session("id_usuario"))
        End Function

        ''' <summary>
        ''' La empresa de la sesión, la misma para toda tabla p_str_tabla; "" sin sesión.
        ''' </summary>
        Public Function f_str_empresaActual(Optional ByVal p_str_tabla As String = "") As String
            Return CStr(HttpContext.Current.Session("id_empresa")) + ""
        End Function

        ''' <summary>
        ''' El texto de la clave en App_GlobalResources/p_str_archivo.resx; para una clave que falta,
        ''' "archivo.clave" sin el prefijo "res_" (por ejemplo "etiquetas.seguimientos").
        ''' </summary>
        Public Function f_str_textoDesdeArchivoRecurso(ByVal p_str_archivo As String, ByVal p_str_clave As String) As String
            Dim l_obj_texto As Object = HttpContext.GetGlobalResourceObject(p_str_archivo, p_str_clave)
            If l_obj_texto Is Nothing Then Return p_str_archivo.Replace("res_", "") + "." + p_str_clave
            Return CStr(l_obj_texto)
        End Function

        ''' <summary>
        ''' Los menús recientes de la sesión (columnas url y nombre), el más nuevo primero.
        ''' </summary>
        Public Function f_dtt_menusRecientes() As DataTable
            Dim l_dtt As DataTable = TryCast(HttpContext.Current.Session("menusRecientes"), DataTable)
            If l_dtt Is Nothing Then
                l_dtt = New DataTable
                l_dtt.Columns.Add("url")
                l_dtt.Columns.Add("nombre")
                HttpContext.Current.Session("menusRecientes") = l_dtt
            End If
            Return l_dtt
        End Function

    End Module

    ''' <summary>
    ''' La página base de la aplicación, la que aloja el menú.
    ''' </summary>
    Public Class FormularioASPX
        Inherits System.Web.UI.Page

        ''' <summary>
        ''' El popup de la página: el control popup se asigna aquí al iniciarse; Nothing si no hay.
        ''' </summary>
        Public popup As Global.samm_controles.controles_samm7_popup

        Public a_int_paginaComentario As Integer

        Public Sub s_paginaComentario(ByVal p_int_pagina As Integer)
            a_int_paginaComentario = p_int_pagina
        End Sub

    End Class

End Namespace
