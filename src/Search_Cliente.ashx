<%@ WebHandler Class="SelvoTor.Search_Cliente" %>
