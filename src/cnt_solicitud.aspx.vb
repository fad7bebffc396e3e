' Code-behind page class that holds typed references to the form, header, left menu, panels,
' labels and add link, plus a Request object and a counter.
Partial Public Class solicitud
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' WithEvents lets handlers attach through Handles clauses, and each field name must match a
    ''' control ID in the markup.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents ctrHeaderID As ctr_header
    Protected WithEvents menuleftID As ctr_menuleft
    Protected WithEvents pnl_InfoAccseoSlctdID As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents pnl_PageContentID As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents lbl_nroPlanillaID As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lnk_addHuespedID As Global.System.Web.UI.HtmlControls.HtmlAnchor

    Dim objRequest As New Request
    ''' <summary>
    ''' Starts at zero and is public, and nothing in this class changes it.
    ''' </summary>
    Public int_RefConsecutivo As Integer = 0

    Public Sub New()
    End Sub

End Class
