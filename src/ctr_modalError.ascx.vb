Public Class ctr_ModalError
    Inherits System.Web.UI.UserControl

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        CargaVariables()
    End Sub

    Public Sub CargaVariables()
        '++ Se actualizan todas las variables
        dv_notificacion_infoID.Visible = False
        dv_notificacion_okID.Visible = False
        dv_Notificaion_ErrorID.Visible = False
    End Sub

    Public Sub Notificaciones(ByVal tipo_notificacion As Integer, ByVal strmensaje As String)
        '++ Tipos de notificaciones
        '++ [1 = ok / 2 = info / 3 = error]
        Select Case tipo_notificacion
            Case constantes.Notificacion.exito
                dv_notificacion_okID.Visible = True
                dv_notificacion_infoID.Visible = False
                dv_Notificaion_ErrorID.Visible = False

                txt_notf_okID.InnerText = strmensaje


            Case constantes.Notificacion.info
                dv_notificacion_infoID.Visible = True
                dv_notificacion_okID.Visible = False
                dv_Notificaion_ErrorID.Visible = False
                txt_notf_infID.InnerText = strmensaje

            Case constantes.Notificacion.not_error
                dv_Notificaion_ErrorID.Visible = True
                dv_notificacion_infoID.Visible = False
                dv_notificacion_okID.Visible = False

                txt_notf_ErrorID.InnerText = strmensaje


            Case Else
                dv_Notificaion_ErrorID.Visible = True
                dv_notificacion_infoID.Visible = False
                dv_notificacion_okID.Visible = False
                txt_notf_ErrorID.InnerText = "Hubo un error en el proceso. Contacte al departamento de sistemas/Desarrollos. "

        End Select

    End Sub


End Class
