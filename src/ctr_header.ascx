<%@ Control AutoEventWireup="false" Inherits="SelvoTor.ctr_header" %>
<div class="header"><h1>SelvoTor - Solicitud de Hoteles</h1></div>
