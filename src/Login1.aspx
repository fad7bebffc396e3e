<%@ Page AutoEventWireup="false" Inherits="SelvoTor.login1" %>
<%@ Register TagPrefix="uc" TagName="modalError" Src="~/ctr_modalError.ascx" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>SelvoTor - Ingreso</title></head>
<body>
    <form id="form1" runat="server">
        <uc:modalError ID="ctrNotificacionID" runat="server" />
        <h2>Ingreso</h2>
        <p>Cédula: <input id="txt_cedulaID" runat="server" type="text" /></p>
        <p>Clave: <input id="txt_claveID" runat="server" type="password" /></p>
        <p><button id="btn_loginID" runat="server" type="button">Ingresar</button></p>
        <h2>Registro</h2>
        <p>Nueva clave: <asp:TextBox ID="txt_nvaClaveID" runat="server" /></p>
        <p>Repita la clave: <asp:TextBox ID="txt_rpt_nvaClaveID" runat="server" AutoPostBack="true" /></p>
        <div id="pnl_claveRptID" runat="server" visible="false">Las claves no coinciden.</div>
        <p><button id="btn_registroID" runat="server" type="button">Registrarse</button></p>
    </form>
</body>
</html>
