Partial Public Class solicitud
    Inherits System.Web.UI.Page

    '''<summary>
    '''Control LstHuespedID_06.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents LstHuespedID_06 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Control txt_CedulaID_06.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txt_CedulaID_06 As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''Control RbtTipoViajeID_06.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents RbtTipoViajeID_06 As Global.System.Web.UI.WebControls.RadioButtonList

    '''<summary>
    '''Control LstDestinoID_06.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents LstDestinoID_06 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Control LstHotelID_06.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents LstHotelID_06 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Control LstTipoHbtID_06.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents LstTipoHbtID_06 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Control txtFecindtsPxID_06.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtFecindtsPxID_06 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Control txtFecoutdtsPxID_06.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtFecoutdtsPxID_06 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Control chkSolicidtudID_07.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents chkSolicidtudID_07 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''Control txtCodigoID_07.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtCodigoID_07 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control LstHuespedID_07.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents LstHuespedID_07 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Control txt_CedulaID_07.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txt_CedulaID_07 As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''Control RbtTipoViajeID_07.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents RbtTipoViajeID_07 As Global.System.Web.UI.WebControls.RadioButtonList

    '''<summary>
    '''Control LstDestinoID_07.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents LstDestinoID_07 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Control LstHotelID_07.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents LstHotelID_07 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Control LstTipoHbtID_07.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents LstTipoHbtID_07 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Control txtFecindtsPxID_07.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtFecindtsPxID_07 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Control txtFecoutdtsPxID_07.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtFecoutdtsPxID_07 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Control chkSolicidtudID_08.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents chkSolicidtudID_08 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''Control txtCodigoID_08.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtCodigoID_08 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control LstHuespedID_08.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents LstHuespedID_08 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Control txt_CedulaID_08.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txt_CedulaID_08 As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''Control RbtTipoViajeID_08.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents RbtTipoViajeID_08 As Global.System.Web.UI.WebControls.RadioButtonList

    '''<summary>
    '''Control LstDestinoID_08.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents LstDestinoID_08 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Control LstHotelID_08.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents LstHotelID_08 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Control LstTipoHbtID_08.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents LstTipoHbtID_08 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Control txtFecindtsPxID_08.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtFecindtsPxID_08 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Control txtFecoutdtsPxID_08.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtFecoutdtsPxID_08 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Control chkSolicidtudID_09.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents chkSolicidtudID_09 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''Control txtCodigoID_09.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtCodigoID_09 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control LstHuespedID_09.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents LstHuespedID_09 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Control txt_CedulaID_09.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txt_CedulaID_09 As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''Control RbtTipoViajeID_09.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents RbtTipoViajeID_09 As Global.System.Web.UI.WebControls.RadioButtonList

    '''<summary>
    '''Control LstDestinoID_09.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents LstDestinoID_09 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Control LstHotelID_09.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents LstHotelID_09 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Control LstTipoHbtID_09.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents LstTipoHbtID_09 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Control txtFecindtsPxID_09.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtFecindtsPxID_09 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Control txtFecoutdtsPxID_09.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtFecoutdtsPxID_09 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Control chkSolicidtudID_10.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents chkSolicidtudID_10 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''Control txtCodigoID_10.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtCodigoID_10 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Control LstHuespedID_10.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents LstHuespedID_10 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Control txt_CedulaID_10.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txt_CedulaID_10 As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''Control RbtTipoViajeID_10.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents RbtTipoViajeID_10 As Global.System.Web.UI.WebControls.RadioButtonList

    '''<summary>
    '''Control LstDestinoID_10.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents LstDestinoID_10 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Control LstHotelID_10.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents LstHotelID_10 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Control LstTipoHbtID_10.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents LstTipoHbtID_10 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Control txtFecindtsPxID_10.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtFecindtsPxID_10 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Control txtFecoutdtsPxID_10.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtFecoutdtsPxID_10 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Control Chk_LlamadasLoc.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Chk_LlamadasLoc As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''Control Chk_LlamadasInt.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Chk_LlamadasInt As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''Control Chk_LlamadasNac.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Chk_LlamadasNac As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''Control Chk_Lavanderia.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Chk_Lavanderia As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''Control Chk_Almuerzos.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Chk_Almuerzos As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''Control Chk_Cenas.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Chk_Cenas As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''Control Chk_BebAlcohol.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Chk_BebAlcohol As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''Control Chk_Minibar.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Chk_Minibar As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''Control Chk_Traslados.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Chk_Traslados As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''Control Chk_CargosAdic.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Chk_CargosAdic As Global.System.Web.UI.WebControls.CheckBox

End Class
