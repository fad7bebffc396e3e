Imports Xunit

''' <summary>
''' This class shares the same running site and database as the other "Sitio" classes.
''' </summary>
<Collection("Sitio")>
Public Class Ingreso
    Private ReadOnly Sitio As Sitio
    Public Sub New(sitio As Sitio)
        Me.Sitio = sitio
    End Sub

    <Fact>
    Public Sub IngresoConCedulaYClave()
        Dim b As New Navegador(Sitio)
        b.Abrir("Login1.aspx")
        ' A wrong password for a known ID number must show the "not registered" error text.
        b.Enviar("btn_loginID", ("txt_cedulaID", "12345678"), ("txt_claveID", "otra"))
        Assert.Equal("El usuario no está registrado.", b.Texto("ctrNotificacionID_txt_notf_ErrorID"))
        b.Enviar("btn_loginID", ("txt_cedulaID", "12345678"), ("txt_claveID", ""))
        ' Texto returns Nothing when the element is not rendered, so Null means no error panel and
        ' the browser is still on Login1.aspx.
        Assert.Null(b.Texto("ctrNotificacionID_txt_notf_ErrorID"))
        Assert.EndsWith("/Login1.aspx", b.Url.AbsolutePath)
        ' Entrar with no arguments signs in as the sample user.
        b.Entrar()
        Assert.EndsWith("/Solicitud.aspx", b.Url.AbsolutePath)
        Assert.NotNull(b.Texto("lbl_nroPlanillaID"))
    End Sub

    <Fact>
    Public Sub RepetirClaveDistintaMuestraAviso()
        Dim b As New Navegador(Sitio)
        b.Abrir("Login1.aspx")
        Assert.Null(b.Texto("pnl_claveRptID"))
        ' The repeat box is the event target, as when that box posts back after a change; the two
        ' passwords differ by one letter.
        b.Enviar("txt_rpt_nvaClaveID", ("txt_nvaClaveID", "abc"), ("txt_rpt_nvaClaveID", "abd"))
        Assert.Equal("Las claves no coinciden.", b.Texto("pnl_claveRptID"))
        ' Only the repeat box is changed this time; the warning panel must disappear.
        b.Enviar("txt_rpt_nvaClaveID", ("txt_rpt_nvaClaveID", "abc"))
        Assert.Null(b.Texto("pnl_claveRptID"))
    End Sub

    <Fact>
    Public Sub RegistroDeUsuario()
        Dim b As New Navegador(Sitio)
        b.Abrir("Login1.aspx")
        b.Enviar("btn_registroID", ("txt_cedulaID", "20111222"), ("txt_nvaClaveID", "nueva1"), ("txt_rpt_nvaClaveID", "nueva1"))
        Assert.Equal("Usuario registrado correctamente.", b.Texto("ctrNotificacionID_txt_notf_okID"))
        ' Registering the same ID number a second time must produce an error notification.
        b.Enviar("btn_registroID", ("txt_cedulaID", "20111222"), ("txt_nvaClaveID", "nueva1"), ("txt_rpt_nvaClaveID", "nueva1"))
        Assert.NotNull(b.Texto("ctrNotificacionID_txt_notf_ErrorID"))
        b.Entrar("20111222", "nueva1")
        Assert.EndsWith("/Solicitud.aspx", b.Url.AbsolutePath)
    End Sub

    <Fact>
    Public Sub LoginAspxSegunSesion()
        Dim b As New Navegador(Sitio)
        ' The lowercase login.aspx is its own page: without a session it shows the login form, and
        ' once signed in it redirects to Solicitud.aspx.
        b.Abrir("login.aspx")
        Assert.EndsWith("/login.aspx", b.Url.AbsolutePath)
        Assert.Contains("btn_loginID", b.Html)
        b.Entrar()
        b.Abrir("login.aspx")
        Assert.EndsWith("/Solicitud.aspx", b.Url.AbsolutePath)
    End Sub

    <Fact>
    Public Sub SolicitudSinSesionVaAlIngreso()
        Dim b As New Navegador(Sitio)
        b.Abrir("Solicitud.aspx")
        ' Url holds the address after redirects, so this checks where the request ended up.
        Assert.EndsWith("/Login1.aspx", b.Url.AbsolutePath)
        Assert.Contains("btn_loginID", b.Html)
    End Sub

    <Fact>
    Public Sub UsuarioSinFichaVeAvisoDeAcceso()
        ' The new user can sign in, but sees the access notice panel instead of the page content.
        Sitio.Sql("INSERT INTO Maestro_Usuarios VALUES (30111222, 'sinficha', '2026-02-01', 1, 1)")
        Dim b As New Navegador(Sitio)
        b.Entrar("30111222", "sinficha")
        Assert.Contains("id=""pnl_InfoAccseoSlctdID""", b.Html)
        Assert.DoesNotContain("id=""pnl_PageContentID""", b.Html)
        ' Signing in as the sample user in the same browser replaces the session, and the content
        ' panel replaces the notice.
        b.Entrar()
        Assert.DoesNotContain("id=""pnl_InfoAccseoSlctdID""", b.Html)
        Assert.Contains("id=""pnl_PageContentID""", b.Html)
    End Sub
End Class

<Collection("Sitio")>
Public Class Otros
    Private ReadOnly Sitio As Sitio
    Public Sub New(sitio As Sitio)
        Me.Sitio = sitio
    End Sub

    <Fact>
    Public Sub BuscarClientePorNombre()
        Dim b As New Navegador(Sitio)
        ' The handler answers one name per line; splitting on CR and LF drops the empty entries,
        ' and sorting makes the check ignore the order.
        Dim lineas = b.Abrir("Search_Cliente.ashx?q=Mar").Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
        Assert.Equal({"Gonzalez Maria", "Lopez Mariana"}, lineas.OrderBy(Function(x) x))
        ' A query that matches nobody gives an empty body, not an error.
        Assert.Equal("", b.Abrir("Search_Cliente.ashx?q=Zz"))
    End Sub

    <Fact>
    Public Sub TestRegisterSeMuestra()
        Dim b As New Navegador(Sitio)
        ' This is also the page that Sitio polls to decide that the site is up.
        Assert.Contains("<h2>Test_register</h2>", b.Abrir("Test_register.aspx"))
    End Sub
End Class
