Imports System.Data.SqlClient

Partial Public Class solicitud
    Inherits System.Web.UI.Page

#Region "Validar fechas de entrada y salida"
    ''' <summary>
    ''' Checks the check-in and check-out boxes of one guest row, numbered 1 to 10. Any other
    ''' HuespedId matches no Case and does nothing.
    ''' </summary>
    Public Sub ValidarFechas(ByVal HuespedId As Integer)

        ' Both dates start at DateTime.MinValue until TryParse fills them.
        Dim Fecin As New DateTime
        ' TryParse fills each variable through its ByRef argument, and on a failed parse it sets
        ' that argument to DateTime.MinValue, so neither variable is read on the failure branch.
        Dim Fecout As New DateTime

        ' HuespedId picks which row's two boxes are read, and each case uses only the controls
        ' ending in that row's two-digit number. For example, 1 reads txtFecindtsPxID_01 and
        ' txtFecoutdtsPxID_01.
        Select Case HuespedId
            Case 1
                ' An empty box, or text that is no date in the current culture's format, fails
                ' TryParse and shows the message; otherwise TryParse fills Fecin and Fecout.
                If Not Date.TryParse(txtFecindtsPxID_01.Text, Fecin) Or Not Date.TryParse(txtFecoutdtsPxID_01.Text, Fecout) Then
                    ' Or evaluates both operands, so both TryParse calls run even when the first
                    ' one fails, and a failure in either box leads here.
                    ctrModalInfoID.CargarTextModal("Debe llenar los campos de fecha.")
                Else
                    ' Equal dates pass, because only a check-in strictly later than check-out is
                    ' rejected. For example, 10/05 in and 10/05 out is accepted, while 11/05 in
                    ' and 10/05 out is rejected.
                    If Fecin > Fecout Then
                        ' Only the check-out box is cleared, so the check-in date stays and the
                        ' user re-enters just the exit date.
                        txtFecoutdtsPxID_01.Text = Nothing
                        ' Fecin > Fecout compares full DateTime values, including the time. So
                        ' this branch is also reached on the same day when the check-in box holds
                        ' a later time than the check-out box, for example 18:00 in against 09:00
                        ' out.
                        ctrModalInfoID.CargarTextModal("La fecha de Entrada no puede ser mayor a la fecha de salida.")
                        ' Only the out-of-order branch sets the modal Visible here. The
                        ' empty-field branch above only loads the text.
                        ctrModalInfoID.Visible = True
                    End If
                End If
            ' Cases 2 to 10 repeat case 1 line for line with their own numbered boxes. A change to
            ' the rule or to a message has to be made in all ten cases, or the rows will behave
            ' differently.
            Case 2
                If Not Date.TryParse(txtFecindtsPxID_02.Text, Fecin) Or Not Date.TryParse(txtFecoutdtsPxID_02.Text, Fecout) Then
                    ctrModalInfoID.CargarTextModal("Debe llenar los campos de fecha.")
                Else
                    If Fecin > Fecout Then
                        txtFecoutdtsPxID_02.Text = Nothing
                        ctrModalInfoID.CargarTextModal("La fecha de Entrada no puede ser mayor a la fecha de salida.")
                        ctrModalInfoID.Visible = True
                    End If
                End If
            Case 3
                If Not Date.TryParse(txtFecindtsPxID_03.Text, Fecin) Or Not Date.TryParse(txtFecoutdtsPxID_03.Text, Fecout) Then
                    ctrModalInfoID.CargarTextModal("Debe llenar los campos de fecha.")
                Else
                    ' Each row is checked on its own. Its two dates are compared only with each
                    ' other, never with another row, the request date or today, so a stay wholly
                    ' in the past passes.
                    If Fecin > Fecout Then
                        txtFecoutdtsPxID_03.Text = Nothing
                        ctrModalInfoID.CargarTextModal("La fecha de Entrada no puede ser mayor a la fecha de salida.")
                        ctrModalInfoID.Visible = True
                    End If
                End If
            Case 4
                If Not Date.TryParse(txtFecindtsPxID_04.Text, Fecin) Or Not Date.TryParse(txtFecoutdtsPxID_04.Text, Fecout) Then
                    ctrModalInfoID.CargarTextModal("Debe llenar los campos de fecha.")
                Else
                    If Fecin > Fecout Then
                        txtFecoutdtsPxID_04.Text = Nothing
                        ctrModalInfoID.CargarTextModal("La fecha de Entrada no puede ser mayor a la fecha de salida.")
                        ctrModalInfoID.Visible = True
                    End If
                End If
            Case 5
                If Not Date.TryParse(txtFecindtsPxID_05.Text, Fecin) Or Not Date.TryParse(txtFecoutdtsPxID_05.Text, Fecout) Then
                    ctrModalInfoID.CargarTextModal("Debe llenar los campos de fecha.")
                Else
                    If Fecin > Fecout Then
                        txtFecoutdtsPxID_05.Text = Nothing
                        ctrModalInfoID.CargarTextModal("La fecha de Entrada no puede ser mayor a la fecha de salida.")
                        ctrModalInfoID.Visible = True
                    End If
                End If
            Case 6
                If Not Date.TryParse(txtFecindtsPxID_06.Text, Fecin) Or Not Date.TryParse(txtFecoutdtsPxID_06.Text, Fecout) Then
                    ctrModalInfoID.CargarTextModal("Debe llenar los campos de fecha.")
                Else
                    If Fecin > Fecout Then
                        txtFecoutdtsPxID_06.Text = Nothing
                        ctrModalInfoID.CargarTextModal("La fecha de Entrada no puede ser mayor a la fecha de salida.")
                        ctrModalInfoID.Visible = True
                    End If
                End If
            Case 7
                If Not Date.TryParse(txtFecindtsPxID_07.Text, Fecin) Or Not Date.TryParse(txtFecoutdtsPxID_07.Text, Fecout) Then
                    ctrModalInfoID.CargarTextModal("Debe llenar los campos de fecha.")
                Else
                    If Fecin > Fecout Then
                        txtFecoutdtsPxID_07.Text = Nothing
                        ctrModalInfoID.CargarTextModal("La fecha de Entrada no puede ser mayor a la fecha de salida.")
                        ctrModalInfoID.Visible = True
                    End If
                End If
            Case 8
                If Not Date.TryParse(txtFecindtsPxID_08.Text, Fecin) Or Not Date.TryParse(txtFecoutdtsPxID_08.Text, Fecout) Then
                    ctrModalInfoID.CargarTextModal("Debe llenar los campos de fecha.")
                Else
                    If Fecin > Fecout Then
                        txtFecoutdtsPxID_08.Text = Nothing
                        ctrModalInfoID.CargarTextModal("La fecha de Entrada no puede ser mayor a la fecha de salida.")
                        ctrModalInfoID.Visible = True
                    End If
                End If
            Case 9
                If Not Date.TryParse(txtFecindtsPxID_09.Text, Fecin) Or Not Date.TryParse(txtFecoutdtsPxID_09.Text, Fecout) Then
                    ctrModalInfoID.CargarTextModal("Debe llenar los campos de fecha.")
                Else
                    If Fecin > Fecout Then
                        txtFecoutdtsPxID_09.Text = Nothing
                        ctrModalInfoID.CargarTextModal("La fecha de Entrada no puede ser mayor a la fecha de salida.")
                        ctrModalInfoID.Visible = True
                    End If
                End If
            ' On rejection this case clears only txtFecoutdtsPxID_10. The boxes of every other row
            ' keep their text.
            Case 10
                If Not Date.TryParse(txtFecindtsPxID_10.Text, Fecin) Or Not Date.TryParse(txtFecoutdtsPxID_10.Text, Fecout) Then
                    ctrModalInfoID.CargarTextModal("Debe llenar los campos de fecha.")
                Else
                    If Fecin > Fecout Then
                        txtFecoutdtsPxID_10.Text = Nothing
                        ctrModalInfoID.CargarTextModal("La fecha de Entrada no puede ser mayor a la fecha de salida.")
                        ctrModalInfoID.Visible = True
                    End If
                End If
        End Select

    End Sub

