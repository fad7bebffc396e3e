' Serves a request form with ten numbered guest rows, each holding nine input controls plus a
' check box that decides whether those controls can be edited. On a logged-in user's first visit,
' CargaVariables sets the date, lists, sequence code, requester and guest data, then locks every
' row through BloqCamposTabla(Huesped_Todos), and only afterwards does ValidarAccesoSolicitud run.
' A visitor without the Login session flag is sent to Login1.aspx instead. Postbacks skip all of
' that setup, so the enabled or locked state from earlier requests carries over in view state.
' BloqCamposTabla is the one place that maps a row number to its controls: callers pass 1 to 10
' for one row or Huesped_Todos for all rows.
Partial Public Class solicitud
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' A Label despite its prefix; CargaVariables writes today's date into it on the first load
    ''' only, and view state keeps that text on later postbacks.
    ''' </summary>
    Protected WithEvents txtFechaSolicitud As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Chk_desayunosID As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents pnl_ObervacionesID As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents txtObservacionesID As Global.System.Web.UI.HtmlControls.HtmlTextArea
    Protected WithEvents btnGuardarID As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btnCancelarID As Global.System.Web.UI.WebControls.Button

    ''' <summary>
    ''' Session("Login") is an Object, so the comparison with True is late bound; a missing entry is
    ''' Nothing, which compares as False and sends the user to the login page.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Session("Login") = True Then
            ' Calling CargaVariables again here would run BloqCamposTabla(Huesped_Todos) and lock
            ' every row the user had unlocked.
            If IsPostBack = True Then

            Else
                ' Runs only on the first request, not on postbacks; whatever it sets on the page
                ' has to survive through view state, because nothing in this handler sets it
                ' again.
                CargaVariables()
                ' Called after CargaVariables, so any control state it changes is not undone by
                ' the all-rows lock within the same request.
                ValidarAccesoSolicitud()
            End If
        Else
            ' Response.Redirect with only a URL ends the current response, so no later page code
            ' runs for a visitor who is not logged in.
            Response.Redirect("Login1.aspx")
        End If
    End Sub

    Sub CargaVariables()
        ' Assigning a Date to the String Text property uses VB's conversion, which leaves out a
        ' midnight time part, so only the date appears, formatted by the server's current culture.
        txtFechaSolicitud.Text = Date.Today

        Llenar_ListCorporativa()
        CodigoConsecutivo(2, int_RefConsecutivo, Nothing)
        LlenarSolicitante()
        ' Huesped_Todos asks for every guest row in one call instead of naming a single row
        ' number.
        LlenarHuespedes(Constantes.Huespedes.Huesped_Todos)
        ' Kept last in the sequence so every row starts locked, whatever the earlier calls left; a
        ' row opens only when a later call passes its own number while its box is checked.
        BloqCamposTabla(Constantes.Huespedes.Huesped_Todos)
    End Sub

    ''' <summary>
    ''' Select Case checks its cases top to bottom and runs only the first match, so if
    ''' Huesped_Todos ever held a value from 1 to 10 its branch could never be reached. Any ID
    ''' outside 1 to 10 that is not Huesped_Todos matches no case and changes nothing. For 1 to 10
    ''' the routine reads only that row's chkSolicidtudID_nn box and leaves every other row alone.
    ''' </summary>
    Sub BloqCamposTabla(ID As Integer)
        ' Each row's field list appears three times: under unlock, under lock and under
        ' Huesped_Todos. A field added to a row has to go into all three, or it will be left in
        ' the wrong state.
        Select Case ID
            Case 1
                ' Example: ID 1 with chkSolicidtudID_01 ticked enables the nine _01 controls,
                ' while rows 2 to 10 keep whatever state they already had.
                If chkSolicidtudID_01.Checked = True Then
                    txtCodigoID_01.Enabled = True
                    LstHuespedID_01.Enabled = True
                    ' txt_CedulaID is an HTML control with Disabled rather than Enabled, so its
                    ' flag is inverted: False here means the field is editable.
                    txt_CedulaID_01.Disabled = False
                    RbtTipoViajeID_01.Enabled = True
                    LstDestinoID_01.Enabled = True
                    LstHotelID_01.Enabled = True
                    LstTipoHbtID_01.Enabled = True
                    txtFecindtsPxID_01.Enabled = True
                    txtFecoutdtsPxID_01.Enabled = True
                Else
                    ' Browsers do not submit disabled form fields, so the values in a locked row
                    ' are not sent back from the client on the next postback.
                    txtCodigoID_01.Enabled = False
                    LstHuespedID_01.Enabled = False
                    ' Disabled = True is the lock for this HTML field, matching Enabled = False on
                    ' the other eight controls of the row.
                    txt_CedulaID_01.Disabled = True
                    RbtTipoViajeID_01.Enabled = False
                    LstDestinoID_01.Enabled = False
                    LstHotelID_01.Enabled = False
                    LstTipoHbtID_01.Enabled = False
                    txtFecindtsPxID_01.Enabled = False
                    txtFecoutdtsPxID_01.Enabled = False
                End If
            ' Row 2 follows the same rule as row 1, driven by chkSolicidtudID_02 and applied only
            ' to the _02 controls.
            Case 2
                If chkSolicidtudID_02.Checked = True Then
                    txtCodigoID_02.Enabled = True
                    LstHuespedID_02.Enabled = True
                    txt_CedulaID_02.Disabled = False
                    RbtTipoViajeID_02.Enabled = True
                    LstDestinoID_02.Enabled = True
                    LstHotelID_02.Enabled = True
                    LstTipoHbtID_02.Enabled = True
                    txtFecindtsPxID_02.Enabled = True
                    txtFecoutdtsPxID_02.Enabled = True
                Else
                    ' Unticking row 2's box locks all nine of its controls again, including the
                    ' inverted Disabled flag on txt_CedulaID_02.
                    txtCodigoID_02.Enabled = False
                    LstHuespedID_02.Enabled = False
                    txt_CedulaID_02.Disabled = True
                    RbtTipoViajeID_02.Enabled = False
                    LstDestinoID_02.Enabled = False
                    LstHotelID_02.Enabled = False
                    LstTipoHbtID_02.Enabled = False
                    txtFecindtsPxID_02.Enabled = False
                    txtFecoutdtsPxID_02.Enabled = False
                End If
            ' Row 3, driven by chkSolicidtudID_03; the other nine rows are not touched.
            Case 3
                If chkSolicidtudID_03.Checked = True Then
                    txtCodigoID_03.Enabled = True
                    LstHuespedID_03.Enabled = True
                    txt_CedulaID_03.Disabled = False
                    RbtTipoViajeID_03.Enabled = True
                    LstDestinoID_03.Enabled = True
                    LstHotelID_03.Enabled = True
                    LstTipoHbtID_03.Enabled = True
                    txtFecindtsPxID_03.Enabled = True
                    txtFecoutdtsPxID_03.Enabled = True
                Else
                    txtCodigoID_03.Enabled = False
                    LstHuespedID_03.Enabled = False
                    txt_CedulaID_03.Disabled = True
                    RbtTipoViajeID_03.Enabled = False
                    LstDestinoID_03.Enabled = False
                    LstHotelID_03.Enabled = False
                    LstTipoHbtID_03.Enabled = False
                    txtFecindtsPxID_03.Enabled = False
                    txtFecoutdtsPxID_03.Enabled = False
                End If
            ' Row 4 repeats the same nine assignments with the _04 suffix.
            Case 4
                If chkSolicidtudID_04.Checked = True Then
                    txtCodigoID_04.Enabled = True
                    LstHuespedID_04.Enabled = True
                    txt_CedulaID_04.Disabled = False
                    RbtTipoViajeID_04.Enabled = True
                    LstDestinoID_04.Enabled = True
                    LstHotelID_04.Enabled = True
                    LstTipoHbtID_04.Enabled = True
                    txtFecindtsPxID_04.Enabled = True
                    txtFecoutdtsPxID_04.Enabled = True
                Else
                    txtCodigoID_04.Enabled = False
                    LstHuespedID_04.Enabled = False
                    txt_CedulaID_04.Disabled = True
                    RbtTipoViajeID_04.Enabled = False
                    LstDestinoID_04.Enabled = False
                    LstHotelID_04.Enabled = False
                    LstTipoHbtID_04.Enabled = False
                    txtFecindtsPxID_04.Enabled = False
                    txtFecoutdtsPxID_04.Enabled = False
                End If
            ' Row 5; example: ID 5 with its box cleared sets Enabled = False on eight controls and
            ' Disabled = True on txt_CedulaID_05.
            Case 5
                If chkSolicidtudID_05.Checked = True Then
                    txtCodigoID_05.Enabled = True
                    LstHuespedID_05.Enabled = True
                    txt_CedulaID_05.Disabled = False
                    RbtTipoViajeID_05.Enabled = True
                    LstDestinoID_05.Enabled = True
                    LstHotelID_05.Enabled = True
                    LstTipoHbtID_05.Enabled = True
                    txtFecindtsPxID_05.Enabled = True
                    txtFecoutdtsPxID_05.Enabled = True
                Else
                    txtCodigoID_05.Enabled = False
                    LstHuespedID_05.Enabled = False
                    txt_CedulaID_05.Disabled = True
                    RbtTipoViajeID_05.Enabled = False
                    LstDestinoID_05.Enabled = False
                    LstHotelID_05.Enabled = False
                    LstTipoHbtID_05.Enabled = False
                    txtFecindtsPxID_05.Enabled = False
                    txtFecoutdtsPxID_05.Enabled = False
                End If
            ' Row 6, read from chkSolicidtudID_06.
            Case 6
                If chkSolicidtudID_06.Checked = True Then
                    txtCodigoID_06.Enabled = True
                    LstHuespedID_06.Enabled = True
                    txt_CedulaID_06.Disabled = False
                    RbtTipoViajeID_06.Enabled = True
                    LstDestinoID_06.Enabled = True
                    LstHotelID_06.Enabled = True
                    LstTipoHbtID_06.Enabled = True
                    txtFecindtsPxID_06.Enabled = True
                    txtFecoutdtsPxID_06.Enabled = True
                Else
                    txtCodigoID_06.Enabled = False
                    LstHuespedID_06.Enabled = False
                    txt_CedulaID_06.Disabled = True
                    RbtTipoViajeID_06.Enabled = False
                    LstDestinoID_06.Enabled = False
                    LstHotelID_06.Enabled = False
                    LstTipoHbtID_06.Enabled = False
                    txtFecindtsPxID_06.Enabled = False
                    txtFecoutdtsPxID_06.Enabled = False
                End If
            ' Row 7, read from chkSolicidtudID_07.
            Case 7
                If chkSolicidtudID_07.Checked = True Then
                    txtCodigoID_07.Enabled = True
                    LstHuespedID_07.Enabled = True
                    txt_CedulaID_07.Disabled = False
                    RbtTipoViajeID_07.Enabled = True
                    LstDestinoID_07.Enabled = True
                    LstHotelID_07.Enabled = True
                    LstTipoHbtID_07.Enabled = True
                    txtFecindtsPxID_07.Enabled = True
                    txtFecoutdtsPxID_07.Enabled = True
                Else
                    txtCodigoID_07.Enabled = False
                    LstHuespedID_07.Enabled = False
                    txt_CedulaID_07.Disabled = True
                    RbtTipoViajeID_07.Enabled = False
                    LstDestinoID_07.Enabled = False
                    LstHotelID_07.Enabled = False
                    LstTipoHbtID_07.Enabled = False
                    txtFecindtsPxID_07.Enabled = False
                    txtFecoutdtsPxID_07.Enabled = False
                End If
            ' Row 8, read from chkSolicidtudID_08.
            Case 8
                If chkSolicidtudID_08.Checked = True Then
                    txtCodigoID_08.Enabled = True
                    LstHuespedID_08.Enabled = True
                    txt_CedulaID_08.Disabled = False
                    RbtTipoViajeID_08.Enabled = True
                    LstDestinoID_08.Enabled = True
                    LstHotelID_08.Enabled = True
                    LstTipoHbtID_08.Enabled = True
                    txtFecindtsPxID_08.Enabled = True
                    txtFecoutdtsPxID_08.Enabled = True
                Else
                    txtCodigoID_08.Enabled = False
                    LstHuespedID_08.Enabled = False
                    txt_CedulaID_08.Disabled = True
                    RbtTipoViajeID_08.Enabled = False
                    LstDestinoID_08.Enabled = False
                    LstHotelID_08.Enabled = False
                    LstTipoHbtID_08.Enabled = False
                    txtFecindtsPxID_08.Enabled = False
                    txtFecoutdtsPxID_08.Enabled = False
                End If
            ' Row 9, read from chkSolicidtudID_09.
            Case 9
                If chkSolicidtudID_09.Checked = True Then
                    txtCodigoID_09.Enabled = True
                    LstHuespedID_09.Enabled = True
                    txt_CedulaID_09.Disabled = False
                    RbtTipoViajeID_09.Enabled = True
                    LstDestinoID_09.Enabled = True
                    LstHotelID_09.Enabled = True
                    LstTipoHbtID_09.Enabled = True
                    txtFecindtsPxID_09.Enabled = True
                    txtFecoutdtsPxID_09.Enabled = True
                Else
                    txtCodigoID_09.Enabled = False
                    LstHuespedID_09.Enabled = False
                    txt_CedulaID_09.Disabled = True
                    RbtTipoViajeID_09.Enabled = False
                    LstDestinoID_09.Enabled = False
                    LstHotelID_09.Enabled = False
                    LstTipoHbtID_09.Enabled = False
                    txtFecindtsPxID_09.Enabled = False
                    txtFecoutdtsPxID_09.Enabled = False
                End If
            ' Row 10 is the highest row number handled; an ID of 11 falls through to the
            ' Huesped_Todos test and, unless it equals that value, does nothing.
            Case 10
                If chkSolicidtudID_10.Checked = True Then
                    txtCodigoID_10.Enabled = True
                    LstHuespedID_10.Enabled = True
                    txt_CedulaID_10.Disabled = False
                    RbtTipoViajeID_10.Enabled = True
                    LstDestinoID_10.Enabled = True
                    LstHotelID_10.Enabled = True
                    LstTipoHbtID_10.Enabled = True
                    txtFecindtsPxID_10.Enabled = True
                    txtFecoutdtsPxID_10.Enabled = True
                Else
                    txtCodigoID_10.Enabled = False
                    LstHuespedID_10.Enabled = False
                    txt_CedulaID_10.Disabled = True
                    RbtTipoViajeID_10.Enabled = False
                    LstDestinoID_10.Enabled = False
                    LstHotelID_10.Enabled = False
                    LstTipoHbtID_10.Enabled = False
                    txtFecindtsPxID_10.Enabled = False
                    txtFecoutdtsPxID_10.Enabled = False
                End If
            ' Locks all ten rows, ninety controls in total, without reading any check box, so a
            ' row whose box is still ticked stays locked until a later call passes that row's
            ' number.
            Case Constantes.Huespedes.Huesped_Todos
                'First
                txtCodigoID_01.Enabled = False
                LstHuespedID_01.Enabled = False
                ' The Cedula field again uses Disabled = True as its lock while its neighbours use
                ' Enabled = False.
                txt_CedulaID_01.Disabled = True
                RbtTipoViajeID_01.Enabled = False
                LstDestinoID_01.Enabled = False
                LstHotelID_01.Enabled = False
                LstTipoHbtID_01.Enabled = False
                txtFecindtsPxID_01.Enabled = False
                txtFecoutdtsPxID_01.Enabled = False

                'Second
                txtCodigoID_02.Enabled = False
                LstHuespedID_02.Enabled = False
                ' Same nine locks for row 2, written out directly instead of calling back into the
                ' numbered cases.
                txt_CedulaID_02.Disabled = True
                RbtTipoViajeID_02.Enabled = False
                LstDestinoID_02.Enabled = False
                LstHotelID_02.Enabled = False
                LstTipoHbtID_02.Enabled = False
                txtFecindtsPxID_02.Enabled = False
                txtFecoutdtsPxID_02.Enabled = False

                'Third
                txtCodigoID_03.Enabled = False
                LstHuespedID_03.Enabled = False
                txt_CedulaID_03.Disabled = True
                RbtTipoViajeID_03.Enabled = False
                LstDestinoID_03.Enabled = False
                LstHotelID_03.Enabled = False
                LstTipoHbtID_03.Enabled = False
                txtFecindtsPxID_03.Enabled = False
                txtFecoutdtsPxID_03.Enabled = False

                'Fourth
                txtCodigoID_04.Enabled = False
                LstHuespedID_04.Enabled = False
                ' Row 4 is locked whatever the state of chkSolicidtudID_04.
                txt_CedulaID_04.Disabled = True
                RbtTipoViajeID_04.Enabled = False
                LstDestinoID_04.Enabled = False
                LstHotelID_04.Enabled = False
                LstTipoHbtID_04.Enabled = False
                txtFecindtsPxID_04.Enabled = False
                txtFecoutdtsPxID_04.Enabled = False

                'Fifth
                txtCodigoID_05.Enabled = False
                LstHuespedID_05.Enabled = False
                txt_CedulaID_05.Disabled = True
                RbtTipoViajeID_05.Enabled = False
                LstDestinoID_05.Enabled = False
                LstHotelID_05.Enabled = False
                LstTipoHbtID_05.Enabled = False
                txtFecindtsPxID_05.Enabled = False
                txtFecoutdtsPxID_05.Enabled = False

                'Sixth
                txtCodigoID_06.Enabled = False
                LstHuespedID_06.Enabled = False
                ' Row 6 locked, with the same inverted flag on its HTML field.
                txt_CedulaID_06.Disabled = True
                RbtTipoViajeID_06.Enabled = False
                LstDestinoID_06.Enabled = False
                LstHotelID_06.Enabled = False
                LstTipoHbtID_06.Enabled = False
                txtFecindtsPxID_06.Enabled = False
                txtFecoutdtsPxID_06.Enabled = False

                'Seventh
                txtCodigoID_07.Enabled = False
                LstHuespedID_07.Enabled = False
                txt_CedulaID_07.Disabled = True
                RbtTipoViajeID_07.Enabled = False
                LstDestinoID_07.Enabled = False
                LstHotelID_07.Enabled = False
                LstTipoHbtID_07.Enabled = False
                txtFecindtsPxID_07.Enabled = False
                txtFecoutdtsPxID_07.Enabled = False

                'Eighth
                txtCodigoID_08.Enabled = False
                LstHuespedID_08.Enabled = False
                ' Row 8 locked.
                txt_CedulaID_08.Disabled = True
                RbtTipoViajeID_08.Enabled = False
                LstDestinoID_08.Enabled = False
                LstHotelID_08.Enabled = False
                LstTipoHbtID_08.Enabled = False
                txtFecindtsPxID_08.Enabled = False
                txtFecoutdtsPxID_08.Enabled = False

                'Ninth
                txtCodigoID_09.Enabled = False
                LstHuespedID_09.Enabled = False
                txt_CedulaID_09.Disabled = True
                RbtTipoViajeID_09.Enabled = False
                LstDestinoID_09.Enabled = False
                LstHotelID_09.Enabled = False
                LstTipoHbtID_09.Enabled = False
                txtFecindtsPxID_09.Enabled = False
                txtFecoutdtsPxID_09.Enabled = False

                'Tenth
                txtCodigoID_10.Enabled = False
                LstHuespedID_10.Enabled = False
                ' Row 10 locked; after this block every field in the table is non-editable until a
                ' numbered call opens a row again.
                txt_CedulaID_10.Disabled = True
                RbtTipoViajeID_10.Enabled = False
                LstDestinoID_10.Enabled = False
                LstHotelID_10.Enabled = False
                LstTipoHbtID_10.Enabled = False
                txtFecindtsPxID_10.Enabled = False
                ' Last of the ninety lock assignments; adding an eleventh row would need a new
                ' numbered case above as well as a new block here.
                txtFecoutdtsPxID_10.Enabled = False
        End Select
    End Sub

End Class
