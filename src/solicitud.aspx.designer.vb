Partial Public Class solicitud
    Inherits System.Web.UI.Page

    '''<summary>
    '''imgAddHuespedID control.
    '''</summary>
    Protected WithEvents imgAddHuespedID As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''chkSolicidtudID_01 control.
    '''</summary>
    Protected WithEvents chkSolicidtudID_01 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''txtCodigoID_01 control.
    '''</summary>
    Protected WithEvents txtCodigoID_01 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''LstHuespedID_01 control.
    '''</summary>
    Protected WithEvents LstHuespedID_01 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''txt_CedulaID_01 control.
    '''</summary>
    Protected WithEvents txt_CedulaID_01 As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''RbtTipoViajeID_01 control.
    '''</summary>
    Protected WithEvents RbtTipoViajeID_01 As Global.System.Web.UI.WebControls.RadioButtonList

    '''<summary>
    '''LstDestinoID_01 control.
    '''</summary>
    Protected WithEvents LstDestinoID_01 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''LstHotelID_01 control.
    '''</summary>
    Protected WithEvents LstHotelID_01 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''LstTipoHbtID_01 control.
    '''</summary>
    Protected WithEvents LstTipoHbtID_01 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''txtFecindtsPxID_01 control.
    '''</summary>
    Protected WithEvents txtFecindtsPxID_01 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txtFecoutdtsPxID_01 control.
    '''</summary>
    Protected WithEvents txtFecoutdtsPxID_01 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''chkSolicidtudID_02 control.
    '''</summary>
    Protected WithEvents chkSolicidtudID_02 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''txtCodigoID_02 control.
    '''</summary>
    Protected WithEvents txtCodigoID_02 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''LstHuespedID_02 control.
    '''</summary>
    Protected WithEvents LstHuespedID_02 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''txt_CedulaID_02 control.
    '''</summary>
    Protected WithEvents txt_CedulaID_02 As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''RbtTipoViajeID_02 control.
    '''</summary>
    Protected WithEvents RbtTipoViajeID_02 As Global.System.Web.UI.WebControls.RadioButtonList

    '''<summary>
    '''LstDestinoID_02 control.
    '''</summary>
    Protected WithEvents LstDestinoID_02 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''LstHotelID_02 control.
    '''</summary>
    Protected WithEvents LstHotelID_02 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''LstTipoHbtID_02 control.
    '''</summary>
    Protected WithEvents LstTipoHbtID_02 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''txtFecindtsPxID_02 control.
    '''</summary>
    Protected WithEvents txtFecindtsPxID_02 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txtFecoutdtsPxID_02 control.
    '''</summary>
    Protected WithEvents txtFecoutdtsPxID_02 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''chkSolicidtudID_03 control.
    '''</summary>
    Protected WithEvents chkSolicidtudID_03 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''txtCodigoID_03 control.
    '''</summary>
    Protected WithEvents txtCodigoID_03 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''LstHuespedID_03 control.
    '''</summary>
    Protected WithEvents LstHuespedID_03 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''txt_CedulaID_03 control.
    '''</summary>
    Protected WithEvents txt_CedulaID_03 As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''RbtTipoViajeID_03 control.
    '''</summary>
    Protected WithEvents RbtTipoViajeID_03 As Global.System.Web.UI.WebControls.RadioButtonList

    '''<summary>
    '''LstDestinoID_03 control.
    '''</summary>
    Protected WithEvents LstDestinoID_03 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''LstHotelID_03 control.
    '''</summary>
    Protected WithEvents LstHotelID_03 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''LstTipoHbtID_03 control.
    '''</summary>
    Protected WithEvents LstTipoHbtID_03 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''txtFecindtsPxID_03 control.
    '''</summary>
    Protected WithEvents txtFecindtsPxID_03 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txtFecoutdtsPxID_03 control.
    '''</summary>
    Protected WithEvents txtFecoutdtsPxID_03 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''chkSolicidtudID_04 control.
    '''</summary>
    Protected WithEvents chkSolicidtudID_04 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''txtCodigoID_04 control.
    '''</summary>
    Protected WithEvents txtCodigoID_04 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''LstHuespedID_04 control.
    '''</summary>
    Protected WithEvents LstHuespedID_04 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''txt_CedulaID_04 control.
    '''</summary>
    Protected WithEvents txt_CedulaID_04 As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''RbtTipoViajeID_04 control.
    '''</summary>
    Protected WithEvents RbtTipoViajeID_04 As Global.System.Web.UI.WebControls.RadioButtonList

    '''<summary>
    '''LstDestinoID_04 control.
    '''</summary>
    Protected WithEvents LstDestinoID_04 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''LstHotelID_04 control.
    '''</summary>
    Protected WithEvents LstHotelID_04 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''LstTipoHbtID_04 control.
    '''</summary>
    Protected WithEvents LstTipoHbtID_04 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''txtFecindtsPxID_04 control.
    '''</summary>
    Protected WithEvents txtFecindtsPxID_04 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txtFecoutdtsPxID_04 control.
    '''</summary>
    Protected WithEvents txtFecoutdtsPxID_04 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''chkSolicidtudID_05 control.
    '''</summary>
    Protected WithEvents chkSolicidtudID_05 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''txtCodigoID_05 control.
    '''</summary>
    Protected WithEvents txtCodigoID_05 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''LstHuespedID_05 control.
    '''</summary>
    Protected WithEvents LstHuespedID_05 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''txt_CedulaID_05 control.
    '''</summary>
    Protected WithEvents txt_CedulaID_05 As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''RbtTipoViajeID_05 control.
    '''</summary>
    Protected WithEvents RbtTipoViajeID_05 As Global.System.Web.UI.WebControls.RadioButtonList

    '''<summary>
    '''LstDestinoID_05 control.
    '''</summary>
    Protected WithEvents LstDestinoID_05 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''LstHotelID_05 control.
    '''</summary>
    Protected WithEvents LstHotelID_05 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''LstTipoHbtID_05 control.
    '''</summary>
    Protected WithEvents LstTipoHbtID_05 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''txtFecindtsPxID_05 control.
    '''</summary>
    Protected WithEvents txtFecindtsPxID_05 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txtFecoutdtsPxID_05 control.
    '''</summary>
    Protected WithEvents txtFecoutdtsPxID_05 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''chkSolicidtudID_06 control.
    '''</summary>
    Protected WithEvents chkSolicidtudID_06 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''txtCodigoID_06 control.
    '''</summary>
    Protected WithEvents txtCodigoID_06 As Global.System.Web.UI.WebControls.Label

End Class