#End Region

#Region "--> Validar acceso a la solicitud"

    ''' <summary>
    ''' Shows the request form only to users with at least one row in Control_Ficha_Hoteles for
    ''' their session Cedula. Everyone else sees the access-information panel instead.
    ''' </summary>
    Public Sub ValidarAccesoSolicitud()

        ' The adapter, the query and the table are all local. Nothing from one call is kept for
        ' the next, so the check queries the database every time it runs.
        Dim dataAdapterHot As SqlDataAdapter
        Dim ConsultaAcc As String = Nothing

        Dim DataHot As DataTable

        ' A missing Session("User_CI") throws here, before the Try, so the panels are never
        ' switched.
        Dim Cedula = Session("User_CI").ToString()

        ' Only the number of rows returned is used. None of the selected columns are read.
        ConsultaAcc = "SELECT * FROM dbo.Control_Ficha_Hoteles WHERE Cedula = @Cedula"
        dataAdapterHot = New SqlDataAdapter(ConsultaAcc, constantes._str_Conexion)
        ' The Cedula is bound as a parameter rather than concatenated into the query text.
        dataAdapterHot.SelectCommand.Parameters.AddWithValue("@Cedula", Cedula)
        DataHot = New DataTable
        ' If the query fails, access is refused as for a user with no row.
        Try
            dataAdapterHot.Fill(DataHot)
            ' Any number of matching rows above zero grants access. Duplicates for the same Cedula
            ' are allowed.
            If DataHot.Rows.Count > 0 Then
                ' The two panels are always set to opposite values, so after this method returns
                ' exactly one of them is visible: the form for users with a row, the information
                ' panel otherwise.
                pnl_InfoAccseoSlctdID.Visible = False
                pnl_PageContentID.Visible = True
            Else
                pnl_InfoAccseoSlctdID.Visible = True
                pnl_PageContentID.Visible = False
            End If
        Catch ex As Exception
            ' A failing query gives the same panel state as a user with no row.
            pnl_InfoAccseoSlctdID.Visible = True
            pnl_PageContentID.Visible = False
        End Try
    End Sub

#End Region

