' Builds this user control's navigation bar as one HTML string of nested lists, and shows a
' reminder button and a panel of comment counts for the current user. Page_Load registers client
' scripts and calls s_inicializaMenuPrincipal. It then picks which of three reminder buttons is
' visible, based on a query for open comments whose reminder time has passed.
' s_inicializaMenuPrincipal loads the menu rows into the shared field a_dtt_menu, clears the
' active flag where the user's profile lacks permission, and renders the tree from parent id 0
' through the recursive f_str_crearSubmenu. f_bol_tieneHijos, f_str_calcularColor and
' f_str_adecuarItem each overwrite the RowFilter of the DataView they receive, so each one sets
' its own filter before reading. A fixed "recent" menu is put first, and the whole string is added
' to div_menu as a single literal.
Option Explicit On
Imports System.Resources
Imports System.Web.UI

Partial Class controles_samm7_menuM
    Inherits System.Web.UI.UserControl
    Public a_str_buscar As String

    ''' <summary>
    ''' Shared between s_inicializaMenuPrincipal and f_str_crearSubmenu; it must be loaded before
    ''' any submenu is built, because f_str_crearSubmenu reads child rows from it rather than from
    ''' the DataView it is given.
    ''' </summary>
    Dim a_dtt_menu As DataTable
    Public a_str_sitioWeb As String
    Private m_rsm As ResourceManager = New ResourceManager("Resources.res_etiquetas", System.Reflection.Assembly.Load("App_GlobalResources"))

    ''' <summary>
    ''' Queues the client call to s_registrar only on the first request; postbacks do not queue it
    ''' again.
    ''' </summary>
    Protected Sub Page_Init(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Init
        If Not IsPostBack Then
            ScriptManager.RegisterStartupScript(Page, Page.GetType(), "Cargar", "javascript:s_registrar();", True)
        End If
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim l_bol_recordatorios As Boolean
        ' This per-company flag decides whether the reminder query and the reminder scripts run at
        ' all.
        l_bol_recordatorios = samm_logica.Documento.f_bol_usarRecordatorios(samm_web.web.f_str_empresaActual())

        ' The version value is appended as a query string, so the script URL changes whenever the
        ' version changes and browsers fetch the file again.
        ScriptManager.RegisterClientScriptInclude(Page, GetType(Page), "menuF", "../../js/interfaz/menuF.js?" & samm_logica.Aplicacion.f_str_version)
        '-----------------------------------------------------------------
        '                menu principal 
        '-----------------------------------------------------------------
        s_inicializaMenuPrincipal()

        div_menu.Style("display") = ""

        '-----------------------------------------------------------------
        '                botón de recordatorios 
        '-----------------------------------------------------------------
        If l_bol_recordatorios Then
            Dim l_dtt_comentarios As DataTable
            Dim l_int_numcomentarios As Integer
            Dim l_str_filtros As String
            Dim l_int_idUsuario As Integer
            l_int_idUsuario = samm_web.web.f_int_usuarioActual


            ' Selects the current user's comments that are still open (cerrada=0) and whose
            ' reminder time is earlier than now, with the time formatted for the database by
            ' f_str_fechaBD_hora.
            l_str_filtros = "cerrada=0 and " _
            + "id_usuario=" + l_int_idUsuario.ToString + " and " _
            + "fechaRecordar_fh < " + capadatos.samm_datos.Idae.f_str_fechaBD_hora(Now()) + " "

            l_dtt_comentarios = capadatos.samm_datos.doc_documentoComentario.f_dttdoc_documentoComentarios(l_str_filtros, "", "cerrada", samm_web.web.f_str_empresaActual("doc_documentoComentario"))
            l_int_numcomentarios = l_dtt_comentarios.Rows.Count
            ' Only one button ends up visible: bti_recordatorio when at least one overdue reminder
            ' exists, otherwise bti_sinrecordatorio. bti_recordatorioAct is hidden in both
            ' branches.
            If l_int_numcomentarios > 0 Then
                bti_recordatorioAct.Visible = False
                bti_recordatorio.Visible = True
                bti_sinrecordatorio.Visible = False
            Else
                bti_recordatorioAct.Visible = False
                bti_recordatorio.Visible = False
                bti_sinrecordatorio.Visible = True
            End If
            ScriptManager.RegisterClientScriptInclude(Page, GetType(Page), "Grilla", "../../js/interfaz/grilla.js?" & samm_logica.Aplicacion.f_str_version)
            ScriptManager.RegisterClientScriptInclude(Page, GetType(Page), "recordatorios", "../../js/interfaz/Recordatorios.js?" & samm_logica.Aplicacion.f_str_version)
            ScriptManager.RegisterClientScriptInclude(Page, GetType(Page), "General", "../../js/interfaz/general.js?" & samm_logica.Aplicacion.f_str_version)
            If Not IsPostBack Then
                'Resgistrar fechas
                ScriptManager.RegisterClientScriptInclude(Page, GetType(Page), "Fecha", "../../js/Interfaz/fechaAvanzada.js?" & samm_logica.Aplicacion.f_str_version)
                Dim l_page As samm_web.FormularioASPX
                ' The control requires its page to derive from samm_web.FormularioASPX; on any
                ' other page CType throws InvalidCastException.
                l_page = CType(Page, samm_web.FormularioASPX)
                ' The startup script passes the client IDs of the popup's title label and state
                ' field, the "proximoVencer" message and the page key. If the form has no
                ' __VIEWSTATE_INDEX_KEY field, CInt of Nothing yields 0, so the script sets
                ' pagina=0.
                If l_page.popup IsNot Nothing Then
                    ScriptManager.RegisterStartupScript(upl_recordatorio, GetType(Page), "recordatorio", "idtitulo='" + l_page.popup.FindControl("lbl_tituloPopup").ClientID + "';  mensaje='" + samm_web.web.f_str_textoDesdeArchivoRecurso("res_etiquetas_doc", "proximoVencer") + " ';hdd='" + l_page.popup.FindControl("hdd_estadoPop").ClientID + "';pagina=" + CInt(Request.Form("__VIEWSTATE_INDEX_KEY")).ToString + ";", True)
                End If
            Else
                ' On postback, only the page key is sent again to the client, and the same key is
                ' handed to the page's s_paginaComentario.
                ScriptManager.RegisterStartupScript(upl_recordatorio, GetType(Page), "keysPagina", "pagina=" + CInt(Request.Form("__VIEWSTATE_INDEX_KEY")).ToString + ";", True)
                CType(Page, samm_web.FormularioASPX).s_paginaComentario(CType(Request.Form("__VIEWSTATE_INDEX_KEY"), Integer))
            End If
        Else
            ' With reminders switched off, the buttons show the same state as when the query finds
            ' no rows.
            bti_recordatorioAct.Visible = False
            bti_recordatorio.Visible = False
            bti_sinrecordatorio.Visible = True
        End If
    End Sub
    '--------------------------------------------------------------------------
    '                       Crear Menu Principal
    '--------------------------------------------------------------------------
    Public Sub s_inicializaMenuPrincipal()

        ' The profile id of this user decides both permission filtering and whether the top item
        ' with id 2 is shown.
        Dim l_obj_usuario As capadatos.samm_datos.seg_usuario = New capadatos.samm_datos.seg_usuario(samm_web.web.f_int_usuarioActual, samm_web.web.f_int_usuarioActual)
        'Buscar opciones de menú
        a_dtt_menu = capadatos.samm_datos.gui_funcionalidad.f_dttgui_funcionalidades("esmenu=1", "orden", "", "")
        Dim l_dtv_tab As DataView
        ' This view wraps the table as first loaded. The reassignment below does not affect it, so
        ' it still contains the 'gui' rows, but it does see the active flags changed before that
        ' copy.
        l_dtv_tab = New DataView(a_dtt_menu)

        Dim l_lt_literal As LiteralControl
        Dim l_arr_menu As ArrayList
        Dim l_str_menu As String
        Dim vp_Item As DataRow
        Dim l_str_itemCarga As String



        ''--------------Recorrer arreglo para insertar permisos -------------------

        Dim l_dtv_permiso As DataView

        ' Super administrators keep the active flags as loaded. Every other profile has each row's
        ' flag recomputed from its active permission rows.
        If l_obj_usuario.a_int_id_perfil <> samm_logica.Aplicacion.f_int_idPerfilSuperAdministrador Then
            l_dtv_permiso = New DataView(capadatos.samm_datos.seg_perfil_funcionalidad.f_dttseg_perfil_funcionalidades("active=1 and id_perfil=" + l_obj_usuario.a_int_id_perfil.ToString, "", "id_funcionalidad", ""))

            For Each OItem As DataRow In a_dtt_menu.Rows
                ' In the permission table, id_funcionalidad is the menu item's own id. For
                ' example, item 15 filters on id_funcionalidad=15 and stays active only if that
                ' leaves at least one row.
                l_dtv_permiso.RowFilter = "id_funcionalidad=" & OItem("id")
                OItem("active") = l_dtv_permiso.Count > 0
            Next
            ' Copies the table without the rows whose nombreComando is 'gui'. The copy keeps the
            ' updated active flags, and submenus are built from it from here on.
            a_dtt_menu = New DataView(a_dtt_menu, "nombreComando<>'gui'", "", DataViewRowState.CurrentRows).ToTable
        End If

        ''-----------------------------------------------------------------------


        l_arr_menu = f_dtrV_itemsMenu(a_dtt_menu, 0)


        l_str_itemCarga = ""
        l_str_menu = ""

        ' A top-level item is rendered only when it is active and has at least one active child in
        ' l_dtv_tab. Item id 2 is also limited to super administrators.
        For Each vp_Item In l_arr_menu
            l_str_itemCarga = vp_Item("funcionalidad")
            If (vp_Item("active") AndAlso f_bol_tieneHijos(vp_Item("id"), l_dtv_tab)) Then
                If vp_Item("id") <> 2 OrElse l_obj_usuario.a_int_id_perfil = samm_logica.Aplicacion.f_int_idPerfilSuperAdministrador Then
                    ' The colour is looked up three times with the same id and always gives the
                    ' same value. The top item's colour is passed down unchanged to every level
                    ' beneath it.
                    l_str_menu = l_str_menu + "<li class=""menu1""  onmouseout=""f_cambiocolorPriLin(this,'transparent')""  onmouseover=""f_cambiocolorPriLin(this,'" + f_str_calcularColor(vp_Item("id"), l_dtv_tab) + "')"" >" + l_str_itemCarga + " <ul style=""border-color:" + f_str_calcularColor(vp_Item("id"), l_dtv_tab) + """>" + f_str_crearSubmenu(vp_Item("id"), l_dtv_tab, f_str_calcularColor(vp_Item("id"), l_dtv_tab)) + "</ul> </li>"
                End If
            End If
        Next

        ' The recent menu is always placed before the configured items.
        l_str_menu = f_str_construirMenuReciente() + l_str_menu

        l_lt_literal = New LiteralControl
        l_lt_literal.Text = "<ul class=""menu"" style=""display:inline""> " + l_str_menu + " </ul>"
        div_menu.Controls.Add(l_lt_literal)
    End Sub

    ''' <summary>
    ''' Does a linear scan and returns the rows whose parent id equals p_int_idPadre, in the table's
    ''' row order. It returns an empty list when no row matches.
    ''' </summary>
    Private Function f_dtrV_itemsMenu(ByVal p_dtt As DataTable, ByVal p_int_idPadre As Integer) As ArrayList
        f_dtrV_itemsMenu = New ArrayList
        For Each l_row As DataRow In p_dtt.Rows
            If l_row("id_funcionalidad") = p_int_idPadre Then
                f_dtrV_itemsMenu.Add(l_row)
            End If
        Next
    End Function

    ''' <summary>
    ''' Each active child becomes an li holding the output of f_str_adecuarItem plus a nested ul
    ''' built by a recursive call. Recursion stops at rows that no row names as its parent, so the
    ''' parent links must form a tree.
    ''' </summary>
    Public Function f_str_crearSubmenu(ByVal p_str_id_funcionalidad As String, ByRef p_dtv_tab As DataView, ByVal p_str_color As String) As String
        Dim l_str_menu As String
        l_str_menu = ""
        Dim vp_Item As DataRow
        Dim l_arr_menu As ArrayList
        l_arr_menu = f_dtrV_itemsMenu(a_dtt_menu, CType(p_str_id_funcionalidad, Integer))

        If l_arr_menu.Count > 0 Then
            For Each vp_Item In l_arr_menu
                If vp_Item!active Then
                    l_str_menu = l_str_menu + "<li style=""border-color:" + p_str_color + """ onmouseout=""cambiocolor(this,'transparent')""  onmouseover=""cambiocolor(this,'" + p_str_color + "')"" >" + _
                f_str_adecuarItem(vp_Item("funcionalidad"), vp_Item("id"), p_dtv_tab, p_str_color) + "<ul style=""border-color:" + p_str_color + """>" + f_str_crearSubmenu(vp_Item("id"), p_dtv_tab, p_str_color) + "</ul></li>"
                End If
            Next
        End If
        ' Strips the empty lists that leaves produce. For example, a leaf "Clientes" ends as "<li
        ' ...><a ...>Clientes</a></li>" with no trailing "<ul ...></ul>".
        Return l_str_menu.Replace("<ul style=""border-color:" + p_str_color + """></ul>", "")
    End Function

    ''' <summary>
    ''' Uses the row's nombreControl as the colour when it starts with "#". For example, "#3366CC"
    ''' is returned as is, while a value such as "btnX", or an id with no row, gives "#000000". The
    ''' view is left filtered on that id.
    ''' </summary>
    Public Function f_str_calcularColor(ByVal p_str_id_funcionalidad As String, ByRef p_dtv As DataView) As String
        Dim l_str_color As String
        l_str_color = "#000000"
        p_dtv.RowFilter = "id=" & p_str_id_funcionalidad

        If p_dtv.Count > 0 AndAlso p_dtv.Item(0).Item("nombreControl") <> "" AndAlso p_dtv.Item(0).Item("nombreControl").ToString.StartsWith("#") Then
            l_str_color = p_dtv.Item(0).Item("nombreControl")
        End If
        Return l_str_color
    End Function


    ''' <summary>
    ''' Returns the bare name when the id has no row. Otherwise it returns a link to rdrmnu.aspx
    ''' when the row has a url, or a span when it does not. The "_sub" class variants are used when
    ''' the item has active children.
    ''' </summary>
    Public Function f_str_adecuarItem(ByVal p_str_nombre As String, ByVal p_str_id As String, ByRef p_dtv As DataView, ByVal p_str_color As String) As String
        Dim l_str_ItemReturn As String
        Dim l_bol_tienehijos As Boolean
        l_str_ItemReturn = p_str_nombre
        p_dtv.RowFilter = "id=" + p_str_id
        l_bol_tienehijos = False
        If p_dtv.Count > 0 Then
            l_bol_tienehijos = f_bol_tieneHijos(p_str_id, p_dtv)
            ' The filter is set again because f_bol_tieneHijos has just changed it to the child
            ' filter.
            p_dtv.RowFilter = "id=" + p_str_id

            If p_dtv.Item(0).Item("url") <> "" Then
                ' The colour goes into the query string without its "#". For example, "#3366CC"
                ' becomes col=3366CC.
                l_str_ItemReturn = "<a " & IIf(l_bol_tienehijos, "class='menu_link_sub'", "class='menu_link'") & " href='../../servicios/img/rdrmnu.aspx?rdr=" & p_dtv.Item(0).Item("url") & "&func=" & p_dtv.Item(0).Item("funcionalidad") & "&col=" & p_str_color.Replace("#", "") & "'>" & p_str_nombre & "</a>"
            Else
                l_str_ItemReturn = "<span  " & IIf(l_bol_tienehijos, "class='menu_lbl_sub'", "class='menu_lbl'") & " class='menu_lbl'>" & p_str_nombre & "</span> "
            End If
        End If
        Return l_str_ItemReturn
    End Function

    ''' <summary>
    ''' Returns True when any active row names this id as its parent. The view is left filtered to
    ''' those children.
    ''' </summary>
    Public Function f_bol_tieneHijos(ByVal p_str_id_funcionalidad As String, ByRef p_dtv_tab As DataView) As Boolean
        'Verificar si tiene hijos
        p_dtv_tab.RowFilter = "id_funcionalidad=" + p_str_id_funcionalidad + " and active=1"
        If p_dtv_tab.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Builds one top-level li that holds Home, Reports, an optional Follow-ups entry, and then one
    ''' link per row of f_dtt_menusRecientes, in that order.
    ''' </summary>
    Public Function f_str_construirMenuReciente() As String
        Dim l_str_menu As String
        l_str_menu = ""
        Dim l_dtt As DataTable
        Dim l_row As DataRow
        Dim l_str_opcionRecientes As String
        l_dtt = samm_web.web.f_dtt_menusRecientes

        '----------------- opcion de menú por defecto --------------------
        l_str_menu = "<li style=""border-color:" + samm_web.web.f_str_textoDesdeArchivoRecurso("res_etiquetas", "colorMenuRecientes") + """ onmouseout=""cambiocolor(this,'transparent')""   onmouseover=""cambiocolor(this,'#AAAAAA')"">"
        l_str_menu = l_str_menu + "<a class='menu_link' href='../../default.aspx'>" + samm_web.web.f_str_textoDesdeArchivoRecurso("res_etiquetas", "home") + "</a></li>"
        '------------------------------------------------------------------

        '----------------- opcion de reportes --------------------
        l_str_menu = l_str_menu + "<li style=""border-color:" + samm_web.web.f_str_textoDesdeArchivoRecurso("res_etiquetas", "colorMenuRecientes") + """ onmouseout=""cambiocolor(this,'transparent')""   onmouseover=""cambiocolor(this,'#AAAAAA')"">"
        l_str_menu = l_str_menu + "<a class='menu_link' onclick=""javascript: popup_ventanaNuevo('','imp2');return false;"">" + samm_web.web.f_str_textoDesdeArchivoRecurso("res_etiquetas", "reportes") + "</a></li>"
        '------------------------------------------------------------------

        '----------------- Opcion de seguimientos --------------------
        l_str_opcionRecientes = samm_web.web.f_str_textoDesdeArchivoRecurso("res_etiquetas", "seguimientos")

        ' The follow-ups entry is added only when the lookup returns text other than the literal
        ' "etiquetas.seguimientos". The empty branch adds nothing.
        If l_str_opcionRecientes = "etiquetas.seguimientos" Then
        Else
            l_str_menu = l_str_menu + "<li style=""border-color:" + samm_web.web.f_str_textoDesdeArchivoRecurso("res_etiquetas", "colorMenuRecientes") + """ onmouseout=""cambiocolor(this,'transparent')""   onmouseover=""cambiocolor(this,'#AAAAAA')"">"
            l_str_menu = l_str_menu + "<a class='menu_link' href='../../forms/doc/documentoComentario.aspx'>" + samm_web.web.f_str_textoDesdeArchivoRecurso("res_etiquetas", "seguimientos") + "</a></li>"
        End If


        '------------------------------------------------------------------

        For Each l_row In l_dtt.Rows
            l_str_menu = l_str_menu + "<li style=""border-color:" + samm_web.web.f_str_textoDesdeArchivoRecurso("res_etiquetas", "colorMenuRecientes") + """ onmouseout=""cambiocolor(this,'transparent')""   onmouseover=""cambiocolor(this,'#AAAAAA')"">"
            ' Each recent row must supply url and nombre columns. They are written into the HTML
            ' exactly as stored.
            l_str_menu = l_str_menu & ("<a class='menu_link' href='" & l_row("url") & "'>" & l_row("nombre") & "</a></li>")
        Next

        Return "<li style=""border-right-style:solid;border-left-style:solid;""  onmouseout=""f_cambiocolorPriLin(this,'transparent')""  onmouseover=""f_cambiocolorPriLin(this,'" + samm_web.web.f_str_textoDesdeArchivoRecurso("res_etiquetas", "colorMenuRecientes") + "')"">" + samm_web.web.f_str_textoDesdeArchivoRecurso("res_etiquetas", "menuRecientes") + "<ul>" + l_str_menu + "</ul></li>"
    End Function

    ''' <summary>
    ''' Fills the hosting page's popup with a control name, title and parameter, and makes it
    ''' visible. Like Page_Load, it requires a FormularioASPX page, and here the popup must also be
    ''' non-null.
    ''' </summary>
    Private Sub s_activarPopup(ByVal p_str_control As String, ByVal p_str_titulo As String, ByVal p_str_parametro As String)
        Dim l_page As samm_web.FormularioASPX
        l_page = CType(Page, samm_web.FormularioASPX)


        l_page.popup.a_str_titulo = p_str_titulo
        l_page.popup.a_str_control = p_str_control
        l_page.popup.a_str_parametro = p_str_parametro
        l_page.popup.a_bol_mostrarSAMM = True
        l_page.popup.a_bol_visible = True
    End Sub


    ''' <summary>
    ''' f_dtt_totalComentarios must return at least four rows. Rows 0 to 3 map in that order to the
    ''' overdue, total, without-reply and with-reply labels, and fewer rows throw
    ''' IndexOutOfRangeException.
    ''' </summary>
    Protected Sub panelNotificaciones_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles panelNotificaciones.Load
        Dim l_int_idUsuario As Integer
        Dim l_dtt_cantidadComentario As DataTable
        Dim l_str_page As String

        l_int_idUsuario = samm_web.web.f_int_usuarioActual
        l_dtt_cantidadComentario = capadatos.samm_datos.doc_documentoComentario.f_dtt_totalComentarios(l_int_idUsuario)
        lbl_cantidadRecorVencido.Text = CStr(l_dtt_cantidadComentario.Rows(0).Item("cantidad"))
        lbl_cantidadRecorTotales.Text = CStr(l_dtt_cantidadComentario.Rows(1).Item("cantidad"))
        lbl_cantidadRecorSinR.Text = CStr(l_dtt_cantidadComentario.Rows(2).Item("cantidad"))
        lbl_cantidadRecorConR.Text = CStr(l_dtt_cantidadComentario.Rows(3).Item("cantidad"))
        lbl_recordatorioVencido.Text = samm_web.web.f_str_textoDesdeArchivoRecurso("res_etiquetas", "recordaVencidos") + ": "
        lbl_recordatorioTotales.Text = samm_web.web.f_str_textoDesdeArchivoRecurso("res_etiquetas", "recordaTotales") + ": "
        lbl_recordatorioSinR.Text = samm_web.web.f_str_textoDesdeArchivoRecurso("res_etiquetas", "recordaPreguntasSinR") + ": "
        lbl_recordatorioConR.Text = samm_web.web.f_str_textoDesdeArchivoRecurso("res_etiquetas", "recordaPreguntasConR") + ": "

        l_str_page = "documentoComentario"

        ' The counts are read back from the label text, and only nonzero counts get a click
        ' handler. The overdue and without-reply links add the current time as fechaRecordar_fh.
        ' The last two links filter on id_usuarioOriginal instead of id_usuario.
        If CDbl(lbl_cantidadRecorVencido.Text) <> 0 Then
            lbl_cantidadRecorVencido.Attributes.Add("onClick", "window.open('../../forms/doc/" + l_str_page + ".aspx?id_usuario=" + l_int_idUsuario.ToString + "&cerrada=0&fechaRecordar_fh=" + CStr(Now()) + "');")
        End If

        If CDbl(lbl_cantidadRecorTotales.Text) <> 0 Then
            lbl_cantidadRecorTotales.Attributes.Add("onClick", "window.open('../../forms/doc/" + l_str_page + ".aspx?id_usuario=" + l_int_idUsuario.ToString + "&cerrada=0');")
        End If

        If CDbl(lbl_cantidadRecorSinR.Text) <> 0 Then
            lbl_cantidadRecorSinR.Attributes.Add("onClick", "window.open('../../forms/doc/" + l_str_page + ".aspx?id_usuarioOriginal=" + l_int_idUsuario.ToString + "&cerrada=0&fechaRecordar_fh=" + CStr(Now()) + "');")
        End If

        If CDbl(lbl_cantidadRecorConR.Text) <> 0 Then
            lbl_cantidadRecorConR.Attributes.Add("onClick", "window.open('../../forms/doc/" + l_str_page + ".aspx?id_usuarioOriginal=" + l_int_idUsuario.ToString + "&cerrada=0');")
        End If

        ' The underline and pointer style is added to all four counts, including those left
        ' without a click handler.
        lbl_cantidadRecorVencido.Attributes.Add("style", "text-decoration: underline; cursor:pointer;")
        lbl_cantidadRecorTotales.Attributes.Add("style", "text-decoration: underline; cursor:pointer;")
        lbl_cantidadRecorSinR.Attributes.Add("style", "text-decoration: underline; cursor:pointer;")
        lbl_cantidadRecorConR.Attributes.Add("style", "text-decoration: underline; cursor:pointer;")

    End Sub
End Class
