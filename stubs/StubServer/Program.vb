' Stand-in for two outside servers, listening on 127.0.0.1 at the port given on the command line:
' - the translation web service: a SOAP Search request is answered with a reply computed from it,
'   "[<target language>] <query>", since no real translation can be had here;
' - the original files location: GET and HEAD of /<any path>/<name> serve the file of that name
'   from the folder given as second argument (stubs/langver by default), 404 when there is none.
Public Module Program

    Sub Main(ByVal args() As String)
        Dim folder As String = If(args.Length > 1, args(1), IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "langver"))
        Serve(CInt(args(0)), folder).Join()
    End Sub

    ''' <summary>
    ''' Starts answering on a background thread and returns that thread.
    ''' </summary>
    Public Function Serve(ByVal port As Integer, ByVal folder As String) As Threading.Thread
        Dim listener As New Net.HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Dim worker As New Threading.Thread(Sub()
                                               Do
                                                   Answer(listener.GetContext(), folder)
                                               Loop
                                           End Sub)
        worker.IsBackground = True
        worker.Start()
        Return worker
    End Function

    Private Sub Answer(ByVal context As Net.HttpListenerContext, ByVal folder As String)
        Dim response As Net.HttpListenerResponse = context.Response
        Try
            If context.Request.HttpMethod = "POST" Then
                Dim request As XDocument = XDocument.Load(context.Request.InputStream)
                Dim ns As XNamespace = request.Descendants().First(Function(e) e.Name.LocalName = "SearchRequest").Name.Namespace
                Dim term As String = "[" & request.Descendants(ns + "TargetLanguage").First().Value & "] " & request.Descendants(ns + "Query").First().Value
                Dim soap As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"
                Dim reply As New XElement(soap + "Envelope", New XElement(soap + "Body",
                    New XElement(ns + "SearchResponse", New XElement(ns + "Translation", New XElement(ns + "Results",
                        New XElement(ns + "TranslationResult", New XElement(ns + "TranslatedTerm", term)))))))
                Send(response, "text/xml; charset=utf-8", Text.Encoding.UTF8.GetBytes(reply.ToString()))
            Else
                Dim fileName As String = IO.Path.Combine(folder, IO.Path.GetFileName(context.Request.Url.AbsolutePath))
                If IO.File.Exists(fileName) Then
                    Dim content() As Byte = IO.File.ReadAllBytes(fileName)
                    If context.Request.HttpMethod = "HEAD" Then
                        response.ContentLength64 = content.Length
                        response.Close()
                    Else
                        Send(response, "text/plain", content)
                    End If
                Else
                    response.StatusCode = 404
                    response.Close()
                End If
            End If
        Catch ex As Exception
            response.StatusCode = 500
            response.Close()
        End Try
    End Sub

    Private Sub Send(ByVal response As Net.HttpListenerResponse, ByVal contentType As String, ByVal content() As Byte)
        response.ContentType = contentType
        response.ContentLength64 = content.Length
        response.OutputStream.Write(content, 0, content.Length)
        response.Close()
    End Sub

End Module
