Imports System.Drawing

''' <summary>
''' Runs Form1 and WebRetrieve against the local web server that answers the program's requests from
''' its sample folder. Loaded writes config.ini before showing Form1, so the weather for that zip is
''' fetched on load. Zip 99999 has no weather row and must leave the window up with no readings. The
''' theory clicks MenuItem2 (Update) and compares weather.jpg, dow.jpg and nasdaq.jpg byte for byte
''' with the served files.
''' </summary>
Public Class WeatherTests
    Inherits InFolder

    Private Shared Function Loaded(ByVal ParamArray config() As String) As pInformed_.Form1
        File.WriteAllLines("config.ini", config)
        Dim main As New pInformed_.Form1
        main.Show()
        Return main
    End Function

    <Fact>
    Public Sub LoadShowsTheConfiguredZipsWeather()
        Dim main = Loaded("10001", "U.S.", "True", "False")
        Assert.Equal("41 F", main.Label1.Text)
        Assert.Equal("PARTLY CLOUDY", main.Label2.Text)
        Assert.Equal("29.98 F", main.Label5.Text)
        Assert.Equal("52% H", main.Label7.Text)
    End Sub

    <Fact>
    Public Sub AnUnknownZipLeavesTheWindowUpWithNoWeather()
        Dim main = Loaded("99999", "U.S.", "True", "False")
        Assert.True(main.Visible)
        Assert.DoesNotMatch("[0-9]", main.Label1.Text)
        Assert.Equal("", main.Label2.Text)
    End Sub

    <Theory>
    <InlineData("True", "us_ne_9regradar_medium_usen.jpg", False)>
    <InlineData("False", "na_unitedstates_ne_outlookf_en_US_440_mdy_y.jpg", False)>
    <InlineData("True", "us_ne_9regradar_medium_usen.jpg", True)>
    Public Sub UpdateFetchesTheConfiguredMapAndBothCharts(ByVal radar As String, ByVal map As String, ByVal againOffline As Boolean)
        ' The fourth line negates the radar flag, so only one of radar and forecast is set: True
        ' expects the radar map file, False the outlook map.
        Dim main = Loaded("55107", "Northeast U.S.", radar, (Not CBool(radar)).ToString())
        main.MenuItem2.PerformClick()
        If againOffline Then
            ' With no network a second Update keeps the map and charts it fetched before.
            Dim proxy = Net.WebRequest.DefaultWebProxy
            ' Sends the second Update through a proxy on loopback port 9, so it reaches no server
            ' and must keep the files and pictures from the first.
            Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:9")
            main.MenuItem2.PerformClick()
            ' The default proxy is process-wide, so it is put back before the checks; tests run
            ' one at a time.
            Net.WebRequest.DefaultWebProxy = proxy
        End If
        Dim expected = {Served("weather.yahoo.com", "images/" & map),
                      Served("bigcharts.marketwatch.com", "charts/gqplus/fpDJIA.gqplus"),
                      Served("bigcharts.marketwatch.com", "charts/gqplus/fpNASDAQ.gqplus")}
        Dim shown = {main.PictureBox1.Image, main.PictureBox3.Image, main.PictureBox4.Image}
        Dim files = {"weather.jpg", "dow.jpg", "nasdaq.jpg"}
        For i As Integer = 0 To 2
            Assert.Equal(expected(i), File.ReadAllBytes(files(i)))
            ' Each picture box is checked by the size of the decoded served image, not its pixels.
            Using picture As Image = Image.FromStream(New MemoryStream(expected(i)))
                Assert.Equal(picture.Size, shown(i).Size)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub TheQuotePageIsSavedByteForByte()
        ' The stand-in has no page for xyz, so nothing is saved for it.
        pInformed_.WebRetrieve.GetStockDataSource("xyz")
        Assert.False(File.Exists("stock.txt"))
        pInformed_.WebRetrieve.GetStockDataSource("czn")
        Assert.Equal(Served("stocks.tradingcharts.com", "stocks/quotes/czn"), File.ReadAllBytes("stock.txt"))
    End Sub
End Class
