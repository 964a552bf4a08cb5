' Stand-in for the MelriVik update service: a small SOAP server on 127.0.0.1 that answers the three
' calls of the Service_RenmeTor web reference from its own data files (providers.txt, alerts.txt).
' The service key is not checked. It is not the real service; see README.
' Usage: UpdateService.exe [port]   (default 8731, the port of the add-on's default setting)
Imports System.Net
Imports System.Xml

Module Program

    Private Const ServiceNamespace As String = "http://tempuri.org/"

    Sub Main(ByVal args As String())
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 8731)
        Dim listener As New HttpListener
        ' Every path on the port is answered. A GET or a ?WSDL request fails in Answer because its
        ' body is not a SOAP envelope, whereas an ASP.NET service would return its WSDL.
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Console.WriteLine("Update service stand-in at http://127.0.0.1:" & port & "/SearchProviderInfo.asmx")
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Try
                Answer(context)
            Catch ex As Exception
                Console.Error.WriteLine(ex.Message)
                ' The 500 goes out with no soap:Fault body. The SoapHttpClientProtocol proxy
                ' therefore throws a WebException rather than the SoapException an ASP.NET service
                ' would cause.
                context.Response.StatusCode = 500
                context.Response.Close()
            End Try
        Loop
    End Sub

    Private Sub Answer(ByVal context As HttpListenerContext)
        Dim request As New XmlDocument
        request.Load(context.Request.InputStream)
        Dim body As XmlNode = request.GetElementsByTagName("Body", "http://schemas.xmlsoap.org/soap/envelope/")(0)
        Dim call_ As XmlElement = CType(body.FirstChild, XmlElement)
        ' The call is taken from the body's first element, not from the SOAPAction header that
        ' ASP.NET services route on by default.
        Dim method As String = call_.LocalName
        Dim locale As Integer = CInt(call_("locale", ServiceNamespace).InnerText)
        Console.WriteLine(method & " locale " & locale)

        context.Response.ContentType = "text/xml; charset=utf-8"
        Dim settings As New XmlWriterSettings With {.Encoding = New Text.UTF8Encoding(False)}
        Using writer As XmlWriter = XmlWriter.Create(context.Response.OutputStream, settings)
            writer.WriteStartElement("soap", "Envelope", "http://schemas.xmlsoap.org/soap/envelope/")
            writer.WriteStartElement("soap", "Body", "http://schemas.xmlsoap.org/soap/envelope/")
            writer.WriteStartElement(method & "Response", ServiceNamespace)
            writer.WriteStartElement(method & "Result", ServiceNamespace)
            Select Case method
                Case "GetMelriVikAddBottom"
                    writer.WriteString(Alert(locale))
                Case "GetProviderDatset"
                    WriteDataSet(writer, Providers(locale))
                Case "GetSelectProviderDatset"
                    WriteDataSet(writer, SelectList(locale))
                Case Else
                    Throw New ArgumentException("Unknown call " & method)
            End Select
            writer.WriteEndDocument()
        End Using
        context.Response.Close()
    End Sub

    ''' <summary>A DataSet as a .NET web service returns it: its schema, then its diffgram.</summary>
    Private Sub WriteDataSet(ByVal writer As XmlWriter, ByVal table As DataTable)
        Dim ds As New DataSet("NewDataSet")
        ds.Tables.Add(table)
        ds.WriteXmlSchema(writer)
        ds.WriteXml(writer, XmlWriteMode.DiffGram)
    End Sub

    Private Function DataLines(ByVal file As String) As IEnumerable(Of String())
        Return From line In IO.File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, file))
               Where line.Trim() <> "" AndAlso Not line.StartsWith("#")
               Select line.Split(ControlChars.Tab)
    End Function

    Private Function Alert(ByVal locale As Integer) As String
        Return (From f In DataLines("alerts.txt") Where CInt(f(0)) = locale Select f(1)).FirstOrDefault()
    End Function

    ''' <summary>The providers of locale 6 and of the asked locale, in the order of the data file.</summary>
    Private Function Providers(ByVal locale As Integer) As DataTable
        Dim table As New DataTable("Providers")
        table.Columns.Add("ProviderName", GetType(String))
        table.Columns.Add("ProviderURL", GetType(String))
        table.Columns.Add("ProviderWebSite", GetType(String))
        table.Columns.Add("ProviderLocale", GetType(Integer))
        table.Columns.Add("ProviderIconID", GetType(Integer))
        table.Columns.Add("MyID", GetType(String))
        table.Columns.Add("ProviderImage", GetType(Byte()))
        table.Columns.Add("ProviderImageName", GetType(String))
        table.Columns.Add("ProviderCategory", GetType(Integer))
        For Each f As String() In DataLines("providers.txt")
            If CInt(f(3)) = 6 OrElse CInt(f(3)) = locale Then
                table.Rows.Add(f(0), f(1), f(2), CInt(f(3)), CInt(f(4)), f(5), BlankIcon(), f(6), CInt(f(7)))
            End If
        Next
        Return table
    End Function

    ''' <summary>The same providers for the Manage Providers grid, sorted by website.</summary>
    Private Function SelectList(ByVal locale As Integer) As DataTable
        Dim table As New DataTable("MelriVikProviders")
        table.Columns.Add("Provider", GetType(String))
        table.Columns.Add("WebSite", GetType(String))
        table.Columns.Add("Category", GetType(Integer))
        table.Columns.Add("Select", GetType(Boolean))
        Dim rows = Providers(locale).Rows.Cast(Of DataRow)().OrderBy(Function(r) CStr(r("ProviderWebSite")), StringComparer.Ordinal)
        For Each row As DataRow In rows
            table.Rows.Add(row("ProviderName"), row("ProviderWebSite"), row("ProviderCategory"), False)
        Next
        Return table
    End Function

    Private Function BlankIcon() As Byte()
        Using icon As New Drawing.Bitmap(16, 16), stream As New MemoryStream
            icon.Save(stream, Drawing.Imaging.ImageFormat.Png)
            Return stream.ToArray()
        End Using
    End Function
End Module
