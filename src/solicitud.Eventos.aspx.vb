' Wires the server-side events of the hotel request page to the page's routines. The form holds up
' to ten guest rows whose controls share a name with the suffixes _01 to _10. Each per-row handler
' forwards the matching Constantes.Huespedes value (1 to 10), so one routine serves every row,
' while Huesped_Todos (11) addresses all rows at once. Choosing a company refreshes the requester
' list and then the guest rows, and choosing a requester reads that person's position, email and
' phone from the database into three text boxes.
Imports System.Data.SqlClient

Partial Public Class solicitud
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Modal control used by the page: error text goes through CargarTextModal and the add-guest
    ''' dialog through CargarModal.
    ''' </summary>
    Protected WithEvents ctrModalInfoID As Global.SelvoTor.ctr_modalinf
    Protected WithEvents lstCorpID As Global.System.Web.UI.WebControls.DropDownList
    ''' <summary>
    ''' Requester list; each SelectedValue must read surname, one space, first name, to match the
    ''' requester query.
    ''' </summary>
    Protected WithEvents LstSolicitanteID As Global.System.Web.UI.WebControls.DropDownList
    ''' <summary>
    ''' These three boxes receive the requester's Cargo, Email and Telefono, or a notice text when a
    ''' value is missing.
    ''' </summary>
    Protected WithEvents txtCargoID As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtEmailID As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtTelefonoID As Global.System.Web.UI.HtmlControls.HtmlInputText

    ''' <summary>
    ''' Row 10 is the only row whose travel-type radio list is handled here. LlenarDestino runs
    ''' first, so LlenarHoteles reads LstDestinoID_10.SelectedValue as it stands after that call.
    ''' </summary>
    Private Sub RbtTipoViajeID_10_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RbtTipoViajeID_10.SelectedIndexChanged
        'HABILITAR LA LISTA DE DESTINOS Y MOSTRAR DEPENDIENDO EL TIPO DE VIAJE
        LlenarDestino(Constantes.Huespedes.Huesped_10, RbtTipoViajeID_10.SelectedValue.ToString)
        'DESBLOQUEAR LISTA DE HOTEL
        LlenarHoteles(Constantes.Huespedes.Huesped_10, LstDestinoID_10.SelectedValue)

    End Sub

    ''' <summary>
    ''' Each destination list passes its own row number and chosen destination, so rows 01 to 10
    ''' refresh their hotels independently of each other.
    ''' </summary>
    Private Sub LstDestinoID_01_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstDestinoID_01.SelectedIndexChanged
        LlenarHoteles(Constantes.Huespedes.Huesped_01, LstDestinoID_01.SelectedValue.ToString)
    End Sub

    Private Sub LstDestinoID_02_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstDestinoID_02.SelectedIndexChanged
        LlenarHoteles(Constantes.Huespedes.Huesped_02, LstDestinoID_02.SelectedValue.ToString)
    End Sub

    Private Sub LstDestinoID_03_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstDestinoID_03.SelectedIndexChanged
        LlenarHoteles(Constantes.Huespedes.Huesped_03, LstDestinoID_03.SelectedValue.ToString)
    End Sub

    Private Sub LstDestinoID_04_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstDestinoID_04.SelectedIndexChanged
        LlenarHoteles(Constantes.Huespedes.Huesped_04, LstDestinoID_04.SelectedValue.ToString)
    End Sub

    Private Sub LstDestinoID_05_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstDestinoID_05.SelectedIndexChanged
        LlenarHoteles(Constantes.Huespedes.Huesped_05, LstDestinoID_05.SelectedValue.ToString)
    End Sub

    Private Sub LstDestinoID_06_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstDestinoID_06.SelectedIndexChanged
        LlenarHoteles(Constantes.Huespedes.Huesped_06, LstDestinoID_06.SelectedValue.ToString)
    End Sub

    Private Sub LstDestinoID_07_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstDestinoID_07.SelectedIndexChanged
        LlenarHoteles(Constantes.Huespedes.Huesped_07, LstDestinoID_07.SelectedValue.ToString)
    End Sub

    Private Sub LstDestinoID_08_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstDestinoID_08.SelectedIndexChanged
        LlenarHoteles(Constantes.Huespedes.Huesped_08, LstDestinoID_08.SelectedValue.ToString)
    End Sub

    Private Sub LstDestinoID_09_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstDestinoID_09.SelectedIndexChanged
        LlenarHoteles(Constantes.Huespedes.Huesped_09, LstDestinoID_09.SelectedValue.ToString)
    End Sub

    Private Sub LstDestinoID_10_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstDestinoID_10.SelectedIndexChanged
        LlenarHoteles(Constantes.Huespedes.Huesped_10, LstDestinoID_10.SelectedValue.ToString)
    End Sub

    ''' <summary>
    ''' Row 1 differs from rows 2 to 10: its checkbox calls BloqCamposTabla, while the checkboxes of
    ''' the other rows call ValidarCamposHuespedes.
    ''' </summary>
    Private Sub chkSolicidtudID_01_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSolicidtudID_01.CheckedChanged
        BloqCamposTabla(Constantes.Huespedes.Huesped_01)
    End Sub

    Private Sub chkSolicidtudID_02_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSolicidtudID_02.CheckedChanged
        ValidarCamposHuespedes(Constantes.Huespedes.Huesped_02)
    End Sub

    Private Sub chkSolicidtudID_03_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSolicidtudID_03.CheckedChanged
        ValidarCamposHuespedes(Constantes.Huespedes.Huesped_03)
    End Sub

    Private Sub chkSolicidtudID_04_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSolicidtudID_04.CheckedChanged
        ValidarCamposHuespedes(Constantes.Huespedes.Huesped_04)
    End Sub

    Private Sub chkSolicidtudID_05_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSolicidtudID_05.CheckedChanged
        ValidarCamposHuespedes(Constantes.Huespedes.Huesped_05)
    End Sub

    Private Sub chkSolicidtudID_06_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSolicidtudID_06.CheckedChanged
        ValidarCamposHuespedes(Constantes.Huespedes.Huesped_06)
    End Sub

    Private Sub chkSolicidtudID_07_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSolicidtudID_07.CheckedChanged
        ValidarCamposHuespedes(Constantes.Huespedes.Huesped_07)
    End Sub

    Private Sub chkSolicidtudID_08_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSolicidtudID_08.CheckedChanged
        ValidarCamposHuespedes(Constantes.Huespedes.Huesped_08)
    End Sub

    Private Sub chkSolicidtudID_09_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSolicidtudID_09.CheckedChanged
        ValidarCamposHuespedes(Constantes.Huespedes.Huesped_09)
    End Sub

    ''' <summary>
    ''' Last of the ten rows. Huespedes ends at Huesped_10 and uses 11 for all rows, so an eleventh
    ''' row would need both its own handler and a new enum value.
    ''' </summary>
    Private Sub chkSolicidtudID_10_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSolicidtudID_10.CheckedChanged
        ValidarCamposHuespedes(Constantes.Huespedes.Huesped_10)
    End Sub

    ''' <summary>
    ''' A single company change reaches every guest row: after the requester list, LlenarHuespedes
    ''' and BloqCamposTabla both get Huesped_Todos (11) instead of one row number.
    ''' </summary>
    Private Sub lstCorpID_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstCorpID.SelectedIndexChanged

        LlenarSolicitante()
        LlenarHuespedes(Constantes.Huespedes.Huesped_Todos)
        BloqCamposTabla(Constantes.Huespedes.Huesped_Todos)

    End Sub

    Private Sub LstSolicitanteID_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstSolicitanteID.SelectedIndexChanged

        Dim strEmpresaSelected As String = Nothing
        Dim strSqlConsulta As String = Nothing

        'Capturando el valor de EMPRESA seleccionado en el formulario
        strEmpresaSelected = lstCorpID.SelectedValue.ToString

        ' The requester is matched on Apellido + ' ' + Nombre, so the values in LstSolicitanteID
        ' must be built the same way, surname, one space, first name, or no row comes back.
        ' Telefono is built as phone and mobile joined by " / ", e.g. "555-1234 / 555-9876", or
        ' the one of the two that is stored; it is NULL only when both are.
        strSqlConsulta = "select Cargo, Email, COALESCE(Telefono + ' / ' + Celular, Telefono, Celular) AS Telefono" _
                            & " from dbo.PERSONAS_AUTORIZADAS_NP" _
                            & " where Empresa = @Empresa" _
                            & " and (Apellido + ' ' + Nombre = @Solicitante) "

        'Creamos nuestro objeto DataAdapter
        Dim sqlDa As New SqlDataAdapter(strSqlConsulta, constantes._str_Conexion)
        ' Both values are sent as parameters, not pasted into the SQL text, so a quote in a
        ' company or person name does not break the statement.
        sqlDa.SelectCommand.Parameters.AddWithValue("@Empresa", strEmpresaSelected)
        sqlDa.SelectCommand.Parameters.AddWithValue("@Solicitante", LstSolicitanteID.SelectedValue)
        Dim dtLista As New DataTable

        Try
            ''Abrimos nuestra conexión y llenamos nuestra tabla
            sqlDa.Fill(dtLista)

            LstSolicitanteID.DataSource = dtLista

            'DEVOLVER EL PARAMETRO DEL CARGO
            txtCargoID.Value = dtLista.Rows(0)(0).ToString
            ' Columns are read by position (0 Cargo, 1 Email, 2 Telefono), following the select
            ' list, so reordering the select changes which box gets which value. When several
            ' people match, only the first row is shown.
            txtEmailID.Value = dtLista.Rows(0)(1).ToString
            txtTelefonoID.Value = dtLista.Rows(0)(2).ToString

            ' A NULL column comes back as DBNull, and its ToString is an empty string, so a NULL
            ' and an empty value both get the notice. For example, a person with neither phone nor
            ' mobile gets the Telefono notice.
            If txtCargoID.Value = "" Then
                txtCargoID.Value = "Este empleado no posee Cargo registrado !!!"
            End If
            If txtEmailID.Value = "" Then
                txtEmailID.Value = "Este empleado no posee Email registrado !!!"
            End If
            If txtTelefonoID.Value = "" Then
                txtTelefonoID.Value = "Este empleado no posee Telefono registrado !!!"
            End If

        Catch ex As Exception
            ' No row for this requester, or a failed query: the boxes are emptied and the modal
            ' tells the user.
            txtCargoID.Value = Nothing
            txtEmailID.Value = Nothing
            txtTelefonoID.Value = Nothing
            ctrModalInfoID.CargarTextModal("Hubo un error en la consulta.")
        End Try

    End Sub

    ''' <summary>
    ''' All saving is delegated to GuardarRegistros; this handler adds no checks of its own.
    ''' </summary>
    Private Sub btnGuardarID_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGuardarID.Click

        GuardarRegistros()

    End Sub

    ''' <summary>
    ''' Picking a guest in one row reloads only that row, whereas lstCorpID's handler passes
    ''' Huesped_Todos to reload all rows.
    ''' </summary>
    Private Sub LstHuespedID_01_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstHuespedID_01.SelectedIndexChanged
        LlenarHuespedes(Constantes.Huespedes.Huesped_01)
    End Sub

    Private Sub LstHuespedID_02_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstHuespedID_02.SelectedIndexChanged
        LlenarHuespedes(Constantes.Huespedes.Huesped_02)
    End Sub

    Private Sub LstHuespedID_03_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstHuespedID_03.SelectedIndexChanged
        LlenarHuespedes(Constantes.Huespedes.Huesped_03)
    End Sub

    Private Sub LstHuespedID_04_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstHuespedID_04.SelectedIndexChanged
        LlenarHuespedes(Constantes.Huespedes.Huesped_04)
    End Sub

    Private Sub LstHuespedID_05_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstHuespedID_05.SelectedIndexChanged
        LlenarHuespedes(Constantes.Huespedes.Huesped_05)
    End Sub

    Private Sub LstHuespedID_06_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstHuespedID_06.SelectedIndexChanged
        LlenarHuespedes(Constantes.Huespedes.Huesped_06)
    End Sub

    Private Sub LstHuespedID_07_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstHuespedID_07.SelectedIndexChanged
        LlenarHuespedes(Constantes.Huespedes.Huesped_07)
    End Sub

    Private Sub LstHuespedID_08_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstHuespedID_08.SelectedIndexChanged
        LlenarHuespedes(Constantes.Huespedes.Huesped_08)
    End Sub

    Private Sub LstHuespedID_09_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstHuespedID_09.SelectedIndexChanged
        LlenarHuespedes(Constantes.Huespedes.Huesped_09)
    End Sub

    Private Sub LstHuespedID_10_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstHuespedID_10.SelectedIndexChanged
        LlenarHuespedes(Constantes.Huespedes.Huesped_10)
    End Sub

    Protected Sub GoPage(ByVal sender As Object, ByVal e As System.EventArgs)
        MsgBox("test")


    End Sub

    ''' <summary>
    ''' Only row 1's check-out date box is handled here, and ValidarFechas receives row 1.
    ''' </summary>
    Private Sub txtFecoutdtsPxID_01_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFecoutdtsPxID_01.TextChanged
        ValidarFechas(Constantes.Huespedes.Huesped_01)
    End Sub


    ''' <summary>
    ''' Opens the add-guest modal, Tipo_Modal.add_huesped (2), passing Nothing as the second
    ''' argument.
    ''' </summary>
    Private Sub imgAddHuespedID_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles imgAddHuespedID.Click
        ctrModalInfoID.CargarModal(constantes.Tipo_Modal.add_huesped, Nothing)
    End Sub

    ''' <summary>
    ''' Makes the same call as imgAddHuespedID_Click. Change both together so that the image and the
    ''' link keep opening the same dialog.
    ''' </summary>
    Private Sub lnk_addHuespedID_ServerClick(ByVal sender As Object, ByVal e As EventArgs) Handles lnk_addHuespedID.ServerClick
        ctrModalInfoID.CargarModal(constantes.Tipo_Modal.add_huesped, Nothing)
    End Sub

End Class
