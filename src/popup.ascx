<%@ Control AutoEventWireup="false" Inherits="samm_controles.controles_samm7_popup" %>
<div class="popup">
    <asp:Label ID="lbl_tituloPopup" runat="server" />
    <asp:HiddenField ID="hdd_estadoPop" runat="server" />
</div>
