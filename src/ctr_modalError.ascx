<%@ Control AutoEventWireup="false" Inherits="SelvoTor.ctr_ModalError" %>
<div id="dv_Notificaion_ErrorID" runat="server" class="notificacion error"><span id="txt_notf_ErrorID" runat="server"></span></div>
<div id="dv_notificacion_okID" runat="server" class="notificacion ok"><span id="txt_notf_okID" runat="server"></span></div>
<div id="dv_notificacion_infoID" runat="server" class="notificacion info"><span id="txt_notf_infID" runat="server"></span></div>
