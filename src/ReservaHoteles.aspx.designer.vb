Option Strict On
Option Explicit On


Partial Public Class ReservaHoteles

    '''<summary>
    '''form_RsrvHtlsID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents form_RsrvHtlsID As Global.System.Web.UI.HtmlControls.HtmlForm

    '''<summary>
    '''ctr_headerID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ctr_headerID As Global.SelvoTor.ctr_header

    '''<summary>
    '''lstCorpID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lstCorpID As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''txtCodigoID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtCodigoID As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtFechaSolicitud control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtFechaSolicitud As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''LstSolicitanteID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents LstSolicitanteID As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''txtCargoID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtCargoID As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtEmailID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtEmailID As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtTelefonoID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtTelefonoID As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''LstHuespedID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents LstHuespedID As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''txt_CedulaID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txt_CedulaID As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txt_FecindtsPxID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txt_FecindtsPxID As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''ImgCalendarCheckIn control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ImgCalendarCheckIn As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''CalendarChekIn control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents CalendarChekIn As Global.System.Web.UI.WebControls.Calendar

    '''<summary>
    '''txt_FecoutdtsPxID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txt_FecoutdtsPxID As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''ImgCalendarCheckOut control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ImgCalendarCheckOut As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''CalendarCheckOut control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents CalendarCheckOut As Global.System.Web.UI.WebControls.Calendar

    '''<summary>
    '''RbtTipoViajeID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents RbtTipoViajeID As Global.System.Web.UI.WebControls.RadioButtonList

    '''<summary>
    '''LstDestinoID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents LstDestinoID As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''LstHotelID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents LstHotelID As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''DropDownList1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents DropDownList1 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Chk_LlamadasLoc control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Chk_LlamadasLoc As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''Chk_LlamadasInt control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Chk_LlamadasInt As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''Chk_LlamadasNac control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Chk_LlamadasNac As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''Chk_Lavanderia control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Chk_Lavanderia As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''Chk_Almuerzos control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Chk_Almuerzos As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''Chk_Cenas control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Chk_Cenas As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''Chk_BebAlcohol control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Chk_BebAlcohol As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''Chk_Minibar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Chk_Minibar As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''Chk_Traslados control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Chk_Traslados As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''Chk_CargosAdic control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Chk_CargosAdic As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''pnl_btnAccionesID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents pnl_btnAccionesID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''btn_saveSolicitudID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btn_saveSolicitudID As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''btn_refreshSolicitudID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btn_refreshSolicitudID As Global.System.Web.UI.WebControls.Button
End Class
