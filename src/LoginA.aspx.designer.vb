Option Strict On
Option Explicit On


Partial Public Class login_a

    '''<summary>
    '''Control form_loginID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents form_loginID As Global.System.Web.UI.HtmlControls.HtmlForm

    '''<summary>
    '''Control ctrModalInfoID.
    '''</summary>
    '''<remarks>
    '''Campo generado automáticamente.
    '''Para modificarlo, mueva la declaración del campo del archivo del diseñador al archivo de código subyacente.
    '''</remarks>
    Protected WithEvents ctrModalInfoID As Global.SelvoTor.ctr_modalinf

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
End Class
