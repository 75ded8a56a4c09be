' Shows current weather readings in labels and three chart images in picture boxes. On load and on
' the update menu it takes a zip code from the first line of config.ini, or a fixed default when
' that file is absent, and fills the labels through GetWeatherData. It then loads weather.jpg,
' dow.jpg and nasdaq.jpg from disk, skipping the last two when trialmode is True. Each image
' routine keeps its bitmap in a field so it can be disposed before the next load. Clicking either
' smaller image swaps it into PictureBox1, using PictureBox5 as the holding slot.
Imports pInformed_.WebRetrieve
Imports System.IO 'needed to read data from text files


Public Class Form1

    ''' <summary>
    ''' Entry point that runs the form's message loop until the form closes.
    ''' </summary>
    Public Shared Sub Main()
        System.Windows.Forms.Application.Run(New Form1)
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Each bitmap field holds the last image loaded by its ShowMyImage routine, so the old one can
    ''' be disposed before its replacement is assigned.
    ''' </summary>
    Dim MyImage As System.Drawing.Bitmap
    Dim MyImage2 As System.Drawing.Bitmap
    Dim MyImage3 As System.Drawing.Bitmap
    Dim MyImage4 As System.Drawing.Bitmap
    ''' <summary>
    ''' Set in Form1_Load and passed to GetWeatherData there; the update handler uses its own local
    ''' copy instead.
    ''' </summary>
    Public zipcode As Integer
    ''' <summary>
    ''' Set to False on load; when True, the dow and nasdaq images are not shown, and it is passed
    ''' on to the fetch routines on update.
    ''' </summary>
    Public trialmode As Boolean
    'this is the module for the weather
    Private Sub ShowMyImage(ByVal fileToDisplay As String)
        'Sub takes weather.jpg and copies it into picturebox1
        If System.IO.File.Exists(fileToDisplay) Then
            ' Dispose the previous image
            If Not (MyImage Is Nothing) Then MyImage.Dispose()

            ' Make a new Bitmap.
            MyImage = New System.Drawing.Bitmap(New MemoryStream(File.ReadAllBytes(fileToDisplay)))

            ' Show the bitmap in a PictureBox.
            PictureBox1.Image = MyImage
        Else
        End If
    End Sub
    Private Sub ShowMyImage2(ByVal fileToDisplay As String)
        'kluged out temp fix for not clearing weather image
    End Sub
    ''' <summary>
    ''' The file is read fully into a MemoryStream, so the bitmap does not keep the file open and it
    ''' can be replaced on a later update. A missing file leaves the current image in place, and any
    ''' load error is ignored.
    ''' </summary>
    Private Sub ShowMyImage3(ByVal filetodisplay As String)
        'picturebox3 loads dow.jpg
        On Error Resume Next
        If System.IO.File.Exists(filetodisplay) Then
            If Not (MyImage3 Is Nothing) Then MyImage3.Dispose()
            MyImage3 = New System.Drawing.Bitmap(New MemoryStream(File.ReadAllBytes(filetodisplay)))
            PictureBox3.Image = MyImage3
        Else
        End If
    End Sub
    ''' <summary>
    ''' Works like ShowMyImage3, for PictureBox4 and its own bitmap field.
    ''' </summary>
    Private Sub ShowMyImage4(ByVal filetodisplay As String)
        'picturebox4 loads nasdaq.jpg
        On Error Resume Next
        If System.IO.File.Exists(filetodisplay) Then
            If Not (MyImage4 Is Nothing) Then MyImage4.Dispose()
            MyImage4 = New System.Drawing.Bitmap(New MemoryStream(File.ReadAllBytes(filetodisplay)))
            PictureBox4.Image = MyImage4
        Else
        End If
    End Sub


    ''' <summary>
    ''' Each field comes from its own GetWeather call on the proxy. Errors are ignored, so a failed
    ''' call leaves that value empty and the labels are still set.
    ''' </summary>
    Public Sub GetWeatherData(ByVal zipcode As Integer)
        'new module for weather using ws-weather
        'http://www.webservicex.net/ws/WSDetails.aspx?WSID=57
        On Error Resume Next
        Dim temp As String
        Dim proxyObj As New weather.WeatherRetriever()
        Dim cond As String
        Dim bar As String
        Dim direct As String
        Dim hum As Integer
        Dim last As String
        temp = proxyObj.GetWeather(zipcode).CurrentTemp
        cond = proxyObj.GetWeather(zipcode).Conditions
        bar = proxyObj.GetWeather(zipcode).Barometer
        direct = proxyObj.GetWeather(zipcode).BarometerDirection
        ' Humidity is scaled to a percentage; a reading of 0.65 becomes 65 and shows as "65% H".
        hum = CInt(CStr(proxyObj.GetWeather(zipcode).Humidity * 100))
        last = proxyObj.GetWeather(zipcode).LastUpdated
        Label1.Text = UCase(temp & " F")
        Label2.Text = UCase(cond)
        ' Only the first letter of the direction is kept, so "30.1" with "rising" shows as "30.1
        ' R".
        Label5.Text = UCase(bar & " " & Mid(direct, 1, 1))
        Label7.Text = UCase(hum) & "%" & " H"

    End Sub
    ''' <summary>
    ''' Reads stock.txt as HTML text and finds each value by position. Each InStr search starts
    ''' after the previous match, so the markers must appear in this order.
    ''' </summary>
    Public Sub ParseQuote()
        'this is the code to parse stock.txt
        'and extract a value for bid, ask, last quote
        'we'll use the data from yahoo quote
        Dim sReader As New StreamReader("stock.txt")
        Dim sString, Str1, preclose, volume, ask As String
        Dim n1, n2, n3, n4, n5, n6, n7, n8, n9, n10 As Integer
        Dim xstring As String = sReader.ReadToEnd()
        sReader.Close()
        n1 = InStr(1, xstring, "Ask size:", CompareMethod.Text)
        n2 = InStr(n1 + 1, xstring, "<br>", CompareMethod.Text)
        ' The ask is the text between "Ask size:" and the next "<br>", with tags and line feeds
        ' removed, then formatted as currency with two decimals, so "12.5" becomes "$12.50" under
        ' a US locale.
        ask = FormatCurrency(Replace(Replace(Replace(Replace(Mid(xstring, n1 + Len("Ask size:"), n2 - (n1 + Len("Ask size:"))), "</font>", ""), "</td>", ""), "<td>", ""), vbLf, ""), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        n3 = InStr(n2 + 1, xstring, "<br>", CompareMethod.Text)
        n4 = InStr(n3 + 1, xstring, "<br>", CompareMethod.Text)
        n5 = InStr(n4 + 1, xstring, "<br>", CompareMethod.Text)
        n6 = InStr(n5 + 1, xstring, "<br>", CompareMethod.Text)

        ' Str1 is the text between the fourth and fifth "<br>" after the ask marker.
        Str1 = Mid(xstring, n5 + Len("<br>"), n6 - (n5 + Len("<br>")))

        'below is the yahoo parse code
        sString = "High:<br>" & vbLf & _
              "Low:<br>" & vbLf & _
              "Prev. close:<br>" & vbLf & _
              "Change:<br>" & vbLf & _
              "Trades:<br>" & vbLf & _
              "Volume:" & vbLf & _
              "</font></td>" & vbLf & _
              "<td valign=""top"">"
        n7 = InStr(n6 + 1, xstring, sString, CompareMethod.Text)

        n8 = InStr(n7 + Len(sString), xstring, "<br>", CompareMethod.Text)
        ' The first value after the label block, up to the next "<br>", is formatted as currency.
        preclose = FormatCurrency(Mid(xstring, n7 + Len(sString), n8 - (n7 + Len(sString))), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        n9 = InStr(n8 + 1, xstring, "<br>", CompareMethod.Text)
        n10 = InStr(n9 + 1, xstring, "<br>", CompareMethod.Text)
        ' Volume is the raw text between the second and third "<br>" after that value.
        volume = Mid(xstring, n9 + Len("<br>"), n10 - (n9 + Len("<br>")))

    End Sub


    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' fires when form loads
        On Error Resume Next
        ' The splash is shown and repainted before the weather lookup, which blocks the UI thread,
        ' and it is closed once the lookup returns.
        Dim splash As frmSplash
        splash = New frmSplash
        splash.Show()
        splash.Refresh()
        trialmode = False
        If System.IO.File.Exists("config.ini") Then
            Dim sReader As System.IO.StreamReader
            sReader = New StreamReader("config.ini")
            Dim sString As String = sReader.ReadLine
            zipcode = CInt(sString)
            sReader.Close()
        Else
            zipcode = 55107
        End If

        GetWeatherData(zipcode)

        splash.Close()

        ShowMyImage("weather.jpg")
        ' DoEvents lets the form repaint between image loads.
        Application.DoEvents()
        Application.DoEvents()
        If Not trialmode Then ShowMyImage3("dow.jpg")
        Application.DoEvents()
        If Not trialmode Then ShowMyImage4("nasdaq.jpg")
        Application.DoEvents()

    End Sub


    Private Sub PictureBox3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        On Error Resume Next
        ' PictureBox5 holds the main image during the swap; clicking again swaps it back.
        PictureBox5.Image = PictureBox1.Image
        PictureBox1.Image = PictureBox3.Image
        PictureBox3.Image = PictureBox5.Image
    End Sub

    ''' <summary>
    ''' Same swap as PictureBox3_Click, for PictureBox4.
    ''' </summary>
    Private Sub PictureBox4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        On Error Resume Next
        PictureBox5.Image = PictureBox1.Image
        PictureBox1.Image = PictureBox4.Image
        PictureBox4.Image = PictureBox5.Image
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        On Error Resume Next
        Application.Exit()

    End Sub
    Public Sub MenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        'this fires when you hit update
        On Error Resume Next
        ' The three fetch routines run before the image files are read back below.
        GetWeatherImage()
        GetDowImage2(trialmode)
        GetNASDAQImage2(trialmode)
        ' This local shadows the zipcode field, so a changed config.ini takes effect here without
        ' updating the field.
        Dim zipcode As Integer
        If System.IO.File.Exists("config.ini") Then
            Dim sReader As System.IO.StreamReader
            sReader = New StreamReader("config.ini")
            Dim sString As String = sReader.ReadLine
            zipcode = CInt(sString)
            sReader.Close()
        Else
            zipcode = 55107
        End If
        GetWeatherData(zipcode)
        ShowMyImage("weather.jpg")
        If Not trialmode Then
            ShowMyImage3("dow.jpg")
            ShowMyImage4("nasdaq.jpg")
        End If
    End Sub


    Private Sub MenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        'fires when you hit options
        Dim config As New frmOptions
        ' Shown without blocking, and nothing is refreshed when it closes; new settings take
        ' effect on the next update.
        config.Show()
    End Sub

End Class
