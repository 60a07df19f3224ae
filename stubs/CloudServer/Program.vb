' Stand-in for the vendor's cloud upload service, a server that can't be had here. It listens on
' 127.0.0.1 only and takes what the program POSTs (text/xml): an upload of a unit's settings
' (<CloudTemplate><Template UnitType=… SerialNumber=…><Command><Value>…</Value></Command>…) is kept
' as a file in the uploads folder and answered with a reply containing "ack"; anything else is
' refused (400) and kept nowhere.
' Usage: mono CloudServer.exe <port> <uploads folder>
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Xml.Linq

Module Program
    Function Main(args As String()) As Integer
        If args.Length < 2 Then
            Console.Error.WriteLine("usage: CloudServer <port> <uploads folder>")
            Return 2
        End If
        Dim folder = args(1)
        Directory.CreateDirectory(folder)
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & args(0) & "/")
        listener.Start()
        Console.WriteLine("cloud upload service on http://127.0.0.1:{0}/, uploads kept in {1}", args(0), folder)
        Do
            Dim context = listener.GetContext()
            Dim body As String
            Using reader As New StreamReader(context.Request.InputStream, Encoding.ASCII)
                body = reader.ReadToEnd()
            End Using
            Dim reply As String
            If context.Request.HttpMethod = "POST" AndAlso context.Request.ContentType = "text/xml" AndAlso IsUpload(body) Then
                Dim kept = Path.Combine(folder, "upload-" & DateTime.Now.ToString("yyyyMMdd-HHmmss-fff") & ".xml")
                File.WriteAllText(kept, body)
                reply = "<UploadResult>ack</UploadResult>"
                Console.WriteLine("{0} {1}: kept as {2}", context.Request.HttpMethod, context.Request.Url.AbsolutePath, kept)
            Else
                context.Response.StatusCode = 400
                reply = "<UploadResult>refused: not an upload of unit settings</UploadResult>"
                Console.WriteLine("{0} {1}: refused", context.Request.HttpMethod, context.Request.Url.AbsolutePath)
            End If
            Dim bytes = Encoding.ASCII.GetBytes(reply)
            context.Response.ContentType = "text/xml"
            context.Response.ContentLength64 = bytes.Length
            context.Response.OutputStream.Write(bytes, 0, bytes.Length)
            context.Response.Close()
        Loop
    End Function

    ''' <summary>A well-formed upload: a template naming the unit, with at least one command.</summary>
    Private Function IsUpload(body As String) As Boolean
        Try
            Dim root = XDocument.Parse(body).Root
            Dim template = root.Element("Template")
            Return root.Name = "CloudTemplate" AndAlso template IsNot Nothing AndAlso
                template.Attribute("UnitType") IsNot Nothing AndAlso template.Attribute("SerialNumber") IsNot Nothing AndAlso
                template.Elements("Command").Any(Function(command) command.Element("Value") IsNot Nothing)
        Catch ex As Xml.XmlException
            Return False
        End Try
    End Function
End Module
