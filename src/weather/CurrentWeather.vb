' Holds one snapshot of current weather readings as public fields, marked for SOAP XML
' serialization under a fixed type name and namespace.
Option Strict Off
Option Explicit On
Namespace weather
<System.Xml.Serialization.SoapTypeAttribute("CurrentWeather", "http://tempuri.org/")> Public Class CurrentWeather
    Public LastUpdated As String
    Public IconUrl As String
    Public Conditions As String
    Public CurrentTemp As Single
    Public Humidity As Single
    Public Barometer As Single
    Public BarometerDirection As String
End Class
End Namespace
