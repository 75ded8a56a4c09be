Imports System.Drawing

''' <summary>
''' Drives the main window through its thumbnail clicks and its menu. Saved writes a blank JPEG of a
''' given width into the test folder before Form1 is shown, so each picture is told apart by size
''' alone. The click test expects Form1 to load weather.jpg, dow.jpg and nasdaq.jpg into
''' PictureBox1, 3 and 4.
''' </summary>
Public Class MainWindowTests
    Inherits InFolder

    Private Shared Function Saved(ByVal name As String, ByVal width As Integer) As Size
        Using picture As New Bitmap(width, 40)
            picture.Save(name, Imaging.ImageFormat.Jpeg)
        End Using
        Return New Size(width, 40)
    End Function

    <Fact>
    Public Sub ClickingAThumbnailSwapsItWithTheMainPicture()
        Dim map = Saved("weather.jpg", 50), dow = Saved("dow.jpg", 60), nasdaq = Saved("nasdaq.jpg", 70)
        Dim main As New pInformed_.Form1
        main.Show()
        Assert.Equal(map, main.PictureBox1.Image.Size)

        ClickOn(main.PictureBox3)
        Assert.Equal(dow, main.PictureBox1.Image.Size)
        Assert.Equal(map, main.PictureBox3.Image.Size)

        ClickOn(main.PictureBox4)
        Assert.Equal(nasdaq, main.PictureBox1.Image.Size)
        Assert.Equal(dow, main.PictureBox4.Image.Size)
    End Sub

    <Fact>
    Public Sub ExitClosesTheProgramsWindows()
        Dim main As New pInformed_.Form1
        main.Show()
        main.MenuItem3.PerformClick()
        ' MenuItem3 opens a second window, so two forms are open before MenuItem4 closes both and
        ' disposes the main one.
        Assert.Equal(2, Application.OpenForms.Count)
        main.MenuItem4.PerformClick()
        Assert.Equal(0, Application.OpenForms.Count)
        Assert.True(main.IsDisposed)
    End Sub
End Class
