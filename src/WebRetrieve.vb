' Downloads a weather map, two market index charts and a stock quote page over HTTP and saves each
' to a fixed file in the working directory: weather.jpg, dow.jpg, nasdaq.jpg and stock.txt. All
' four shared methods take the same path: build the URL, request it, read the response into a
' fixed-size byte array while a frmSplash form shows progress, then write the bytes read to the
' file. The weather method picks its URL from lines of config.ini, and the two chart methods do
' nothing in trial mode. Each method runs under On Error Resume Next, so a failing statement is
' skipped and the method carries on.
Imports System.IO

Friend Class WebRetrieve

  ''' <summary>
  ''' Reads config.ini as fixed-order lines: the first line is only skipped over, then come the
  ''' region, the radar flag and the forecast, so a file with lines in another order feeds the wrong
  ''' values into the Select Case.
  ''' </summary>
  Public Shared Sub GetWeatherImage()
    On Error Resume Next
    Dim forecast As String
    Dim sr As New IO.StreamReader("config.ini")
    Dim firstline As String
    Dim myURL As String
    Dim region As String
    Dim radar As String
    firstline = sr.ReadLine
    region = sr.ReadLine
    radar = sr.ReadLine
    forecast = sr.ReadLine
    sr.Close()
    ' The region text must equal one of these labels; any other value leaves myURL unset.
    Select Case region
      Case "U.S."
        ' radar is text converted to Boolean, so it must read True or False or a number. True
        ' selects the radar image and False the outlook map. U.S., Alaska and Hawaii use one image
        ' for both.
        If radar Then
          myURL = "http://weather.yahoo.com/images/us_radar_medium_usen.jpg"
        Else
          myURL = "http://weather.yahoo.com/images/us_radar_medium_usen.jpg"
        End If
      Case "Northeast U.S."
        If radar Then
          myURL = "http://weather.yahoo.com/images/us_ne_9regradar_medium_usen.jpg"
        Else
          myURL = "http://weather.yahoo.com/images/na_unitedstates_ne_outlookf_en_US_440_mdy_y.jpg"
        End If
      Case "East Central U.S."
        If radar Then
          myURL = "http://weather.yahoo.com/images/us_ec_9regradar_medium_usen.jpg"
        Else
          myURL = "http://weather.yahoo.com/images/na_unitedstates_ec_outlookf_en_US_440_mdy_y.jpg"
        End If
      Case "Southeast U.S."
        If radar Then
          myURL = "http://weather.yahoo.com/images/us_se_9regradar_medium_usen.jpg"
        Else
          myURL = "http://weather.yahoo.com/images/na_unitedstates_se_outlookf_en_US_440_mdy_y.jpg"
        End If
      Case "South Central U.S."
        If radar Then
          myURL = "http://weather.yahoo.com/images/us_sc_9regradar_medium_usen.jpg"
        Else
          myURL = "http://weather.yahoo.com/images/na_unitedstates_sc_outlookf_en_US_440_mdy_y.jpg"
        End If
      Case "Central U.S."
        If radar Then
          myURL = "http://weather.yahoo.com/images/us_cn_9regradar_medium_usen.jpg"
        Else
          myURL = "http://weather.yahoo.com/images/na_unitedstates_cn_outlookf_en_US_440_mdy_y.jpg"
        End If
      Case "Southwest U.S."
        If radar Then
          myURL = "http://weather.yahoo.com/images/us_sw_9regradar_medium_usen.jpg"
        Else
          myURL = "http://weather.yahoo.com/images/na_unitedstates_sw_outlookf_en_US_440_mdy_y.jpg"
        End If
      Case "West Central U.S."
        If radar Then
          myURL = "http://weather.yahoo.com/images/us_wc_9regradar_medium_usen.jpg"
        Else
          myURL = "http://weather.yahoo.com/images/na_unitedstates_wc_outlookf_en_US_440_mdy_y.jpg"
        End If
      Case "Northwest U.S."
        If radar Then
          myURL = "http://weather.yahoo.com/images/us_nw_9regradar_medium_usen.jpg"
        Else
          myURL = "http://weather.yahoo.com/images/na_unitedstates_nw_outlookf_en_US_440_mdy_y.jpg"
        End If
      Case "North Central U.S."
        If radar Then
          myURL = "http://weather.yahoo.com/images/us_nc_9regradar_medium_usen.jpg"
        Else
          myURL = "http://weather.yahoo.com/images/na_unitedstates_nc_outlookf_en_US_440_mdy_y.jpg"
        End If
      Case "Alaska"
        If radar Then
          myURL = "http://weather.yahoo.com/images/us_alaska_radar_medium_usen.jpg" 'alaska radar
        Else
          myURL = "http://weather.yahoo.com/images/us_alaska_radar_medium_usen.jpg"
        End If
      Case "Hawaii"
        If radar Then
          myURL = "http://weather.yahoo.com/images/us_hawaii_radar_medium_usen.jpg" 'hawaii radar
        Else
          myURL = "http://weather.yahoo.com/images/us_hawaii_radar_medium_usen.jpg" 'Hawaii radar
        End If
    End Select

    Const sImagePath As String = "weather.jpg"
    ' If no region matched, myURL is still Nothing; Create then fails and, under Resume Next, req
    ' stays Nothing and so does resp.
    Dim req As System.Net.HttpWebRequest = _
        CType(System.Net.WebRequest.Create(myURL),  _
        System.Net.HttpWebRequest)
    Dim resp As System.Net.HttpWebResponse = _
        CType(req.GetResponse(), System.Net.HttpWebResponse)
    ' A failed GetResponse leaves resp as Nothing under Resume Next, and this check turns that
    ' into an early return before the splash form is shown.
    If resp Is Nothing Then Exit Sub
    Dim s As IO.Stream = resp.GetResponseStream()
    ' Holds 100001 bytes, since VB array bounds are inclusive; the loop stops when the array
    ' fills, so at most that many bytes reach the file.
    Dim bBuffer(100000) As Byte
    Dim iBytesRead As Integer


    Dim iSpaceLeft As Integer
    Dim objFileWriter As IO.FileStream
    iSpaceLeft = bBuffer.Length
    Dim download As New frmSplash
    download.Show()
    download.Refresh()
    ' The bar counts down, because its value is set to the space left; after 30000 bytes it shows
    ' 71001 of 100001.
    download.ProgressBar1.Maximum = bBuffer.Length
    ' Deleting first matters because OpenOrCreate does not truncate, so a longer older file would
    ' keep its trailing bytes after a shorter download.
    If IO.File.Exists(sImagePath) Then IO.File.Delete(sImagePath)
    iBytesRead = 0
    download.ProgressBar1.Value = 0
    Do While iSpaceLeft > 0

      ' Read may return fewer bytes than asked, so the offset and space left move by what it
      ' actually returned.
      Dim bytesread As Integer = s.Read(bBuffer, iBytesRead, iSpaceLeft)

      ' A zero count means the response has ended.
      If bytesread = 0 Then Exit Do

      iBytesRead = iBytesRead + bytesread
      iSpaceLeft = iSpaceLeft - bytesread

      ' Lets the splash form repaint and the UI handle pending messages between reads.
      Application.DoEvents()

      download.ProgressBar1.Value = iSpaceLeft

    Loop

    objFileWriter = New FileStream _
    (sImagePath, FileMode.OpenOrCreate, FileAccess.Write)
    ' Only the first iBytesRead bytes are written, not the whole buffer.
    objFileWriter.Write(bBuffer, 0, iBytesRead)
    ' The splash form closes after the file is written but before the streams are closed.
    download.Close()
    s.Close()

    objFileWriter.Close()
    resp.Close()

  End Sub

  ''' <summary>
  ''' Same download routine as the weather image, with a fixed chart URL; trial mode returns before
  ''' any request is made.
  ''' </summary>
  Public Shared Sub GetDowImage2(ByVal trialmode As Boolean)
    On Error Resume Next
    'download dow chart from bigcharts
    If trialmode = True Then Exit Sub
    Dim myURL As String = "http://bigcharts.marketwatch.com/charts/gqplus/fpDJIA.gqplus?50"
    Const sImagePath As String = "dow.jpg"
    Dim req As System.Net.HttpWebRequest = CType(System.Net.WebRequest.Create(myURL), System.Net.HttpWebRequest)
    Dim resp As System.Net.HttpWebResponse = CType(req.GetResponse(), System.Net.HttpWebResponse)
    If resp Is Nothing Then Exit Sub
    Dim s As IO.Stream = resp.GetResponseStream()
    Dim bBuffer(100000) As Byte
    Dim iSpaceLeft As Integer = bBuffer.Length
    Dim iBytesRead As Integer
    Dim download As New frmSplash
    download.Show()
    download.Refresh()
    download.ProgressBar1.Maximum = bBuffer.Length
    If IO.File.Exists(sImagePath) Then IO.File.Delete(sImagePath)
    iBytesRead = 0
    download.ProgressBar1.Value = 0
    Do While iSpaceLeft > 0
      Dim bytesread As Integer = s.Read(bBuffer, iBytesRead, iSpaceLeft)
      If bytesread = 0 Then Exit Do
      Application.DoEvents()
      iBytesRead = iBytesRead + bytesread
      iSpaceLeft = iSpaceLeft - bytesread
      download.ProgressBar1.Value = iSpaceLeft
    Loop
    Dim objFileWriter As IO.FileStream = New FileStream _
      (sImagePath, FileMode.OpenOrCreate, FileAccess.Write)
    objFileWriter.Write(bBuffer, 0, iBytesRead)
    download.Close()
    s.Close()
    objFileWriter.Close()
    resp.Close()
  End Sub

  ''' <summary>
  ''' Same routine for the NASDAQ chart; here DoEvents runs after the counters are updated rather
  ''' than before.
  ''' </summary>
  Public Shared Sub GetNASDAQImage2(ByVal trialmode As Boolean)

    'download nasdaq chart from bigcharts

    On Error Resume Next
    If trialmode = True Then Exit Sub

    Dim myURL As String = "http://bigcharts.marketwatch.com/charts/gqplus/fpNASDAQ.gqplus?708"
    Const sImagePath As String = "nasdaq.jpg"
    Dim req As System.Net.HttpWebRequest = _
        CType(System.Net.WebRequest.Create(myURL),  _
        System.Net.HttpWebRequest)
    Dim resp As System.Net.HttpWebResponse = _
        CType(req.GetResponse(), System.Net.HttpWebResponse)
    If resp Is Nothing Then Exit Sub
    Dim s As IO.Stream = resp.GetResponseStream()
    Dim bBuffer(100000) As Byte
    Dim iSpaceLeft As Integer = bBuffer.Length
    Dim iBytesRead As Integer

    Dim download As New frmSplash
    download.Show()
    download.Refresh()
    download.ProgressBar1.Maximum = bBuffer.Length
    If IO.File.Exists(sImagePath) Then IO.File.Delete(sImagePath)
    iBytesRead = 0
    download.ProgressBar1.Value = 0
    Do While iSpaceLeft > 0
      Dim bytesread As Integer = s.Read(bBuffer, iBytesRead, iSpaceLeft)
      If bytesread = 0 Then Exit Do
      iBytesRead = iBytesRead + bytesread
      iSpaceLeft = iSpaceLeft - bytesread
      Application.DoEvents()
      download.ProgressBar1.Value = iSpaceLeft
    Loop

    Dim objFileWriter As FileStream _
    = New FileStream(sImagePath, FileMode.OpenOrCreate, FileAccess.Write)
    objFileWriter.Write(bBuffer, 0, iBytesRead)
    download.Close()
    s.Close()

    objFileWriter.Close()
    resp.Close()

  End Sub

  ''' <summary>
  ''' Fetches a quote page by appending ticker unchanged to the URL path and saves the raw response
  ''' bytes as stock.txt. Its buffer holds 900001 bytes. Unlike the other methods it never calls
  ''' DoEvents, so the splash form may not repaint while reading.
  ''' </summary>
  Public Shared Sub GetStockDataSource(ByVal ticker As String)
    On Error Resume Next
    Dim myURL As String = "http://stocks.tradingcharts.com/stocks/quotes/" & ticker
    Const sFilePath As String = "stock.txt"
    Dim req As System.Net.HttpWebRequest = _
        CType(System.Net.WebRequest.Create(myURL),  _
        System.Net.HttpWebRequest)
    Dim resp As System.Net.HttpWebResponse = _
        CType(req.GetResponse(), System.Net.HttpWebResponse)
    If resp Is Nothing Then Exit Sub
    Dim s As IO.Stream = resp.GetResponseStream()
    Dim bBuffer(900000) As Byte
    Dim iSpaceLeft As Integer = bBuffer.Length
    Dim iBytesRead As Integer
    Dim download As New frmSplash
    download.Show()
    download.Refresh()
    download.ProgressBar1.Maximum = bBuffer.Length
    If IO.File.Exists(sFilePath) Then IO.File.Delete(sFilePath)
    iBytesRead = 0
    download.ProgressBar1.Value = 0
    Do While iSpaceLeft > 0
      Dim bytesread As Integer = s.Read(bBuffer, iBytesRead, iSpaceLeft)
      If bytesread = 0 Then Exit Do
      iBytesRead = iBytesRead + bytesread
      iSpaceLeft = iSpaceLeft - bytesread
      download.ProgressBar1.Value = iSpaceLeft
    Loop
    Dim objFileWriter As FileStream _
    = New FileStream(sFilePath, FileMode.OpenOrCreate, FileAccess.Write)

    objFileWriter.Write(bBuffer, 0, iBytesRead)
    download.Close()
    s.Close()
    objFileWriter.Close()
    resp.Close()
  End Sub
End Class
