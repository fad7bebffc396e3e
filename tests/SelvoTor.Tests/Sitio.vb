Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports System.Net.Sockets
Imports System.Text.RegularExpressions
Imports Microsoft.Data.Sqlite
Imports Xunit

''' <summary>
''' Starts the program as start.sh does (stand-in database, fastcgi-mono-server4, nginx) on free ports
''' with a fresh database file, and stops it when the tests end.
''' </summary>
Public Class Sitio
    Implements IDisposable

    ''' <summary>
    ''' The URL ends in a slash, so page names are appended to it as relative paths.
    ''' </summary>
    Public ReadOnly Url As String
    ''' <summary>
    ''' The database file sits in a per-run temp folder, which Dispose deletes as a whole.
    ''' </summary>
    Public ReadOnly DbFile As String
    Private ReadOnly Proceso As Process

    Public Sub New()
        Dim root = AppContext.BaseDirectory
        ' The search climbs from the test binaries' folder until it reaches the folder holding
        ' start.sh.
        While Not File.Exists(Path.Combine(root, "start.sh"))
            ' BaseDirectory ends in "/", and without TrimEnd GetDirectoryName("/a/bin/") gives
            ' "/a/bin", so the walk would never move up.
            root = Path.GetDirectoryName(root.TrimEnd("/"c))
        End While
        ' A GUID in "N" form is 32 hex digits with no dashes, so parallel runs get separate
        ' folders and databases.
        Dim run = Path.Combine(Path.GetTempPath(), "selvotor-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(run)
        DbFile = Path.Combine(run, "TurboSabre.db")
        Dim port = PuertoLibre()
        Url = "http://127.0.0.1:" & port & "/"
        ' Output and error are redirected and read asynchronously below, so the servers' output
        ' does not fill the pipe and block them.
        Dim psi As New ProcessStartInfo("bash", "start.sh") With {.WorkingDirectory = root, .RedirectStandardOutput = True, .RedirectStandardError = True}
        psi.Environment("PORT") = port.ToString()
        ' The FastCGI server needs a second free port, apart from the public one nginx listens on.
        psi.Environment("FCGI_PORT") = PuertoLibre().ToString()
        psi.Environment("RUN_DIR") = run
        psi.Environment("DB_FILE") = DbFile
        Proceso = Process.Start(psi)
        Proceso.BeginOutputReadLine()
        Proceso.BeginErrorReadLine()
        Using http As New HttpClient()
            ' Up to 600 tries half a second apart, about five minutes; connection errors while the
            ' servers start are swallowed, and the first success status returns.
            For i = 1 To 600
                Try
                    If http.GetAsync(Url & "Test_register.aspx").Result.IsSuccessStatusCode Then Exit Sub
                Catch ex As Exception
                End Try
                Threading.Thread.Sleep(500)
            Next
        End Using
        ' An exception from a collection fixture constructor fails every test in the collection.
        Throw New Exception("the site did not start")
    End Sub

    Private Shared Function PuertoLibre() As Integer
        ' Binding port 0 makes the OS choose a free port; the listener stops at once and only the
        ' number is kept.
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim p = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Return p
    End Function

    ''' <summary>Runs SQL on the stand-in's database file: the test's own setup and read-back.</summary>
    Public Function Sql(consulta As String, ParamArray valores As Object()) As List(Of Object())
        Dim filas As New List(Of Object())
        ' Pooling=False releases the file when each call ends, so no pooled connection holds it
        ' after the call and Dispose can delete the folder.
        Using cn As New SqliteConnection("Data Source=" & DbFile & ";Pooling=False")
            cn.Open()
            Using cmd = cn.CreateCommand()
                cmd.CommandText = consulta
                For i = 0 To valores.Length - 1
                    ' The values bind to @p0, @p1 and so on, in the order given.
                    cmd.Parameters.AddWithValue("@p" & i, valores(i))
                Next
                Using r = cmd.ExecuteReader()
                    While r.Read()
                        ' Each row gets its own array of FieldCount values, with DBNull for NULL
                        ' columns; a statement with no result set returns an empty list.
                        Dim fila(r.FieldCount - 1) As Object
                        r.GetValues(fila)
                        filas.Add(fila)
                    End While
                End Using
            End Using
        End Using
        Return filas
    End Function

    ''' <summary>Runs the steps while Inversiones Caribe S.A. has no contacts and no staff, then gives them back.</summary>
    Public Sub SinContactosNiPersonal(pasos As Action)
        ' Rows are moved to the company 'Otra' and moved back by that name, so any row already
        ' under 'Otra' also ends up under the second company afterwards.
        Sql("UPDATE PERSONAS_AUTORIZADAS_NP SET Empresa = 'Otra' WHERE Empresa = 'Inversiones Caribe S.A.'")
        Sql("UPDATE NivelSecundario SET Empresa = 'Otra' WHERE Empresa = 'Inversiones Caribe S.A.'")
        Try
            ' The Finally restores the rows even when an assertion inside the steps fails.
            pasos()
        Finally
            Sql("UPDATE PERSONAS_AUTORIZADAS_NP SET Empresa = 'Inversiones Caribe S.A.' WHERE Empresa = 'Otra'")
            Sql("UPDATE NivelSecundario SET Empresa = 'Inversiones Caribe S.A.' WHERE Empresa = 'Otra'")
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Kill(True) ends bash and every process it started, and the wait lets them exit before
        ' their folder is deleted.
        Proceso.Kill(True)
        Proceso.WaitForExit()
        Directory.Delete(Path.GetDirectoryName(DbFile), True)
    End Sub
End Class

''' <summary>
''' The collection definition makes xUnit create one Sitio for every class in the "Sitio" collection
''' and dispose it after the last of them.
''' </summary>
<CollectionDefinition("Sitio")>
Public Class ColeccionSitio
    Implements ICollectionFixture(Of Sitio)
End Class

''' <summary>
''' A browser over HTTP: keeps cookies, and posts a form back with every field that a browser sends
''' (enabled inputs, checked boxes, selected options), plus __EVENTTARGET for a postback.
''' </summary>
Public Class Navegador
    Private ReadOnly Sitio As Sitio
    Private ReadOnly Http As HttpClient
    ''' <summary>
    ''' Html and Url hold the last response; every reading helper and the next post work from them.
    ''' </summary>
    Public Html As String
    Public Url As Uri

    Public Sub New(sitio As Sitio)
        Me.Sitio = sitio
        ' The cookie container carries the session cookie from request to request, so a sign-in
        ' lasts for later pages.
        Http = New HttpClient(New HttpClientHandler() With {.CookieContainer = New CookieContainer()})
    End Sub

    Public Function Abrir(pagina As String) As String
        Return Leer(Http.GetAsync(Sitio.Url & pagina).Result)
    End Function

    Private Function Leer(r As HttpResponseMessage) As String
        ' The request URI of the response is the address after any redirect, and it is the base
        ' for resolving the form action.
        Url = r.RequestMessage.RequestUri
        Html = r.Content.ReadAsStringAsync().Result
        ' Html and Url are stored before the check, and a failing status ends the test with the
        ' page body as the message.
        Assert.True(r.IsSuccessStatusCode, Html)
        Return Html
    End Function

    ''' <summary>Posts the form back: target is the __EVENTTARGET; a value Nothing drops a field (an unticked box).</summary>
    Public Function Enviar(target As String, ParamArray cambios As (String, String)()) As String
        ' The fields start as those the current page would send; each change first removes every
        ' field with its name, so a radio group or a repeated name is replaced rather than
        ' doubled.
        Dim campos = CamposDelFormulario()
        For Each c In cambios
            campos.RemoveAll(Function(x) x.Key = c.Item1)
            If c.Item2 IsNot Nothing Then campos.Add(New KeyValuePair(Of String, String)(c.Item1, c.Item2))
        Next
        ' Any __EVENTTARGET the page rendered is replaced by target; an empty target posts like a
        ' plain submit.
        campos.RemoveAll(Function(x) x.Key = "__EVENTTARGET")
        campos.Add(New KeyValuePair(Of String, String)("__EVENTTARGET", target))
        ' The action comes from the first form tag, is HTML-decoded so that "&amp;" becomes "&",
        ' and is resolved against the current URL, so a relative action stays in the current
        ' page's folder.
        Dim accion = WebUtility.HtmlDecode(Regex.Match(Html, "<form [^>]*action=""([^""]*)""").Groups(1).Value)
        Return Leer(Http.PostAsync(New Uri(Url, accion), New FormUrlEncodedContent(campos)).Result)
    End Function

    Private Function CamposDelFormulario() As List(Of KeyValuePair(Of String, String))
        Dim campos As New List(Of KeyValuePair(Of String, String))
        ' Groups 1 and 2 hold a select's attributes and body, groups 3 and 4 a textarea's, and
        ' otherwise the whole input tag is used; Singleline lets the bodies span lines, and the
        ' lazy match stops at the first closing tag.
        For Each m As Match In Regex.Matches(Html, "<input\b[^>]*>|<select\b([^>]*)>(.*?)</select>|<textarea\b([^>]*)>(.*?)</textarea>", RegexOptions.Singleline)
            Dim a = Atributos(If(m.Groups(1).Success, m.Groups(1).Value, If(m.Groups(3).Success, m.Groups(3).Value, m.Value)))
            ' Unnamed and disabled fields are left out, as a browser leaves them out.
            If Not a.ContainsKey("name") OrElse a.ContainsKey("disabled") Then Continue For
            Dim valor As String
            If m.Groups(1).Success Then
                Dim opciones = Regex.Matches(m.Groups(2).Value, "<option\b([^>]*)>")
                If opciones.Count = 0 Then Continue For
                ' The first option whose tag contains "selected" wins, or else the first option,
                ' which is what a single select posts by default.
                Dim elegida = opciones.Cast(Of Match).FirstOrDefault(Function(o) o.Value.Contains("selected"), opciones(0))
                valor = Atributos(elegida.Groups(1).Value)("value")
            ElseIf m.Groups(3).Success Then
                valor = WebUtility.HtmlDecode(m.Groups(4).Value)
            Else
                Dim tipo = If(a.ContainsKey("type"), a("type"), "text")
                ' Buttons are never sent from the page; a button appears in a post only when it is
                ' passed as a change, as the save button is.
                If tipo = "submit" OrElse tipo = "image" OrElse tipo = "button" Then Continue For
                If (tipo = "checkbox" OrElse tipo = "radio") AndAlso Not a.ContainsKey("checked") Then Continue For
                ' A ticked box with no value sends "on", and a text input with no value sends an
                ' empty string.
                valor = If(a.ContainsKey("value"), a("value"), If(tipo = "checkbox", "on", ""))
            End If
            campos.Add(New KeyValuePair(Of String, String)(a("name"), valor))
        Next
        Return campos
    End Function

    Private Shared Function Atributos(etiqueta As String) As Dictionary(Of String, String)
        Dim a As New Dictionary(Of String, String)
        ' Every word in the tag becomes a lowercase key, with the quoted value or an empty string,
        ' so `<input checked name="a">` yields input, checked and name=a; a later duplicate
        ' overwrites an earlier one.
        For Each m As Match In Regex.Matches(etiqueta, "([\w:-]+)(?:=""([^""]*)"")?")
            a(m.Groups(1).Value.ToLower()) = WebUtility.HtmlDecode(m.Groups(2).Value)
        Next
        Return a
    End Function

    ''' <summary>The value of an input, or the selected option of a select, found by its id.</summary>
    Public Function Valor(id As String) As String
        Dim s = Regex.Match(Html, "<select\b[^>]*id=""" & id & """[^>]*>(.*?)</select>", RegexOptions.Singleline)
        If s.Success Then
            ' Only the form selected="selected" value="..." counts as a selection; if it is
            ' absent, the first option's value is returned.
            Dim o = Regex.Match(s.Groups(1).Value, "<option selected=""selected"" value=""([^""]*)""")
            If Not o.Success Then o = Regex.Match(s.Groups(1).Value, "<option\b[^>]*value=""([^""]*)""")
            Return WebUtility.HtmlDecode(o.Groups(1).Value)
        End If
        Dim i = Regex.Match(Html, "<input\b[^>]*id=""" & id & """[^>]*>")
        ' Nothing means no input has this id, while an input without a value attribute gives an
        ' empty string.
        If Not i.Success Then Return Nothing
        Return Atributos(i.Value).GetValueOrDefault("value", "")
    End Function

    Public Function Opciones(id As String) As List(Of String)
        Dim s = Regex.Match(Html, "<select\b[^>]*id=""" & id & """[^>]*>(.*?)</select>", RegexOptions.Singleline)
        ' The option texts, not their values, are returned in page order; if no select has this
        ' id, the list is empty.
        Return Regex.Matches(s.Groups(1).Value, "<option\b[^>]*>([^<]*)</option>").Select(Function(m) WebUtility.HtmlDecode(m.Groups(1).Value)).ToList()
    End Function

    ''' <summary>Inner text of the element with this id (label, span, div); Nothing when it is not rendered.</summary>
    Public Function Texto(id As String) As String
        ' The backreference makes the closing tag match the opening tag's name, and the lazy match
        ' stops at the first closing tag of that name; inner tags are stripped and entities
        ' decoded.
        Dim m = Regex.Match(Html, "<(\w+)\b[^>]*id=""" & id & """[^>]*>(.*?)</\1>", RegexOptions.Singleline)
        If Not m.Success Then Return Nothing
        Return WebUtility.HtmlDecode(Regex.Replace(m.Groups(2).Value, "<[^>]*>", "")).Trim()
    End Function

    Public Function Habilitado(id As String) As Boolean
        Dim m = Regex.Match(Html, "<(input|select)\b[^>]*id=""" & id & """[^>]*>")
        ' The check looks for "disabled" anywhere in the tag text.
        Return m.Success AndAlso Not m.Value.Contains("disabled")
    End Function

    ''' <summary>Signs in on Login1.aspx with the sample user.</summary>
    Public Sub Entrar(Optional cedula As String = "12345678", Optional clave As String = "clave123")
        ' The login page is loaded first, so the post carries that page's own hidden fields and
        ' action.
        Abrir("Login1.aspx")
        Enviar("btn_loginID", ("txt_cedulaID", cedula), ("txt_claveID", clave))
    End Sub
End Class
