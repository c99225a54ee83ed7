' Stands in for the distribution web service GalvaraDistribucionSrv (SOAP 1.1 over HTTP), which cannot
' be had here. It answers the two operations the program calls, HelloWorld and
' CogeModulosPorIdAplicacion, the latter from the module rows of the database (the ones version
' control forces), as the XML of a DataSet with the table ModulosPorIdAplicacion.
' Arguments: the address to listen on and the PostgreSQL connection string.
Imports Npgsql

Module Distribucion

    Private Const sSoap As String = "http://schemas.xmlsoap.org/soap/envelope/"
    Private Const sServizo As String = "http://tempuri.org/"

    Private sCadeaConexion As String

    Sub Main(ByVal args As String())
        Dim escoita As New HttpListener
        Dim prefixo As String = If(args.Length > 0, args(0), "http://127.0.0.1:8099/")
        ' Without pooling, each call opens its own connection, so a database created anew is seen at once.
        sCadeaConexion = If(args.Length > 1, args(1), "Host=127.0.0.1;Username=postgres;Password=postgres;Database=forcem2001;Pooling=false")
        escoita.Prefixes.Add(prefixo)
        escoita.Start()
        Console.WriteLine("Servizo de distribución en " & prefixo)
        Do
            Dim contexto As HttpListenerContext = escoita.GetContext()
            Try
                Responde(contexto, 200, Resposta(contexto.Request))
            Catch ex As Exception
                Console.WriteLine(ex.ToString())
                Responde(contexto, 500, Envoltorio(Sub(x)
                                                       x.WriteStartElement("soap", "Fault", sSoap)
                                                       x.WriteElementString("faultcode", "soap:Server")
                                                       x.WriteElementString("faultstring", ex.Message)
                                                       x.WriteEndElement()
                                                   End Sub))
            End Try
        Loop
    End Sub

    ''' <summary>Runs the operation named by the body's first element and builds its answer.</summary>
    Private Function Resposta(ByVal peticion As HttpListenerRequest) As String
        Dim documento As New XmlDocument
        Dim operacion As XmlElement
        Dim resultado As String
        Using lector As New StreamReader(peticion.InputStream)
            documento.LoadXml(lector.ReadToEnd())
        End Using
        Dim espazos As New XmlNamespaceManager(documento.NameTable)
        espazos.AddNamespace("soap", sSoap)
        operacion = CType(documento.SelectSingleNode("/soap:Envelope/soap:Body/*", espazos), XmlElement)
        Select Case operacion.LocalName
            Case "HelloWorld"
                resultado = "Hello World"
            Case "CogeModulosPorIdAplicacion"
                resultado = Modulos(CInt(operacion("idAplicacion", sServizo).InnerText))
            Case Else
                Throw New InvalidOperationException("Operación descoñecida: " & operacion.LocalName)
        End Select
        Return Envoltorio(Sub(x)
                              x.WriteStartElement(operacion.LocalName & "Response", sServizo)
                              x.WriteElementString(operacion.LocalName & "Result", sServizo, resultado)
                              x.WriteEndElement()
                          End Sub)
    End Function

    ''' <summary>The application's modules, as the XML (with schema) of a DataSet.</summary>
    Private Function Modulos(ByVal idAplicacion As Integer) As String
        Dim datos As New DataSet("NewDataSet")
        Dim tabla As New DataTable("ModulosPorIdAplicacion")
        Using conexion As New NpgsqlConnection(sCadeaConexion)
            conexion.Open()
            Using orde As New NpgsqlCommand("SELECT * FROM distribucion_modulosporidaplicacion(@idaplicacion)", conexion)
                orde.Parameters.AddWithValue("idaplicacion", idAplicacion)
                Using adaptador As New NpgsqlDataAdapter(orde)
                    adaptador.Fill(tabla)
                End Using
            End Using
        End Using
        datos.Tables.Add(tabla)
        Using escritor As New StringWriter
            datos.WriteXml(escritor, XmlWriteMode.WriteSchema)
            Return escritor.ToString()
        End Using
    End Function

    Private Function Envoltorio(ByVal corpo As Action(Of XmlWriter)) As String
        Using texto As New StringWriter
            Using x As XmlWriter = XmlWriter.Create(texto, New XmlWriterSettings With {.OmitXmlDeclaration = True})
                x.WriteStartElement("soap", "Envelope", sSoap)
                x.WriteStartElement("soap", "Body", sSoap)
                corpo(x)
                x.WriteEndElement()
                x.WriteEndElement()
            End Using
            Return texto.ToString()
        End Using
    End Function

    Private Sub Responde(ByVal contexto As HttpListenerContext, ByVal estado As Integer, ByVal xml As String)
        Dim bytes As Byte() = Text.Encoding.UTF8.GetBytes(xml)
        contexto.Response.StatusCode = estado
        contexto.Response.ContentType = "text/xml; charset=utf-8"
        contexto.Response.ContentLength64 = bytes.Length
        contexto.Response.OutputStream.Write(bytes, 0, bytes.Length)
        contexto.Response.Close()
    End Sub

End Module
