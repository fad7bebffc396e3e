<%@ Page AutoEventWireup="false" Inherits="SelvoTor.Test_register" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>SelvoTor - Test_register</title></head>
<body>
    <form id="form1" runat="server">
        <h2>Test_register</h2>
    </form>
</body>
</html>
