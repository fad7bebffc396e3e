Imports Xunit

<Collection("Sitio")>
Public Class Ingreso
    Private ReadOnly Sitio As Sitio
    Public Sub New(sitio As Sitio)
        Me.Sitio = sitio
    End Sub

    <Fact>
    Public Sub Job02_RepetirClaveDistintaMuestraAviso()
        Dim b As New Navegador(Sitio)
        b.Abrir("Login1.aspx")
        Assert.Null(b.Texto("pnl_claveRptID"))
        b.Enviar("txt_rpt_nvaClaveID", ("txt_nvaClaveID", "abc"), ("txt_rpt_nvaClaveID", "abd"))
        Assert.Equal("Las claves no coinciden.", b.Texto("pnl_claveRptID"))
        b.Enviar("txt_rpt_nvaClaveID", ("txt_rpt_nvaClaveID", "abc"))
        Assert.Null(b.Texto("pnl_claveRptID"))
    End Sub

    <Fact>
    Public Sub Job05_SolicitudSinSesionVaAlIngreso()
        Dim b As New Navegador(Sitio)
        b.Abrir("Solicitud.aspx")
        Assert.EndsWith("/Login1.aspx", b.Url.AbsolutePath)
        Assert.Contains("btn_loginID", b.Html)
    End Sub

    <Fact>
    Public Sub Job26_TestRegisterSeMuestra()
        Dim b As New Navegador(Sitio)
        Assert.Contains("<h2>Test_register</h2>", b.Abrir("Test_register.aspx"))
    End Sub
End Class
