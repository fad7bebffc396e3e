''' <summary>
''' Shows a modal in one of two modes, either a plain text message or a new-guest form. Callers pass
''' a constantes.Tipo_Modal value to CargarModal, which makes the outer fade and modal panels
''' visible along with the matching inner panel. The close buttons hide the outer panels through
''' CerrarModal. Saving the form first checks the identification against dbo.NivelSecundario, then
''' registers the guest through the shared Request instance, and reports the outcome with
''' Notificaciones. Page_Load hides both notification divs on every request, so a message set by a
''' click handler shows only for that postback.
''' </summary>
Public Class ctr_modalinf
    Inherits System.Web.UI.UserControl
    ''' <summary>
    ''' One Request instance per control instance, used here only to register a new guest.
    ''' </summary>
    Dim objRequest As New Request
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Load runs before postback click handlers, so a handler later in the same request can
        ' still show a notification that is hidden here.
        CargaVariables()
    End Sub

    Sub CargaVariables()
        dv_notificacion_okID.Visible = False
        dv_Notificaion_ErrorID.Visible = False
    End Sub
    Sub CargarTextModal(ByVal strmensaje As String)
        lblbodymdlID.Text = strmensaje
        lblbodymdlID.Visible = True
        pnl_modalfadeID.Visible = True
        pnl_modalID.Visible = True
        ' Hides the guest form so only the text panel shows inside the modal.
        pnl_modalHuespedID.Visible = False
        pnl_modal_indfoID.Visible = True
    End Sub
    Sub Llenar_ListCorporativa()
        Dim strSQLEmpresa As String = Nothing
        ' Only companies with STATUS 'A' are listed, sorted by name. The name is both text and
        ' value, so SelectedValue in the save handler is the company name itself.
        strSQLEmpresa = "select EMPRESA from dbo.NIVEL_PRIMARIO where STATUS = 'A' order by EMPRESA asc"
        Dim myAdapterEmpresa As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(strSQLEmpresa, constantes._str_Conexion)
        Dim dtEmpresas = New DataTable()
        Try
            myAdapterEmpresa.Fill(dtEmpresas)
            lst_NewHpdEmpresaID.DataSource = dtEmpresas
            lst_NewHpdEmpresaID.DataMember = "dbo.NIVEL_PRIMARIO"
            lst_NewHpdEmpresaID.DataTextField = "EMPRESA"
            lst_NewHpdEmpresaID.DataValueField = "EMPRESA"
            lst_NewHpdEmpresaID.DataBind()
        Catch ex As Exception
            ' If the query or the bind throws, a placeholder item is put at the top of the list
            ' instead, and its text doubles as its value.
            lst_NewHpdEmpresaID.Items.Insert(0, "No hay Datos")
        End Try
    End Sub
    Public Sub CerrarModal(Optional idAccion As Integer = 0)
        ' Only the outer panels are hidden; the inner panels keep their visibility until
        ' CargarModal sets them again.
        pnl_modalfadeID.Visible = False
        pnl_modalID.Visible = False
    End Sub
    Private Sub btn_cerrarID_ServerClick(ByVal sender As Object, ByVal e As EventArgs) Handles btn_cerrarID.ServerClick
        CerrarModal()
    End Sub

    Private Sub btn_imgCerrarID_ServerClick(ByVal sender As Object, ByVal e As EventArgs) Handles btn_imgCerrarID.ServerClick
        CerrarModal()
    End Sub

    Private Sub btn_OkID_ServerClick(ByVal sender As Object, ByVal e As EventArgs) Handles btn_OkID.ServerClick
        CerrarModal()

    End Sub

    Public Sub CargarModal(ByVal intTipoModal As Integer, Optional strMensaje As String = Nothing)
        ' A type value that matches neither case leaves the modal as it was.
        Select Case intTipoModal
            'vista de texto se va a usar para alerta de el procesamiento de la tarea
            Case constantes.Tipo_Modal.info
                CargarTextModal(strMensaje)
                'vista de nuevo huesped
            Case constantes.Tipo_Modal.add_huesped
                ' The company list is queried again each time the guest form is opened.
                Llenar_ListCorporativa()
                pnl_modalfadeID.Visible = True
                pnl_modalID.Visible = True
                pnl_modalHuespedID.Visible = True
                pnl_modal_indfoID.Visible = False
        End Select
    End Sub
    'evento cierre de popup de nuevo huesped'
    Private Sub btn_CerrarNewHuespedID_ServerClick(ByVal sender As Object, ByVal e As EventArgs) Handles btn_CerrarNewHuespedID.ServerClick
        ' Only these three fields are cleared; email, phone, address and the dropdown selections
        ' keep their values.
        txt_NewHpdApellID.Value = Nothing
        txt_NewHpdNameID.Value = Nothing
        txt_NewHpdCiID.Value = Nothing
        CerrarModal()
    End Sub
    'evento de guared de nuevo huesped'
    Private Sub btn_HuespGuardarID_ServerClick(ByVal sender As Object, ByVal e As EventArgs) Handles btn_HuespGuardarID.ServerClick
        Dim NombreHuesped As String = txt_NewHpdNameID.Value
        Dim ApellidoHuesped As String = txt_NewHpdApellID.Value
        Dim CedulaHuesped As String = txt_NewHpdCiID.Value
        Dim EmailHuesped As String = txt_emailID.Value
        Dim TelHuesped As String = txt_telefonoID.Value
        Dim TipoTelHuesped As String = lst_tipotlfnID.SelectedValue
        Dim strDireccion As String = txtar_direccionID.Value
        Dim ValTrato As String = lst_TratoID.SelectedValue
        Dim strempresa As String = lst_NewHpdEmpresaID.SelectedValue
        Dim TipoCedulaID As String = lst_tipocedulaID.SelectedValue

        Dim strSQLCedula As String = Nothing
        strSQLCedula = "select * from dbo.NivelSecundario where Identificacion = @Identificacion"
        Dim myAdapterCedula As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(strSQLCedula, constantes._str_Conexion)
        ' A missing identification is sent as an empty string, so the parameter always gets a
        ' string value.
        myAdapterCedula.SelectCommand.Parameters.AddWithValue("@Identificacion", If(CedulaHuesped, ""))
        Dim dtCedula = New DataTable()
        Try
            myAdapterCedula.Fill(dtCedula)
            ' Any matching row counts as a duplicate, and registration is skipped.
            If (dtCedula.Rows.Count > 0) Then
                Notificaciones(constantes.Notificacion.not_error, "La cédula o número de identificación ya esta registrada.")
            Else
                'ejecuto el metodo de registro de huesped'
                If (objRequest.RegistrarNuevoHuesped(strempresa, NombreHuesped, ApellidoHuesped, CedulaHuesped, TipoCedulaID, TelHuesped, TipoTelHuesped, EmailHuesped, ValTrato, strDireccion)) Then
                    Notificaciones(constantes.Notificacion.exito)
                Else
                    Notificaciones(constantes.Notificacion.not_error, "Hubo un error al registrar la información.")
                End If
            End If
        Catch ex As Exception
            ' Errors from both the lookup and the registration end up here; their text is not shown.
            Notificaciones(constantes.Notificacion.not_error, "Hubo un error al registrar la información.")
        End Try
    End Sub
    Sub Notificaciones(ByVal tipo_notificacion As Integer, Optional strmensaje_error As String = Nothing)
        ' Each branch makes one div visible and hides the other, so at most one notification
        ' shows. A type matching neither constant gets the generic error text.
        Select Case tipo_notificacion
            Case constantes.Notificacion.exito
                dv_notificacion_okID.Visible = True
                dv_Notificaion_ErrorID.Visible = False
                txtNotf_okID.InnerText = "Registro guardado correctamente. Puede agregar otro registro o finalizar el proceso."
            Case constantes.Notificacion.not_error
                dv_Notificaion_ErrorID.Visible = True
                dv_notificacion_okID.Visible = False
                txtNotf_errorID.InnerText = strmensaje_error
            Case Else
                dv_Notificaion_ErrorID.Visible = True
                dv_notificacion_okID.Visible = False
                txtNotf_errorID.InnerText = "Hubo un error al registrar la información."
        End Select
    End Sub

End Class
