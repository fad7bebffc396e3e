''' <summary>
''' A web user control whose class adds nothing beyond UserControl's inherited behaviour.
''' </summary>
Public Class ctr_header
    Inherits System.Web.UI.UserControl

End Class