#Region "Guardar solicitud"

    ''' <summary>
    ''' Saves the request. It resolves the billing code for the selected company and the requesting
    ''' user's identifier. Then it handles each of the ten guest rows whose checkbox is ticked, and
    ''' finally builds the Y/N flags for the allowed extra services.
    ''' </summary>
    Public Sub GuardarRegistros()

        ' dataAdapter and Data_select serve the billing lookup, and dataAdapter2 and Data_select2
        ' serve the advisor lookup. Each ticked guest row builds its own adapter and table inside
        ' its block.
        Dim dataAdapter, dataAdapter2 As SqlDataAdapter
        ' Set when at least one guest row is ticked. While it stays False, the request is reported
        ' as not registered.
        Dim HayHuespedes As Boolean = False
        Dim ConsAsesor As String = Nothing
        ' Cod_Cons is declared once for the whole save. It is handed to CodigoConsecutivo before
        ' each guest is registered, and whatever value it holds at that moment goes to
        ' RegistrarHuespedes as that guest's code.
        Dim Cod_Cons As String = Nothing
        ' Counts the ticked guest rows, from 0 to 10.
        Dim CantHuespedes As Integer = 0
        Dim Data_select, Data_select2 As DataTable

        ' Set only by the billing lookup below, then passed unchanged to RegistrarSolicitud as the
        ' request's billing code.
        Dim Cod_Fact As String = Nothing

        Dim ConsFacturacion As String = Nothing
        ' No order by is given. If Facturacion holds several rows for one company, the
        ' Cod_Facturacion taken is whichever row the server returns first.
        ConsFacturacion = "select Cod_Facturacion from dbo.Facturacion where Empresa = @Empresa"
        dataAdapter = New SqlDataAdapter(ConsFacturacion, constantes._str_Conexion)
        ' The selected company value is sent as the @Empresa parameter. An empty selection is sent
        ' as an empty string.
        dataAdapter.SelectCommand.Parameters.AddWithValue("@Empresa", lstCorpID.SelectedValue.ToString)
        Data_select = New DataTable
        Try
            dataAdapter.Fill(Data_select)
            ' A company with no Facturacion row makes Rows(0) throw. That lands in the Catch, and
            ' the whole save stops before any guest row is processed.
            Cod_Fact = Data_select.Rows(0).Item(0).ToString()
        Catch ex As Exception
            ' Exiting here means no guest row and no request is stored, and Ultimo is not
            ' incremented.
            ctrModalInfoID.CargarTextModal("Hubo un error en la consulta.")
            Exit Sub
        End Try

        ' Holds the Control_Ficha_Hoteles ID when one exists, otherwise the user's Cedula.
        Dim idAsesor As String = Nothing
        ' consulta del asesor
        ConsAsesor = "select ID from dbo.Control_Ficha_Hoteles where Cedula = @Cedula"
        ' This lookup runs only after a billing code was found, because a billing failure has
        ' already left the method.
        dataAdapter2 = New SqlDataAdapter(ConsAsesor, constantes._str_Conexion)
        ' Session("User_CI") is read outside the Try, so a missing session value throws to the
        ' caller instead of showing the modal.
        dataAdapter2.SelectCommand.Parameters.AddWithValue("@Cedula", Session("User_CI").ToString())
        Data_select2 = New DataTable
        Try
            ' A failure here also exits before any guest row is handled, so nothing is stored for
            ' this request.
            dataAdapter2.Fill(Data_select2)
            ' A user with no Control_Ficha_Hoteles row falls back to their own Cedula as the
            ' advisor.
            If (Data_select2.Rows.Count = 0) Then
                idAsesor = Session("User_CI").ToString()
            Else
                ' When several Control_Ficha_Hoteles rows share the Cedula, the first ID returned
                ' is used. ValidarAccesoSolicitud grants access on the same table and key, so a
                ' user who passed that check normally takes this branch.
                idAsesor = Data_select2.Rows(0).Item(0).ToString()
            End If
        Catch ex As Exception
            ctrModalInfoID.CargarTextModal("Hubo un error en la consulta.")
            Exit Sub
        End Try

        ' Rows are handled in order from 1 to 10. Each ticked row does its own NivelSecundario
        ' lookup keyed on that row's identification field.
        If chkSolicidtudID_01.Checked = True Then
            ' trato_x and tipo_x stay Nothing if the lookup below fails, and Nothing is then
            ' passed on to RegistrarHuespedes for this guest.
            Dim trato_x As String = Nothing
            Dim tipo_x As String = Nothing

            Dim cargar_data As String = Nothing
            Dim dataAdap_x As SqlDataAdapter
            Dim dataTab_Th As DataTable

            ' The lookup is by Identificacion only, without Empresa. If the same ID appears under
            ' more than one company, Trato and Tipo come from whichever matching row is returned
            ' first.
            cargar_data = "select Trato,Tipo from dbo.NivelSecundario where Identificacion = @Identificacion"
            dataAdap_x = New SqlDataAdapter(cargar_data, constantes._str_Conexion)
            ' The row's identification value is bound as a parameter, with its SQL type inferred
            ' by AddWithValue.
            dataAdap_x.SelectCommand.Parameters.AddWithValue("@Identificacion", txt_CedulaID_01.Value)
            dataTab_Th = New DataTable
            Try
                dataAdap_x.Fill(dataTab_Th)
                ' A guest missing from NivelSecundario makes Rows(0) throw. The Catch only loads a
                ' message, so this row is still passed to CodigoConsecutivo and counted below.
                trato_x = dataTab_Th.Rows(0).Item(0).ToString()
                tipo_x = dataTab_Th.Rows(0).Item(1).ToString()
            Catch ex As Exception
                ctrModalInfoID.CargarTextModal("Hubo un error al consultar los datos del Huesped.")
            End Try

            ' Every row passes 1 as the first argument here, so that argument does not follow the
            ' row number.
            CodigoConsecutivo(1, txtCodigoID_01.Text, Cod_Cons)
            ' The name sent is the list's SelectedValue, the Apellido + ' ' + Nombres text bound
            ' by LlenarHuespedes. The ID is txt_CedulaID_01.Value, so the two match only if
            ' LlenarHuespedes(1) ran after the last change of selection.
            objRequest.RegistrarHuespedes(Cod_Cons, lbl_nroPlanillaID.Text, trato_x, LstHuespedID_01.SelectedValue, tipo_x, txt_CedulaID_01.Value, LstDestinoID_01.SelectedValue, txtFecindtsPxID_01.Text, txtFecoutdtsPxID_01.Text, LstHotelID_01.SelectedValue, LstTipoHbtID_01.SelectedValue, RbtTipoViajeID_01.SelectedValue)
            HayHuespedes = True
            ' The count grows by one for each ticked row, whatever happened in its lookup. For
            ' example, rows 2 and 5 ticked give 2, and all ten ticked give 10. The final value
            ' goes to RegistrarSolicitud.
            CantHuespedes = CantHuespedes + 1
        End If

        ' Rows 2 to 10 repeat row 1 with their own numbered controls. A change to how one row is
        ' saved has to be made in all ten blocks.
        If chkSolicidtudID_02.Checked = True Then
            Dim trato_x As String = Nothing
            Dim tipo_x As String = Nothing

            Dim cargar_data As String = Nothing
            Dim dataAdap_x As SqlDataAdapter
            Dim dataTab_Th As DataTable

            cargar_data = "select Trato,Tipo from dbo.NivelSecundario where Identificacion = @Identificacion"
            dataAdap_x = New SqlDataAdapter(cargar_data, constantes._str_Conexion)
            dataAdap_x.SelectCommand.Parameters.AddWithValue("@Identificacion", txt_CedulaID_02.Value)
            dataTab_Th = New DataTable
            Try
                dataAdap_x.Fill(dataTab_Th)
                trato_x = dataTab_Th.Rows(0).Item(0).ToString()
                tipo_x = dataTab_Th.Rows(0).Item(1).ToString()
            Catch ex As Exception
                ctrModalInfoID.CargarTextModal("Hubo un error al consultar los datos del Huesped.")
            End Try

            CodigoConsecutivo(1, txtCodigoID_02.Text, Cod_Cons)
            ' No exception from CodigoConsecutivo or RegistrarHuespedes is caught in this method.
            ' A throw from either would end the whole save after the earlier ticked rows were
            ' already sent.
            objRequest.RegistrarHuespedes(Cod_Cons, lbl_nroPlanillaID.Text, trato_x, LstHuespedID_02.SelectedValue, tipo_x, txt_CedulaID_02.Value, LstDestinoID_02.SelectedValue, txtFecindtsPxID_02.Text, txtFecoutdtsPxID_02.Text, LstHotelID_02.SelectedValue, LstTipoHbtID_02.SelectedValue, RbtTipoViajeID_02.SelectedValue)
            HayHuespedes = True
            CantHuespedes = CantHuespedes + 1
        End If

        If chkSolicidtudID_03.Checked = True Then
            Dim trato_x As String = Nothing
            Dim tipo_x As String = Nothing

            Dim cargar_data As String = Nothing
            Dim dataAdap_x As SqlDataAdapter
            Dim dataTab_Th As DataTable

            cargar_data = "select Trato,Tipo from dbo.NivelSecundario where Identificacion = @Identificacion"
            dataAdap_x = New SqlDataAdapter(cargar_data, constantes._str_Conexion)
            dataAdap_x.SelectCommand.Parameters.AddWithValue("@Identificacion", txt_CedulaID_03.Value)
            dataTab_Th = New DataTable
            Try
                dataAdap_x.Fill(dataTab_Th)
                trato_x = dataTab_Th.Rows(0).Item(0).ToString()
                tipo_x = dataTab_Th.Rows(0).Item(1).ToString()
            Catch ex As Exception
                ctrModalInfoID.CargarTextModal("Hubo un error al consultar los datos del Huesped.")
            End Try

            CodigoConsecutivo(1, txtCodigoID_03.Text, Cod_Cons)
            objRequest.RegistrarHuespedes(Cod_Cons, lbl_nroPlanillaID.Text, trato_x, LstHuespedID_03.SelectedValue, tipo_x, txt_CedulaID_03.Value, LstDestinoID_03.SelectedValue, txtFecindtsPxID_03.Text, txtFecoutdtsPxID_03.Text, LstHotelID_03.SelectedValue, LstTipoHbtID_03.SelectedValue, RbtTipoViajeID_03.SelectedValue)
            HayHuespedes = True
            CantHuespedes = CantHuespedes + 1
        End If

        If chkSolicidtudID_04.Checked = True Then
            Dim trato_x As String = Nothing
            Dim tipo_x As String = Nothing

            Dim cargar_data As String = Nothing
            Dim dataAdap_x As SqlDataAdapter
            Dim dataTab_Th As DataTable

            cargar_data = "select Trato,Tipo from dbo.NivelSecundario where Identificacion = @Identificacion"
            dataAdap_x = New SqlDataAdapter(cargar_data, constantes._str_Conexion)
            dataAdap_x.SelectCommand.Parameters.AddWithValue("@Identificacion", txt_CedulaID_04.Value)
            dataTab_Th = New DataTable
            Try
                dataAdap_x.Fill(dataTab_Th)
                trato_x = dataTab_Th.Rows(0).Item(0).ToString()
                tipo_x = dataTab_Th.Rows(0).Item(1).ToString()
            Catch ex As Exception
                ctrModalInfoID.CargarTextModal("Hubo un error al consultar los datos del Huesped.")
            End Try

            CodigoConsecutivo(1, txtCodigoID_04.Text, Cod_Cons)
            objRequest.RegistrarHuespedes(Cod_Cons, lbl_nroPlanillaID.Text, trato_x, LstHuespedID_04.SelectedValue, tipo_x, txt_CedulaID_04.Value, LstDestinoID_04.SelectedValue, txtFecindtsPxID_04.Text, txtFecoutdtsPxID_04.Text, LstHotelID_04.SelectedValue, LstTipoHbtID_04.SelectedValue, RbtTipoViajeID_04.SelectedValue)
            HayHuespedes = True
            CantHuespedes = CantHuespedes + 1
        End If

        If chkSolicidtudID_05.Checked = True Then
            Dim trato_x As String = Nothing
            Dim tipo_x As String = Nothing

            Dim cargar_data As String = Nothing
            Dim dataAdap_x As SqlDataAdapter
            Dim dataTab_Th As DataTable

            cargar_data = "select Trato,Tipo from dbo.NivelSecundario where Identificacion = @Identificacion"
            dataAdap_x = New SqlDataAdapter(cargar_data, constantes._str_Conexion)
            dataAdap_x.SelectCommand.Parameters.AddWithValue("@Identificacion", txt_CedulaID_05.Value)
            dataTab_Th = New DataTable
            Try
                dataAdap_x.Fill(dataTab_Th)
                trato_x = dataTab_Th.Rows(0).Item(0).ToString()
                tipo_x = dataTab_Th.Rows(0).Item(1).ToString()
            Catch ex As Exception
                ctrModalInfoID.CargarTextModal("Hubo un error al consultar los datos del Huesped.")
            End Try

            CodigoConsecutivo(1, txtCodigoID_05.Text, Cod_Cons)
            ' Each row reads its own LstTipoHbtID and RbtTipoViajeID values, so room type and trip
            ' type can differ between guests of the same request.
            objRequest.RegistrarHuespedes(Cod_Cons, lbl_nroPlanillaID.Text, trato_x, LstHuespedID_05.SelectedValue, tipo_x, txt_CedulaID_05.Value, LstDestinoID_05.SelectedValue, txtFecindtsPxID_05.Text, txtFecoutdtsPxID_05.Text, LstHotelID_05.SelectedValue, LstTipoHbtID_05.SelectedValue, RbtTipoViajeID_05.SelectedValue)
            HayHuespedes = True
            CantHuespedes = CantHuespedes + 1
        End If

        If chkSolicidtudID_06.Checked = True Then
            Dim trato_x As String = Nothing
            Dim tipo_x As String = Nothing

            Dim cargar_data As String = Nothing
            Dim dataAdap_x As SqlDataAdapter
            Dim dataTab_Th As DataTable

            cargar_data = "select Trato,Tipo from dbo.NivelSecundario where Identificacion = @Identificacion"
            dataAdap_x = New SqlDataAdapter(cargar_data, constantes._str_Conexion)
            dataAdap_x.SelectCommand.Parameters.AddWithValue("@Identificacion", txt_CedulaID_06.Value)
            dataTab_Th = New DataTable
            Try
                dataAdap_x.Fill(dataTab_Th)
                trato_x = dataTab_Th.Rows(0).Item(0).ToString()
                tipo_x = dataTab_Th.Rows(0).Item(1).ToString()
            Catch ex As Exception
                ctrModalInfoID.CargarTextModal("Hubo un error al consultar los datos del Huesped.")
            End Try

            CodigoConsecutivo(1, txtCodigoID_06.Text, Cod_Cons)
            objRequest.RegistrarHuespedes(Cod_Cons, lbl_nroPlanillaID.Text, trato_x, LstHuespedID_06.SelectedValue, tipo_x, txt_CedulaID_06.Value, LstDestinoID_06.SelectedValue, txtFecindtsPxID_06.Text, txtFecoutdtsPxID_06.Text, LstHotelID_06.SelectedValue, LstTipoHbtID_06.SelectedValue, RbtTipoViajeID_06.SelectedValue)
            HayHuespedes = True
            CantHuespedes = CantHuespedes + 1
        End If

        If chkSolicidtudID_07.Checked = True Then
            Dim trato_x As String = Nothing
            Dim tipo_x As String = Nothing

            Dim cargar_data As String = Nothing
            Dim dataAdap_x As SqlDataAdapter
            Dim dataTab_Th As DataTable

            cargar_data = "select Trato,Tipo from dbo.NivelSecundario where Identificacion = @Identificacion"
            dataAdap_x = New SqlDataAdapter(cargar_data, constantes._str_Conexion)
            dataAdap_x.SelectCommand.Parameters.AddWithValue("@Identificacion", txt_CedulaID_07.Value)
            dataTab_Th = New DataTable
            Try
                dataAdap_x.Fill(dataTab_Th)
                trato_x = dataTab_Th.Rows(0).Item(0).ToString()
                tipo_x = dataTab_Th.Rows(0).Item(1).ToString()
            Catch ex As Exception
                ctrModalInfoID.CargarTextModal("Hubo un error al consultar los datos del Huesped.")
            End Try

            CodigoConsecutivo(1, txtCodigoID_07.Text, Cod_Cons)
            objRequest.RegistrarHuespedes(Cod_Cons, lbl_nroPlanillaID.Text, trato_x, LstHuespedID_07.SelectedValue, tipo_x, txt_CedulaID_07.Value, LstDestinoID_07.SelectedValue, txtFecindtsPxID_07.Text, txtFecoutdtsPxID_07.Text, LstHotelID_07.SelectedValue, LstTipoHbtID_07.SelectedValue, RbtTipoViajeID_07.SelectedValue)
            HayHuespedes = True
            CantHuespedes = CantHuespedes + 1
        End If

        If chkSolicidtudID_08.Checked = True Then
            Dim trato_x As String = Nothing
            Dim tipo_x As String = Nothing

            Dim cargar_data As String = Nothing
            Dim dataAdap_x As SqlDataAdapter
            Dim dataTab_Th As DataTable

            cargar_data = "select Trato,Tipo from dbo.NivelSecundario where Identificacion = @Identificacion"
            dataAdap_x = New SqlDataAdapter(cargar_data, constantes._str_Conexion)
            dataAdap_x.SelectCommand.Parameters.AddWithValue("@Identificacion", txt_CedulaID_08.Value)
            dataTab_Th = New DataTable
            Try
                dataAdap_x.Fill(dataTab_Th)
                trato_x = dataTab_Th.Rows(0).Item(0).ToString()
                tipo_x = dataTab_Th.Rows(0).Item(1).ToString()
            Catch ex As Exception
                ctrModalInfoID.CargarTextModal("Hubo un error al consultar los datos del Huesped.")
            End Try

            CodigoConsecutivo(1, txtCodigoID_08.Text, Cod_Cons)
            objRequest.RegistrarHuespedes(Cod_Cons, lbl_nroPlanillaID.Text, trato_x, LstHuespedID_08.SelectedValue, tipo_x, txt_CedulaID_08.Value, LstDestinoID_08.SelectedValue, txtFecindtsPxID_08.Text, txtFecoutdtsPxID_08.Text, LstHotelID_08.SelectedValue, LstTipoHbtID_08.SelectedValue, RbtTipoViajeID_08.SelectedValue)
            HayHuespedes = True
            CantHuespedes = CantHuespedes + 1
        End If

        If chkSolicidtudID_09.Checked = True Then
            Dim trato_x As String = Nothing
            Dim tipo_x As String = Nothing

            Dim cargar_data As String = Nothing
            Dim dataAdap_x As SqlDataAdapter
            Dim dataTab_Th As DataTable

            cargar_data = "select Trato,Tipo from dbo.NivelSecundario where Identificacion = @Identificacion"
            dataAdap_x = New SqlDataAdapter(cargar_data, constantes._str_Conexion)
            dataAdap_x.SelectCommand.Parameters.AddWithValue("@Identificacion", txt_CedulaID_09.Value)
            dataTab_Th = New DataTable
            Try
                dataAdap_x.Fill(dataTab_Th)
                trato_x = dataTab_Th.Rows(0).Item(0).ToString()
                tipo_x = dataTab_Th.Rows(0).Item(1).ToString()
            Catch ex As Exception
                ctrModalInfoID.CargarTextModal("Hubo un error al consultar los datos del Huesped.")
            End Try

            CodigoConsecutivo(1, txtCodigoID_09.Text, Cod_Cons)
            ' Destination and hotel come from this row's lists as last bound by LlenarDestino and
            ' LlenarHoteles. If a list holds only its placeholder, that placeholder text is what
            ' gets sent.
            objRequest.RegistrarHuespedes(Cod_Cons, lbl_nroPlanillaID.Text, trato_x, LstHuespedID_09.SelectedValue, tipo_x, txt_CedulaID_09.Value, LstDestinoID_09.SelectedValue, txtFecindtsPxID_09.Text, txtFecoutdtsPxID_09.Text, LstHotelID_09.SelectedValue, LstTipoHbtID_09.SelectedValue, RbtTipoViajeID_09.SelectedValue)
            HayHuespedes = True
            CantHuespedes = CantHuespedes + 1
        End If

        If chkSolicidtudID_10.Checked = True Then
            Dim trato_x As String = Nothing
            Dim tipo_x As String = Nothing

            Dim cargar_data As String = Nothing
            Dim dataAdap_x As SqlDataAdapter
            Dim dataTab_Th As DataTable

            cargar_data = "select Trato,Tipo from dbo.NivelSecundario where Identificacion = @Identificacion"
            dataAdap_x = New SqlDataAdapter(cargar_data, constantes._str_Conexion)
            dataAdap_x.SelectCommand.Parameters.AddWithValue("@Identificacion", txt_CedulaID_10.Value)
            dataTab_Th = New DataTable
            Try
                dataAdap_x.Fill(dataTab_Th)
                trato_x = dataTab_Th.Rows(0).Item(0).ToString()
                tipo_x = dataTab_Th.Rows(0).Item(1).ToString()
            Catch ex As Exception
                ctrModalInfoID.CargarTextModal("Hubo un error al consultar los datos del Huesped.")
            End Try

            CodigoConsecutivo(1, txtCodigoID_10.Text, Cod_Cons)
            objRequest.RegistrarHuespedes(Cod_Cons, lbl_nroPlanillaID.Text, trato_x, LstHuespedID_10.SelectedValue, tipo_x, txt_CedulaID_10.Value, LstDestinoID_10.SelectedValue, txtFecindtsPxID_10.Text, txtFecoutdtsPxID_10.Text, LstHotelID_10.SelectedValue, LstTipoHbtID_10.SelectedValue, RbtTipoViajeID_10.SelectedValue)
            HayHuespedes = True
            CantHuespedes = CantHuespedes + 1
        End If

        ' This branch is reached only when no guest checkbox was ticked. Lookup errors inside
        ' ticked rows do not clear HayHuespedes.
        If HayHuespedes = False Then
            ' When this branch runs, RegistrarSolicitud has not been called and Ultimo is left
            ' unchanged.
            ctrModalInfoID.CargarTextModal("Hubo un problema al Registrar la solicitud")
        Else

            ' Every service flag defaults to "N" and becomes "Y" only when its checkbox is ticked.
            ' An unticked or missing choice therefore always means the service is not allowed.
            Dim LlamadasLocV As Char = "N"c
            Dim LlamadasIntV As Char = "N"c
            Dim LlamadasNacV As Char = "N"c
            Dim LavanderiaV As Char = "N"c
            Dim AlmuerzosV As Char = "N"c
            Dim CenasV As Char = "N"c
            Dim BebAlcoholV As Char = "N"c
            Dim MinibarV As Char = "N"c
            Dim TrasladosV As Char = "N"c
            Dim CargosAdicV As Char = "N"c
            Dim DesayunosV As Char = "N"c

            ' Each checkbox sets exactly one flag and no flag depends on another, so the order of
            ' these checks does not change the result.
            If Chk_Almuerzos.Checked = True Then
                AlmuerzosV = "Y"c
            End If

            If Chk_BebAlcohol.Checked = True Then
                BebAlcoholV = "Y"c
            End If

            If Chk_CargosAdic.Checked = True Then
                CargosAdicV = "Y"c
            End If

            If Chk_Cenas.Checked = True Then
                CenasV = "Y"c
            End If

            If Chk_Lavanderia.Checked = True Then
                LavanderiaV = "Y"c
            End If

            If Chk_LlamadasInt.Checked = True Then
                LlamadasIntV = "Y"c
            End If

            If Chk_LlamadasLoc.Checked = True Then
                LlamadasLocV = "Y"c
            End If

            If Chk_LlamadasNac.Checked = True Then
                LlamadasNacV = "Y"c
            End If

            If Chk_Minibar.Checked = True Then
                MinibarV = "Y"c
            End If

            If Chk_Traslados.Checked = True Then
                TrasladosV = "Y"c
            End If

            ' DesayunosV is the last argument of RegistrarSolicitud, placed after CantHuespedes
            ' rather than with the other flags.
            If Chk_desayunosID.Checked = True Then
                DesayunosV = "Y"c
            End If

            ' One message is loaded for the whole request, however many guest rows were ticked. It
            ' follows the stored request only, even if some of those rows had guest lookup errors.
            If objRequest.RegistrarSolicitud(lbl_nroPlanillaID.Text, txtFechaSolicitud.Text, lstCorpID.SelectedValue, Cod_Fact, idAsesor, LstSolicitanteID.SelectedValue, txtEmailID.Value, txtCargoID.Value, txtTelefonoID.Value, txtObservacionesID.Value, LstDestinoID_01.SelectedValue, txtFecindtsPxID_01.Text, txtFecoutdtsPxID_01.Text, String.Empty, LlamadasLocV, LlamadasIntV, LlamadasNacV, LavanderiaV, AlmuerzosV, CenasV, BebAlcoholV, MinibarV, TrasladosV, CargosAdicV, CantHuespedes, DesayunosV) Then
                ' Ultimo is incremented only after RegistrarSolicitud returns True, so a failed
                ' save leaves it as it was.
                Actualizar_CodigoConsecutivo()
                ' The stored request takes its destination and its check-in and check-out dates
                ' from row 1's controls, whichever rows were ticked. String.Empty is passed for
                ' the argument that follows those dates.
                ctrModalInfoID.CargarTextModal("Registro guardado correctamente.")
            Else
                ' The guest rows already sent through RegistrarHuespedes are left as they are,
                ' because this method makes no call to remove them.
                ctrModalInfoID.CargarTextModal("Hubo un problema al Registrar la solicitud")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Adds one to Ultimo in the Ult_Asist_Tras row whose Tipo is Solicitud. The table is named
    ''' with its database in front. GuardarRegistros calls this method only after the request is
    ''' stored.
    ''' </summary>
    Public Sub Actualizar_CodigoConsecutivo()
        Dim Cmdsql As String = Nothing
        ' If no row has Tipo 'Solicitud', the update touches zero rows and raises no error. If
        ' several rows match, each of them is incremented.
        Cmdsql = "update TurboSabre.dbo.Ult_Asist_Tras set Ultimo = Ultimo + 1 where Tipo = @Tipo"

        Dim dataAdapter As New SqlDataAdapter(Cmdsql, constantes._str_Conexion)
        ' Tipo is always sent as the fixed text Solicitud, so every call advances the same
        ' counter.
        dataAdapter.SelectCommand.Parameters.AddWithValue("@Tipo", "Solicitud")
        Dim tabledata As New DataTable()
        ' Any exception from the update is caught and discarded. Ultimo then keeps its old value,
        ' and GuardarRegistros still loads its success message.
        Try
            ' Fill executes the update statement. An update returns no result set, so tabledata
            ' stays empty and is never read.
            dataAdapter.Fill(tabledata)
        Catch ex As Exception

        End Try
    End Sub


