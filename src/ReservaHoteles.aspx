<%@ Page AutoEventWireup="false" Inherits="SelvoTor.ReservaHoteles" %>
<%@ Register TagPrefix="uc" TagName="header" Src="~/ctr_header.ascx" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>SelvoTor - Reserva de Hoteles</title></head>
<body>
    <form id="form_RsrvHtlsID" runat="server">
        <uc:header ID="ctr_headerID" runat="server" />
        <h2>Reserva <asp:Label ID="txtCodigoID" runat="server" /></h2>
        <p>Fecha: <asp:Label ID="txtFechaSolicitud" runat="server" /></p>
        <p>Empresa: <asp:DropDownList ID="lstCorpID" runat="server" AutoPostBack="true" /></p>
        <p>Solicitante: <asp:DropDownList ID="LstSolicitanteID" runat="server" AutoPostBack="true" /></p>
        <p>Cargo: <input id="txtCargoID" runat="server" type="text" />
           Email: <input id="txtEmailID" runat="server" type="text" />
           Teléfono: <input id="txtTelefonoID" runat="server" type="text" /></p>
        <p>Huésped: <asp:DropDownList ID="LstHuespedID" runat="server" AutoPostBack="true" />
           Identificación: <input id="txt_CedulaID" runat="server" type="text" /></p>
        <p>Entrada: <input id="txt_FecindtsPxID" runat="server" type="text" />
           <asp:ImageButton ID="ImgCalendarCheckIn" runat="server" ImageUrl="~/img/calendario.gif" AlternateText="Calendario de entrada" />
           <asp:Calendar ID="CalendarChekIn" runat="server" Visible="false" /></p>
        <p>Salida: <input id="txt_FecoutdtsPxID" runat="server" type="text" />
           <asp:ImageButton ID="ImgCalendarCheckOut" runat="server" ImageUrl="~/img/calendario.gif" AlternateText="Calendario de salida" />
           <asp:Calendar ID="CalendarCheckOut" runat="server" Visible="false" /></p>
        <p>Tipo de viaje: <asp:RadioButtonList ID="RbtTipoViajeID" runat="server" AutoPostBack="true" RepeatDirection="Horizontal">
               <asp:ListItem Value="1">Nacional</asp:ListItem>
               <asp:ListItem Value="2">Internacional</asp:ListItem>
           </asp:RadioButtonList></p>
        <p>Destino: <asp:DropDownList ID="LstDestinoID" runat="server" AutoPostBack="true" />
           Hotel: <asp:DropDownList ID="LstHotelID" runat="server" />
           Habitación: <asp:DropDownList ID="DropDownList1" runat="server">
               <asp:ListItem>Sencilla</asp:ListItem>
               <asp:ListItem>Doble</asp:ListItem>
               <asp:ListItem>Triple</asp:ListItem>
               <asp:ListItem>Suite</asp:ListItem>
           </asp:DropDownList></p>
        <p>Cargos permitidos:
            <asp:CheckBox ID="Chk_LlamadasLoc" runat="server" Text="Llamadas locales" />
            <asp:CheckBox ID="Chk_LlamadasInt" runat="server" Text="Llamadas internacionales" />
            <asp:CheckBox ID="Chk_LlamadasNac" runat="server" Text="Llamadas nacionales" />
            <asp:CheckBox ID="Chk_Lavanderia" runat="server" Text="Lavandería" />
            <asp:CheckBox ID="Chk_Almuerzos" runat="server" Text="Almuerzos" />
            <asp:CheckBox ID="Chk_Cenas" runat="server" Text="Cenas" />
            <asp:CheckBox ID="Chk_BebAlcohol" runat="server" Text="Bebidas alcohólicas" />
            <asp:CheckBox ID="Chk_Minibar" runat="server" Text="Minibar" />
            <asp:CheckBox ID="Chk_Traslados" runat="server" Text="Traslados" />
            <asp:CheckBox ID="Chk_CargosAdic" runat="server" Text="Cargos adicionales" />
        </p>
        <div id="pnl_btnAccionesID" runat="server">
            <asp:Button ID="btn_saveSolicitudID" runat="server" Text="Guardar" />
            <asp:Button ID="btn_refreshSolicitudID" runat="server" Text="Limpiar" />
        </div>
    </form>
</body>
</html>
