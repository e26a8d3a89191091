Namespace Global.samm_logica

    Public Class Aplicacion

        ''' <summary>
        ''' La versión de la aplicación, la de su ensamblado.
        ''' </summary>
        Public Shared Function f_str_version() As String
            Return GetType(Aplicacion).Assembly.GetName().Version.ToString
        End Function

        ''' <summary>
        ''' El perfil de super administrador, del ajuste idPerfilSuperAdministrador del web.config.
        ''' </summary>
        Public Shared Function f_int_idPerfilSuperAdministrador() As Integer
            Return CInt(Configuration.ConfigurationManager.AppSettings("idPerfilSuperAdministrador"))
        End Function

    End Class

    Public Class Documento

        ''' <summary>
        ''' Si la empresa usa recordatorios (seg_empresa.usarRecordatorios).
        ''' </summary>
        Public Shared Function f_bol_usarRecordatorios(ByVal p_str_empresa As String) As Boolean
            Return capadatos.samm_datos.Idae.f_dtt_ejecutar("select id_empresa from seg_empresa where usarRecordatorios=1 and id_empresa=@p0", p_str_empresa).Rows.Count > 0
        End Function

    End Class

End Namespace
