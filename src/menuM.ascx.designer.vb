Option Strict On
Option Explicit On


Partial Public Class controles_samm7_menuM

    '''<summary>
    '''div_menu control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents div_menu As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''bti_recordatorio control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents bti_recordatorio As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''bti_sinrecordatorio control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents bti_sinrecordatorio As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''upl_recordatorio control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents upl_recordatorio As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''bti_recordatorioAct control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents bti_recordatorioAct As Global.controles.BotonImagen

    '''<summary>
    '''lbl_recordatorioVencido control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbl_recordatorioVencido As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lbl_cantidadRecorVencido control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbl_cantidadRecorVencido As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lbl_recordatorioTotales control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbl_recordatorioTotales As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lbl_cantidadRecorTotales control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbl_cantidadRecorTotales As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lbl_recordatorioSinR control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbl_recordatorioSinR As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lbl_cantidadRecorSinR control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbl_cantidadRecorSinR As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lbl_recordatorioConR control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbl_recordatorioConR As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lbl_cantidadRecorConR control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbl_cantidadRecorConR As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''tcll_celda control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents tcll_celda As Global.System.Web.UI.WebControls.TableCell

    '''<summary>
    '''tbl_final control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents tbl_final As Global.System.Web.UI.WebControls.Table

    '''<summary>
    '''panelNotificaciones control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents panelNotificaciones As Global.System.Web.UI.WebControls.Panel
End Class
