''' <summary>
''' Stand-in for the studio's web service server (SOAP 1.1, tempuri.org). The real server commands
''' archive and mail servers that don't exist here, so this one only answers each operation the
''' studio calls and prints the command it was sent, one line each.
''' </summary>
Module Program
    Sub Main(args As String())
        Dim listener As New Net.HttpListener()
        listener.Prefixes.Add(If(args.Length > 0, args(0), "http://127.0.0.1:8731/"))
        listener.Start()
        Console.WriteLine("listening on " & listener.Prefixes.First())
        Do
            Dim context = listener.GetContext()
            Dim body As String
            Using reader As New IO.StreamReader(context.Request.InputStream)
                body = reader.ReadToEnd()
            End Using
            Dim operation As String = "", command As String = ""
            Try
                Dim request = XElement.Parse(body).Descendants().First(Function(e) e.Name.LocalName = "Body").Elements().First()
                operation = request.Name.LocalName
                command = String.Concat(request.Descendants().Where(Function(e) Not e.HasElements).Select(Function(e) e.Value))
            Catch ex As Exception
                operation = ""
            End Try
            Dim reply As String
            If operation = "" Then
                context.Response.StatusCode = 400
                reply = "not a SOAP request"
            Else
                Console.WriteLine(operation & If(command = "", "", " " & command))
                Console.Out.Flush()
                reply = "<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body><" &
                        operation & "Response xmlns=""http://tempuri.org/"" /></soap:Body></soap:Envelope>"
                context.Response.ContentType = "text/xml; charset=utf-8"
            End If
            Dim bytes = Text.Encoding.UTF8.GetBytes(reply)
            context.Response.OutputStream.Write(bytes, 0, bytes.Length)
            context.Response.Close()
        Loop
    End Sub
End Module
