''' <summary>
''' Los trabajos del menú, por el HTML de default.aspx. Datos de ejemplo de db/samm.sql: admin (1,
''' super administrador) y ana (2, perfil común) en E1, que usa recordatorios; luis (3) en E2, que no.
''' </summary>
Public Class MenuMPruebas

    <Fact>
    Public Sub MenuPrincipal_porPermisosDelPerfil()
        ' Ana (2, common profile, company E1) must see only the menus her profile grants:
        ' Seguridad with Usuarios and Perfiles, and Documentos.
        Dim l_str_html = New Sitio(2, "E1").f_str_pedir("default.aspx")
        ' Each first-level menu carries its colour in the hover handler, and the same colour,
        ' without the #, is repeated as col in the links of its submenu.
        Assert.Contains("f_cambiocolorPriLin(this,'#3366CC')"" >Seguridad", l_str_html)
        Assert.Contains("rdrmnu.aspx?rdr=../../forms/seg/usuario.aspx&func=Usuarios&col=3366CC'>Usuarios</a>", l_str_html)
        Assert.Contains("class='menu_lbl_sub' class='menu_lbl'>Perfiles</span>", l_str_html)
        Assert.Contains("f_cambiocolorPriLin(this,'#000000')"" >Documentos", l_str_html)
        Assert.Contains("&func=Documento&col=000000'>", l_str_html)
        ' DoesNotContain scans the whole page, so these words must appear nowhere in it, not only
        ' in the menu.
        For Each l_str_oculto In {"Permisos", "Archivo", "Limpiar", "Administración", "Indicadores"}
            Assert.DoesNotContain(l_str_oculto, l_str_html)
        Next

        ' Admin (1, super administrator) also gets the Administración menu with Limpiar caché and
        ' Permisos, but Archivo and Indicadores stay hidden for him too.
        l_str_html = New Sitio(1, "E1").f_str_pedir("default.aspx")
        Assert.Contains(">Administración <ul", l_str_html)
        Assert.Contains(">Limpiar caché</a>", l_str_html)
        Assert.Contains(">Permisos</a>", l_str_html)
        Assert.DoesNotContain("Archivo", l_str_html)
        Assert.DoesNotContain("Indicadores", l_str_html)
    End Sub

    <Fact>
    Public Sub MenuReciente_guardaLoAbiertoDesdeElMenu()
        Dim l_sit As New Sitio(2, "E1")
        Dim l_str_html = l_sit.f_str_pedir("default.aspx")
        ' Before anything is opened through the menu, Recientes lists exactly Inicio, Reportes and
        ' Seguimientos, in that order.
        Assert.Matches(">Recientes<ul><li[^>]*><a class='menu_link' href='../../default.aspx'>Inicio</a></li><li[^>]*><a [^>]*>Reportes</a></li><li[^>]*><a [^>]*documentoComentario.aspx'>Seguimientos</a></li></ul>", l_str_html)

        Dim l_str_enlace = Regex.Match(l_str_html, "href='([^']*rdrmnu.aspx[^']*func=Documento[^']*)'").Groups(1).Value
        ' False keeps the redirect from being followed, so the 302 from rdrmnu.aspx and its
        ' Location header can be checked.
        Using l_rsp = l_sit.f_rsp_pedir(l_str_enlace, False)
            Assert.Equal(Net.HttpStatusCode.Found, l_rsp.StatusCode)
            Assert.EndsWith("/forms/doc/documento.aspx", l_rsp.Headers("Location"))
        End Using
        ' The same Sitio keeps the session cookie, so the next page shows Documento, stored in the
        ' session by rdrmnu.aspx, after the three earlier entries.
        Assert.Contains("Seguimientos</a></li><li style=""border-color:#AAAAAA"" onmouseout=""cambiocolor(this,'transparent')""   onmouseover=""cambiocolor(this,'#AAAAAA')""><a class='menu_link' href='../../forms/doc/documento.aspx'>Documento</a></li></ul>", l_sit.f_str_pedir("default.aspx"))
    End Sub

    <Fact>
    Public Sub Recordatorio_imagenPorEmpresaYVencidos()
        Dim l_str_html = New Sitio(1, "E1").f_str_pedir("default.aspx")
        ' E1 uses reminders and admin has overdue follow-ups, so the active image and its script
        ' both appear.
        Assert.Matches("<img id=""\w+_bti_recordatorio""", l_str_html)
        Assert.DoesNotContain("bti_sinrecordatorio", l_str_html)
        Assert.Contains("js/interfaz/Recordatorios.js?", l_str_html)

        ' Ana is in E1 too, so her plain image shows the company setting alone is not enough;
        ' luis's company E2 does not use reminders at all.
        For Each l_str_html In {New Sitio(2, "E1").f_str_pedir("default.aspx"), New Sitio(3, "E2").f_str_pedir("default.aspx")}
            Assert.Matches("<img id=""\w+_bti_sinrecordatorio""", l_str_html)
            ' \W requires the id to end right after recordatorio, so bti_recordatorioAct is not
            ' matched here and is checked on its own on the next line.
            Assert.DoesNotMatch("bti_recordatorio\W", l_str_html)
            Assert.DoesNotContain("bti_recordatorioAct", l_str_html)
        Next
        ' After the loop, l_str_html holds the last page, luis's, so only his page is checked for
        ' the script.
        Assert.DoesNotContain("Recordatorios.js", l_str_html)
    End Sub

    <Fact>
    Public Sub Popup_variablesYPaginaEnPostback()
        Dim l_sit As New Sitio(1, "E1")
        Dim l_str_html = l_sit.f_str_pedir("default.aspx")
        ' The popup's script variables use the client ids under pop_principal, and pagina starts
        ' at 0 on a first GET.
        Assert.Contains("idtitulo='pop_principal_lbl_tituloPopup';  mensaje='Seguimientos próximos a vencer ';hdd='pop_principal_hdd_estadoPop';pagina=0;", l_str_html)

        ' Posting back the page's own __VIEWSTATE and __EVENTVALIDATION makes a valid postback;
        ' __VIEWSTATE_INDEX_KEY=7 is expected to come back as pagina.
        l_str_html = l_sit.f_str_pedir("default.aspx", "__VIEWSTATE=" & Sitio.f_str_campo(l_str_html, "__VIEWSTATE") & "&__EVENTVALIDATION=" & Sitio.f_str_campo(l_str_html, "__EVENTVALIDATION") & "&__VIEWSTATE_INDEX_KEY=7")
        Assert.Contains("pagina=7;", l_str_html)
        ' On postback, the popup's title and message variables are not written again.
        Assert.DoesNotContain("idtitulo", l_str_html)
    End Sub

    <Fact>
    Public Sub Notificaciones_cuentasYEnlaces()
        Dim l_str_html = New Sitio(1, "E1").f_str_pedir("default.aspx")
        ' Group 1 is the label, group 2 the optional onClick and group 3 the count; the four rows
        ' follow the order of f_dtt_totalComentarios, and =1 in each filter is admin's id.
        Dim l_mtc = Regex.Matches(l_str_html, "_lbl_recordatorio\w+"">([^<]*)</span><span id=""\w+_lbl_cantidadRecor\w+""( onClick=""[^""]*"")?[^>]*>(\d+)</span>")
        ' Cada cuenta con su etiqueta y, si no es cero, el filtro de la lista que abre.
        Assert.Equal({"Vencidos: 2 id_usuario=1&amp;cerrada=0&amp;fechaRecordar_fh",
                      "Totales: 3 id_usuario=1&amp;cerrada=0",
                      "Preguntas sin respuesta: 0 ",
                      "Preguntas con respuesta: 1 id_usuarioOriginal=1&amp;cerrada=0"},
                     l_mtc.Cast(Of Match).Select(Function(m) m.Groups(1).Value & m.Groups(3).Value & " " & Regex.Match(m.Groups(2).Value, "\?([^=]+=1&amp;cerrada=0(&amp;fechaRecordar_fh)?)").Groups(1).Value))
    End Sub

End Class
