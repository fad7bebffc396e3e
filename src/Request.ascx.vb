' Runs the inserts behind the hotel request form, each function wrapping one stored procedure: a
' request header, a guest line of a request, a user, and a new guest record. Every function
' follows the same path: build a SqlCommand for the procedure, give it a new SqlConnection from
' the module-level connection string, add the inputs with AddWithValue, open, add an Int output
' parameter, execute, read that output and close. The only state the calls share is the connection
' string, so the functions can be called in any order. They differ in how the output number
' becomes the result.
Imports System.Data.SqlClient

Public Class Request
    Inherits System.Web.UI.UserControl

    ''' <summary>
    ''' Inserts one request header through SP_SolicitudHoteles_Insertar. Dates, ids and the guest
    ''' count are passed as strings and left to the procedure's parameter types, while the eleven
    ''' service flags arrive as single characters. Returns False on any exception or when the
    ''' procedure reports -1 (Registro.No_Ok). Every other output value counts as success, so 0 and
    ''' 1 both give True.
    ''' </summary>
    Public Function RegistrarSolicitud(No_Solicitud As String, _
                                       FechaSolicitud As String, _
                                       Cliente As String, _
                                       DK_Cliente As String, _
                                       Asesor_Asignado As String, _
                                       Solicitante As String, _
                                       EmailSolicitante As String, _
                                       CargoSolicitante As String, _
                                       TelefonoSolicitante As String, _
                                       Observacion As String, _
                                       Ciudad As String, _
                                       Chek_In As String, _
                                       Chek_Out As String, _
                                       No_Expediente As String, _
                                       LLamadasLocales As Char, _
                                       LlamadasInternacionales As Char, _
                                       LlamadasNacionales As Char, _
                                       Lavanderia As Char, _
                                       Almuerzos As Char, _
                                       Cenas As Char, _
                                       BebidasAlcoholicas As Char, _
                                       Minibar As Char, _
                                       Traslados As Char, _
                                       CargosAdicionales As Char, _
                                       CountHuespedes As String, _
                                       Desayunos As Char) As Boolean

        Dim intResult As Integer = 0
        'Creamos nuestro objeto Command
        Dim sqlCmd As New SqlCommand("SP_SolicitudHoteles_Insertar")

        'Un try-catch para manejar los errores que se puedan producir
        Try
            sqlCmd.CommandType = CommandType.StoredProcedure

            'Creamos nuestra conexión
            sqlCmd.Connection = New SqlConnection(constantes._str_Conexion)

            'Asignamos los parámetros que definimos para nuestro SP
            sqlCmd.Parameters.AddWithValue("No_Solicitud", No_Solicitud)
            sqlCmd.Parameters.AddWithValue("FechaSolicitud", FechaSolicitud)
            sqlCmd.Parameters.AddWithValue("Cliente", Cliente)
            sqlCmd.Parameters.AddWithValue("DK_Cliente", DK_Cliente)
            sqlCmd.Parameters.AddWithValue("Asesor_Asignado", Asesor_Asignado)
            sqlCmd.Parameters.AddWithValue("Solicitante", Solicitante)
            sqlCmd.Parameters.AddWithValue("EmailSolicitante", EmailSolicitante)
            sqlCmd.Parameters.AddWithValue("CargoSolicitante", CargoSolicitante)
            sqlCmd.Parameters.AddWithValue("TelefonoSolicitante", TelefonoSolicitante)
            sqlCmd.Parameters.AddWithValue("Observacion", Observacion)
            sqlCmd.Parameters.AddWithValue("Ciudad", Ciudad)
            sqlCmd.Parameters.AddWithValue("Chek_In", Chek_In)
            sqlCmd.Parameters.AddWithValue("Chek_Out", Chek_Out)
            sqlCmd.Parameters.AddWithValue("No_Expediente", No_Expediente)
            ' SqlClient maps no SQL type to a Char, so each flag goes as a one-letter string.
            sqlCmd.Parameters.AddWithValue("LLamadasLocales", CStr(LLamadasLocales))
            sqlCmd.Parameters.AddWithValue("LlamadasInternacionales", CStr(LlamadasInternacionales))
            sqlCmd.Parameters.AddWithValue("LlamadasNacionales", CStr(LlamadasNacionales))
            sqlCmd.Parameters.AddWithValue("Lavanderia", CStr(Lavanderia))
            sqlCmd.Parameters.AddWithValue("Almuerzos", CStr(Almuerzos))
            sqlCmd.Parameters.AddWithValue("Cenas", CStr(Cenas))
            sqlCmd.Parameters.AddWithValue("BebidasAlcoholicas", CStr(BebidasAlcoholicas))
            sqlCmd.Parameters.AddWithValue("Minibar", CStr(Minibar))
            sqlCmd.Parameters.AddWithValue("Traslados", CStr(Traslados))
            sqlCmd.Parameters.AddWithValue("CargosAdicionales", CStr(CargosAdicionales))
            ' The procedure parameter is CountHuesped, singular, though the argument is
            ' CountHuespedes; the name sent must match the procedure, not the argument.
            sqlCmd.Parameters.AddWithValue("CountHuesped", CountHuespedes)
            sqlCmd.Parameters.AddWithValue("Desayunos", CStr(Desayunos))

            ' With CommandType.StoredProcedure the parameters are bound by name, so @intError can
            ' be added after the inputs and after Open. It only has to be in the collection before
            ' ExecuteNonQuery, or the read below has nothing to look up.
            sqlCmd.Connection.Open()
            sqlCmd.Parameters.Add("@intError", SqlDbType.Int)
            sqlCmd.Parameters("@intError").Direction = ParameterDirection.Output

            sqlCmd.ExecuteNonQuery()
            ' If the procedure leaves @intError unset, its Value is DBNull and CInt throws, so the
            ' catch turns that case into False as well.
            intResult = CInt(sqlCmd.Parameters("@intError").Value)

        Catch ex As Exception

            'Si ocurre un error, cerramos nuestra conexión 
            sqlCmd.Connection.Close()
            ' Failures from Open, ExecuteNonQuery and the cast all end here, so the caller sees
            ' only False and gets no exception detail.
            Return False
        End Try
        'Al finalizar, cerramos nuestra conexión
        sqlCmd.Connection.Close()

        ' Example: an output of 0 or 2 reaches the Else and returns True; only -1 returns False.
        If intResult = constantes.Registro.No_Ok Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Inserts one guest line of a request through SP_SolicitudHoteles_InsertarHuespedes, carrying
    ''' both the request id and the request number plus the guest's stay and room choice. Unlike
    ''' RegistrarSolicitud, success here needs the output to equal exactly 1.
    ''' </summary>
    Public Function RegistrarHuespedes(ID_SolicitudHoteles As String, _
                                       No_Solicitud As String, _
                                       Trato As String, _
                                       Nombres As String, _
                                       Tipo As String, _
                                       Identificacion As String, _
                                       Destino As String, _
                                       Check_In As String, _
                                       Check_Out As String, _
                                       Hotel As String, _
                                       TipoHabitacion As String, _
                                       TipoViaje As Char) As Boolean

        Dim intResult As Integer = 0
        'Creamos nuestro objeto Command
        Dim sqlCmd As New SqlCommand("SP_SolicitudHoteles_InsertarHuespedes")

        'Un try-catch para manejar los errores que se puedan producir
        Try
            sqlCmd.CommandType = CommandType.StoredProcedure

            'Creamos nuestra conexión
            sqlCmd.Connection = New SqlConnection(constantes._str_Conexion)

            'Asignamos los parámetros que definimos para nuestro SP
            sqlCmd.Parameters.AddWithValue("ID_SolicitudHoteles", ID_SolicitudHoteles)
            sqlCmd.Parameters.AddWithValue("No_Solicitud", No_Solicitud)
            sqlCmd.Parameters.AddWithValue("Trato", Trato)
            sqlCmd.Parameters.AddWithValue("Nombres", Nombres)
            sqlCmd.Parameters.AddWithValue("Tipo", Tipo)
            sqlCmd.Parameters.AddWithValue("Identificacion", Identificacion)
            sqlCmd.Parameters.AddWithValue("Destino", Destino)
            sqlCmd.Parameters.AddWithValue("Check_In", Check_In)
            sqlCmd.Parameters.AddWithValue("Check_Out", Check_Out)
            sqlCmd.Parameters.AddWithValue("Hotel", Hotel)
            sqlCmd.Parameters.AddWithValue("TipoHabitacion", TipoHabitacion)
            ' TipoViaje is one character sent as a one-letter string, like the service flags in
            ' RegistrarSolicitud.
            sqlCmd.Parameters.AddWithValue("TipoViaje", CStr(TipoViaje))

            sqlCmd.Connection.Open()
            sqlCmd.Parameters.Add("@intError", SqlDbType.Int)
            sqlCmd.Parameters("@intError").Direction = ParameterDirection.Output

            sqlCmd.ExecuteNonQuery()
            ' A DBNull output makes CInt throw, and the catch reports it as False.
            intResult = CInt(sqlCmd.Parameters("@intError").Value)


        Catch ex As Exception

            'Si ocurre un error, cerramos nuestra conexión 
            sqlCmd.Connection.Close()
            Return False

        End Try
        'Al finalizar, cerramos nuestra conexión
        sqlCmd.Connection.Close()

        ' Example: an output of 0 gives False here, while the same 0 from RegistrarSolicitud gives
        ' True; only 1 (Registro.OK) counts as success.
        If intResult = constantes.Registro.OK Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Inserts a user through SP_InsertarUsuario_MS and returns the procedure's output number
    ''' itself, not a Boolean, so the caller decides what each value means. app_Hoteles goes in as a
    ''' Boolean, which AddWithValue sends as a bit.
    ''' </summary>
    Function RegistrarUsers(int_cedula As Integer, _
                            str_clave As String, _
                            str_registro As String, _
                            app_Hoteles As Boolean) As Integer

        ' Starts at 0 and is set only by the last statement of the Try, so every caught failure
        ' returns 0. A caller can't tell such a failure from a procedure that returns 0.
        Dim intResult As Integer = 0
        'Creamos nuestro objeto Command
        Dim sqlCmd As New SqlCommand("SP_InsertarUsuario_MS")

        'Un try-catch para manejar los errores que se puedan producir
        Try
            sqlCmd.CommandType = CommandType.StoredProcedure

            'Creamos nuestra conexión
            sqlCmd.Connection = New SqlConnection(constantes._str_Conexion)

            'Asignamos los parámetros que definimos para nuestro SP
            sqlCmd.Parameters.AddWithValue("int_cedula", int_cedula)
            sqlCmd.Parameters.AddWithValue("str_clave", str_clave)
            sqlCmd.Parameters.AddWithValue("str_registro", str_registro)
            sqlCmd.Parameters.AddWithValue("app_Hoteles", app_Hoteles)

            sqlCmd.Connection.Open()
            ' This output is named @intResult, not @intError as in the other three functions, and
            ' it must match the procedure's declaration.
            sqlCmd.Parameters.Add("@intResult", SqlDbType.Int)
            sqlCmd.Parameters("@intResult").Direction = ParameterDirection.Output

            sqlCmd.ExecuteNonQuery()
            intResult = CInt(sqlCmd.Parameters("@intResult").Value)

        Catch ex As Exception

            'Si ocurre un error, cerramos nuestra conexión 
            sqlCmd.Connection.Close()
            ' intResult is still 0 here, because the exception came before or during its
            ' assignment.
            Return intResult
        End Try
        'Al finalizar, cerramos nuestra conexión
        sqlCmd.Connection.Close()
        Return intResult
    End Function

    ''' <summary>
    ''' Inserts a new guest record for a company through SP_SolicitudHoteles_InsertarNuevoHuesped
    ''' and returns True only when the output equals 1.
    ''' </summary>
    Function RegistrarNuevoHuesped(strEmpresa As String, _
                                   strNombre As String, _
                                   strApellido As String, _
                                   strIdentificacion As String, _
                                   strTipoIdentificacion As String, _
                                   strTelefono As String, _
                                   strTipoTlf As String, _
                                   strEmail As String, _
                                   strTrato As String, _
                                   strDireccion As String) As Boolean

        Dim intResult As Integer = 0
        'Creamos nuestro objeto Command
        Dim sqlCmd As New SqlCommand("SP_SolicitudHoteles_InsertarNuevoHuesped")

        'Un try-catch para manejar los errores que se puedan producir
        Try
            sqlCmd.CommandType = CommandType.StoredProcedure

            'Creamos nuestra conexión
            sqlCmd.Connection = New SqlConnection(constantes._str_Conexion)

            'Asignamos los parámetros que definimos para nuestro SP
            sqlCmd.Parameters.AddWithValue("Empresa", strEmpresa)
            sqlCmd.Parameters.AddWithValue("Nombre", strNombre)
            sqlCmd.Parameters.AddWithValue("Apellido", strApellido)
            sqlCmd.Parameters.AddWithValue("Identificacion", strIdentificacion)
            ' Two procedure names differ from the argument names: strTipoIdentificacion feeds
            ' TipoIdent and strTipoTlf feeds TipoTlfno.
            sqlCmd.Parameters.AddWithValue("TipoIdent", strTipoIdentificacion)
            sqlCmd.Parameters.AddWithValue("TipoTlfno", strTipoTlf)
            sqlCmd.Parameters.AddWithValue("Email", strEmail)
            sqlCmd.Parameters.AddWithValue("Trato", strTrato)
            sqlCmd.Parameters.AddWithValue("Direccion", strDireccion)
            ' Telefono is added last, after Direccion. Stored procedure parameters bind by name,
            ' so the order they are added in has no effect.
            sqlCmd.Parameters.AddWithValue("Telefono", strTelefono)

            sqlCmd.Connection.Open()
            sqlCmd.Parameters.Add("@intError", SqlDbType.Int)
            sqlCmd.Parameters("@intError").Direction = ParameterDirection.Output

            sqlCmd.ExecuteNonQuery()
            intResult = CInt(sqlCmd.Parameters("@intError").Value)

        Catch ex As Exception

            'Si ocurre un error, cerramos nuestra conexión 
            sqlCmd.Connection.Close()
            Return False

        End Try
        'Al finalizar, cerramos nuestra conexión
        sqlCmd.Connection.Close()

        ' Same rule as RegistrarHuespedes: any output other than 1, including 0 or -1, returns
        ' False.
        If intResult = constantes.Registro.OK Then
            Return True
        Else
            Return False
        End If

    End Function

End Class
