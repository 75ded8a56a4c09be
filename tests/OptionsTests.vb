''' <summary>
''' Checks how frmOptions keeps its settings in config.ini. The file has four lines in this order:
''' zip code, map name, radar flag, forecast flag. Opened shows the form because the file is read,
''' or written with defaults when absent, once the form is shown.
''' </summary>
Public Class OptionsTests
    Inherits InFolder

    Private Shared Function Opened() As pInformed_.frmOptions
        Dim options As New pInformed_.frmOptions
        options.Show()
        Return options
    End Function

    <Fact>
    Public Sub FirstRunWritesTheDefaults()
        Dim options = Opened()
        Assert.Equal(New String() {"55107", "U.S.", "True", "False"}, File.ReadAllLines("config.ini"))
        Assert.Equal("55107", options.txtZipCode.Text)
    End Sub

    <Fact>
    Public Sub SavedOptionsAreReadBack()
        File.WriteAllLines("config.ini", {"2134", "Hawaii", "False", "True"})
        Dim options = Opened()
        ' A saved zip of 2134 must come back padded to five digits.
        Assert.Equal("02134", options.txtZipCode.Text)
        Assert.Equal("Hawaii", options.cboMapList.Text)
        Assert.True(options.radioForecast.Checked)
        Assert.False(options.radioRadar.Checked)
    End Sub

    <Fact>
    Public Sub SaveWritesZipMapRadarForecastAndCloses()
        Dim options = Opened()
        options.txtZipCode.Text = "10001"
        options.cboMapList.Text = "Alaska"
        options.radioForecast.Checked = True
        ' Button1 saves: it writes the four lines from the controls and then disposes the form.
        options.Button1.PerformClick()
        Assert.Equal(New String() {"10001", "Alaska", "False", "True"}, File.ReadAllLines("config.ini"))
        Assert.True(options.IsDisposed)
    End Sub
End Class
