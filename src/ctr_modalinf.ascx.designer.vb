Option Strict On
Option Explicit On

Partial Public Class ctr_modalinf

    '''<summary>
    '''pnl_modalID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents pnl_modalID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''btn_imgCerrarID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btn_imgCerrarID As Global.System.Web.UI.HtmlControls.HtmlButton

    '''<summary>
    '''pnl_modal_indfoID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents pnl_modal_indfoID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lblbodymdlID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblbodymdlID As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''pnl_modalHuespedID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents pnl_modalHuespedID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''btn_CerrarNewHuespedID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btn_CerrarNewHuespedID As Global.System.Web.UI.HtmlControls.HtmlButton

    '''<summary>
    '''pnl_addHuespedID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents pnl_addHuespedID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''txt_NewHpdNameID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txt_NewHpdNameID As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''dv_apellidoID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents dv_apellidoID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''txt_NewHpdApellID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txt_NewHpdApellID As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''dv_cedulaID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents dv_cedulaID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''txt_NewHpdCiID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txt_NewHpdCiID As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''dv_tipoCedulaID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents dv_tipoCedulaID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lbl_tipocedulaID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbl_tipocedulaID As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lst_tipocedulaID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lst_tipocedulaID As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''dv_emailID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents dv_emailID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''txt_emailID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txt_emailID As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''dv_telefonoID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents dv_telefonoID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''txt_telefonoID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txt_telefonoID As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''dv_tipotlfID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents dv_tipotlfID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lbl_tipotlfID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbl_tipotlfID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lst_tipotlfnID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lst_tipotlfnID As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''dv_direccionID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents dv_direccionID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''txtar_direccionID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtar_direccionID As Global.System.Web.UI.HtmlControls.HtmlTextArea

    '''<summary>
    '''dv_tratoID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents dv_tratoID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lbl_tratoID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbl_tratoID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lst_TratoID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lst_TratoID As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''dv_empresaID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents dv_empresaID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lbl_empresaID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbl_empresaID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lst_NewHpdEmpresaID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lst_NewHpdEmpresaID As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''dv_Notificaion_ErrorID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents dv_Notificaion_ErrorID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''txtNotf_errorID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtNotf_errorID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''dv_notificacion_okID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents dv_notificacion_okID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''txtNotf_okID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtNotf_okID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''btn_HuespCaclrID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btn_HuespCaclrID As Global.System.Web.UI.HtmlControls.HtmlButton

    '''<summary>
    '''btn_HuespGuardarID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btn_HuespGuardarID As Global.System.Web.UI.HtmlControls.HtmlButton

    '''<summary>
    '''btn_cerrarID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btn_cerrarID As Global.System.Web.UI.HtmlControls.HtmlButton

    '''<summary>
    '''btn_OkID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btn_OkID As Global.System.Web.UI.HtmlControls.HtmlButton

    '''<summary>
    '''pnl_modalfadeID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents pnl_modalfadeID As Global.System.Web.UI.HtmlControls.HtmlGenericControl
End Class
