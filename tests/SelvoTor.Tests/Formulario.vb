Imports System.Text.RegularExpressions
Imports Xunit

<Collection("Sitio")>
Public Class Formulario
    Private ReadOnly Sitio As Sitio
    Private Const Modal = "ctrModalInfoID_lblbodymdlID"
    Private ReadOnly Anio As String = Date.Today.Year.ToString()
    Private ReadOnly Yy As String = Date.Today.ToString("yy")

    Public Sub New(sitio As Sitio)
        Me.Sitio = sitio
    End Sub

    Private Function Abierto() As Navegador
        Dim b As New Navegador(Sitio)
        b.Entrar()
        Return b
    End Function

    ''' <summary>Fills row 1 (Rojas Luis, Nacional, Maracaibo) up to the given step.</summary>
    Private Sub LlenarFila1(b As Navegador, Optional fechas As Boolean = True)
        b.Enviar("chkSolicidtudID_01", ("chkSolicidtudID_01", "on"))
        b.Enviar("LstHuespedID_01", ("LstHuespedID_01", "Rojas Luis"))
        b.Enviar("RbtTipoViajeID_01_0", ("RbtTipoViajeID_01", "1"))
        b.Enviar("LstDestinoID_01", ("LstDestinoID_01", "Maracaibo"))
        If fechas Then b.Enviar("txtFecoutdtsPxID_01", ("txtFecindtsPxID_01", "20/12/2026"), ("txtFecoutdtsPxID_01", "22/12/2026"))
    End Sub

    <Fact>
    Public Sub PrimeraCarga()
        Sitio.Sql("UPDATE Ult_Asist_Tras SET Ultimo = 41")
        Dim b = Abierto()
        Assert.Equal(Date.Today.ToString("d", New System.Globalization.CultureInfo("es-VE")), b.Texto("txtFechaSolicitud"))
        Assert.Equal({"Andina Petroleo C.A.", "Inversiones Caribe S.A."}, b.Opciones("lstCorpID"))
        Assert.Equal("10042-" & Yy, b.Texto("lbl_nroPlanillaID"))
        Assert.Equal(Anio & "00001", b.Texto("txtCodigoID_01"))
        Assert.Equal(Anio & "00010", b.Texto("txtCodigoID_10"))
        Assert.Equal({"Gonzalez Maria", "Ramirez Jose"}, b.Opciones("LstSolicitanteID"))
        Assert.Equal("Gerente de Viajes", b.Valor("txtCargoID"))
        Assert.Equal("mgonzalez@andinapetroleo.example", b.Valor("txtEmailID"))
        Assert.Equal("0212-5550101 / 0414-5550101", b.Valor("txtTelefonoID"))
        For i = 1 To 10
            Dim n = i.ToString("00")
            Assert.Equal({"Perez Ana", "Rojas Luis"}, b.Opciones("LstHuespedID_" & n))
            Assert.Equal("V-12345678", b.Valor("txt_CedulaID_" & n))
            Assert.False(b.Habilitado("LstHuespedID_" & n))
            Assert.False(b.Habilitado("txtFecindtsPxID_" & n))
        Next
    End Sub

    <Fact>
    Public Sub CambiarEmpresa()
        Dim b = Abierto()
        b.Enviar("chkSolicidtudID_01", ("chkSolicidtudID_01", "on"))
        Assert.True(b.Habilitado("LstHuespedID_01"))
        b.Enviar("lstCorpID", ("lstCorpID", "Inversiones Caribe S.A."))
        Assert.Equal({"Lopez Mariana"}, b.Opciones("LstSolicitanteID"))
        Assert.Equal("Coordinadora", b.Valor("txtCargoID"))
        Assert.Equal({"Mendoza Pedro"}, b.Opciones("LstHuespedID_01"))
        Assert.Equal({"Mendoza Pedro"}, b.Opciones("LstHuespedID_10"))
        Assert.Equal("V-9876543", b.Valor("txt_CedulaID_05"))
        Assert.False(b.Habilitado("LstHuespedID_01"))
        ' A company with no contacts and no staff: the boxes are emptied, and no error shows.
        Sitio.SinContactosNiPersonal(
            Sub()
                b.Enviar("lstCorpID", ("lstCorpID", "Andina Petroleo C.A."))
                b.Enviar("lstCorpID", ("lstCorpID", "Inversiones Caribe S.A."))
                Assert.Equal({"No hay contactos registrados para esta corporativa !!!"}, b.Opciones("LstSolicitanteID"))
                Assert.Equal("", b.Valor("txtCargoID"))
                Assert.Equal("", b.Valor("txt_CedulaID_01"))
                Assert.Null(b.Texto(Modal))
            End Sub)
    End Sub

    <Fact>
    Public Sub CambiarSolicitante()
        Dim b = Abierto()
        b.Enviar("LstSolicitanteID", ("LstSolicitanteID", "Ramirez Jose"))
        Assert.Equal("Asistente", b.Valor("txtCargoID"))
        Assert.Equal("jramirez@andinapetroleo.example", b.Valor("txtEmailID"))
        ' Only a mobile is stored: it is shown alone.
        Assert.Equal("0412-5550202", b.Valor("txtTelefonoID"))
        Sitio.Sql("UPDATE PERSONAS_AUTORIZADAS_NP SET Celular = NULL WHERE Nombre = 'Jose'")
        Try
            b.Enviar("LstSolicitanteID", ("LstSolicitanteID", "Gonzalez Maria"))
            b.Enviar("LstSolicitanteID", ("LstSolicitanteID", "Ramirez Jose"))
            Assert.Equal("Este empleado no posee Telefono registrado !!!", b.Valor("txtTelefonoID"))
            ' A requester no longer stored under that name: the boxes are emptied and the modal says so.
            Sitio.Sql("UPDATE PERSONAS_AUTORIZADAS_NP SET Nombre = 'Josefa' WHERE Nombre = 'Jose'")
            b.Enviar("LstSolicitanteID", ("LstSolicitanteID", "Gonzalez Maria"))
            b.Enviar("LstSolicitanteID", ("LstSolicitanteID", "Ramirez Jose"))
            Assert.Equal("Hubo un error en la consulta.", b.Texto(Modal))
            Assert.Equal("", b.Valor("txtCargoID"))
        Finally
            Sitio.Sql("UPDATE PERSONAS_AUTORIZADAS_NP SET Nombre = 'Jose', Celular = '0412-5550202' WHERE Apellido = 'Ramirez'")
        End Try
    End Sub

    <Fact>
    Public Sub MarcarFilas()
        Dim b = Abierto()
        b.Enviar("chkSolicidtudID_01", ("chkSolicidtudID_01", "on"))
        Assert.True(b.Habilitado("LstHuespedID_01"))
        Assert.True(b.Habilitado("txtFecoutdtsPxID_01"))
        b.Enviar("chkSolicidtudID_01", ("chkSolicidtudID_01", Nothing))
        Assert.False(b.Habilitado("LstHuespedID_01"))
        b.Enviar("chkSolicidtudID_02", ("chkSolicidtudID_02", "on"))
        Assert.Equal("Debe llenar todos los datos del Registro anterior.", b.Texto(Modal))
        Assert.DoesNotContain("checked", Regex.Match(b.Html, "<input id=""chkSolicidtudID_02""[^>]*>").Value)
        Assert.False(b.Habilitado("LstHuespedID_02"))
        LlenarFila1(b)
        b.Enviar("chkSolicidtudID_02", ("chkSolicidtudID_02", "on"))
        Assert.True(b.Habilitado("LstHuespedID_02"))
    End Sub

    ''' <summary>ValidarCamposHuespedes checks every field of the previous row, the dates last.</summary>
    <Fact>
    Public Sub FilaAnteriorSinFechasNoDejaMarcarLaSiguiente()
        Dim b = Abierto()
        LlenarFila1(b, fechas:=False)
        b.Enviar("chkSolicidtudID_02", ("chkSolicidtudID_02", "on"))
        Assert.False(b.Habilitado("LstHuespedID_02"))
        b.Enviar("chkSolicidtudID_02", ("chkSolicidtudID_02", "on"), ("txtFecindtsPxID_01", "20/12/2026"))
        Assert.False(b.Habilitado("LstHuespedID_02"))
        Assert.Equal("Debe llenar todos los datos del Registro anterior.", b.Texto(Modal))
    End Sub

    <Fact>
    Public Sub ElegirHuesped()
        Dim b = Abierto()
        b.Enviar("chkSolicidtudID_01", ("chkSolicidtudID_01", "on"))
        b.Enviar("LstHuespedID_01", ("LstHuespedID_01", "Rojas Luis"))
        Assert.Equal("V-14567890", b.Valor("txt_CedulaID_01"))
    End Sub

    <Fact>
    Public Sub TipoDeViaje()
        Dim b = Abierto()
        b.Enviar("chkSolicidtudID_01", ("chkSolicidtudID_01", "on"))
        b.Enviar("RbtTipoViajeID_01_0", ("RbtTipoViajeID_01", "1"))
        Assert.Equal({"Caracas", "Maracaibo"}, b.Opciones("LstDestinoID_01"))
        Assert.Equal({"Hotel Avila", "Hotel Tamanaco"}, b.Opciones("LstHotelID_01"))
        b.Enviar("RbtTipoViajeID_01_1", ("RbtTipoViajeID_01", "2"))
        Assert.Equal({"Bogota", "Madrid"}, b.Opciones("LstDestinoID_01"))
        Assert.Equal({"Hotel Tequendama"}, b.Opciones("LstHotelID_01"))
        Sitio.Sql("UPDATE listado_hoteles SET pais = 'venezuela' WHERE pais <> 'venezuela'")
        Try
            b.Enviar("RbtTipoViajeID_01_0", ("RbtTipoViajeID_01", "1"))
            b.Enviar("RbtTipoViajeID_01_1", ("RbtTipoViajeID_01", "2"))
            Assert.Equal({"No hay Ciudades registrados !!!"}, b.Opciones("LstDestinoID_01"))
            Assert.Equal({"No hay Hoteles registrados en este Lugar !!!"}, b.Opciones("LstHotelID_01"))
        Finally
            Sitio.Sql("UPDATE listado_hoteles SET pais = 'colombia' WHERE ciudad = 'Bogota'")
            Sitio.Sql("UPDATE listado_hoteles SET pais = 'espana' WHERE ciudad = 'Madrid'")
        End Try
    End Sub

    <Fact>
    Public Sub Destino()
        Dim b = Abierto()
        b.Enviar("chkSolicidtudID_01", ("chkSolicidtudID_01", "on"))
        b.Enviar("RbtTipoViajeID_01_0", ("RbtTipoViajeID_01", "1"))
        b.Enviar("LstDestinoID_01", ("LstDestinoID_01", "Maracaibo"))
        Assert.Equal({"Hotel Kristoff"}, b.Opciones("LstHotelID_01"))
        Sitio.Sql("UPDATE listado_hoteles SET ciudad = 'Cabimas' WHERE ciudad = 'Caracas'")
        Try
            b.Enviar("LstDestinoID_01", ("LstDestinoID_01", "Caracas"))
            Assert.Equal({"No hay Hoteles registrados en este Lugar !!!"}, b.Opciones("LstHotelID_01"))
        Finally
            Sitio.Sql("UPDATE listado_hoteles SET ciudad = 'Caracas' WHERE ciudad = 'Cabimas'")
        End Try
    End Sub

    <Fact>
    Public Sub FechasDeLaFila1()
        Dim b = Abierto()
        b.Enviar("chkSolicidtudID_01", ("chkSolicidtudID_01", "on"))
        b.Enviar("txtFecoutdtsPxID_01", ("txtFecoutdtsPxID_01", "20/12/2026"))
        Assert.Equal("Debe llenar los campos de fecha.", b.Texto(Modal))
        ' A date that does not exist gets the same message.
        b.Enviar("txtFecoutdtsPxID_01", ("txtFecindtsPxID_01", "31/02/2026"), ("txtFecoutdtsPxID_01", "23/12/2026"))
        Assert.Equal("Debe llenar los campos de fecha.", b.Texto(Modal))
        b.Enviar("txtFecoutdtsPxID_01", ("txtFecindtsPxID_01", "22/12/2026"), ("txtFecoutdtsPxID_01", "21/12/2026"))
        Assert.Equal("La fecha de Entrada no puede ser mayor a la fecha de salida.", b.Texto(Modal))
        Assert.Equal("", b.Valor("txtFecoutdtsPxID_01"))
        Assert.Equal("22/12/2026", b.Valor("txtFecindtsPxID_01"))
        ' Equal dates are accepted: no message, both kept.
        b.Enviar("ctrModalInfoID$btn_OkID")
        b.Enviar("txtFecoutdtsPxID_01", ("txtFecoutdtsPxID_01", "22/12/2026"))
        Assert.Null(b.Texto(Modal))
        Assert.Equal("22/12/2026", b.Valor("txtFecoutdtsPxID_01"))
    End Sub

    <Fact>
    Public Sub NuevoHuesped()
        Dim b = Abierto()
        Try
            b.Enviar("", ("imgAddHuespedID.x", "4"), ("imgAddHuespedID.y", "4"))
            Assert.Equal({"Andina Petroleo C.A.", "Inversiones Caribe S.A."}, b.Opciones("ctrModalInfoID_lst_NewHpdEmpresaID"))
            Dim datos = {("ctrModalInfoID$txt_NewHpdNameID", "Elena"), ("ctrModalInfoID$txt_NewHpdApellID", "Bravo"), ("ctrModalInfoID$txt_NewHpdCiID", "V-22333444"), ("ctrModalInfoID$lst_NewHpdEmpresaID", "Inversiones Caribe S.A.")}
            b.Enviar("ctrModalInfoID$btn_HuespGuardarID", datos)
            Assert.StartsWith("Registro guardado correctamente.", b.Texto("ctrModalInfoID_txtNotf_okID"))
            b.Enviar("ctrModalInfoID$btn_HuespGuardarID", datos)
            Assert.Equal("La cédula o número de identificación ya esta registrada.", b.Texto("ctrModalInfoID_txtNotf_errorID"))
            b.Enviar("ctrModalInfoID$btn_CerrarNewHuespedID")
            Assert.DoesNotContain("ctrModalInfoID_pnl_modalID", b.Html)
            b.Enviar("lnk_addHuespedID")
            Assert.Equal("", b.Valor("ctrModalInfoID_txt_NewHpdNameID"))
            Assert.Equal("", b.Valor("ctrModalInfoID_txt_NewHpdCiID"))
            b.Enviar("lstCorpID", ("lstCorpID", "Inversiones Caribe S.A."))
            Assert.Equal({"Bravo Elena", "Mendoza Pedro"}, b.Opciones("LstHuespedID_03"))
            ' OK and both close buttons close a text message.
            For Each boton In {"btn_OkID", "btn_cerrarID", "btn_imgCerrarID"}
                b.Enviar("chkSolicidtudID_02", ("chkSolicidtudID_02", "on"))
                Assert.Contains("ctrModalInfoID_pnl_modalID", b.Html)
                b.Enviar("ctrModalInfoID$" & boton)
                Assert.DoesNotContain("ctrModalInfoID_pnl_modalID", b.Html)
            Next
        Finally
            ' Other tests expect the company's original staff.
            Sitio.Sql("DELETE FROM NivelSecundario WHERE Identificacion = 'V-22333444'")
        End Try
    End Sub

    <Fact>
    Public Sub GuardarSolicitud()
        Sitio.Sql("UPDATE Ult_Asist_Tras SET Ultimo = 41")
        Dim b = Abierto()
        LlenarFila1(b)
        b.Enviar("chkSolicidtudID_02", ("chkSolicidtudID_02", "on"))
        b.Enviar("RbtTipoViajeID_02_1", ("RbtTipoViajeID_02", "2"))
        b.Enviar("btnGuardarID", ("btnGuardarID", "Guardar"), ("txtFecindtsPxID_02", "21/12/2026"), ("txtFecoutdtsPxID_02", "23/12/2026"),
                 ("Chk_Minibar", "on"), ("Chk_desayunosID", "on"), ("txtObservacionesID", "Llegada tarde"))
        Assert.Equal("Registro guardado correctamente.", b.Texto(Modal))
        Dim nro = "10042-" & Yy
        Dim s = Sitio.Sql("SELECT Cliente, DK_Cliente, Asesor_Asignado, Solicitante, Observacion, Ciudad, Minibar, Cenas, Desayunos, CountHuesped FROM SolicitudHoteles WHERE No_Solicitud = @p0", nro)
        Assert.Equal({"Andina Petroleo C.A.", "FAC-001", "7", "Gonzalez Maria", "Llegada tarde", "Maracaibo", "Y", "N", "Y", "2"}, s.Single().Select(Function(x) x.ToString()))
        Dim h = Sitio.Sql("SELECT ID_SolicitudHoteles, Trato, Nombres, Identificacion, Destino, Hotel, Check_In, Check_Out, TipoViaje FROM SolicitudHoteles_Huespedes WHERE No_Solicitud = @p0 ORDER BY 1", nro)
        Assert.Equal({Anio & "00001", "Sr.", "Rojas Luis", "V-14567890", "Maracaibo", "Hotel Kristoff", "20/12/2026", "22/12/2026", "1"}, h(0).Select(Function(x) x.ToString()))
        Assert.Equal({Anio & "00002", "Sra.", "Perez Ana", "V-12345678", "Bogota", "Hotel Tequendama", "21/12/2026", "23/12/2026", "2"}, h(1).Select(Function(x) x.ToString()))
        Assert.Equal(2, h.Count)
        b.Abrir("Solicitud.aspx")
        Assert.Equal("10043-" & Yy, b.Texto("lbl_nroPlanillaID"))
    End Sub

    <Fact>
    Public Sub GuardarSinFilasOSinFacturacion()
        Dim b = Abierto()
        b.Enviar("btnGuardarID", ("btnGuardarID", "Guardar"))
        Assert.Equal("Hubo un problema al Registrar la solicitud", b.Texto(Modal))
        b.Enviar("lstCorpID", ("lstCorpID", "Inversiones Caribe S.A."))
        b.Enviar("btnGuardarID", ("btnGuardarID", "Guardar"))
        Assert.Equal("Hubo un error en la consulta.", b.Texto(Modal))
    End Sub

    ''' <summary>CodigoConsecutivo pads the next number to five digits with a leading 1.</summary>
    <Fact>
    Public Sub NumeroDeFormularioRelleno()
        Dim b As New Navegador(Sitio)
        b.Entrar()
        For Each c In {(8, "10009-"), (998, "10999-"), (999, "11000-"), (9999, "10000-")}
            Sitio.Sql("UPDATE Ult_Asist_Tras SET Ultimo = @p0", c.Item1)
            b.Abrir("Solicitud.aspx")
            Assert.Equal(c.Item2 & Yy, b.Texto("lbl_nroPlanillaID"))
        Next
        ' With no counter row the modal tells the user.
        Sitio.Sql("DELETE FROM Ult_Asist_Tras")
        Try
            b.Abrir("Solicitud.aspx")
            Assert.Equal("Hubo un error en la consulta.", b.Texto(Modal))
        Finally
            Sitio.Sql("INSERT INTO Ult_Asist_Tras VALUES ('Solicitud', 41)")
        End Try
    End Sub
End Class
