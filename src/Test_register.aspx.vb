''' <summary>
''' Code-behind for an ASP.NET page whose Load handler does nothing.
''' </summary>
Public Class Test_register
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

End Class
