<%@ Control AutoEventWireup="false" Inherits="SelvoTor.ctr_modalinf" %>
<div id="pnl_modalfadeID" runat="server" visible="false" class="modal-fondo"></div>
<div id="pnl_modalID" runat="server" visible="false" class="modal">
    <button id="btn_imgCerrarID" runat="server" type="button">X</button>
    <div id="pnl_modal_indfoID" runat="server">
        <p><asp:Label ID="lblbodymdlID" runat="server" /></p>
        <button id="btn_OkID" runat="server" type="button">OK</button>
        <button id="btn_cerrarID" runat="server" type="button">Cerrar</button>
    </div>
    <div id="pnl_modalHuespedID" runat="server">
        <h3>Nuevo huésped <button id="btn_CerrarNewHuespedID" runat="server" type="button">X</button></h3>
        <div id="pnl_addHuespedID" runat="server">
            <p>Nombre: <input id="txt_NewHpdNameID" runat="server" type="text" /></p>
            <div id="dv_apellidoID" runat="server">Apellido: <input id="txt_NewHpdApellID" runat="server" type="text" /></div>
            <div id="dv_cedulaID" runat="server">Identificación: <input id="txt_NewHpdCiID" runat="server" type="text" /></div>
            <div id="dv_tipoCedulaID" runat="server">
                <asp:Label ID="lbl_tipocedulaID" runat="server" Text="Tipo de identificación:" />
                <asp:DropDownList ID="lst_tipocedulaID" runat="server">
                    <asp:ListItem Value="V">Cédula venezolana</asp:ListItem>
                    <asp:ListItem Value="E">Cédula extranjera</asp:ListItem>
                    <asp:ListItem Value="P">Pasaporte</asp:ListItem>
                </asp:DropDownList>
            </div>
            <div id="dv_emailID" runat="server">Email: <input id="txt_emailID" runat="server" type="text" /></div>
            <div id="dv_telefonoID" runat="server">Teléfono: <input id="txt_telefonoID" runat="server" type="text" /></div>
            <div id="dv_tipotlfID" runat="server">
                <label id="lbl_tipotlfID" runat="server">Tipo de teléfono:</label>
                <asp:DropDownList ID="lst_tipotlfnID" runat="server">
                    <asp:ListItem>Celular</asp:ListItem>
                    <asp:ListItem>Habitación</asp:ListItem>
                    <asp:ListItem>Oficina</asp:ListItem>
                </asp:DropDownList>
            </div>
            <div id="dv_direccionID" runat="server">Dirección: <textarea id="txtar_direccionID" runat="server"></textarea></div>
            <div id="dv_tratoID" runat="server">
                <label id="lbl_tratoID" runat="server">Trato:</label>
                <asp:DropDownList ID="lst_TratoID" runat="server">
                    <asp:ListItem>Sr.</asp:ListItem>
                    <asp:ListItem>Sra.</asp:ListItem>
                    <asp:ListItem>Dr.</asp:ListItem>
                    <asp:ListItem>Dra.</asp:ListItem>
                </asp:DropDownList>
            </div>
            <div id="dv_empresaID" runat="server">
                <label id="lbl_empresaID" runat="server">Empresa:</label>
                <asp:DropDownList ID="lst_NewHpdEmpresaID" runat="server" />
            </div>
        </div>
        <div id="dv_Notificaion_ErrorID" runat="server"><span id="txtNotf_errorID" runat="server"></span></div>
        <div id="dv_notificacion_okID" runat="server"><span id="txtNotf_okID" runat="server"></span></div>
        <button id="btn_HuespCaclrID" runat="server" type="button">Cancelar</button>
        <button id="btn_HuespGuardarID" runat="server" type="button">Guardar</button>
    </div>
</div>
