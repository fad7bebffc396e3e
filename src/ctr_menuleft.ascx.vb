''' <summary>
''' An empty web user control class; all behaviour comes from UserControl.
''' </summary>
Public Class ctr_menuleft
    Inherits System.Web.UI.UserControl

End Class
