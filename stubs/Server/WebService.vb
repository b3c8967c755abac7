' Stand-in for the messenger's web service (see Program.vb): HTTP on 127.0.0.1. The SOAP 1.1
' endpoint /MessengerWebService.asmx answers GetImageURL (Reference.vb: document/literal
' wrapped, namespace http://messenger.example/MessengerWebService.asmx) with the HTTP root;
' /member/<folder>/<file> serves the photos, /update/<file> the update file of the data, and
' /company/ and /groupware/ two small pages for the home-page links.
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Threading

Public Class WebService

    Private Const ServiceNamespace As String = "http://messenger.example/MessengerWebService.asmx"
    Private ReadOnly Server As MessengerServer
    Private ReadOnly Port As Integer
    Private ReadOnly Listener As New HttpListener

    Public Sub New(ByVal Server As MessengerServer, ByVal Port As Integer)
        Me.Server = Server
        Me.Port = Port
    End Sub

    Private ReadOnly Property Root As String
        Get
            Return "http://127.0.0.1:" & Port
        End Get
    End Property

    Public Sub Start()
        Listener.Prefixes.Add(Root & "/")
        Listener.Start()
        Dim Worker As New Thread(AddressOf ServeLoop)
        Worker.IsBackground = True
        Worker.Start()
    End Sub

    Private Sub ServeLoop()
        Do
            Dim Context As HttpListenerContext
            Try
                Context = Listener.GetContext()
            Catch ex As Exception
                Log("HTTP stopped: " & ex.Message)
                Return
            End Try
            ThreadPool.QueueUserWorkItem(Sub() Serve(Context))
        Loop
    End Sub

    Private Sub Serve(ByVal Context As HttpListenerContext)
        Dim Request As HttpListenerRequest = Context.Request
        Dim PathText As String = Uri.UnescapeDataString(Request.Url.AbsolutePath)
        Dim Parts() As String = PathText.Trim("/"c).Split("/"c)
        Dim Status As Integer = 200
        Dim Body() As Byte = Nothing
        Dim ContentType As String = "text/html; charset=utf-8"
        Dim Note As String = ""

        Try
            If PathText.Equals("/MessengerWebService.asmx", StringComparison.OrdinalIgnoreCase) Then
                ContentType = "text/xml; charset=utf-8"
                Dim Method As String = SoapMethod(Request)
                Note = " " & Method
                If Method = "GetImageURL" Then
                    Body = Envelope("<GetImageURLResponse xmlns=""" & ServiceNamespace & """><GetImageURLResult>" & Root & "</GetImageURLResult></GetImageURLResponse>")
                Else
                    Status = 500
                    Body = Envelope("<soap:Fault><faultcode>soap:Client</faultcode><faultstring>The stand-in answers GetImageURL only (asked: " &
                                    System.Security.SecurityElement.Escape(Method) & ")</faultstring></soap:Fault>")
                End If
            ElseIf Parts.Length = 3 AndAlso Parts(0) = "member" Then
                Body = Server.GetPhoto(Parts(1), Parts(2))
                ContentType = If(Parts(2).ToLowerInvariant().EndsWith(".png"), "image/png", "image/jpeg")
            ElseIf Parts.Length = 2 AndAlso Parts(0) = "update" Then
                Dim FileName As String = Server.GetUpdateFile(Parts(1))
                If FileName IsNot Nothing Then Body = File.ReadAllBytes(FileName)
                ContentType = "application/octet-stream"
            ElseIf Parts.Length = 1 AndAlso (Parts(0) = "company" OrElse Parts(0) = "groupware") Then
                Body = Encoding.UTF8.GetBytes("<!DOCTYPE html><html><head><meta charset=""utf-8""><title>" & Parts(0) &
                                              "</title></head><body><h1>" & If(Parts(0) = "company", "회사 홈페이지", "그룹웨어") &
                                              "</h1><p>Page of the messenger server stand-in.</p></body></html>")
            End If
            If Body Is Nothing Then
                Status = 404
                ContentType = "text/plain; charset=utf-8"
                Body = Encoding.UTF8.GetBytes("not found")
            End If

            Log("HTTP " & Request.HttpMethod & " " & PathText & Note & " -> " & Status & " (" & Body.Length & " bytes)")
            Context.Response.StatusCode = Status
            Context.Response.ContentType = ContentType
            Context.Response.ContentLength64 = Body.Length
            Context.Response.OutputStream.Write(Body, 0, Body.Length)
            Context.Response.OutputStream.Close()
        Catch ex As Exception
            Log("HTTP " & Request.HttpMethod & " " & PathText & " error: " & ex.Message)
            Try
                Context.Response.Abort()
            Catch
            End Try
        End Try
    End Sub

    ''' <summary>The method named by the SOAPAction header, else by the first element in the Body.</summary>
    Private Function SoapMethod(ByVal Request As HttpListenerRequest) As String
        Dim Action As String = If(Request.Headers("SOAPAction"), "").Trim(""""c)
        If Action.Length > 0 Then Return Action.Substring(Action.LastIndexOf("/"c) + 1)
        Try
            Dim Doc As New Xml.XmlDocument
            Using Reader As New StreamReader(Request.InputStream, Encoding.UTF8)
                Doc.LoadXml(Reader.ReadToEnd())
            End Using
            For Each Node As Xml.XmlNode In Doc.GetElementsByTagName("Body", "http://schemas.xmlsoap.org/soap/envelope/")
                If Node.FirstChild IsNot Nothing Then Return Node.FirstChild.LocalName
            Next
        Catch
        End Try
        Return ""
    End Function

    Private Shared Function Envelope(ByVal Content As String) As Byte()
        Return Encoding.UTF8.GetBytes("<?xml version=""1.0"" encoding=""utf-8""?>" &
                                      "<soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/"" xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"">" &
                                      "<soap:Body>" & Content & "</soap:Body></soap:Envelope>")
    End Function

End Class
