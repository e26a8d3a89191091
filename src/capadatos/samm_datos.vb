Namespace Global.capadatos.samm_datos

    ''' <summary>
    ''' Acceso a la base de datos PostgreSQL de la aplicación, por la cadena de conexión "samm" del
    ''' web.config.
    ''' </summary>
    Public Class Idae

        ''' <summary>
        ''' La fecha y hora como literal SQL, para el texto de los filtros.
        ''' </summary>
        Public Shared Function f_str_fechaBD_hora(ByVal p_dtt_fecha As Date) As String
            Return "'" + p_dtt_fecha.ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture) + "'"
        End Function

        ''' <summary>
        ''' Ejecuta una consulta cuyos valores van como parámetros @p0, @p1...
        ''' </summary>
        Public Shared Function f_dtt_ejecutar(ByVal p_str_sql As String, ByVal ParamArray p_obj_valores() As Object) As DataTable
            Dim l_dtt As New DataTable
            Using l_cnn As New Npgsql.NpgsqlConnection(Configuration.ConfigurationManager.ConnectionStrings("samm").ConnectionString)
                Dim l_cmd As New Npgsql.NpgsqlCommand(p_str_sql, l_cnn)
                For l_int_i As Integer = 0 To p_obj_valores.Length - 1
                    l_cmd.Parameters.AddWithValue("p" + l_int_i.ToString, p_obj_valores(l_int_i))
                Next
                Call New Npgsql.NpgsqlDataAdapter(l_cmd).Fill(l_dtt)
            End Using
            Return l_dtt
        End Function

        ''' <summary>
        ''' Consulta de una tabla: el filtro y el orden son texto SQL del llamador; columnas vacías
        ''' son todas; una empresa no vacía limita las filas a esa empresa.
        ''' </summary>
        Public Shared Function f_dtt_consultar(ByVal p_str_tabla As String, ByVal p_str_filtro As String, ByVal p_str_orden As String, ByVal p_str_columnas As String, ByVal p_str_empresa As String) As DataTable
            Dim l_str_sql As String
            l_str_sql = "select " + IIf(p_str_columnas = "", "*", p_str_columnas) + " from " + p_str_tabla + " where (" + IIf(p_str_filtro = "", "true", p_str_filtro) + ")"
            If p_str_empresa <> "" Then l_str_sql = l_str_sql + " and id_empresa=@p0"
            If p_str_orden <> "" Then l_str_sql = l_str_sql + " order by " + p_str_orden
            If p_str_empresa <> "" Then Return f_dtt_ejecutar(l_str_sql, p_str_empresa)
            Return f_dtt_ejecutar(l_str_sql)
        End Function

    End Class

    Public Class gui_funcionalidad
        Public Shared Function f_dttgui_funcionalidades(ByVal p_str_filtro As String, ByVal p_str_orden As String, ByVal p_str_columnas As String, ByVal p_str_empresa As String) As DataTable
            Return Idae.f_dtt_consultar("gui_funcionalidad", p_str_filtro, p_str_orden, p_str_columnas, p_str_empresa)
        End Function
    End Class

    Public Class seg_perfil_funcionalidad
        Public Shared Function f_dttseg_perfil_funcionalidades(ByVal p_str_filtro As String, ByVal p_str_orden As String, ByVal p_str_columnas As String, ByVal p_str_empresa As String) As DataTable
            Return Idae.f_dtt_consultar("seg_perfil_funcionalidad", p_str_filtro, p_str_orden, p_str_columnas, p_str_empresa)
        End Function
    End Class

    Public Class doc_documentoComentario
        Public Shared Function f_dttdoc_documentoComentarios(ByVal p_str_filtro As String, ByVal p_str_orden As String, ByVal p_str_columnas As String, ByVal p_str_empresa As String) As DataTable
            Return Idae.f_dtt_consultar("doc_documentoComentario", p_str_filtro, p_str_orden, p_str_columnas, p_str_empresa)
        End Function

        ''' <summary>
        ''' Los seguimientos abiertos del usuario, una fila (columna cantidad) por cuenta, en el orden
        ''' vencidos, totales, sin respuesta y con respuesta: por id_usuario con fecha de recordatorio
        ''' pasada, por id_usuario, por id_usuarioOriginal con fecha pasada, por id_usuarioOriginal.
        ''' </summary>
        Public Shared Function f_dtt_totalComentarios(ByVal p_int_id_usuario As Integer) As DataTable
            Dim l_str_condiciones() As String = {"id_usuario=@p0 and fechaRecordar_fh<@p1", "id_usuario=@p0", "id_usuarioOriginal=@p0 and fechaRecordar_fh<@p1", "id_usuarioOriginal=@p0"}
            Dim l_str_sql As String = ""
            For l_int_i As Integer = 0 To l_str_condiciones.Length - 1
                If l_int_i > 0 Then l_str_sql = l_str_sql + " union all "
                l_str_sql = l_str_sql + "select " + l_int_i.ToString + " as orden, count(*) as cantidad from doc_documentoComentario where cerrada=0 and " + l_str_condiciones(l_int_i)
            Next
            Return Idae.f_dtt_ejecutar(l_str_sql + " order by orden", p_int_id_usuario, Now())
        End Function
    End Class

    ''' <summary>
    ''' Un usuario de la aplicación, cargado de la tabla seg_usuario.
    ''' </summary>
    Public Class seg_usuario
        Public a_int_id_perfil As Integer

        ''' <summary>
        ''' Carga el usuario p_int_id; p_int_idUsuario es el usuario que lo pide.
        ''' </summary>
        Public Sub New(ByVal p_int_id As Integer, ByVal p_int_idUsuario As Integer)
            Dim l_dtt As DataTable = Idae.f_dtt_ejecutar("select id_perfil from seg_usuario where id=@p0", p_int_id)
            If l_dtt.Rows.Count > 0 Then a_int_id_perfil = CInt(l_dtt.Rows(0)("id_perfil"))
        End Sub
    End Class

End Namespace
