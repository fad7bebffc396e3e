''' <summary>
''' Drives a web form that records a hotel reservation request for a corporate client. On the first
''' load it stamps today's date, binds the active companies and shows the next request number. It
''' also fills the requester and guest lists for the selected company. Later postbacks from list
''' changes re-query the database and refill only the lists and boxes that depend on them. Travel
''' type chooses the destination cities, a city chooses its hotels, and two calendars write the
''' check-in and check-out text. Each query opens its own adapter on constantes._str_Conexion, and
''' the save gathers the form into parameters for one INSERT.
''' </summary>
Public Class ReservaHoteles
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' On postbacks the page keeps what the user changed. Rerunning the load would rebind the
        ' lists, reset the chosen company, requester and guest, and read the request number again.
        If IsPostBack Then Exit Sub
        CargaVariables()
    End Sub

    ''' <summary>
    ''' Order matters here. The company list is bound first because LlenarSolicitante and
    ''' LlenarHuespedes both filter on lstCorpID.SelectedValue. The request number does not depend
    ''' on the rest.
    ''' </summary>
    Public Sub CargaVariables()
        ' Date.Today is turned into text using the current culture. ValidarCamposRequeridos turns
        ' that text back into a Date, so both steps rely on the same culture settings.
        txtFechaSolicitud.Text = Date.Today
        'Llenar ListBox con las Empresas Corporativas en el DropdownList LstCorpID
        Llenar_ListCorporativa()
        'Consecutivo de Solicitud en el Label txtCodigoID
        CodigoConsecutivo()
        'Cargar las Personas Autorizadas segun la empresa Corporativa Seleccionada
        LlenarSolicitante()
        'Cargar los Huespedes segun la empresa Corporativa Seleccionada
        LlenarHuespedes()
    End Sub

    ''' <summary>
    ''' Only active companies are listed, sorted by name. The name is both the text and the value,
    ''' so the selected name is exactly what the requester, guest and save queries send as the
    ''' company.
    ''' </summary>
    Public Sub Llenar_ListCorporativa()
        Dim consulta As String = Nothing
        consulta = "select EMPRESA " & _
                    "from dbo.NIVEL_PRIMARIO " & _
                    "where STATUS = 'A' " & _
                    "order by EMPRESA asc"

        Dim miAdaptadorEmpresas As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(consulta, constantes._str_Conexion)
        Dim tablaEmpresas As DataTable = New DataTable
        Try
            miAdaptadorEmpresas.Fill(tablaEmpresas)
            lstCorpID.DataSource = tablaEmpresas
            lstCorpID.DataMember = "dbo.NIVEL_PRIMARIO"
            lstCorpID.DataTextField = "EMPRESA"
            lstCorpID.DataValueField = "EMPRESA"
            lstCorpID.DataBind()
        Catch ex As Exception
            ' After a failed query this text is put first. If it is selected, the dependent
            ' queries filter on it as a company name.
            lstCorpID.Items.Insert(0, "No hay Datos")
        End Try
    End Sub
    ''' <summary>
    ''' Shows the next request number as the current year followed by the stored last number plus
    ''' one, padded with zeros to five digits. Ultimo is only read here, never written.
    ''' </summary>
    Public Sub CodigoConsecutivo()
        Dim consultaC As String = Nothing
        Dim nroSolC As Integer = 0
        Dim año As Integer = Year(Date.Today)
        consultaC = "select Ultimo from TurboSabre.dbo.Ult_Asist_Tras where Tipo = 'Solicitud'"
        Dim miAdaptadorC As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(consultaC, constantes._str_Conexion)
        Dim tablaC As DataTable = New DataTable
        Try
            miAdaptadorC.Fill(tablaC)
            ' Integer from the text of the first cell. An empty table or a non-numeric value
            ' throws and goes to the Catch, leaving txtCodigoID unset and telling the user.
            nroSolC = tablaC.Rows(0)(0).ToString()
            nroSolC = nroSolC + 1
            ' The digit count decides how many zeros go between the year and the number. Example:
            ' Ultimo 41 becomes 42, which has two digits, so three zeros give the year followed by
            ' 00042. Ultimo 99999 becomes 100000, which has six digits, so it is appended with no
            ' padding.
            Select Case nroSolC.ToString.Length
                Case 1
                    txtCodigoID.Text = año & "0000" & nroSolC
                Case 2
                    txtCodigoID.Text = año & "000" & nroSolC
                Case 3
                    txtCodigoID.Text = año & "00" & nroSolC
                Case 4
                    txtCodigoID.Text = año & "0" & nroSolC
                Case Else
                    txtCodigoID.Text = año & "" & nroSolC
            End Select
        Catch ex As Exception
            ClientScript.RegisterStartupScript(Me.GetType(), "aviso", "alert('Hubo un error en la consulta.');", True)
        End Try

    End Sub
    ''' <summary>
    ''' Binds the authorized contacts of the selected company and fills the cargo, email and phone
    ''' boxes for whichever contact comes first. The query has no ORDER BY, so which contact that is
    ''' depends on the order the server returns.
    ''' </summary>
    Public Sub LlenarSolicitante()
        Dim consulta As String = Nothing
        Dim empresaC As String = Nothing
        empresaC = lstCorpID.SelectedValue.ToString()
        ' The "Apellido Nombre" text is the list value and is matched again by
        ' LstSolicitanteID_SelectedIndexChanged, so both expressions must change together. If
        ' Telefono or Celular is NULL, the other one is shown; if both are, ToString gives "".
        consulta = "select Apellido + ' ' + Nombre AS Nombre, Cargo, Email, COALESCE(Telefono + ' / ' + Celular, Telefono, Celular) AS Telefono " & _
                               "from dbo.PERSONAS_AUTORIZADAS_NP " & _
                               "where Empresa = @Empresa"
        Dim miAdaptador As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(consulta, constantes._str_Conexion)
        miAdaptador.SelectCommand.Parameters.AddWithValue("@Empresa", empresaC)
        Dim tabla As DataTable = New DataTable

        Try
            miAdaptador.Fill(tabla)
            LstSolicitanteID.DataSource = tabla
            LstSolicitanteID.DataMember = "dbo.PERSONAS_AUTORIZADAS_NP"
            ' With no DataTextField set, each item's shown text falls back to its value, so the
            ' list displays the combined name.
            LstSolicitanteID.DataValueField = "Nombre"
            LstSolicitanteID.DataBind()
            ' Fills cargo, email and phone from the first row, which is the item selected after
            ' binding. With no contacts they are emptied and the notice is added.
            Dim fila As DataRow = If(tabla.Rows.Count > 0, tabla.Rows(0), tabla.NewRow())
            txtCargoID.Value = fila(1).ToString()
            txtEmailID.Value = fila(2).ToString()
            txtTelefonoID.Value = fila(3).ToString()
            If LstSolicitanteID.Items.Count = 0 Then LstSolicitanteID.Items.Insert(0, "No hay contactos registrados para esta corporativa !!!")
        Catch ex As Exception
            ClientScript.RegisterStartupScript(Me.GetType(), "aviso", "alert('Hubo un error en la consulta.');", True)
        End Try
    End Sub

    ''' <summary>
    ''' A new company refreshes the requester and guest lists and their boxes. The destination and
    ''' hotel lists do not depend on the company and stay as they are.
    ''' </summary>
    Private Sub lstCorpID_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstCorpID.SelectedIndexChanged
        LlenarSolicitante()
        LlenarHuespedes()
    End Sub

    ''' <summary>
    ''' Binds the employees of the selected company, sorted by surname then names, and shows the ID
    ''' of the first one. The "Apellido Nombres" text is the list value and is matched again in
    ''' LstHuespedID_SelectedIndexChanged, so both expressions must change together.
    ''' </summary>
    Public Sub LlenarHuespedes()
        Dim empresaH As String = Nothing
        Dim strH As String = Nothing
        empresaH = lstCorpID.SelectedValue.ToString()
        strH = "select Apellido + ' ' + Nombres AS Huesped, Identificacion as Cedula " & _
                           "from dbo.NivelSecundario " & _
                           "where Empresa = @Empresa " & _
                           "order by Apellido,Nombres"
        Dim adaptadorH As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(strH, constantes._str_Conexion)
        adaptadorH.SelectCommand.Parameters.AddWithValue("@Empresa", empresaH)
        Dim tablaH As DataTable = New DataTable
        Try
            adaptadorH.Fill(tablaH)
            LstHuespedID.DataSource = tablaH
            LstHuespedID.DataMember = "dbo.NivelSecundario"
            LstHuespedID.DataValueField = "Huesped"
            LstHuespedID.DataBind()
            ' With no guests the ID box is emptied and the notice is added.
            txt_CedulaID.Value = If(tablaH.Rows.Count > 0, tablaH.Rows(0)(1).ToString(), "")
            If LstHuespedID.Items.Count = 0 Then LstHuespedID.Items.Insert(0, "No hay empleados registrados para esta corporativa !!!")
        Catch ex As Exception
            ClientScript.RegisterStartupScript(Me.GetType(), "aviso", "alert('Hubo un error en la consulta.');", True)
        End Try
    End Sub

    'Llenado de los Destinos segun el tipo de viaje
    Private Sub RbtTipoViajeID_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RbtTipoViajeID.SelectedIndexChanged
        ' Rebinds the destination cities each time the travel type changes. The hotel list is not
        ' touched, so it keeps the previous city's hotels until a city is chosen.
        Dim strT As String = Nothing
        ' Value "1" picks cities in Venezuela. Any other value, including no selection, picks
        ' cities in every other country. DISTINCT keeps one entry per city even when the city has
        ' several hotels.
        If RbtTipoViajeID.SelectedValue = "1" Then
            strT = "SELECT distinct ciudad as Destino FROM dbo.listado_hoteles where pais = 'venezuela' order by ciudad"
        Else
            strT = "SELECT distinct ciudad as Destino FROM dbo.listado_hoteles where pais <> 'venezuela' order by ciudad"
        End If
        Dim miAdaptador As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(strT, constantes._str_Conexion)
        Dim tabla As DataTable = New DataTable
        Try
            miAdaptador.Fill(tabla)
            LstDestinoID.DataSource = tabla
            LstDestinoID.DataMember = "dbo.Destino_Nac"
            LstDestinoID.DataValueField = "Destino"
            LstDestinoID.DataBind()
            If LstDestinoID.Items.Count = 0 Then LstDestinoID.Items.Insert(0, "No hay Ciudades registrados !!!")
        Catch ex As Exception
            ClientScript.RegisterStartupScript(Me.GetType(), "aviso", "alert('Hubo un error en la consulta.');", True)
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the ID of the guest just chosen by matching the company and the combined name. With
    ''' no matching row, Rows(0) throws and the user gets the alert. With several guests of the same
    ''' name, the first row returned wins.
    ''' </summary>
    Private Sub LstHuespedID_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LstHuespedID.SelectedIndexChanged
        Dim empresaH As String = Nothing
        Dim strH As String = Nothing
        empresaH = lstCorpID.SelectedValue.ToString()
        strH = "select Identificacion from dbo.NivelSecundario " & _
                "where (Empresa = @Empresa) " & _
                "and (Apellido + ' ' + Nombres = @Huesped) " & _
                "order by apellido, nombres"
        Dim adaptadorH As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(strH, constantes._str_Conexion)
        adaptadorH.SelectCommand.Parameters.AddWithValue("@Empresa", empresaH)
        adaptadorH.SelectCommand.Parameters.AddWithValue("@Huesped", LstHuespedID.SelectedValue)
        Dim tablaH As DataTable = New DataTable
        Try
            adaptadorH.Fill(tablaH)
            ' Only the data source is replaced. No DataBind follows, so this handler leaves the
            ' guest list's items unchanged.
            LstHuespedID.DataSource = tablaH
            txt_CedulaID.Value = tablaH.Rows(0)(0).ToString()
            ' A blank ID puts this notice at the top of the guest list, not in the ID box, which
            ' stays empty.
            If (txt_CedulaID.Value = "") Then LstHuespedID.Items.Insert(0, "Este empleado no posee Identificación registrada !!!")
        Catch ex As Exception
            ClientScript.RegisterStartupScript(Me.GetType(), "aviso", "alert('Hubo un error en la consulta.');", True)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the hotels of the chosen city, unsorted. The city comes from the destination list and
    ''' is passed as a parameter.
    ''' </summary>
    Protected Sub LstDestinoID_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles LstDestinoID.SelectedIndexChanged
        Dim strH As String = Nothing
        strH = "select Nombre from dbo.listado_hoteles where ciudad = @Ciudad"
        Dim miAdaptador As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(strH, constantes._str_Conexion)
        miAdaptador.SelectCommand.Parameters.AddWithValue("@Ciudad", LstDestinoID.SelectedValue.ToString())
        Dim tabla As DataTable = New DataTable
        Try
            miAdaptador.Fill(tabla)
            LstHotelID.DataSource = tabla
            LstHotelID.DataMember = "dbo.listado_hoteles"
            LstHotelID.DataValueField = "Nombre"
            LstHotelID.DataBind()

            If (LstHotelID.Items.Count = 0) Then
                LstHotelID.Items.Insert(0, "No hay Hoteles registrados en este Lugar !!!")
            End If
        Catch ex As Exception
            ClientScript.RegisterStartupScript(Me.GetType(), "aviso", "alert('Hubo un error en la consulta.');", True)
        End Try
    End Sub

    ''' <summary>
    ''' Refreshes the cargo, email and phone boxes for the chosen requester by matching the company
    ''' and the combined name, which is the same value LlenarSolicitante binds. When several
    ''' contacts share that name, the first row returned supplies all three values.
    ''' </summary>
    Private Sub LstSolicitanteID_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LstSolicitanteID.SelectedIndexChanged

        Dim empresaC As String = Nothing
        Dim strC As String = Nothing
        empresaC = lstCorpID.SelectedValue.ToString()
        strC = "select Cargo, Email, COALESCE(Telefono + ' / ' + Celular, Telefono, Celular) AS Telefono from dbo.PERSONAS_AUTORIZADAS_NP " &
                "where Empresa = @Empresa and (Apellido + ' ' + Nombre = @Solicitante) "
        Dim miAdaptadorS As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(strC, constantes._str_Conexion)
        miAdaptadorS.SelectCommand.Parameters.AddWithValue("@Empresa", empresaC)
        miAdaptadorS.SelectCommand.Parameters.AddWithValue("@Solicitante", LstSolicitanteID.SelectedValue)
        Dim tablaS As DataTable = New DataTable
        Try
            miAdaptadorS.Fill(tablaS)
            ' As in the guest handler, the source is set without a bind, so no list is rebound
            ' here.
            LstHuespedID.DataSource = tablaS

            txtCargoID.Value = tablaS.Rows(0)(0).ToString()
            txtEmailID.Value = tablaS.Rows(0)(1).ToString()
            txtTelefonoID.Value = tablaS.Rows(0)(2).ToString()
            ' A missing value shows its notice in its own box.
            If (txtCargoID.Value = "") Then
                txtCargoID.Value = "Este empleado no posee Cargo registrado !!!"
            End If
            If (txtEmailID.Value = "") Then
                txtEmailID.Value = "Este empleado no posee Email registrado !!!"
            End If
            If (txtTelefonoID.Value = "") Then
                txtTelefonoID.Value = "Este empleado no posee Telefono registrado !!!"
            End If

        Catch ex As Exception
            ' No row for this requester, or a failed query: the boxes are emptied and the user told.
            txtCargoID.Value = Nothing
            txtEmailID.Value = Nothing
            txtTelefonoID.Value = Nothing
            ClientScript.RegisterStartupScript(Me.GetType(), "aviso", "alert('Hubo un error en la consulta.');", True)
        End Try
    End Sub

    Private Sub ImgCalendarCheckIn_Click(sender As Object, e As ImageClickEventArgs) Handles ImgCalendarCheckIn.Click
        ' Clicking the image only reveals the calendar. The selection handler below hides it
        ' again.
        CalendarChekIn.Visible = True
    End Sub

    Private Sub CalendarChekIn_SelectionChanged(sender As Object, e As EventArgs) Handles CalendarChekIn.SelectionChanged
        ' The picked date is written as a short date in the current culture. Date.TryParse reads
        ' it back with that same culture when the request is saved.
        txt_FecindtsPxID.Value = CalendarChekIn.SelectedDate.ToShortDateString()
        CalendarChekIn.Visible = False
    End Sub

    Private Sub ImgCalendarCheckOut_Click(sender As Object, e As ImageClickEventArgs) Handles ImgCalendarCheckOut.Click
        CalendarCheckOut.Visible = True
    End Sub

    Private Sub CalendarCheckOut_SelectionChanged(sender As Object, e As EventArgs) Handles CalendarCheckOut.SelectionChanged
        ' Same round trip as check-in, for the check-out box.
        txt_FecoutdtsPxID.Value = CalendarCheckOut.SelectedDate.ToShortDateString()
        CalendarCheckOut.Visible = False
    End Sub

    Private Sub btn_saveSolicitudID_Click(sender As Object, e As EventArgs) Handles btn_saveSolicitudID.Click
        ' Saving is a single call: ValidarCamposRequeridos both checks the dates and writes the
        ' request.
        ValidarCamposRequeridos()
    End Sub



    ''' <summary>
    ''' Collects the form into local values, stops with a notice if either stay date is missing or
    ''' unreadable, then inserts one row into dbo.Solicitud_Hoteles. Hotel, advisor, status, city
    ''' and several other fields receive the fixed literals assigned below. Only the number, request
    ''' date, company, requester details, stay dates and the ten charge check boxes come from the
    ''' page.
    ''' </summary>
    Public Sub ValidarCamposRequeridos()
        Dim consulta As String = Nothing
        Dim NrSolicitud As String = Nothing
        Dim FechaSolicitud As Date = Nothing
        Dim empresaCorp As String = Nothing
        Dim HtlAcargoDe As String = Nothing
        Dim AsesrAsnd As String = Nothing
        Dim RegistradoPor As String = Nothing
        Dim Solicitante As String = Nothing
        Dim EmailSltnte As String = Nothing
        Dim CargoSltnte As String = Nothing
        Dim CelularSltnte As String = Nothing
        Dim TelefonoSltnte As String = Nothing
        Dim Status As String = Nothing
        Dim Observacion As String = Nothing
        Dim Ciudad As String = Nothing
        Dim FechaCheckIn As Date = Nothing
        Dim FechaCheckOut As Date = Nothing
        Dim SolicitadoPor As String = Nothing
        Dim NroExpediente As String = Nothing
        Dim LLamadaLocal As Boolean = False
        Dim LLamadaInternacional As Boolean = False
        Dim LLamadaNacional As Boolean = False
        Dim Lavanderia As Boolean = False
        Dim Almuerzos As Boolean = False
        Dim Cenas As Boolean = False
        Dim BebidasAlc As Boolean = False
        Dim MiniBar As Boolean = False
        Dim Traslados As Boolean = False
        Dim CargoAdic As Boolean = False

        'Campos enviados para la solicitud de reserva
        NrSolicitud = txtCodigoID.Text
        ' The request date is the server's own. An empty or unparsable check-in or check-out stops
        ' the save below with a notice.
        FechaSolicitud = txtFechaSolicitud.Text
        empresaCorp = lstCorpID.SelectedValue
        HtlAcargoDe = "Test"

        AsesrAsnd = "Test"
        RegistradoPor = "Test"
        ' If this list holds only its "no contacts" notice and that item is selected, the notice
        ' text is what gets stored as the requester.
        Solicitante = LstSolicitanteID.SelectedValue.ToString()

        EmailSltnte = txtEmailID.Value
        CargoSltnte = txtCargoID.Value
        CelularSltnte = "00000"
        TelefonoSltnte = txtTelefonoID.Value
        Status = "status"
        Observacion = "test"
        Ciudad = "test"
        ' Or is used, not OrElse, so both TryParse calls always run. If either fails, the method
        ' leaves before any database work and nothing is saved.
        If Not Date.TryParse(txt_FecindtsPxID.Value, FechaCheckIn) Or Not Date.TryParse(txt_FecoutdtsPxID.Value, FechaCheckOut) Then
            ClientScript.RegisterStartupScript(Me.GetType(), "aviso", "alert('Debe llenar los campos de fecha.');", True)
            Exit Sub
        End If
        SolicitadoPor = "test"
        NroExpediente = "test"

        LLamadaLocal = Chk_LlamadasLoc.Checked
        LLamadaInternacional = Chk_LlamadasInt.Checked
        LLamadaNacional = Chk_LlamadasNac.Checked
        Lavanderia = Chk_Lavanderia.Checked
        Almuerzos = Chk_Almuerzos.Checked
        Cenas = Chk_Cenas.Checked
        BebidasAlc = Chk_BebAlcohol.Checked
        MiniBar = Chk_Minibar.Checked
        Traslados = Chk_Traslados.Checked
        CargoAdic = Chk_CargosAdic.Checked


        ' The INSERT has no column list, so the 28 values go into the table's columns by position
        ' and the aliases do not steer them. Adding or reordering a column in the table, or a
        ' parameter here, shifts values into other columns.
        consulta = "INSERT INTO dbo.Solicitud_Hoteles " &
            "SELECT @No_Solicitud AS No_Solicitud, @FechaSolicitud AS FechaSolicitud, " &
            "@Cliente AS Cliente, @Hotel AS Hotel, @Asesor_Asignado AS Asesor_Asignado, " &
            "@RegistradoPor AS RegistradoPor, @Solicitante AS Solicitante, @EmailSolicitante AS EmailSolicitante, " &
            "@CargoSolicitante AS CargoSolicitante, @CelularSolicitante AS CelularSolicitante, @TelefonoSolicitante AS TelefonoSolicitante, " &
            "@strStatus AS strStatus, @Observacion AS Observacion, @Ciudad AS Ciudad, @Chek_In AS Chek_In, @Chek_Out AS Chek_Out, " &
            "@SolicitadoPor AS SolicitadoPor, @No_Expediente AS No_Expediente, @LLamadasLocales AS LLamadasLocales, " &
            "@LlamadasInternacionales AS LlamadasInternacionales, @LlamadasNacionales AS LlamadasNacionales, @Lavanderia AS Lavandería, " &
            "@Almuerzos AS Almuerzos, @Cenas AS Cenas, @BebidasAlcoholicas AS BebidasAlcoholicas, @Minibar AS Minibar, " &
            "@Traslados AS Traslados, @CargosAdicionales AS CargosAdicionales"
        ' The INSERT runs as the adapter's select command. Fill opens and closes the connection
        ' itself, and since no result set comes back, tabla stays empty.
        Dim miAdaptador As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(consulta, constantes._str_Conexion)
        With miAdaptador.SelectCommand.Parameters
            .AddWithValue("@No_Solicitud", NrSolicitud)
            ' Dates and Booleans are sent as strings built by CStr. Dates use the web server's
            ' culture and Booleans become "True" or "False". SQL Server converts these strings to
            ' the column types, so how a date is read depends on the session's date settings.
            .AddWithValue("@FechaSolicitud", CStr(FechaSolicitud))
            .AddWithValue("@Cliente", empresaCorp)
            .AddWithValue("@Hotel", HtlAcargoDe)
            .AddWithValue("@Asesor_Asignado", AsesrAsnd)
            .AddWithValue("@RegistradoPor", RegistradoPor)
            .AddWithValue("@Solicitante", Solicitante)
            .AddWithValue("@EmailSolicitante", EmailSltnte)
            .AddWithValue("@CargoSolicitante", CargoSltnte)
            .AddWithValue("@CelularSolicitante", CelularSltnte)
            .AddWithValue("@TelefonoSolicitante", TelefonoSltnte)
            .AddWithValue("@strStatus", Status)
            .AddWithValue("@Observacion", Observacion)
            .AddWithValue("@Ciudad", Ciudad)
            .AddWithValue("@Chek_In", CStr(FechaCheckIn))
            .AddWithValue("@Chek_Out", CStr(FechaCheckOut))
            .AddWithValue("@SolicitadoPor", SolicitadoPor)
            .AddWithValue("@No_Expediente", NroExpediente)
            .AddWithValue("@LLamadasLocales", CStr(LLamadaLocal))
            .AddWithValue("@LlamadasInternacionales", CStr(LLamadaInternacional))
            .AddWithValue("@LlamadasNacionales", CStr(LLamadaNacional))
            .AddWithValue("@Lavanderia", CStr(Lavanderia))
            .AddWithValue("@Almuerzos", CStr(Almuerzos))
            .AddWithValue("@Cenas", CStr(Cenas))
            .AddWithValue("@BebidasAlcoholicas", CStr(BebidasAlc))
            .AddWithValue("@Minibar", CStr(MiniBar))
            .AddWithValue("@Traslados", CStr(Traslados))
            .AddWithValue("@CargosAdicionales", CStr(CargoAdic))
        End With
        Dim tabla As DataTable = New DataTable

        Try
            ' On success nothing is shown and the request number on screen is not regenerated, so
            ' saving again sends the same number.
            miAdaptador.Fill(tabla)
        Catch ex As Exception
            ClientScript.RegisterStartupScript(Me.GetType(), "aviso", "alert('Hubo un problema al Registrar la solicitud');", True)
        End Try


    End Sub


End Class
