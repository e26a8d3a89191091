<%@ Page AutoEventWireup="false" Inherits="samm_web.FormularioASPX" %>
<%@ Register TagPrefix="samm" TagName="popup" Src="~/popup.ascx" %>
<%@ Register TagPrefix="samm" TagName="menuM" Src="~/menuM.ascx" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>samm</title></head>
<body>
    <form id="frm_principal" runat="server">
        <asp:ScriptManager ID="scm_principal" runat="server" />
        <samm:popup ID="pop_principal" runat="server" />
        <samm:menuM ID="mnu_principal" runat="server" />
    </form>
</body>
</html>
