<%@ Page AutoEventWireup="false" Inherits="SelvoTor.solicitud" %>
<%@ Register TagPrefix="uc" TagName="header" Src="~/ctr_header.ascx" %>
<%@ Register TagPrefix="uc" TagName="menuleft" Src="~/ctr_menuleft.ascx" %>
<%@ Register TagPrefix="uc" TagName="modalinf" Src="~/ctr_modalinf.ascx" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>SelvoTor - Solicitud de Hoteles</title></head>
<body>
    <form id="form1" runat="server">
        <uc:header ID="ctrHeaderID" runat="server" />
        <uc:menuleft ID="menuleftID" runat="server" />
        <uc:modalinf ID="ctrModalInfoID" runat="server" />
        <div id="pnl_InfoAccseoSlctdID" runat="server" visible="false">
            <p>Su usuario no tiene acceso a la solicitud de hoteles. Contacte al departamento de sistemas/Desarrollos.</p>
        </div>
        <div id="pnl_PageContentID" runat="server">
            <h2>Solicitud Nro. <asp:Label ID="lbl_nroPlanillaID" runat="server" /></h2>
            <p>Fecha: <asp:Label ID="txtFechaSolicitud" runat="server" /> <asp:Label ID="Label1" runat="server" /></p>
            <p>Empresa: <asp:DropDownList ID="lstCorpID" runat="server" AutoPostBack="true" /></p>
            <p>Solicitante: <asp:DropDownList ID="LstSolicitanteID" runat="server" AutoPostBack="true" /></p>
            <p>Cargo: <input id="txtCargoID" runat="server" type="text" />
               Email: <input id="txtEmailID" runat="server" type="text" />
               Teléfono: <input id="txtTelefonoID" runat="server" type="text" /></p>
            <p><asp:ImageButton ID="imgAddHuespedID" runat="server" ImageUrl="~/img/agregar.gif" AlternateText="Nuevo huésped" />
               <a id="lnk_addHuespedID" runat="server">Nuevo huésped</a></p>
            <table>
                <tr><th></th><th>Código</th><th>Huésped</th><th>Identificación</th><th>Tipo de viaje</th><th>Destino</th><th>Hotel</th><th>Habitación</th><th>Entrada</th><th>Salida</th></tr>
                <tr>
                    <td><asp:CheckBox ID="chkSolicidtudID_01" runat="server" AutoPostBack="true" /></td>
                    <td><asp:Label ID="txtCodigoID_01" runat="server" /></td>
                    <td><asp:DropDownList ID="LstHuespedID_01" runat="server" AutoPostBack="true" /></td>
                    <td><input id="txt_CedulaID_01" runat="server" type="text" /></td>
                    <td><asp:RadioButtonList ID="RbtTipoViajeID_01" runat="server" AutoPostBack="true" RepeatDirection="Horizontal">
                        <asp:ListItem Value="1">Nacional</asp:ListItem>
                        <asp:ListItem Value="2">Internacional</asp:ListItem>
                    </asp:RadioButtonList></td>
                    <td><asp:DropDownList ID="LstDestinoID_01" runat="server" AutoPostBack="true" /></td>
                    <td><asp:DropDownList ID="LstHotelID_01" runat="server" /></td>
                    <td><asp:DropDownList ID="LstTipoHbtID_01" runat="server">
                        <asp:ListItem>Sencilla</asp:ListItem>
                        <asp:ListItem>Doble</asp:ListItem>
                        <asp:ListItem>Triple</asp:ListItem>
                        <asp:ListItem>Suite</asp:ListItem>
                    </asp:DropDownList></td>
                    <td><asp:TextBox ID="txtFecindtsPxID_01" runat="server" /></td>
                    <td><asp:TextBox ID="txtFecoutdtsPxID_01" runat="server" AutoPostBack="true" /></td>
                </tr>
                <tr>
                    <td><asp:CheckBox ID="chkSolicidtudID_02" runat="server" AutoPostBack="true" /></td>
                    <td><asp:Label ID="txtCodigoID_02" runat="server" /></td>
                    <td><asp:DropDownList ID="LstHuespedID_02" runat="server" AutoPostBack="true" /></td>
                    <td><input id="txt_CedulaID_02" runat="server" type="text" /></td>
                    <td><asp:RadioButtonList ID="RbtTipoViajeID_02" runat="server" AutoPostBack="true" RepeatDirection="Horizontal">
                        <asp:ListItem Value="1">Nacional</asp:ListItem>
                        <asp:ListItem Value="2">Internacional</asp:ListItem>
                    </asp:RadioButtonList></td>
                    <td><asp:DropDownList ID="LstDestinoID_02" runat="server" AutoPostBack="true" /></td>
                    <td><asp:DropDownList ID="LstHotelID_02" runat="server" /></td>
                    <td><asp:DropDownList ID="LstTipoHbtID_02" runat="server">
                        <asp:ListItem>Sencilla</asp:ListItem>
                        <asp:ListItem>Doble</asp:ListItem>
                        <asp:ListItem>Triple</asp:ListItem>
                        <asp:ListItem>Suite</asp:ListItem>
                    </asp:DropDownList></td>
                    <td><asp:TextBox ID="txtFecindtsPxID_02" runat="server" /></td>
                    <td><asp:TextBox ID="txtFecoutdtsPxID_02" runat="server" /></td>
                </tr>
                <tr>
                    <td><asp:CheckBox ID="chkSolicidtudID_03" runat="server" AutoPostBack="true" /></td>
                    <td><asp:Label ID="txtCodigoID_03" runat="server" /></td>
                    <td><asp:DropDownList ID="LstHuespedID_03" runat="server" AutoPostBack="true" /></td>
                    <td><input id="txt_CedulaID_03" runat="server" type="text" /></td>
                    <td><asp:RadioButtonList ID="RbtTipoViajeID_03" runat="server" AutoPostBack="true" RepeatDirection="Horizontal">
                        <asp:ListItem Value="1">Nacional</asp:ListItem>
                        <asp:ListItem Value="2">Internacional</asp:ListItem>
                    </asp:RadioButtonList></td>
                    <td><asp:DropDownList ID="LstDestinoID_03" runat="server" AutoPostBack="true" /></td>
                    <td><asp:DropDownList ID="LstHotelID_03" runat="server" /></td>
                    <td><asp:DropDownList ID="LstTipoHbtID_03" runat="server">
                        <asp:ListItem>Sencilla</asp:ListItem>
                        <asp:ListItem>Doble</asp:ListItem>
                        <asp:ListItem>Triple</asp:ListItem>
                        <asp:ListItem>Suite</asp:ListItem>
                    </asp:DropDownList></td>
                    <td><asp:TextBox ID="txtFecindtsPxID_03" runat="server" /></td>
                    <td><asp:TextBox ID="txtFecoutdtsPxID_03" runat="server" /></td>
                </tr>
                <tr>
                    <td><asp:CheckBox ID="chkSolicidtudID_04" runat="server" AutoPostBack="true" /></td>
                    <td><asp:Label ID="txtCodigoID_04" runat="server" /></td>
                    <td><asp:DropDownList ID="LstHuespedID_04" runat="server" AutoPostBack="true" /></td>
                    <td><input id="txt_CedulaID_04" runat="server" type="text" /></td>
                    <td><asp:RadioButtonList ID="RbtTipoViajeID_04" runat="server" AutoPostBack="true" RepeatDirection="Horizontal">
                        <asp:ListItem Value="1">Nacional</asp:ListItem>
                        <asp:ListItem Value="2">Internacional</asp:ListItem>
                    </asp:RadioButtonList></td>
                    <td><asp:DropDownList ID="LstDestinoID_04" runat="server" AutoPostBack="true" /></td>
                    <td><asp:DropDownList ID="LstHotelID_04" runat="server" /></td>
                    <td><asp:DropDownList ID="LstTipoHbtID_04" runat="server">
                        <asp:ListItem>Sencilla</asp:ListItem>
                        <asp:ListItem>Doble</asp:ListItem>
                        <asp:ListItem>Triple</asp:ListItem>
                        <asp:ListItem>Suite</asp:ListItem>
                    </asp:DropDownList></td>
                    <td><asp:TextBox ID="txtFecindtsPxID_04" runat="server" /></td>
                    <td><asp:TextBox ID="txtFecoutdtsPxID_04" runat="server" /></td>
                </tr>
                <tr>
                    <td><asp:CheckBox ID="chkSolicidtudID_05" runat="server" AutoPostBack="true" /></td>
                    <td><asp:Label ID="txtCodigoID_05" runat="server" /></td>
                    <td><asp:DropDownList ID="LstHuespedID_05" runat="server" AutoPostBack="true" /></td>
                    <td><input id="txt_CedulaID_05" runat="server" type="text" /></td>
                    <td><asp:RadioButtonList ID="RbtTipoViajeID_05" runat="server" AutoPostBack="true" RepeatDirection="Horizontal">
                        <asp:ListItem Value="1">Nacional</asp:ListItem>
                        <asp:ListItem Value="2">Internacional</asp:ListItem>
                    </asp:RadioButtonList></td>
                    <td><asp:DropDownList ID="LstDestinoID_05" runat="server" AutoPostBack="true" /></td>
                    <td><asp:DropDownList ID="LstHotelID_05" runat="server" /></td>
                    <td><asp:DropDownList ID="LstTipoHbtID_05" runat="server">
                        <asp:ListItem>Sencilla</asp:ListItem>
                        <asp:ListItem>Doble</asp:ListItem>
                        <asp:ListItem>Triple</asp:ListItem>
                        <asp:ListItem>Suite</asp:ListItem>
                    </asp:DropDownList></td>
                    <td><asp:TextBox ID="txtFecindtsPxID_05" runat="server" /></td>
                    <td><asp:TextBox ID="txtFecoutdtsPxID_05" runat="server" /></td>
                </tr>
                <tr>
                    <td><asp:CheckBox ID="chkSolicidtudID_06" runat="server" AutoPostBack="true" /></td>
                    <td><asp:Label ID="txtCodigoID_06" runat="server" /></td>
                    <td><asp:DropDownList ID="LstHuespedID_06" runat="server" AutoPostBack="true" /></td>
                    <td><input id="txt_CedulaID_06" runat="server" type="text" /></td>
                    <td><asp:RadioButtonList ID="RbtTipoViajeID_06" runat="server" AutoPostBack="true" RepeatDirection="Horizontal">
                        <asp:ListItem Value="1">Nacional</asp:ListItem>
                        <asp:ListItem Value="2">Internacional</asp:ListItem>
                    </asp:RadioButtonList></td>
                    <td><asp:DropDownList ID="LstDestinoID_06" runat="server" AutoPostBack="true" /></td>
                    <td><asp:DropDownList ID="LstHotelID_06" runat="server" /></td>
                    <td><asp:DropDownList ID="LstTipoHbtID_06" runat="server">
                        <asp:ListItem>Sencilla</asp:ListItem>
                        <asp:ListItem>Doble</asp:ListItem>
                        <asp:ListItem>Triple</asp:ListItem>
                        <asp:ListItem>Suite</asp:ListItem>
                    </asp:DropDownList></td>
                    <td><asp:TextBox ID="txtFecindtsPxID_06" runat="server" /></td>
                    <td><asp:TextBox ID="txtFecoutdtsPxID_06" runat="server" /></td>
                </tr>
                <tr>
                    <td><asp:CheckBox ID="chkSolicidtudID_07" runat="server" AutoPostBack="true" /></td>
                    <td><asp:Label ID="txtCodigoID_07" runat="server" /></td>
                    <td><asp:DropDownList ID="LstHuespedID_07" runat="server" AutoPostBack="true" /></td>
                    <td><input id="txt_CedulaID_07" runat="server" type="text" /></td>
                    <td><asp:RadioButtonList ID="RbtTipoViajeID_07" runat="server" AutoPostBack="true" RepeatDirection="Horizontal">
                        <asp:ListItem Value="1">Nacional</asp:ListItem>
                        <asp:ListItem Value="2">Internacional</asp:ListItem>
                    </asp:RadioButtonList></td>
                    <td><asp:DropDownList ID="LstDestinoID_07" runat="server" AutoPostBack="true" /></td>
                    <td><asp:DropDownList ID="LstHotelID_07" runat="server" /></td>
                    <td><asp:DropDownList ID="LstTipoHbtID_07" runat="server">
                        <asp:ListItem>Sencilla</asp:ListItem>
                        <asp:ListItem>Doble</asp:ListItem>
                        <asp:ListItem>Triple</asp:ListItem>
                        <asp:ListItem>Suite</asp:ListItem>
                    </asp:DropDownList></td>
                    <td><asp:TextBox ID="txtFecindtsPxID_07" runat="server" /></td>
                    <td><asp:TextBox ID="txtFecoutdtsPxID_07" runat="server" /></td>
                </tr>
                <tr>
                    <td><asp:CheckBox ID="chkSolicidtudID_08" runat="server" AutoPostBack="true" /></td>
                    <td><asp:Label ID="txtCodigoID_08" runat="server" /></td>
                    <td><asp:DropDownList ID="LstHuespedID_08" runat="server" AutoPostBack="true" /></td>
                    <td><input id="txt_CedulaID_08" runat="server" type="text" /></td>
                    <td><asp:RadioButtonList ID="RbtTipoViajeID_08" runat="server" AutoPostBack="true" RepeatDirection="Horizontal">
                        <asp:ListItem Value="1">Nacional</asp:ListItem>
                        <asp:ListItem Value="2">Internacional</asp:ListItem>
                    </asp:RadioButtonList></td>
                    <td><asp:DropDownList ID="LstDestinoID_08" runat="server" AutoPostBack="true" /></td>
                    <td><asp:DropDownList ID="LstHotelID_08" runat="server" /></td>
                    <td><asp:DropDownList ID="LstTipoHbtID_08" runat="server">
                        <asp:ListItem>Sencilla</asp:ListItem>
                        <asp:ListItem>Doble</asp:ListItem>
                        <asp:ListItem>Triple</asp:ListItem>
                        <asp:ListItem>Suite</asp:ListItem>
                    </asp:DropDownList></td>
                    <td><asp:TextBox ID="txtFecindtsPxID_08" runat="server" /></td>
                    <td><asp:TextBox ID="txtFecoutdtsPxID_08" runat="server" /></td>
                </tr>
                <tr>
                    <td><asp:CheckBox ID="chkSolicidtudID_09" runat="server" AutoPostBack="true" /></td>
                    <td><asp:Label ID="txtCodigoID_09" runat="server" /></td>
                    <td><asp:DropDownList ID="LstHuespedID_09" runat="server" AutoPostBack="true" /></td>
                    <td><input id="txt_CedulaID_09" runat="server" type="text" /></td>
                    <td><asp:RadioButtonList ID="RbtTipoViajeID_09" runat="server" AutoPostBack="true" RepeatDirection="Horizontal">
                        <asp:ListItem Value="1">Nacional</asp:ListItem>
                        <asp:ListItem Value="2">Internacional</asp:ListItem>
                    </asp:RadioButtonList></td>
                    <td><asp:DropDownList ID="LstDestinoID_09" runat="server" AutoPostBack="true" /></td>
                    <td><asp:DropDownList ID="LstHotelID_09" runat="server" /></td>
                    <td><asp:DropDownList ID="LstTipoHbtID_09" runat="server">
                        <asp:ListItem>Sencilla</asp:ListItem>
                        <asp:ListItem>Doble</asp:ListItem>
                        <asp:ListItem>Triple</asp:ListItem>
                        <asp:ListItem>Suite</asp:ListItem>
                    </asp:DropDownList></td>
                    <td><asp:TextBox ID="txtFecindtsPxID_09" runat="server" /></td>
                    <td><asp:TextBox ID="txtFecoutdtsPxID_09" runat="server" /></td>
                </tr>
                <tr>
                    <td><asp:CheckBox ID="chkSolicidtudID_10" runat="server" AutoPostBack="true" /></td>
                    <td><asp:Label ID="txtCodigoID_10" runat="server" /></td>
                    <td><asp:DropDownList ID="LstHuespedID_10" runat="server" AutoPostBack="true" /></td>
                    <td><input id="txt_CedulaID_10" runat="server" type="text" /></td>
                    <td><asp:RadioButtonList ID="RbtTipoViajeID_10" runat="server" AutoPostBack="true" RepeatDirection="Horizontal">
                        <asp:ListItem Value="1">Nacional</asp:ListItem>
                        <asp:ListItem Value="2">Internacional</asp:ListItem>
                    </asp:RadioButtonList></td>
                    <td><asp:DropDownList ID="LstDestinoID_10" runat="server" AutoPostBack="true" /></td>
                    <td><asp:DropDownList ID="LstHotelID_10" runat="server" /></td>
                    <td><asp:DropDownList ID="LstTipoHbtID_10" runat="server">
                        <asp:ListItem>Sencilla</asp:ListItem>
                        <asp:ListItem>Doble</asp:ListItem>
                        <asp:ListItem>Triple</asp:ListItem>
                        <asp:ListItem>Suite</asp:ListItem>
                    </asp:DropDownList></td>
                    <td><asp:TextBox ID="txtFecindtsPxID_10" runat="server" /></td>
                    <td><asp:TextBox ID="txtFecoutdtsPxID_10" runat="server" /></td>
                </tr>
            </table>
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
                <asp:CheckBox ID="Chk_desayunosID" runat="server" Text="Desayunos" />
            </p>
            <div id="pnl_ObervacionesID" runat="server">Observaciones: <textarea id="txtObservacionesID" runat="server"></textarea></div>
            <p><asp:Button ID="btnGuardarID" runat="server" Text="Guardar" />
               <asp:Button ID="btnCancelarID" runat="server" Text="Cancelar" /></p>
        </div>
    </form>
</body>
</html>
