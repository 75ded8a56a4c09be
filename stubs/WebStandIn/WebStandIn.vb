' Stand-in for the outside web servers pInformed reads, which are gone: the SOAP weather service,
' the weather maps, the Dow and NASDAQ charts and the quote page. It listens on 127.0.0.1 and is
' reached as the program's HTTP proxy (http_proxy), so each request arrives with its full URL.
' - GET answers with the file <data folder>/<host>/<path> (query dropped), or 404 where there is none.
' - A SOAP GetWeather POST answers, RPC/encoded, the row of <data folder>/weather.txt (tab separated;
'   a header line names the CurrentWeather fields, the first column is the zip code) for the zip
'   code the request names, or a SOAP fault for an unknown zip.
' Usage: mono WebStandIn.exe <data folder> [port, 8642]
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Xml

Module WebStandIn

    Private data As String

    Sub Main(ByVal args() As String)
        data = args(0)
        Dim listener As New TcpListener(IPAddress.Loopback, If(args.Length > 1, CInt(args(1)), 8642))
        listener.Start()
        Console.WriteLine("listening on " & listener.LocalEndpoint.ToString())
        Do
            Using client As TcpClient = listener.AcceptTcpClient()
                Try
                    Answer(client.GetStream())
                Catch ex As IOException
                    Console.WriteLine(ex.Message)
                End Try
            End Using
        Loop
    End Sub

    Private Sub Answer(ByVal stream As NetworkStream)
        Dim request() As String = ReadLine(stream).Split(" "c)
        Dim length As Integer = 0
        Dim header As String = ReadLine(stream)
        Do While header <> ""
            Dim colon As Integer = header.IndexOf(":"c)
            Dim name As String = header.Substring(0, colon).ToLowerInvariant()
            If name = "content-length" Then length = CInt(header.Substring(colon + 1))
            If name = "expect" Then Send(stream, Encoding.ASCII.GetBytes("HTTP/1.1 100 Continue" & vbCrLf & vbCrLf))
            header = ReadLine(stream)
        Loop
        Dim body(length - 1) As Byte
        Dim read As Integer = 0
        Do While read < length
            Dim got As Integer = stream.Read(body, read, length - read)
            If got = 0 Then Throw New IOException("request body cut short")
            read += got
        Loop
        Dim url As New Uri(request(1))
        Console.WriteLine(request(0) & " " & url.ToString())
        If request(0) = "POST" Then
            Dim status As String = "200 OK"
            Dim envelope As String = GetWeather(Encoding.UTF8.GetString(body), status)
            Reply(stream, status, "text/xml; charset=utf-8", Encoding.UTF8.GetBytes(envelope))
        Else
            Dim file As String = Path.Combine(data, url.Host, Uri.UnescapeDataString(url.AbsolutePath).TrimStart("/"c))
            If IO.File.Exists(file) Then
                Reply(stream, "200 OK", "application/octet-stream", IO.File.ReadAllBytes(file))
            Else
                Reply(stream, "404 Not Found", "text/plain", Encoding.ASCII.GetBytes("no such file"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Answers the envelope for the zip code in a GetWeather call; status becomes 500 with a fault.
    ''' </summary>
    Private Function GetWeather(ByVal request As String, ByRef status As String) As String
        Dim soap As New XmlDocument()
        soap.LoadXml(request)
        Dim zip As XmlNode = soap.SelectSingleNode("//*[local-name()='GetWeather']/*")
        Dim rows() As String = IO.File.ReadAllLines(Path.Combine(data, "weather.txt"))
        Dim names() As String = rows(0).Split(vbTab(0))
        Dim body As New StringBuilder()
        For r As Integer = 1 To rows.Length - 1
            Dim values() As String = rows(r).Split(vbTab(0))
            If zip IsNot Nothing AndAlso values(0) = zip.InnerText.Trim() Then
                body.Append("<tns:GetWeatherResponse><GetWeatherResult xsi:type=""tns:CurrentWeather"">")
                For i As Integer = 1 To names.Length - 1
                    body.Append("<" & names(i) & ">" & System.Security.SecurityElement.Escape(values(i)) & "</" & names(i) & ">")
                Next
                body.Append("</GetWeatherResult></tns:GetWeatherResponse>")
            End If
        Next
        If body.Length = 0 Then
            status = "500 Internal Server Error"
            body.Append("<soap:Fault><faultcode>soap:Client</faultcode><faultstring>Unknown zip code</faultstring></soap:Fault>")
        End If
        Return "<?xml version=""1.0"" encoding=""utf-8""?>" &
            "<soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/"" xmlns:tns=""http://tempuri.org/"" " &
            "xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"">" &
            "<soap:Body soap:encodingStyle=""http://schemas.xmlsoap.org/soap/encoding/"">" & body.ToString() &
            "</soap:Body></soap:Envelope>"
    End Function

    Private Sub Reply(ByVal stream As NetworkStream, ByVal status As String, ByVal type As String, ByVal content() As Byte)
        Send(stream, Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf & "Content-Type: " & type & vbCrLf &
            "Content-Length: " & content.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf))
        Send(stream, content)
    End Sub

    Private Sub Send(ByVal stream As NetworkStream, ByVal bytes() As Byte)
        stream.Write(bytes, 0, bytes.Length)
    End Sub

    Private Function ReadLine(ByVal stream As NetworkStream) As String
        Dim line As New StringBuilder()
        Dim c As Integer = stream.ReadByte()
        Do While c >= 0 AndAlso c <> 10
            If c <> 13 Then line.Append(ChrW(c))
            c = stream.ReadByte()
        Loop
        Return line.ToString()
    End Function
End Module
