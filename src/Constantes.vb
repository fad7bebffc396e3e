''' <summary>
''' Being a Module, its members are reachable without qualification; the lowercase "constantes."
''' used elsewhere resolves here because VB names are case-insensitive.
''' </summary>
Public Module Constantes

    'CADENA DE CONEXION A LA BASE DE DATOS
    Public ReadOnly _str_Conexion As String = System.Configuration.ConfigurationManager.ConnectionStrings("TurboSabre").ConnectionString

    'CONSTANTES DE TIPO CONSULTAS
    Enum Tipo_Consulta_Solicitud
        No_Solicitud = 1
        Empresa = 2
        Solicitante = 3
        Rango_Fecha = 4
    End Enum

    'CONSTANTES DE TIPO DE VIAJES
    Enum Tipo_Viaje
        Nacional = 1
        Internacional = 2
    End Enum

    'CONSTANTES DE LOS HUESPEDES
    Enum Huespedes
        ''' <summary>
        ''' Values 1 to 10 match the _01 to _10 suffixes of the per-guest controls; 11 lies outside
        ''' that range and is passed when a helper is called for all slots.
        ''' </summary>
        Huesped_01 = 1
        Huesped_02 = 2
        Huesped_03 = 3
        Huesped_04 = 4
        Huesped_05 = 5
        Huesped_06 = 6
        Huesped_07 = 7
        Huesped_08 = 8
        Huesped_09 = 9
        Huesped_10 = 10
        Huesped_Todos = 11
    End Enum

    'FECHAS
    Enum Fecha
        Entrada = 1
        Salida = 2
    End Enum

    'TIPO DE MODAL
    Enum Tipo_Modal
        info = 1
        add_huesped = 2
    End Enum

    'CONSTANTES DE LOS MODALES INFO
    Enum Modal_Accion
        save_ok = 1
        save_not = 2
        error_info = 3
    End Enum

    Enum Registro
        OK = 1
        No_Ok = -1
    End Enum

    Enum Accion
        add_huesped = 1
    End Enum

    'NOTIFICACIONES
    Enum Notificacion
        exito = 1
        info = 2
        not_error = 3
    End Enum


End Module
