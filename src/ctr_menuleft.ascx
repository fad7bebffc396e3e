<%@ Control AutoEventWireup="false" Inherits="SelvoTor.ctr_menuleft" %>
<ul class="menu">
    <li><a href="Solicitud.aspx">Solicitud de Hoteles</a></li>
    <li><a href="ReservaHoteles.aspx">Reserva de Hoteles</a></li>
</ul>
