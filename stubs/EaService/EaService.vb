' Stands in for the assessor's document service: the SOAP (RPC) service that the program's
' assessor integration (RenvaNor.EaIntegrationProxy) puts documents to, at the address the
' ea_service_url option names. It takes each document set put to it (putDocuments, in any of its
' forms), keeps every document's type and fields, and answers with the reception numbers it took.
' Run it with a port (EaServiceStandIn.exe 8090; none picks a free one) and point ea_service_url
' at the address it prints; it writes out each document it receives.
Imports System.Net
Imports System.Xml.Linq

Namespace EaServiceStandIn

    ''' <summary>A document as the service received it: its type and its fields in order.</summary>
    Public Class ReceivedDocument
        Public Property DocumentType As String
        Public Property Fields As New List(Of KeyValuePair(Of String, String))

        ''' <summary>The first value of the field; Nothing when the document has none.</summary>
        Public Function Field(ByVal name As String) As String
            Return Fields.Where(Function(f) f.Key = name).Select(Function(f) f.Value).FirstOrDefault()
        End Function
    End Class

    Public Class AssessorService
        Implements IDisposable

        Private Shared ReadOnly Soap As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"
        Private Shared ReadOnly Xsi As XNamespace = "http://www.w3.org/2001/XMLSchema-instance"
        Private ReadOnly _listener As New HttpListener
        Private ReadOnly _received As New List(Of ReceivedDocument)

        Public Event DocumentReceived(ByVal document As ReceivedDocument)

        Public ReadOnly Property Url As String

        Public Sub New(ByVal port As Integer)
            If port = 0 Then
                Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
                probe.Start()
                port = CType(probe.LocalEndpoint, IPEndPoint).Port
                probe.Stop()
            End If
            Url = "http://localhost:" & port & "/"
            _listener.Prefixes.Add(Url)
            _listener.Start()
            _listener.BeginGetContext(AddressOf Serve, Nothing)
        End Sub

        ''' <summary>The documents received so far.</summary>
        Public ReadOnly Property Received As List(Of ReceivedDocument)
            Get
                SyncLock _received
                    Return _received.ToList()
                End SyncLock
            End Get
        End Property

        Private Sub Serve(ByVal result As IAsyncResult)
            Dim context As HttpListenerContext
            Try
                context = _listener.EndGetContext(result)
            Catch ex As Exception When TypeOf ex Is HttpListenerException OrElse TypeOf ex Is ObjectDisposedException
                Return
            End Try
            _listener.BeginGetContext(AddressOf Serve, Nothing)
            Try
                Answer(context.Response, 200, Call_(XDocument.Load(context.Request.InputStream)))
            Catch ex As Exception
                Answer(context.Response, 500, New XElement(Soap + "Fault", New XElement("faultcode", "soap:Client"), New XElement("faultstring", ex.Message)))
            End Try
        End Sub

        ''' <summary>The response element of the operation the request's body names.</summary>
        Private Function Call_(ByVal request As XDocument) As XElement
            Dim operation = request.Root.Element(Soap + "Body").Elements().First()
            If Not operation.Name.LocalName.StartsWith("putDocuments") Then
                Throw New NotSupportedException("The stand-in serves putDocuments only, not " & operation.Name.LocalName & ".")
            End If
            Dim documentSet = XElement.Parse(operation.Element("in1").Value)
            Dim numbers As New List(Of String)
            For Each element In documentSet.Elements("document")
                Dim document As New ReceivedDocument With {.DocumentType = CStr(element.Attribute("documenttype"))}
                For Each field In element.Element("datafields").Elements("field")
                    document.Fields.Add(New KeyValuePair(Of String, String)(CStr(field.Attribute("name")), field.Value))
                Next
                SyncLock _received
                    _received.Add(document)
                End SyncLock
                numbers.Add(document.Field("ReceptionNumber"))
                RaiseEvent DocumentReceived(document)
            Next
            Return New XElement(operation.Name.Namespace + (operation.Name.LocalName & "Response"),
                                New XElement("result", New XAttribute(Xsi + "type", "xsd:string"), String.Join(",", numbers)))
        End Function

        Private Shared Sub Answer(ByVal response As HttpListenerResponse, ByVal status As Integer, ByVal content As XElement)
            Dim envelope As New XElement(Soap + "Envelope",
                                         New XAttribute(XNamespace.Xmlns + "soap", Soap.NamespaceName),
                                         New XAttribute(XNamespace.Xmlns + "xsi", Xsi.NamespaceName),
                                         New XAttribute(XNamespace.Xmlns + "xsd", "http://www.w3.org/2001/XMLSchema"),
                                         New XElement(Soap + "Body", content))
            Dim bytes = Text.Encoding.UTF8.GetBytes(envelope.ToString(SaveOptions.DisableFormatting))
            response.StatusCode = status
            response.ContentType = "text/xml; charset=utf-8"
            response.ContentLength64 = bytes.Length
            response.OutputStream.Write(bytes, 0, bytes.Length)
            response.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            _listener.Close()
        End Sub
    End Class

    Module Program
        Sub Main(ByVal args As String())
            Dim service As New AssessorService(If(args.Length > 0, CInt(args(0)), 0))
            AddHandler service.DocumentReceived, Sub(document)
                                                     Console.WriteLine("Received a {0} document:", document.DocumentType)
                                                     For Each field In document.Fields
                                                         Console.WriteLine("  {0} = {1}", field.Key, field.Value)
                                                     Next
                                                 End Sub
            Console.WriteLine("Assessor service stand-in at " & service.Url)
            Threading.Thread.Sleep(Threading.Timeout.Infinite)
        End Sub
    End Module

End Namespace
