' Partial page code for a hotel request form that checks guest rows, fills the company and
' requester controls, and computes the request numbers shown on the page. ValidarCamposHuespedes
' is given the row about to be enabled and checks that the row before it is complete, unticking
' that row's checkbox when it is not. LlenarSolicitante reads lstCorpID's selected value, so it
' depends on Llenar_ListCorporativa having bound that list first. CodigoConsecutivo and
' NroConsecutivoPlanilla both write lbl_nroPlanillaID from different database sources, so
' whichever runs last sets the number shown. Each database method catches its own exceptions and
' reports them through the ctrModalInfoID modal instead of throwing to the caller.
Partial Public Class solicitud
    Inherits System.Web.UI.Page

#Region "Validar filas y llenar encabezado"
    ''' <summary>
    ''' ID is the row being turned on, from 2 to 10, and the controls checked are those of row ID-1,
    ''' always in this order: guest, cedula, trip type, destination, hotel, room type, check-in
    ''' date, check-out date. The first empty one unticks row ID's checkbox, and later fields are
    ''' not looked at. For example, ID = 3 checks the _02 controls, unticks chkSolicidtudID_03 if
    ''' one is empty, and otherwise calls BloqCamposTabla(Huesped_03).
    ''' </summary>
    Public Sub ValidarCamposHuespedes(ByVal ID As Integer)
        ' Three states: -1 means a field of the previous row is empty, 1 means the row passed, and
        ' 0 means an ID out of range. Only -1 triggers the message after the Select.
        Dim ValidaAnt As Integer = 0
        Select Case ID
            Case 2
                ' In Visual Basic, comparing a String to Nothing with = is also true for an empty
                ' string, so an unselected list (SelectedValue "") or a blank box counts as
                ' missing.
                If LstHuespedID_01.SelectedValue = Nothing Then
                    chkSolicidtudID_02.Checked = False
                    ValidaAnt = -1
                ElseIf txt_CedulaID_01.Value = Nothing Then
                    chkSolicidtudID_02.Checked = False
                    ValidaAnt = -1
                ElseIf RbtTipoViajeID_01.SelectedValue = Nothing Then
                    chkSolicidtudID_02.Checked = False
                    ValidaAnt = -1
                ElseIf LstDestinoID_01.SelectedValue = Nothing Then
                    chkSolicidtudID_02.Checked = False
                    ValidaAnt = -1
                ElseIf LstHotelID_01.SelectedValue = Nothing Then
                    chkSolicidtudID_02.Checked = False
                    ValidaAnt = -1
                ElseIf LstTipoHbtID_01.SelectedValue = Nothing Then
                    chkSolicidtudID_02.Checked = False
                    ValidaAnt = -1
                ElseIf txtFecindtsPxID_01.Text = Nothing Then
                    chkSolicidtudID_02.Checked = False
                    ValidaAnt = -1
                ElseIf txtFecoutdtsPxID_01.Text = Nothing Then
                    chkSolicidtudID_02.Checked = False
                    ValidaAnt = -1
                Else
                    ValidaAnt = 1
                    ' The success branch never writes the checkbox, so it keeps whatever state it
                    ' had; only the failure branches change it.
                    BloqCamposTabla(Constantes.Huespedes.Huesped_02)
                End If
            Case 3
                If LstHuespedID_02.SelectedValue = Nothing Then
                    chkSolicidtudID_03.Checked = False
                    ValidaAnt = -1
                ElseIf txt_CedulaID_02.Value = Nothing Then
                    chkSolicidtudID_03.Checked = False
                    ValidaAnt = -1
                ElseIf RbtTipoViajeID_02.SelectedValue = Nothing Then
                    chkSolicidtudID_03.Checked = False
                    ValidaAnt = -1
                ElseIf LstDestinoID_02.SelectedValue = Nothing Then
                    chkSolicidtudID_03.Checked = False
                    ValidaAnt = -1
                ElseIf LstHotelID_02.SelectedValue = Nothing Then
                    chkSolicidtudID_03.Checked = False
                    ValidaAnt = -1
                ElseIf LstTipoHbtID_02.SelectedValue = Nothing Then
                    chkSolicidtudID_03.Checked = False
                    ValidaAnt = -1
                ElseIf txtFecindtsPxID_02.Text = Nothing Then
                    chkSolicidtudID_03.Checked = False
                    ValidaAnt = -1
                ElseIf txtFecoutdtsPxID_02.Text = Nothing Then
                    chkSolicidtudID_03.Checked = False
                    ValidaAnt = -1
                Else
                    ValidaAnt = 1
                    BloqCamposTabla(Constantes.Huespedes.Huesped_03)
                End If
            Case 4
                If LstHuespedID_03.SelectedValue = Nothing Then
                    chkSolicidtudID_04.Checked = False
                    ValidaAnt = -1
                ElseIf txt_CedulaID_03.Value = Nothing Then
                    chkSolicidtudID_04.Checked = False
                    ValidaAnt = -1
                ElseIf RbtTipoViajeID_03.SelectedValue = Nothing Then
                    chkSolicidtudID_04.Checked = False
                    ValidaAnt = -1
                ElseIf LstDestinoID_03.SelectedValue = Nothing Then
                    chkSolicidtudID_04.Checked = False
                    ValidaAnt = -1
                ElseIf LstHotelID_03.SelectedValue = Nothing Then
                    chkSolicidtudID_04.Checked = False
                    ValidaAnt = -1
                ElseIf LstTipoHbtID_03.SelectedValue = Nothing Then
                    chkSolicidtudID_04.Checked = False
                    ValidaAnt = -1
                ElseIf txtFecindtsPxID_03.Text = Nothing Then
                    chkSolicidtudID_04.Checked = False
                    ValidaAnt = -1
                ElseIf txtFecoutdtsPxID_03.Text = Nothing Then
                    chkSolicidtudID_04.Checked = False
                    ValidaAnt = -1
                Else
                    ValidaAnt = 1
                    BloqCamposTabla(Constantes.Huespedes.Huesped_04)
                End If
            Case 5
                If LstHuespedID_04.SelectedValue = Nothing Then
                    chkSolicidtudID_05.Checked = False
                    ValidaAnt = -1
                ElseIf txt_CedulaID_04.Value = Nothing Then
                    chkSolicidtudID_05.Checked = False
                    ValidaAnt = -1
                ElseIf RbtTipoViajeID_04.SelectedValue = Nothing Then
                    chkSolicidtudID_05.Checked = False
                    ValidaAnt = -1
                ElseIf LstDestinoID_04.SelectedValue = Nothing Then
                    chkSolicidtudID_05.Checked = False
                    ValidaAnt = -1
                ElseIf LstHotelID_04.SelectedValue = Nothing Then
                    chkSolicidtudID_05.Checked = False
                    ValidaAnt = -1
                ElseIf LstTipoHbtID_04.SelectedValue = Nothing Then
                    chkSolicidtudID_05.Checked = False
                    ValidaAnt = -1
                ElseIf txtFecindtsPxID_04.Text = Nothing Then
                    chkSolicidtudID_05.Checked = False
                    ValidaAnt = -1
                ElseIf txtFecoutdtsPxID_04.Text = Nothing Then
                    chkSolicidtudID_05.Checked = False
                    ValidaAnt = -1
                Else
                    ValidaAnt = 1
                    BloqCamposTabla(Constantes.Huespedes.Huesped_05)
                End If
            Case 6
                If LstHuespedID_05.SelectedValue = Nothing Then
                    chkSolicidtudID_06.Checked = False
                    ValidaAnt = -1
                ElseIf txt_CedulaID_05.Value = Nothing Then
                    chkSolicidtudID_06.Checked = False
                    ValidaAnt = -1
                ElseIf RbtTipoViajeID_05.SelectedValue = Nothing Then
                    chkSolicidtudID_06.Checked = False
                    ValidaAnt = -1
                ElseIf LstDestinoID_05.SelectedValue = Nothing Then
                    chkSolicidtudID_06.Checked = False
                    ValidaAnt = -1
                ElseIf LstHotelID_05.SelectedValue = Nothing Then
                    chkSolicidtudID_06.Checked = False
                    ValidaAnt = -1
                ElseIf LstTipoHbtID_05.SelectedValue = Nothing Then
                    chkSolicidtudID_06.Checked = False
                    ValidaAnt = -1
                ElseIf txtFecindtsPxID_05.Text = Nothing Then
                    chkSolicidtudID_06.Checked = False
                    ValidaAnt = -1
                ElseIf txtFecoutdtsPxID_05.Text = Nothing Then
                    chkSolicidtudID_06.Checked = False
                    ValidaAnt = -1
                Else
                    ValidaAnt = 1
                    BloqCamposTabla(Constantes.Huespedes.Huesped_06)
                End If
            Case 7
                If LstHuespedID_06.SelectedValue = Nothing Then
                    chkSolicidtudID_07.Checked = False
                    ValidaAnt = -1
                ElseIf txt_CedulaID_06.Value = Nothing Then
                    chkSolicidtudID_07.Checked = False
                    ValidaAnt = -1
                ElseIf RbtTipoViajeID_06.SelectedValue = Nothing Then
                    chkSolicidtudID_07.Checked = False
                    ValidaAnt = -1
                ElseIf LstDestinoID_06.SelectedValue = Nothing Then
                    chkSolicidtudID_07.Checked = False
                    ValidaAnt = -1
                ElseIf LstHotelID_06.SelectedValue = Nothing Then
                    chkSolicidtudID_07.Checked = False
                    ValidaAnt = -1
                ElseIf LstTipoHbtID_06.SelectedValue = Nothing Then
                    chkSolicidtudID_07.Checked = False
                    ValidaAnt = -1
                ElseIf txtFecindtsPxID_06.Text = Nothing Then
                    chkSolicidtudID_07.Checked = False
                    ValidaAnt = -1
                ElseIf txtFecoutdtsPxID_06.Text = Nothing Then
                    chkSolicidtudID_07.Checked = False
                    ValidaAnt = -1
                Else
                    ValidaAnt = 1
                    BloqCamposTabla(Constantes.Huespedes.Huesped_07)
                End If
            Case 8
                If LstHuespedID_07.SelectedValue = Nothing Then
                    chkSolicidtudID_08.Checked = False
                    ValidaAnt = -1
                ElseIf txt_CedulaID_07.Value = Nothing Then
                    chkSolicidtudID_08.Checked = False
                    ValidaAnt = -1
                ElseIf RbtTipoViajeID_07.SelectedValue = Nothing Then
                    chkSolicidtudID_08.Checked = False
                    ValidaAnt = -1
                ElseIf LstDestinoID_07.SelectedValue = Nothing Then
                    chkSolicidtudID_08.Checked = False
                    ValidaAnt = -1
                ElseIf LstHotelID_07.SelectedValue = Nothing Then
                    chkSolicidtudID_08.Checked = False
                    ValidaAnt = -1
                ElseIf LstTipoHbtID_07.SelectedValue = Nothing Then
                    chkSolicidtudID_08.Checked = False
                    ValidaAnt = -1
                ElseIf txtFecindtsPxID_07.Text = Nothing Then
                    chkSolicidtudID_08.Checked = False
                    ValidaAnt = -1
                ElseIf txtFecoutdtsPxID_07.Text = Nothing Then
                    chkSolicidtudID_08.Checked = False
                    ValidaAnt = -1
                Else
                    ValidaAnt = 1
                    BloqCamposTabla(Constantes.Huespedes.Huesped_08)
                End If
            Case 9
                If LstHuespedID_08.SelectedValue = Nothing Then
                    chkSolicidtudID_09.Checked = False
                    ValidaAnt = -1
                ElseIf txt_CedulaID_08.Value = Nothing Then
                    chkSolicidtudID_09.Checked = False
                    ValidaAnt = -1
                ElseIf RbtTipoViajeID_08.SelectedValue = Nothing Then
                    chkSolicidtudID_09.Checked = False
                    ValidaAnt = -1
                ElseIf LstDestinoID_08.SelectedValue = Nothing Then
                    chkSolicidtudID_09.Checked = False
                    ValidaAnt = -1
                ElseIf LstHotelID_08.SelectedValue = Nothing Then
                    chkSolicidtudID_09.Checked = False
                    ValidaAnt = -1
                ElseIf LstTipoHbtID_08.SelectedValue = Nothing Then
                    chkSolicidtudID_09.Checked = False
                    ValidaAnt = -1
                ElseIf txtFecindtsPxID_08.Text = Nothing Then
                    chkSolicidtudID_09.Checked = False
                    ValidaAnt = -1
                ElseIf txtFecoutdtsPxID_08.Text = Nothing Then
                    chkSolicidtudID_09.Checked = False
                    ValidaAnt = -1
                Else
                    ValidaAnt = 1
                    BloqCamposTabla(Constantes.Huespedes.Huesped_09)
                End If
            Case 10
                If LstHuespedID_09.SelectedValue = Nothing Then
                    chkSolicidtudID_10.Checked = False
                    ValidaAnt = -1
                ElseIf txt_CedulaID_09.Value = Nothing Then
                    chkSolicidtudID_10.Checked = False
                    ValidaAnt = -1
                ElseIf RbtTipoViajeID_09.SelectedValue = Nothing Then
                    chkSolicidtudID_10.Checked = False
                    ValidaAnt = -1
                ElseIf LstDestinoID_09.SelectedValue = Nothing Then
                    chkSolicidtudID_10.Checked = False
                    ValidaAnt = -1
                ElseIf LstHotelID_09.SelectedValue = Nothing Then
                    chkSolicidtudID_10.Checked = False
                    ValidaAnt = -1
                ElseIf LstTipoHbtID_09.SelectedValue = Nothing Then
                    chkSolicidtudID_10.Checked = False
                    ValidaAnt = -1
                ElseIf txtFecindtsPxID_09.Text = Nothing Then
                    chkSolicidtudID_10.Checked = False
                    ValidaAnt = -1
                ElseIf txtFecoutdtsPxID_09.Text = Nothing Then
                    chkSolicidtudID_10.Checked = False
                    ValidaAnt = -1
                Else
                    ValidaAnt = 1
                    BloqCamposTabla(Constantes.Huespedes.Huesped_10)
                End If
            ' Any ID outside 2 to 10, including 1, calls BloqCamposTabla(Huesped_Todos) and shows
            ' the generic error. ValidaAnt stays 0, so the missing-data message is not added on top.
            Case Else
                BloqCamposTabla(Constantes.Huespedes.Huesped_Todos)
                ValidaAnt = 0
                ctrModalInfoID.CargarTextModal("Hubo un error. Contacte al Departamento de Tecnologia.")
        End Select
        ' Every failing branch in the Select only sets the flag, so one shared modal call here
        ' shows the missing-data message.
        If ValidaAnt = -1 Then
            ctrModalInfoID.CargarTextModal("Debe llenar todos los datos del Registro anterior.")
        End If
    End Sub

    ''' <summary>
    ''' Loads only companies with STATUS 'A', sorted by name. The company name is both the shown
    ''' text and the value, and LlenarSolicitante later uses that value as its filter.
    ''' </summary>
    Public Sub Llenar_ListCorporativa()
        Dim Cmdsql As String = Nothing
        Cmdsql = "select EMPRESA from dbo.NIVEL_PRIMARIO where STATUS = 'A' order by EMPRESA asc"

        Dim dataAdapter As New SqlClient.SqlDataAdapter(Cmdsql, constantes._str_Conexion)
        Dim tabledata As New DataTable()
        Try
            ' Fill opens and closes the connection itself, so a failure here or in the binding
            ' goes straight to the Catch.
            dataAdapter.Fill(tabledata)

            lstCorpID.DataSource = tabledata

            lstCorpID.DataMember = "dbo.NIVEL_PRIMARIO"
            lstCorpID.DataTextField = "EMPRESA"
            lstCorpID.DataValueField = "EMPRESA"
            lstCorpID.DataBind()
        Catch ex As Exception
            ' On failure a placeholder item is inserted at position 0. Its text is also its value,
            ' and any items already in the list stay after it.
            lstCorpID.Items.Insert(0, "No hay Datos")
        End Try
    End Sub

    ''' <summary>
    ''' Reads the stored counter Ultimo for Tipo 'Solicitud'. When Accion is 1, only the ByRef
    ''' Cod_RefConsecutivo changes: it is incremented when CodConsecutivo equals the stored counter,
    ''' and otherwise set to CodConsecutivo. Any other Accion fills the ten guest code boxes and the
    ''' request-number label.
    ''' </summary>
    Public Sub CodigoConsecutivo(ByVal Accion As Integer, Optional ByVal CodConsecutivo As String = Nothing, Optional ByRef Cod_RefConsecutivo As String = Nothing)
        Dim Cmdsql As String = Nothing
        Dim Consecutivo As Integer = 0
        ' YearA is the four-digit year, used in the guest codes. year_ is a two-digit year, used
        ' only in the label.
        Dim YearA As Integer = Year(Date.Today)
        Dim dia As Date = Date.Today

        Dim year_ As Integer = 0
        ' Format returns the year as two characters, but storing it in an Integer drops a leading
        ' zero, so a year ending in 05 gives 5 and the label ends in "-5".
        year_ = Format(dia, "yy")
        Cmdsql = "select Ultimo from TurboSabre.dbo.Ult_Asist_Tras where Tipo = 'Solicitud'"

        Dim dataAdapter As New SqlClient.SqlDataAdapter(Cmdsql, constantes._str_Conexion)
        Dim tabledata As New DataTable()
        Try
            dataAdapter.Fill(tabledata)
            ' If the query returns no row, Rows(0) throws; the Catch leaves every field and the
            ' ByRef argument as they were and tells the user.
            Consecutivo = tabledata.Rows(0).Item(0).ToString
            ' The counter is converted implicitly from its string form, so a non-numeric Ultimo
            ' throws a cast error that the Catch reports.
            Consecutivo = Consecutivo + 1
            If Accion = 1 Then
                ' The comparison is against the stored counter as text, not the incremented
                ' Consecutivo. Cod_RefConsecutivo + 1 converts the string to a number and back, so
                ' "7" becomes "8".
                If CodConsecutivo = tabledata.Rows(0).Item(0).ToString Then
                    Cod_RefConsecutivo = Cod_RefConsecutivo + 1
                Else
                    Cod_RefConsecutivo = CodConsecutivo
                End If
            Else

                ' Each guest code is the four-digit current year followed by a five-digit row
                ' number, 00001 to 00010, so the codes do not depend on the counter read above.
                txtCodigoID_01.Text = YearA & "00001"
                txtCodigoID_02.Text = YearA & "00002"
                txtCodigoID_03.Text = YearA & "00003"
                txtCodigoID_04.Text = YearA & "00004"
                txtCodigoID_05.Text = YearA & "00005"
                txtCodigoID_06.Text = YearA & "00006"
                txtCodigoID_07.Text = YearA & "00007"
                txtCodigoID_08.Text = YearA & "00008"
                txtCodigoID_09.Text = YearA & "00009"
                txtCodigoID_10.Text = YearA & "00010"

                ' Length - 1 picks a prefix that pads the counter to five characters, led by a 1
                ' followed by zeros. For example, 7 gives "10007", 42 gives "10042", and 1234
                ' gives "11234". From 10000 up, the number is used as it is, so 12345 stays
                ' "12345".
                Select Case Consecutivo.ToString.Length - 1
                    Case 0
                        lbl_nroPlanillaID.Text = "1000" & Consecutivo & "-" & year_
                    Case 1
                        lbl_nroPlanillaID.Text = "100" & Consecutivo & "-" & year_
                    Case 2
                        lbl_nroPlanillaID.Text = "10" & Consecutivo & "-" & year_
                    Case 3
                        lbl_nroPlanillaID.Text = "1" & Consecutivo & "-" & year_
                    Case Else
                        lbl_nroPlanillaID.Text = Consecutivo & "-" & year_
                End Select

            End If
        Catch ex As Exception
            ctrModalInfoID.CargarTextModal("Hubo un error en la consulta.")
        End Try

    End Sub
    ''' <summary>
    ''' Takes the highest stored No_Solicitud and splits it at the dash. It converts the part before
    ''' the dash to a number, adds one, and appends the current two-digit year. For example,
    ''' "10042-yy" becomes "10043-" plus this year. The year part of the stored value is ignored, so
    ''' the number keeps counting up across years. Unlike CodigoConsecutivo, it applies no
    ''' five-character padding.
    ''' </summary>
    Public Sub NroConsecutivoPlanilla()
        Dim Cmdsql As String = Nothing
        Dim Consecutivo As Integer = 0
        Dim YearA As String
        Dim SepString() As String = Nothing
        Dim CodigoPlanilla As Object = Nothing
        YearA = Today.Year.ToString
        ' Right keeps the two characters as a string, so a leading zero in the year survives here.
        YearA = Right(YearA, 2)
        Cmdsql = "select top(1) No_Solicitud from dbo.Solicitud_Hoteles order by No_Solicitud desc"

        Dim dataAdapter As New SqlClient.SqlDataAdapter(Cmdsql, constantes._str_Conexion)
        Dim tabledata As New DataTable()
        Try
            dataAdapter.Fill(tabledata)
            ' With no stored requests, Rows(0) throws, the label keeps its previous text and the
            ' modal tells the user.
            CodigoPlanilla = tabledata.Rows(0).Item(0).ToString
            SepString = Split(CodigoPlanilla, "-")
            ' An implicit conversion: if the part before the first dash is not numeric, it throws
            ' and the Catch shows the query error.
            Consecutivo = SepString(0)
            Consecutivo = Consecutivo + 1

            lbl_nroPlanillaID.Text = Consecutivo & "-" & YearA

        Catch ex As Exception
            ctrModalInfoID.CargarTextModal("Hubo un error en la consulta.")
        End Try
    End Sub

    ''' <summary>
    ''' Fills the requester list with the authorized people of the selected company. It also fills
    ''' the position, email and phone boxes from the first row returned.
    ''' </summary>
    Public Sub LlenarSolicitante()
        Dim strCorpID As String = Nothing
        Dim Cmdsql As String = Nothing
        ' The selected company name is passed as a SQL parameter below rather than joined into the
        ' query text.
        strCorpID = lstCorpID.SelectedValue.ToString

        ' Under SQL Server's default null handling, a NULL surname or first name makes the whole
        ' combined Nombre column NULL; Telefono is NULL only when both phone and mobile are.
        Cmdsql = "select Apellido + ' ' + Nombre AS Nombre, Cargo, Email, COALESCE(Telefono + ' / ' + Celular, Telefono, Celular) AS Telefono " & _
                 " from dbo.PERSONAS_AUTORIZADAS_NP where Empresa = @Empresa"

        Dim dataAdapter As New SqlClient.SqlDataAdapter(Cmdsql, constantes._str_Conexion)
        dataAdapter.SelectCommand.Parameters.AddWithValue("@Empresa", strCorpID)
        Dim tabledata As New DataTable()
        Try

            dataAdapter.Fill(tabledata)
            ' DataBind replaces the list's items on each call, so requesters of a previously
            ' selected company do not remain.
            LstSolicitanteID.DataSource = tabledata
            LstSolicitanteID.DataMember = "dbo.PERSONAS_AUTORIZADAS_NP"
            LstSolicitanteID.DataValueField = "Nombre"
            LstSolicitanteID.DataBind()

            ' The position, email and phone boxes are filled from the first requester returned.
            ' With no rows they are emptied, so no other company's values stay.
            Dim fila As DataRow = If(tabledata.Rows.Count > 0, tabledata.Rows(0), tabledata.NewRow())
            ' Indexes 1 to 3 follow the SELECT's column order: Cargo, Email, Telefono. Reordering
            ' those columns changes which box gets which value.
            txtCargoID.Value = fila.Item(1).ToString
            txtEmailID.Value = fila.Item(2).ToString
            txtTelefonoID.Value = fila.Item(3).ToString
            ' The placeholder is added only when no requesters came back. Its text is also its
            ' value, so SelectedValue then returns the message itself.
            If LstSolicitanteID.Items.Count = 0 Then
                LstSolicitanteID.Items.Insert(0, "No hay contactos registrados para esta corporativa !!!")
            End If
        Catch ex As Exception
            ' On failure, the list and the three boxes are not cleared and keep their earlier
            ' contents.
            ctrModalInfoID.CargarTextModal("Hubo un error en la consulta.")
        End Try

    End Sub

#End Region

End Class
