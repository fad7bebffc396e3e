''' <summary>
''' Answers a prefix search: it takes the "q" query string value, finds rows of
''' dbo.PERSONAS_AUTORIZADAS_NP whose Nombre starts with it, and writes each full name as plain
''' text, one per line.
''' </summary>
Public Class Search_Cliente
    Implements System.Web.IHttpHandler

    Sub ProcessRequest(ByVal context As System.Web.HttpContext) _
                         Implements System.Web.IHttpHandler.ProcessRequest
        Dim cmd As System.Data.SqlClient.SqlCommand
        Dim cnn As System.Data.SqlClient.SqlConnection
        Dim nombreText As String = context.Request.QueryString("q")

        cnn = New System.Data.SqlClient.SqlConnection()
        cnn.ConnectionString = constantes._str_Conexion

        cmd = New System.Data.SqlClient.SqlCommand()
        ' Only Nombre is matched, yet each result puts Apellido first; wildcard characters typed
        ' into q still act as LIKE patterns.
        cmd.CommandText = "select Apellido + ' ' + Nombre AS Nombre from dbo.PERSONAS_AUTORIZADAS_NP  where Nombre like @SearchText + '%'"
        cmd.Parameters.AddWithValue("@SearchText", nombreText)
        cmd.Connection = cnn

        Dim builder As System.Text.StringBuilder = New System.Text.StringBuilder()

        cnn.Open()

        ' Closing the connection in Finally also releases it when the query fails.
        Try
            Dim rdr As System.Data.SqlClient.SqlDataReader = cmd.ExecuteReader()

            While rdr.Read()
                ' For Apellido "Perez" and Nombre "Ana" this appends "Perez Ana" and a newline.
                builder.Append(rdr.Item("Nombre")).Append(System.Environment.NewLine)
            End While
        Finally
            cnn.Close()
        End Try

        ' Reached only when the query succeeded, so a failure writes nothing.
        context.Response.Write(builder.ToString())
    End Sub

    ReadOnly Property IsReusable() As Boolean _
           Implements System.Web.IHttpHandler.IsReusable
        Get
            Return False
        End Get
    End Property

End Class
