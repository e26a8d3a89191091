<%@ Control AutoEventWireup="false" Inherits="samm_controles.controles_samm7_menuM" %>
<%@ Register TagPrefix="samm" Namespace="controles" Assembly="sammcontroles" %>
<asp:Table ID="tbl_final" runat="server" Width="100%">
    <asp:TableRow>
        <asp:TableCell ID="tcll_celda" runat="server">
            <div id="div_menu" runat="server" style="display:none"></div>
        </asp:TableCell>
        <asp:TableCell>
            <asp:UpdatePanel ID="upl_recordatorio" runat="server">
                <ContentTemplate>
                    <asp:Image ID="bti_recordatorio" runat="server" ImageUrl="~/img/recordatorio.gif" />
                    <asp:Image ID="bti_sinrecordatorio" runat="server" ImageUrl="~/img/sinrecordatorio.gif" />
                    <samm:BotonImagen ID="bti_recordatorioAct" runat="server" ImageUrl="~/img/recordatorioAct.gif" />
                </ContentTemplate>
            </asp:UpdatePanel>
        </asp:TableCell>
        <asp:TableCell>
            <asp:Panel ID="panelNotificaciones" runat="server">
                <asp:Label ID="lbl_recordatorioVencido" runat="server" /><asp:Label ID="lbl_cantidadRecorVencido" runat="server" /><br />
                <asp:Label ID="lbl_recordatorioTotales" runat="server" /><asp:Label ID="lbl_cantidadRecorTotales" runat="server" /><br />
                <asp:Label ID="lbl_recordatorioSinR" runat="server" /><asp:Label ID="lbl_cantidadRecorSinR" runat="server" /><br />
                <asp:Label ID="lbl_recordatorioConR" runat="server" /><asp:Label ID="lbl_cantidadRecorConR" runat="server" />
            </asp:Panel>
        </asp:TableCell>
    </asp:TableRow>
</asp:Table>
