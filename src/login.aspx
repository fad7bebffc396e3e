<%@ Page AutoEventWireup="false" Inherits="SelvoTor.login" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>SelvoTor - Ingreso</title></head>
<body>
    <form id="form1" runat="server">
        <h2>Ingreso</h2>
        <p>Cédula: <input id="txt_cedulaID" runat="server" type="text" /></p>
        <p>Clave: <input id="txt_claveID" runat="server" type="password" /></p>
        <p><button id="btn_loginID" runat="server" type="button">Ingresar</button></p>
    </form>
</body>
</html>
