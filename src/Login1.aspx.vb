Imports System.Data.SqlClient

Public Class login1
    Inherits System.Web.UI.Page
    Dim objRequest As New Request

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    End Sub

    Private Sub btn_loginID_ServerClick(sender As Object, e As EventArgs) Handles btn_loginID.ServerClick
        If txt_cedulaID.Value = Nothing Or txt_cedulaID.Value = "" Then Exit Sub
        If txt_claveID.Value = Nothing Or txt_claveID.Value = "" Then Exit Sub

        '++ Se prepara la acción a ejecitar
        Dim strQuery As String = Nothing
        '++ Se prepara la sección de acceso a la BD y configuración de las tablas a llenar.
        '++ Se realiza la consulta en la BD
        strQuery = "SELECT * FROM Maestro_Seguridad.dbo.Maestro_Usuarios WHERE int_cedula = @cedula AND str_clave = @clave AND bit_status = 1"
        Dim dataAdapter As New SqlDataAdapter(strQuery, constantes._str_Conexion)
        dataAdapter.SelectCommand.Parameters.AddWithValue("@cedula", txt_cedulaID.Value)
        dataAdapter.SelectCommand.Parameters.AddWithValue("@clave", txt_claveID.Value)
        Dim dtUsuario As DataTable = New DataTable
        Try
            dataAdapter.Fill(dtUsuario)
            'Se verifica si el usuario existe
            If dtUsuario.Rows.Count > 0 Then
                Session.Add("Login", True)
                Session.Add("User_CI", txt_cedulaID.Value.ToString)
                Response.Redirect("Solicitud.aspx")
            Else
                ctrNotificacionID.Notificaciones(constantes.Notificacion.not_error, "El usuario no está registrado.")
            End If

        Catch ex As Exception
            ctrNotificacionID.Notificaciones(constantes.Notificacion.not_error, "Excepción en el sistema. Contacte al departamento de sistemas/Desarrollos.")
            Exit Sub
        End Try

    End Sub

    Private Sub btn_registroID_ServerClick(sender As Object, e As EventArgs) Handles btn_registroID.ServerClick
        If txt_nvaClaveID.Text = txt_rpt_nvaClaveID.Text Then
            Try
                If objRequest.RegistrarUsers(txt_cedulaID.Value, txt_nvaClaveID.Text, Now.ToString("yyyy-MM-dd HH:mm:ss"), True) = constantes.Registro.OK Then
                    ctrNotificacionID.Notificaciones(constantes.Notificacion.exito, "Usuario registrado correctamente.")
                Else
                    ctrNotificacionID.Notificaciones(constantes.Notificacion.not_error, "No se pudo registrar el usuario: la cédula ya está registrada.")
                End If
            Catch ex As Exception
                ctrNotificacionID.Notificaciones(constantes.Notificacion.not_error, "Excepción en el sistema. Contacte al departamento de sistemas/Desarrollos.")
            End Try
        End If
    End Sub

    Private Sub txt_rpt_nvaClaveID_TextChanged(sender As Object, e As EventArgs) Handles txt_rpt_nvaClaveID.TextChanged
        If txt_nvaClaveID.Text = txt_rpt_nvaClaveID.Text Then
            pnl_claveRptID.Visible = False
        Else
            pnl_claveRptID.Visible = True
        End If
    End Sub
End Class
