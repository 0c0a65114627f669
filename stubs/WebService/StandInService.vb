' Stand-in for the two web services the program's SOAP clients call (PeldaRel.MyService and
' SAService.GsProductServices). It listens on loopback only. IsFeedBack keeps each feedback, one
' line each, in feedback.txt beside this program; HelloWorld greets; both IsUserValid operations are
' sign-in and licence checks, so this stand-in always refuses them.
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Xml

Public Class StandInService
    Private Const SoapNs As String = "http://schemas.xmlsoap.org/soap/envelope/"
    Private ReadOnly listener As New HttpListener()
    Public ReadOnly Property FeedbackFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "feedback.txt")

    Public Sub New(ByVal port As Integer)
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
    End Sub

    ''' <summary>Starts answering in the background.</summary>
    Public Sub Start()
        listener.Start()
        Threading.ThreadPool.QueueUserWorkItem(Sub() Serve())
    End Sub

    Public Sub [Stop]()
        listener.Stop()
    End Sub

    Private Sub Serve()
        While listener.IsListening
            Dim context As HttpListenerContext
            Try
                context = listener.GetContext()
            Catch ex As HttpListenerException
                Return
            End Try
            If Not {"/myservice.asmx", "/productservices.asmx"}.Contains(context.Request.Url.AbsolutePath.ToLowerInvariant()) Then
                context.Response.StatusCode = 404
                context.Response.Close()
                Continue While
            End If
            Dim reply As Byte() = Encoding.UTF8.GetBytes(Answer(context.Request))
            context.Response.ContentType = "text/xml; charset=utf-8"
            context.Response.OutputStream.Write(reply, 0, reply.Length)
            context.Response.Close()
        End While
    End Sub

    ''' <summary>The SOAP answer to one request, in the namespace of the operation it names.</summary>
    Private Function Answer(ByVal request As HttpListenerRequest) As String
        Dim doc As New XmlDocument()
        doc.Load(request.InputStream)
        Dim ns As New XmlNamespaceManager(doc.NameTable)
        ns.AddNamespace("soap", SoapNs)
        Dim call_ As XmlElement = CType(doc.SelectSingleNode("/soap:Envelope/soap:Body/*", ns), XmlElement)
        Dim arg As Func(Of String, String) = Function(name) call_.ChildNodes.Cast(Of XmlNode).Where(Function(n) n.LocalName = name).Select(Function(n) n.InnerText).FirstOrDefault()
        Dim result As String = Nothing
        Select Case call_.LocalName
            Case "HelloWorld"
                result = "Hello World"
            Case "IsUserValid"
                result = "False"
            Case "IsFeedBack"
                File.AppendAllText(FeedbackFile, String.Join(vbTab, arg("Email"), arg("Feedback"), arg("remarks")) & Environment.NewLine)
        End Select
        Dim body As String = If(result Is Nothing, "", "<" & call_.LocalName & "Result>" & Global.System.Security.SecurityElement.Escape(result) & "</" & call_.LocalName & "Result>")
        Return "<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""" & SoapNs & """><soap:Body><" &
            call_.LocalName & "Response xmlns=""" & call_.NamespaceURI & """>" & body & "</" & call_.LocalName & "Response></soap:Body></soap:Envelope>"
    End Function
End Class

Module Program
    ''' <summary>mono SlopeAnaly.WebService.exe [port]: serves until Enter is pressed.</summary>
    Sub Main(ByVal args As String())
        Dim port As Integer = If(args.Length > 0, Integer.Parse(args(0)), 8731)
        Dim service As New StandInService(port)
        service.Start()
        Console.WriteLine("Stand-in service on http://127.0.0.1:" & port & "/ (myservice.asmx, productservices.asmx); Enter stops it.")
        Console.ReadLine()
        service.Stop()
    End Sub
End Module