#End Region

#Region "EventChangeRadioButtons"
    ''' <summary>
    ''' Each guest row's trip-type change reloads that row's destinations and then its hotels. The
    ''' first argument is the row number, 1 to 9 here.
    ''' </summary>
    Private Sub RbtTipoViajeID_01_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RbtTipoViajeID_01.SelectedIndexChanged
        ' LlenarDestino and LlenarHoteles pick the list through literal cases 1 to 10, so this
        ' row's lists are filled only if Huesped_01 equals 1. Any other value runs both queries
        ' and fills no list.
        LlenarDestino(Constantes.Huespedes.Huesped_01, RbtTipoViajeID_01.SelectedValue.ToString)
        ' The destination list is refilled first, because the hotels are loaded from its
        ' SelectedValue. Reversing the two calls would load hotels for the previously selected
        ' destination.
        LlenarHoteles(Constantes.Huespedes.Huesped_01, LstDestinoID_01.SelectedValue)
    End Sub

    ''' <summary>
    ''' Same order as row 1: the destinations are reloaded first, then the hotels for whatever
    ''' destination the refreshed list has selected.
    ''' </summary>
    Private Sub RbtTipoViajeID_02_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RbtTipoViajeID_02.SelectedIndexChanged
        ' The radio list's value picks the destination set. "1" lists cities where pais is
        ' 'venezuela', and any other value, including the empty string returned when nothing is
        ' selected, lists the remaining cities.
        LlenarDestino(Constantes.Huespedes.Huesped_02, RbtTipoViajeID_02.SelectedValue.ToString)
        ' SelectedValue is read only after LlenarDestino has rebound the list. If that list
        ' received its placeholder, the placeholder text is sent as the city and no hotel matches
        ' it.
        LlenarHoteles(Constantes.Huespedes.Huesped_02, LstDestinoID_02.SelectedValue)
    End Sub

    Private Sub RbtTipoViajeID_03_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RbtTipoViajeID_03.SelectedIndexChanged
        LlenarDestino(Constantes.Huespedes.Huesped_03, RbtTipoViajeID_03.SelectedValue.ToString)
        LlenarHoteles(Constantes.Huespedes.Huesped_03, LstDestinoID_03.SelectedValue)
    End Sub

    Private Sub RbtTipoViajeID_04_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RbtTipoViajeID_04.SelectedIndexChanged
        LlenarDestino(Constantes.Huespedes.Huesped_04, RbtTipoViajeID_04.SelectedValue.ToString)
        LlenarHoteles(Constantes.Huespedes.Huesped_04, LstDestinoID_04.SelectedValue)
    End Sub

    Private Sub RbtTipoViajeID_05_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RbtTipoViajeID_05.SelectedIndexChanged
        ' Each handler reads and refills only its own row's radio list, destination list and hotel
        ' list. The other rows are untouched.
        LlenarDestino(Constantes.Huespedes.Huesped_05, RbtTipoViajeID_05.SelectedValue.ToString)
        LlenarHoteles(Constantes.Huespedes.Huesped_05, LstDestinoID_05.SelectedValue)
    End Sub

    Private Sub RbtTipoViajeID_06_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RbtTipoViajeID_06.SelectedIndexChanged
        LlenarDestino(Constantes.Huespedes.Huesped_06, RbtTipoViajeID_06.SelectedValue.ToString)
        LlenarHoteles(Constantes.Huespedes.Huesped_06, LstDestinoID_06.SelectedValue)
    End Sub

    Private Sub RbtTipoViajeID_07_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RbtTipoViajeID_07.SelectedIndexChanged
        LlenarDestino(Constantes.Huespedes.Huesped_07, RbtTipoViajeID_07.SelectedValue.ToString)
        LlenarHoteles(Constantes.Huespedes.Huesped_07, LstDestinoID_07.SelectedValue)
    End Sub

    Private Sub RbtTipoViajeID_08_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RbtTipoViajeID_08.SelectedIndexChanged
        LlenarDestino(Constantes.Huespedes.Huesped_08, RbtTipoViajeID_08.SelectedValue.ToString)
        LlenarHoteles(Constantes.Huespedes.Huesped_08, LstDestinoID_08.SelectedValue)
    End Sub

    ''' <summary>
    ''' If LlenarDestino fails, it loads the modal text and keeps the old destinations.
    ''' LlenarHoteles still runs, using whatever destination was selected before.
    ''' </summary>
    Private Sub RbtTipoViajeID_09_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RbtTipoViajeID_09.SelectedIndexChanged
        LlenarDestino(Constantes.Huespedes.Huesped_09, RbtTipoViajeID_09.SelectedValue.ToString)
        LlenarHoteles(Constantes.Huespedes.Huesped_09, LstDestinoID_09.SelectedValue)
    End Sub
#End Region

End Class
