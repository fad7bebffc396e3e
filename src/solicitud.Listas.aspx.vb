' Fills the drop-down lists and ID boxes of a page with ten numbered request rows (suffixes _01 to
' _10). Each method runs one parameterized SqlDataAdapter query into a DataTable and binds it to
' the controls of the row chosen by its id argument. Guest lists must be bound for the selected
' company before a row's ID lookup can work, because that lookup reads the row list's selected
' value. Destination lists are filled by country group, and hotel lists by the city passed in.
' Query failures are shown through the ctrModalInfoID modal instead of being rethrown.
Imports System.Data.SqlClient
Partial Public Class solicitud
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Id 1 to 10 looks up the ID number of the guest selected in that row. Id 11 reloads all ten
    ''' guest lists for the selected company. Any other id does nothing. Every failure is caught and
    ''' reported through ctrModalInfoID, so callers never see an exception from this method.
    ''' </summary>
    Public Sub LlenarHuespedes(ByVal Id As Integer)

        Dim str_Query As String = Nothing
        Dim str_CorpID As String = Nothing

        Try
            ' Each numbered case touches only the row with the same two-digit suffix. For example,
            ' Id 3 reads LstHuespedID_03 and writes txt_CedulaID_03, and the other nine rows are
            ' left as they are.
            Select Case Id
                Case 1
                    ' The selected list value is the same "Apellido + ' ' + Nombres" expression
                    ' that the all-lists query produces, so it serves as the lookup key. Because
                    ' of the single space, surname "A B" with given names "C" and surname "A" with
                    ' given names "B C" both give "A B C". When such a clash happens, or a person
                    ' appears twice, the ORDER BY sorts the matching rows equally, so which ID
                    ' comes first is not fixed.
                    str_Query = "select Identificacion from dbo.NivelSecundario where (Empresa = @Empresa) and (Apellido + ' ' + Nombres = @Huesped) order by apellido, nombres"
                    Dim sdaCedula_01 As SqlDataAdapter = New SqlDataAdapter(str_Query, constantes._str_Conexion)
                    sdaCedula_01.SelectCommand.Parameters.AddWithValue("@Empresa", lstCorpID.SelectedValue)
                    sdaCedula_01.SelectCommand.Parameters.AddWithValue("@Huesped", LstHuespedID_01.SelectedValue)
                    Dim dtCedula_01 As DataTable = New DataTable()
                    sdaCedula_01.Fill(dtCedula_01)
                    ' If no row matches, Rows(0) throws and the catch below shows the modal, so
                    ' the ID box is not overwritten. This happens, for example, when the name was
                    ' changed after the list was loaded.
                    txt_CedulaID_01.Value = dtCedula_01.Rows(0).Item(0).ToString

                Case 2
                    str_Query = "select Identificacion from dbo.NivelSecundario where (Empresa = @Empresa) and (Apellido + ' ' + Nombres = @Huesped) order by apellido, nombres"
                    Dim sdaCedula_02 As SqlDataAdapter = New SqlDataAdapter(str_Query, constantes._str_Conexion)
                    sdaCedula_02.SelectCommand.Parameters.AddWithValue("@Empresa", lstCorpID.SelectedValue)
                    sdaCedula_02.SelectCommand.Parameters.AddWithValue("@Huesped", LstHuespedID_02.SelectedValue)
                    Dim dtCedula_02 As DataTable = New DataTable()
                    sdaCedula_02.Fill(dtCedula_02)
                    txt_CedulaID_02.Value = dtCedula_02.Rows(0).Item(0).ToString

                Case 3
                    str_Query = "select Identificacion from dbo.NivelSecundario where (Empresa = @Empresa) and (Apellido + ' ' + Nombres = @Huesped) order by apellido, nombres"
                    Dim sdaCedula_03 As SqlDataAdapter = New SqlDataAdapter(str_Query, constantes._str_Conexion)
                    sdaCedula_03.SelectCommand.Parameters.AddWithValue("@Empresa", lstCorpID.SelectedValue)
                    sdaCedula_03.SelectCommand.Parameters.AddWithValue("@Huesped", LstHuespedID_03.SelectedValue)
                    Dim dtCedula_03 As DataTable = New DataTable()
                    sdaCedula_03.Fill(dtCedula_03)
                    txt_CedulaID_03.Value = dtCedula_03.Rows(0).Item(0).ToString

                Case 4
                    str_Query = "select Identificacion from dbo.NivelSecundario where (Empresa = @Empresa) and (Apellido + ' ' + Nombres = @Huesped) order by apellido, nombres"
                    Dim sdaCedula_04 As SqlDataAdapter = New SqlDataAdapter(str_Query, constantes._str_Conexion)
                    sdaCedula_04.SelectCommand.Parameters.AddWithValue("@Empresa", lstCorpID.SelectedValue)
                    sdaCedula_04.SelectCommand.Parameters.AddWithValue("@Huesped", LstHuespedID_04.SelectedValue)
                    Dim dtCedula_04 As DataTable = New DataTable()
                    sdaCedula_04.Fill(dtCedula_04)
                    txt_CedulaID_04.Value = dtCedula_04.Rows(0).Item(0).ToString

                Case 5
                    str_Query = "select Identificacion from dbo.NivelSecundario where (Empresa = @Empresa) and (Apellido + ' ' + Nombres = @Huesped) order by apellido, nombres"
                    Dim sdaCedula_05 As SqlDataAdapter = New SqlDataAdapter(str_Query, constantes._str_Conexion)
                    sdaCedula_05.SelectCommand.Parameters.AddWithValue("@Empresa", lstCorpID.SelectedValue)
                    sdaCedula_05.SelectCommand.Parameters.AddWithValue("@Huesped", LstHuespedID_05.SelectedValue)
                    Dim dtCedula_05 As DataTable = New DataTable()
                    sdaCedula_05.Fill(dtCedula_05)
                    txt_CedulaID_05.Value = dtCedula_05.Rows(0).Item(0).ToString

                Case 6
                    str_Query = "select Identificacion from dbo.NivelSecundario where (Empresa = @Empresa) and (Apellido + ' ' + Nombres = @Huesped) order by apellido, nombres"
                    Dim sdaCedula_06 As SqlDataAdapter = New SqlDataAdapter(str_Query, constantes._str_Conexion)
                    sdaCedula_06.SelectCommand.Parameters.AddWithValue("@Empresa", lstCorpID.SelectedValue)
                    sdaCedula_06.SelectCommand.Parameters.AddWithValue("@Huesped", LstHuespedID_06.SelectedValue)
                    Dim dtCedula_06 As DataTable = New DataTable()
                    sdaCedula_06.Fill(dtCedula_06)
                    txt_CedulaID_06.Value = dtCedula_06.Rows(0).Item(0).ToString

                Case 7
                    str_Query = "select Identificacion from dbo.NivelSecundario where (Empresa = @Empresa) and (Apellido + ' ' + Nombres = @Huesped) order by apellido, nombres"
                    Dim sdaCedula_07 As SqlDataAdapter = New SqlDataAdapter(str_Query, constantes._str_Conexion)
                    sdaCedula_07.SelectCommand.Parameters.AddWithValue("@Empresa", lstCorpID.SelectedValue)
                    sdaCedula_07.SelectCommand.Parameters.AddWithValue("@Huesped", LstHuespedID_07.SelectedValue)
                    Dim dtCedula_07 As DataTable = New DataTable()
                    sdaCedula_07.Fill(dtCedula_07)
                    txt_CedulaID_07.Value = dtCedula_07.Rows(0).Item(0).ToString

                Case 8
                    str_Query = "select Identificacion from dbo.NivelSecundario where (Empresa = @Empresa) and (Apellido + ' ' + Nombres = @Huesped) order by apellido, nombres"
                    Dim sdaCedula_08 As SqlDataAdapter = New SqlDataAdapter(str_Query, constantes._str_Conexion)
                    sdaCedula_08.SelectCommand.Parameters.AddWithValue("@Empresa", lstCorpID.SelectedValue)
                    sdaCedula_08.SelectCommand.Parameters.AddWithValue("@Huesped", LstHuespedID_08.SelectedValue)
                    Dim dtCedula_08 As DataTable = New DataTable()
                    sdaCedula_08.Fill(dtCedula_08)
                    txt_CedulaID_08.Value = dtCedula_08.Rows(0).Item(0).ToString

                Case 9
                    str_Query = "select Identificacion from dbo.NivelSecundario where (Empresa = @Empresa) and (Apellido + ' ' + Nombres = @Huesped) order by apellido, nombres"
                    Dim sdaCedula_09 As SqlDataAdapter = New SqlDataAdapter(str_Query, constantes._str_Conexion)
                    sdaCedula_09.SelectCommand.Parameters.AddWithValue("@Empresa", lstCorpID.SelectedValue)
                    sdaCedula_09.SelectCommand.Parameters.AddWithValue("@Huesped", LstHuespedID_09.SelectedValue)
                    Dim dtCedula_09 As DataTable = New DataTable()
                    sdaCedula_09.Fill(dtCedula_09)
                    txt_CedulaID_09.Value = dtCedula_09.Rows(0).Item(0).ToString

                Case 10
                    str_Query = "select Identificacion from dbo.NivelSecundario where (Empresa = @Empresa) and (Apellido + ' ' + Nombres = @Huesped) order by apellido, nombres"
                    Dim sdaCedula_10 As SqlDataAdapter = New SqlDataAdapter(str_Query, constantes._str_Conexion)
                    sdaCedula_10.SelectCommand.Parameters.AddWithValue("@Empresa", lstCorpID.SelectedValue)
                    sdaCedula_10.SelectCommand.Parameters.AddWithValue("@Huesped", LstHuespedID_10.SelectedValue)
                    Dim dtCedula_10 As DataTable = New DataTable()
                    sdaCedula_10.Fill(dtCedula_10)
                    txt_CedulaID_10.Value = dtCedula_10.Rows(0).Item(0).ToString

                ' Reloads the lists of all ten rows at once from one query. The per-row cases
                ' above then depend on the values bound here.
                Case Constantes.Huespedes.Huesped_Todos
                    ' When no company is selected, SelectedValue is an empty string, so only staff
                    ' whose Empresa is empty would be listed.
                    str_CorpID = lstCorpID.SelectedValue.ToString
                    ' Column order matters. Huesped is column 0 and Cedula is column 1, and the ID
                    ' boxes below read Cedula by position as Item(1).
                    str_Query = "select Apellido + ' ' + Nombres AS Huesped, Identificacion as Cedula from dbo.NivelSecundario where Empresa = @Empresa order by Apellido,Nombres"
                    Dim sdaHuesped As SqlDataAdapter = New SqlDataAdapter(str_Query, constantes._str_Conexion)
                    sdaHuesped.SelectCommand.Parameters.AddWithValue("@Empresa", str_CorpID)
                    Dim dtHuesped As DataTable = New DataTable()
                    sdaHuesped.Fill(dtHuesped)

                    ' One DataTable is shared by all ten lists. Each DataBind copies its rows into
                    ' that list's own Items, so every row offers the same people in the same
                    ' order.
                    LstHuespedID_01.DataSource = dtHuesped
                    LstHuespedID_02.DataSource = dtHuesped
                    LstHuespedID_03.DataSource = dtHuesped
                    LstHuespedID_04.DataSource = dtHuesped
                    LstHuespedID_05.DataSource = dtHuesped
                    LstHuespedID_06.DataSource = dtHuesped
                    LstHuespedID_07.DataSource = dtHuesped
                    LstHuespedID_08.DataSource = dtHuesped
                    LstHuespedID_09.DataSource = dtHuesped
                    LstHuespedID_10.DataSource = dtHuesped

                    LstHuespedID_01.DataMember = "dbo.NivelSecundario"
                    LstHuespedID_02.DataMember = "dbo.NivelSecundario"
                    LstHuespedID_03.DataMember = "dbo.NivelSecundario"
                    LstHuespedID_04.DataMember = "dbo.NivelSecundario"
                    LstHuespedID_05.DataMember = "dbo.NivelSecundario"
                    LstHuespedID_06.DataMember = "dbo.NivelSecundario"
                    LstHuespedID_07.DataMember = "dbo.NivelSecundario"
                    LstHuespedID_08.DataMember = "dbo.NivelSecundario"
                    LstHuespedID_09.DataMember = "dbo.NivelSecundario"
                    LstHuespedID_10.DataMember = "dbo.NivelSecundario"

                    ' Only the value field is set. A ListItem without text displays its value, so
                    ' the full name is both what the user sees and the key that cases 1 to 10 look
                    ' up.
                    LstHuespedID_01.DataValueField = "Huesped"
                    LstHuespedID_02.DataValueField = "Huesped"
                    LstHuespedID_03.DataValueField = "Huesped"
                    LstHuespedID_04.DataValueField = "Huesped"
                    LstHuespedID_05.DataValueField = "Huesped"
                    LstHuespedID_06.DataValueField = "Huesped"
                    LstHuespedID_07.DataValueField = "Huesped"
                    LstHuespedID_08.DataValueField = "Huesped"
                    LstHuespedID_09.DataValueField = "Huesped"
                    LstHuespedID_10.DataValueField = "Huesped"

                    ' DataBind rebuilds each list's items, so any guest chosen earlier in a row is
                    ' dropped. The ID boxes below are reset to match.
                    LstHuespedID_01.DataBind()
                    LstHuespedID_02.DataBind()
                    LstHuespedID_03.DataBind()
                    LstHuespedID_04.DataBind()
                    LstHuespedID_05.DataBind()
                    LstHuespedID_06.DataBind()
                    LstHuespedID_07.DataBind()
                    LstHuespedID_08.DataBind()
                    LstHuespedID_09.DataBind()
                    LstHuespedID_10.DataBind()

                    ' After DataBind each list shows its first item selected. Every ID box is
                    ' therefore preset with the first person's ID, which keeps the rows consistent
                    ' with what is shown. If the company has no staff, the lists end up empty and
                    ' the ID boxes are emptied too.
                    Dim fila As DataRow = If(dtHuesped.Rows.Count > 0, dtHuesped.Rows(0), dtHuesped.NewRow())
                    txt_CedulaID_01.Value = fila.Item(1).ToString
                    txt_CedulaID_02.Value = fila.Item(1).ToString
                    txt_CedulaID_03.Value = fila.Item(1).ToString
                    txt_CedulaID_04.Value = fila.Item(1).ToString
                    txt_CedulaID_05.Value = fila.Item(1).ToString
                    txt_CedulaID_06.Value = fila.Item(1).ToString
                    txt_CedulaID_07.Value = fila.Item(1).ToString
                    txt_CedulaID_08.Value = fila.Item(1).ToString
                    txt_CedulaID_09.Value = fila.Item(1).ToString
                    txt_CedulaID_10.Value = fila.Item(1).ToString

                Case Else
            End Select

        Catch ex As Exception
            ' The exception's text is not shown to the user.
            ctrModalInfoID.CargarTextModal("Hubo un error en la consulta.")
        End Try
    End Sub

    ''' <summary>
    ''' strOpcion "1" lists the distinct cities whose pais is 'venezuela', and any other value,
    ''' including Nothing, lists the cities of every other country. The result goes to the
    ''' destination list of row id (1 to 10). When the query returns no cities, the list gets a
    ''' single message item instead. Other ids run the query but bind nothing.
    ''' </summary>
    Public Sub LlenarDestino(ByVal id As Integer, ByVal strOpcion As String)

        Dim str_Query As String = Nothing

        If strOpcion = "1" Then
            str_Query = "SELECT distinct ciudad as Destino FROM dbo.listado_hoteles where pais = 'venezuela' order by ciudad"
        Else
            ' SQL "<>" is not true for a NULL pais, so cities whose pais is NULL appear under
            ' neither option.
            str_Query = "SELECT distinct ciudad as Destino FROM dbo.listado_hoteles where pais <> 'venezuela' order by ciudad"
        End If

        ' No connection is opened here. Fill opens the adapter's connection itself and closes it
        ' again afterwards.
        Dim sdaDestino As SqlDataAdapter = New SqlDataAdapter(str_Query, constantes._str_Conexion)
        Dim dtDestino As DataTable = New DataTable()

        Try
            ' The query runs before id is checked. An id outside 1 to 10 therefore still costs one
            ' round trip but changes no list.
            sdaDestino.Fill(dtDestino)

            Select Case id

                Case 1

                    LstDestinoID_01.DataSource = dtDestino
                    LstDestinoID_01.DataMember = "dbo.Destino_Nac"
                    LstDestinoID_01.DataValueField = "Destino"
                    LstDestinoID_01.DataBind()
                    LstHotelID_01.Dispose()

                    If LstDestinoID_01.Items.Count = 0 Then
                        ' Items.Insert(index, text) creates an item whose value equals its text,
                        ' so the row's selected value becomes this message. If that value is later
                        ' passed to LlenarHoteles, no ciudad equals it, and the hotel list shows
                        ' its own placeholder.
                        LstDestinoID_01.Items.Insert(0, "No hay Ciudades registrados !!!")
                    Else
                    End If

                Case 2

                    ' Rows 2 to 10 repeat row 1's binding and empty-result handling on their own
                    ' destination list.
                    LstDestinoID_02.DataSource = dtDestino
                    LstDestinoID_02.DataMember = "dbo.Destino_Nac"
                    LstDestinoID_02.DataValueField = "Destino"
                    LstDestinoID_02.DataBind()
                    If LstDestinoID_02.Items.Count = 0 Then
                        LstDestinoID_02.Items.Insert(0, "No hay Ciudades registrados !!!")
                    End If

                Case 3

                    LstDestinoID_03.DataSource = dtDestino
                    LstDestinoID_03.DataMember = "dbo.Destino_Nac"
                    LstDestinoID_03.DataValueField = "Destino"
                    LstDestinoID_03.DataBind()
                    If LstDestinoID_03.Items.Count = 0 Then
                        LstDestinoID_03.Items.Insert(0, "No hay Ciudades registrados !!!")
                    End If

                Case 4

                    LstDestinoID_04.DataSource = dtDestino
                    LstDestinoID_04.DataMember = "dbo.Destino_Nac"
                    LstDestinoID_04.DataValueField = "Destino"
                    LstDestinoID_04.DataBind()
                    If LstDestinoID_04.Items.Count = 0 Then
                        LstDestinoID_04.Items.Insert(0, "No hay Ciudades registrados !!!")
                    End If

                Case 5

                    LstDestinoID_05.DataSource = dtDestino
                    LstDestinoID_05.DataMember = "dbo.Destino_Nac"
                    LstDestinoID_05.DataValueField = "Destino"
                    LstDestinoID_05.DataBind()
                    If LstDestinoID_05.Items.Count = 0 Then
                        LstDestinoID_05.Items.Insert(0, "No hay Ciudades registrados !!!")
                    End If

                Case 6

                    LstDestinoID_06.DataSource = dtDestino
                    LstDestinoID_06.DataMember = "dbo.Destino_Nac"
                    LstDestinoID_06.DataValueField = "Destino"
                    LstDestinoID_06.DataBind()
                    If LstDestinoID_06.Items.Count = 0 Then
                        LstDestinoID_06.Items.Insert(0, "No hay Ciudades registrados !!!")
                    End If

                Case 7

                    LstDestinoID_07.DataSource = dtDestino
                    LstDestinoID_07.DataMember = "dbo.Destino_Nac"
                    LstDestinoID_07.DataValueField = "Destino"
                    LstDestinoID_07.DataBind()
                    If LstDestinoID_07.Items.Count = 0 Then
                        LstDestinoID_07.Items.Insert(0, "No hay Ciudades registrados !!!")
                    End If

                Case 8

                    LstDestinoID_08.DataSource = dtDestino
                    LstDestinoID_08.DataMember = "dbo.Destino_Nac"
                    LstDestinoID_08.DataValueField = "Destino"
                    LstDestinoID_08.DataBind()
                    If LstDestinoID_08.Items.Count = 0 Then
                        LstDestinoID_08.Items.Insert(0, "No hay Ciudades registrados !!!")
                    End If

                Case 9

                    LstDestinoID_09.DataSource = dtDestino
                    LstDestinoID_09.DataMember = "dbo.Destino_Nac"
                    LstDestinoID_09.DataValueField = "Destino"
                    LstDestinoID_09.DataBind()
                    If LstDestinoID_09.Items.Count = 0 Then
                        LstDestinoID_09.Items.Insert(0, "No hay Ciudades registrados !!!")
                    End If

                Case 10

                    LstDestinoID_10.DataSource = dtDestino
                    LstDestinoID_10.DataMember = "dbo.Destino_Nac"
                    LstDestinoID_10.DataValueField = "Destino"
                    LstDestinoID_10.DataBind()
                    If LstDestinoID_10.Items.Count = 0 Then
                        LstDestinoID_10.Items.Insert(0, "No hay Ciudades registrados !!!")
                    End If

            End Select

        Catch ex As Exception
            ' A failed Fill skips the binding, so the row's destination list keeps whatever items
            ' it already had.
            ctrModalInfoID.CargarTextModal("Hubo un error en la consulta.")
        End Try

    End Sub

    ''' <summary>
    ''' Loads the hotel names of one city into the hotel list of row id (1 to 10). When the city has
    ''' no hotels, the list shows a single message item. Any other id runs the query and binds
    ''' nothing.
    ''' </summary>
    Public Sub LlenarHoteles(ByVal id As Integer, ByVal strDestino As String)

        Dim str_Query As String = Nothing

        ' Only ciudad is compared, not pais. A city name that exists in both the national and the
        ' foreign group returns the hotels of both.
        str_Query = "select Nombre from dbo.listado_hoteles where ciudad = @Ciudad"
        Dim sdaHoteles As SqlDataAdapter = New SqlDataAdapter(str_Query, constantes._str_Conexion)
        ' A Nothing value would leave @Ciudad without a value sent to the server, and the query
        ' would fail. An empty string instead simply matches no ciudad, unless a row has an empty
        ' ciudad.
        sdaHoteles.SelectCommand.Parameters.AddWithValue("@Ciudad", If(strDestino, String.Empty))
        Dim dtHoteles As DataTable = New DataTable()

        Try
            ' Fill sits inside the Try, so connection or query errors reach the modal rather than
            ' the caller.
            sdaHoteles.Fill(dtHoteles)

            ' No Case Else exists, so an id outside 1 to 10 leaves every hotel list as it was.
            Select Case id

                Case 1

                    LstHotelID_01.DataSource = dtHoteles
                    LstHotelID_01.DataMember = "dbo.listado_hoteles"
                    LstHotelID_01.DataValueField = "Nombre"
                    LstHotelID_01.DataBind()
                    ' As with cities, the inserted message becomes the selected value of the row's
                    ' hotel list. Code that reads that value gets this text, not a hotel name.
                    If LstHotelID_01.Items.Count = 0 Then
                        LstHotelID_01.Items.Insert(0, "No hay Hoteles registrados en este Lugar !!!")
                    End If

                Case 2

                    LstHotelID_02.DataSource = dtHoteles
                    LstHotelID_02.DataMember = "dbo.listado_hoteles"
                    LstHotelID_02.DataValueField = "Nombre"
                    LstHotelID_02.DataBind()
                    If LstHotelID_02.Items.Count = 0 Then
                        LstHotelID_02.Items.Insert(0, "No hay Hoteles registrados en este Lugar !!!")
                    End If

                Case 3

                    LstHotelID_03.DataSource = dtHoteles
                    LstHotelID_03.DataMember = "dbo.listado_hoteles"
                    LstHotelID_03.DataValueField = "Nombre"
                    LstHotelID_03.DataBind()
                    If LstHotelID_03.Items.Count = 0 Then
                        LstHotelID_03.Items.Insert(0, "No hay Hoteles registrados en este Lugar !!!")
                    End If

                Case 4

                    LstHotelID_04.DataSource = dtHoteles
                    LstHotelID_04.DataMember = "dbo.listado_hoteles"
                    LstHotelID_04.DataValueField = "Nombre"
                    LstHotelID_04.DataBind()
                    If LstHotelID_04.Items.Count = 0 Then
                        LstHotelID_04.Items.Insert(0, "No hay Hoteles registrados en este Lugar !!!")
                    End If

                Case 5

                    LstHotelID_05.DataSource = dtHoteles
                    LstHotelID_05.DataMember = "dbo.listado_hoteles"
                    LstHotelID_05.DataValueField = "Nombre"
                    LstHotelID_05.DataBind()
                    If LstHotelID_05.Items.Count = 0 Then
                        LstHotelID_05.Items.Insert(0, "No hay Hoteles registrados en este Lugar !!!")
                    End If

                Case 6

                    LstHotelID_06.DataSource = dtHoteles
                    LstHotelID_06.DataMember = "dbo.listado_hoteles"
                    LstHotelID_06.DataValueField = "Nombre"
                    LstHotelID_06.DataBind()
                    If LstHotelID_06.Items.Count = 0 Then
                        LstHotelID_06.Items.Insert(0, "No hay Hoteles registrados en este Lugar !!!")
                    End If

                Case 7

                    LstHotelID_07.DataSource = dtHoteles
                    LstHotelID_07.DataMember = "dbo.listado_hoteles"
                    LstHotelID_07.DataValueField = "Nombre"
                    LstHotelID_07.DataBind()
                    If LstHotelID_07.Items.Count = 0 Then
                        LstHotelID_07.Items.Insert(0, "No hay Hoteles registrados en este Lugar !!!")
                    End If

                Case 8

                    LstHotelID_08.DataSource = dtHoteles
                    LstHotelID_08.DataMember = "dbo.listado_hoteles"
                    LstHotelID_08.DataValueField = "Nombre"
                    LstHotelID_08.DataBind()
                    If LstHotelID_08.Items.Count = 0 Then
                        LstHotelID_08.Items.Insert(0, "No hay Hoteles registrados en este Lugar !!!")
                    End If

                Case 9

                    LstHotelID_09.DataSource = dtHoteles
                    LstHotelID_09.DataMember = "dbo.listado_hoteles"
                    LstHotelID_09.DataValueField = "Nombre"
                    LstHotelID_09.DataBind()
                    If LstHotelID_09.Items.Count = 0 Then
                        LstHotelID_09.Items.Insert(0, "No hay Hoteles registrados en este Lugar !!!")
                    End If

                Case 10

                    LstHotelID_10.DataSource = dtHoteles
                    LstHotelID_10.DataMember = "dbo.listado_hoteles"
                    LstHotelID_10.DataValueField = "Nombre"
                    LstHotelID_10.DataBind()
                    If LstHotelID_10.Items.Count = 0 Then
                        LstHotelID_10.Items.Insert(0, "No hay Hoteles registrados en este Lugar !!!")
                    End If

            End Select

        Catch ex As Exception
            ' On failure the row's hotel list keeps its earlier items, which may belong to a
            ' previously chosen city.
            ctrModalInfoID.CargarTextModal("Hubo un error en la consulta.")
        End Try

    End Sub

End Class
