<%@ Page AutoEventWireup="false" Inherits="samm_controles.servicios_img_rdrmnu" %>
