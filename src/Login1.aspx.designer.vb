Option Strict On
Option Explicit On


Partial Public Class login1

    '''<summary>
    '''Control form1.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    '''<summary>
    '''Control txt_cedulaID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents txt_cedulaID As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''Control txt_claveID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents txt_claveID As Global.System.Web.UI.HtmlControls.HtmlInputPassword

    '''<summary>
    '''Control btn_loginID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents btn_loginID As Global.System.Web.UI.HtmlControls.HtmlButton

    '''<summary>
    '''Control txt_nvaClaveID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents txt_nvaClaveID As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Control txt_rpt_nvaClaveID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents txt_rpt_nvaClaveID As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Control pnl_claveRptID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents pnl_claveRptID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Control btn_registroID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents btn_registroID As Global.System.Web.UI.HtmlControls.HtmlButton

    '''<summary>
    '''Control ctrNotificacionID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents ctrNotificacionID As Global.SelvoTor.ctr_ModalError
End Class
