' Redirects a visitor whose session Login flag is already True to Solicitud.aspx; anyone else sees
' the login page.
Public Partial Class login
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Session("Login") = True Then
            Response.Redirect("Solicitud.aspx")
        End If
    End Sub

End Class
