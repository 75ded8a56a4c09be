Option Strict Off
Option Explicit On
Namespace weather
''' <summary>
''' SOAP client of the weather service: GetWeather sends an RPC/encoded call in the tempuri.org
''' namespace and returns the service's CurrentWeather for one zip code.
''' </summary>
<System.Web.Services.WebServiceBindingAttribute(Name:="WeatherRetrieverSoap", [Namespace]:="http://tempuri.org/")> Public Class WeatherRetriever
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

    Public Sub New()
        MyBase.New()
        Me.Url = "http://www.webservicex.net/WeatherRetriever.asmx"
    End Sub

    <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://tempuri.org/GetWeather", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/")> _
    Public Function GetWeather(ByVal zipCode As String) As CurrentWeather
        Dim results() As Object = Me.Invoke("GetWeather", New Object() {zipCode})
        Return CType(results(0), CurrentWeather)
    End Function
End Class
End Namespace
