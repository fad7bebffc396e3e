Imports System.Text.RegularExpressions
Imports Xunit

''' <summary>
''' The "Sitio" collection gives these test classes one shared running site and database, and xUnit
''' runs the tests of a collection one at a time, so any test that edits a row must put it back
''' before it ends.
''' </summary>
<Collection("Sitio")>
Public Class Prototipo
    Private ReadOnly Sitio As Sitio
    Public Sub New(sitio As Sitio)
        Me.Sitio = sitio
    End Sub

    ''' <summary>
    ''' Each test gets a fresh Navegador, so it has its own cookie jar and session, and loads the
    ''' booking page directly without signing in first.
    ''' </summary>
    Private Function Abierto() As Navegador
        Dim b As New Navegador(Sitio)
        b.Abrir("ReservaHoteles.aspx")
        Return b
    End Function

    <Fact>
    Public Sub PrimeraCarga()
        ' The request number on the page comes from this counter: at 41 the expected code is the
        ' current year followed by 00042, the counter plus one.
        Sitio.Sql("UPDATE Ult_Asist_Tras SET Ultimo = 41")
        Dim b = Abierto()
        ' The date box is compared in the es-VE short date format, so the test does not depend on
        ' the machine's own culture.
        Assert.Equal(Date.Today.ToString("d", New System.Globalization.CultureInfo("es-VE")), b.Texto("txtFechaSolicitud"))
        ' Opciones returns options in page order and Assert.Equal compares sequences in order, so
        ' these arrays also fix the order of each list.
        Assert.Equal({"Andina Petroleo C.A.", "Inversiones Caribe S.A."}, b.Opciones("lstCorpID"))
        Assert.Equal(Date.Today.Year & "00042", b.Texto("txtCodigoID"))
        Assert.Equal({"Gonzalez Maria", "Ramirez Jose"}, b.Opciones("LstSolicitanteID"))
        ' The title, email and phone belong to the first requester in the list, the one the page
        ' shows on first load.
        Assert.Equal("Gerente de Viajes", b.Valor("txtCargoID"))
        Assert.Equal("mgonzalez@andinapetroleo.example", b.Valor("txtEmailID"))
        Assert.Equal("0212-5550101 / 0414-5550101", b.Valor("txtTelefonoID"))
        Assert.Equal({"Perez Ana", "Rojas Luis"}, b.Opciones("LstHuespedID"))
        Assert.Equal("V-12345678", b.Valor("txt_CedulaID"))
        ' With no counter row the page still loads and tells the user.
        Sitio.Sql("DELETE FROM Ult_Asist_Tras")
        Try
            ' With the counter row gone the page must still answer with success and carry the
            ' error alert; the Finally puts the row back at 41 even when this assertion throws,
            ' because later tests read it.
            Assert.Contains("alert('Hubo un error en la consulta.')", Abierto().Html)
        Finally
            Sitio.Sql("INSERT INTO Ult_Asist_Tras VALUES ('Solicitud', 41)")
        End Try
    End Sub

    <Fact>
    Public Sub CambiarEmpresa()
        Dim b = Abierto()
        ' Enviar posts the form back with lstCorpID as the event target and the chosen company
        ' replacing the listed selection, as a browser does when the list causes a postback.
        b.Enviar("lstCorpID", ("lstCorpID", "Inversiones Caribe S.A."))
        Assert.Equal({"Lopez Mariana"}, b.Opciones("LstSolicitanteID"))
        Assert.Equal("Coordinadora", b.Valor("txtCargoID"))
        Assert.Contains("Mendoza Pedro", b.Opciones("LstHuespedID"))
        Assert.DoesNotContain("Perez Ana", b.Opciones("LstHuespedID"))
        ' A company with no contacts and no staff: notices, and the boxes are emptied.
        Sitio.SinContactosNiPersonal(
            Sub()
                ' The second company is already selected, so the test switches away and back to
                ' make the page reload that company's lists from the emptied tables.
                b.Enviar("lstCorpID", ("lstCorpID", "Andina Petroleo C.A."))
                b.Enviar("lstCorpID", ("lstCorpID", "Inversiones Caribe S.A."))
                Assert.Equal({"No hay contactos registrados para esta corporativa !!!"}, b.Opciones("LstSolicitanteID"))
                ' The title box is emptied, not left holding the previous contact's title.
                Assert.Equal("", b.Valor("txtCargoID"))
                Assert.Equal({"No hay empleados registrados para esta corporativa !!!"}, b.Opciones("LstHuespedID"))
                Assert.Equal("", b.Valor("txt_CedulaID"))
            End Sub)
    End Sub

    <Fact>
    Public Sub CambiarSolicitante()
        Dim b = Abierto()
        b.Enviar("LstSolicitanteID", ("LstSolicitanteID", "Ramirez Jose"))
        Assert.Equal("Asistente", b.Valor("txtCargoID"))
        Assert.Equal("jramirez@andinapetroleo.example", b.Valor("txtEmailID"))
        Assert.Equal("0412-5550202", b.Valor("txtTelefonoID"))
        ' No phone at all: the notice goes in the phone box, not in the guest list.
        Sitio.Sql("UPDATE PERSONAS_AUTORIZADAS_NP SET Celular = NULL WHERE Nombre = 'Jose'")
        Try
            ' Switching to the other requester and back makes the page read this requester again
            ' after the phone was cleared.
            b.Enviar("LstSolicitanteID", ("LstSolicitanteID", "Gonzalez Maria"))
            b.Enviar("LstSolicitanteID", ("LstSolicitanteID", "Ramirez Jose"))
            Assert.Equal("Este empleado no posee Telefono registrado !!!", b.Valor("txtTelefonoID"))
            Assert.Equal({"Perez Ana", "Rojas Luis"}, b.Opciones("LstHuespedID"))
        Finally
            ' The phone is restored even when an assertion fails, because other tests read this
            ' row.
            Sitio.Sql("UPDATE PERSONAS_AUTORIZADAS_NP SET Celular = '0412-5550202' WHERE Nombre = 'Jose'")
        End Try
    End Sub

    <Fact>
    Public Sub CambiarHuesped()
        Dim b = Abierto()
        b.Enviar("LstHuespedID", ("LstHuespedID", "Rojas Luis"))
        Assert.Equal("V-14567890", b.Valor("txt_CedulaID"))
    End Sub

    <Fact>
    Public Sub TipoDeViaje()
        Dim b = Abierto()
        ' Each radio button has its own id as the event target, while the posted field uses the
        ' group name with the value 1 or 2; the destination list follows that value.
        b.Enviar("RbtTipoViajeID_0", ("RbtTipoViajeID", "1"))
        Assert.Equal({"Caracas", "Maracaibo"}, b.Opciones("LstDestinoID"))
        b.Enviar("RbtTipoViajeID_1", ("RbtTipoViajeID", "2"))
        Assert.Equal({"Bogota", "Madrid"}, b.Opciones("LstDestinoID"))
    End Sub

    <Fact>
    Public Sub Destino()
        Dim b = Abierto()
        ' A trip type must be chosen first, so that the destination list holds the city picked
        ' next.
        b.Enviar("RbtTipoViajeID_0", ("RbtTipoViajeID", "1"))
        b.Enviar("LstDestinoID", ("LstDestinoID", "Maracaibo"))
        Assert.Equal({"Hotel Kristoff"}, b.Opciones("LstHotelID"))
    End Sub

    Private Shared Function ElegirDia(b As Navegador, imagen As String, calendario As String, dia As Integer) As String
        ' The calendar must be hidden before the click, so it is the image button that makes it
        ' appear.
        Assert.DoesNotContain("id=""" & calendario & """", b.Html)
        ' An image input posts its click point as name.x and name.y instead of a value, and the
        ' empty event target makes the post look like a plain button click.
        b.Enviar("", (imagen & ".x", "2"), (imagen & ".y", "2"))
        ' The regex reads the postback argument from the calendar link whose text is the wanted
        ' day; for day 20 it looks for a link ending in ">20<". The argument is passed on unread.
        Dim m = Regex.Match(b.Html, "__doPostBack\('" & calendario & "','(\d+)'\)""[^>]*>" & dia & "<")
        ' The page HTML is the failure message, so a run where the day is missing shows what was
        ' rendered.
        Assert.True(m.Success, b.Html)
        ' Posting the calendar id with that argument is what clicking the day link does, and
        ' picking a day hides the calendar again.
        b.Enviar(calendario, ("__EVENTARGUMENT", m.Groups(1).Value))
        Assert.DoesNotContain("id=""" & calendario & """", b.Html)
        ' Today minus its day of the month plus dia lands on that day of the current month: on the
        ' 7th, dia 20 gives AddDays(13), formatted in es-VE like the text box.
        Return Date.Today.AddDays(dia - Date.Today.Day).ToString("d", New System.Globalization.CultureInfo("es-VE"))
    End Function

    <Fact>
    Public Sub Calendarios()
        Dim b = Abierto()
        Dim entrada = ElegirDia(b, "ImgCalendarCheckIn", "CalendarChekIn", 20)
        Assert.Equal(entrada, b.Valor("txt_FecindtsPxID"))
        Dim salida = ElegirDia(b, "ImgCalendarCheckOut", "CalendarCheckOut", 25)
        Assert.Equal(salida, b.Valor("txt_FecoutdtsPxID"))
    End Sub

    <Fact>
    Public Sub GuardarReserva()
        ' With the counter at 77 the saved request is looked up as the current year followed by
        ' 00078.
        Sitio.Sql("UPDATE Ult_Asist_Tras SET Ultimo = 77")
        Dim b = Abierto()
        ' Without dates nothing is stored and the page says so.
        b.Enviar("btn_saveSolicitudID", ("btn_saveSolicitudID", "Guardar"))
        Assert.Contains("alert('Debe llenar los campos de fecha.')", b.Html)
        ' The request number is bound to @p0, and the query must return no rows.
        Assert.Empty(Sitio.Sql("SELECT * FROM Solicitud_Hoteles WHERE No_Solicitud = @p0", Date.Today.Year & "00078"))
        ' "on" is what a ticked checkbox sends, and the dates are posted as day/month/year text,
        ' as the date boxes show them.
        b.Enviar("btn_saveSolicitudID", ("btn_saveSolicitudID", "Guardar"), ("txt_FecindtsPxID", "19/12/2026"), ("txt_FecoutdtsPxID", "24/12/2026"), ("Chk_Cenas", "on"))
        ' Single() fails the test when the save wrote no row or more than one.
        Dim fila = Sitio.Sql("SELECT * FROM Solicitud_Hoteles WHERE No_Solicitud = @p0", Date.Today.Year & "00078").Single()
        ' Columns are read by position and compared as text, so the two stored booleans come back
        ' as False and True.
        Assert.Equal({"Andina Petroleo C.A.", "Gonzalez Maria", "19/12/2026", "24/12/2026", "False", "True"},
                     {fila(2), fila(6), fila(14), fila(15), fila(18), fila(23)}.Select(Function(x) x.ToString()))
        ' The counter goes back to 41, the value PrimeraCarga also restores.
        Sitio.Sql("UPDATE Ult_Asist_Tras SET Ultimo = 41")
    End Sub
End Class
