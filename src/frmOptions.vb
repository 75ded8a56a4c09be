''' <summary>
''' Keeps four settings in config.ini, one per line in fixed order: zip code, map name, radar flag,
''' forecast flag. Loading reads them in that order or writes defaults if the file is missing; the
''' button saves and closes.
''' </summary>
Public Class frmOptions

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error Resume Next
        ' Under On Error Resume Next, a failed write is skipped and the form still closes.
        Dim Writer As New IO.StreamWriter("config.ini")
        Writer.WriteLine(txtZipCode.Text)
        Writer.WriteLine(cboMapList.Text)
        Writer.WriteLine(radioRadar.Checked)
        Writer.WriteLine(radioForecast.Checked)
        Writer.Close()
        Me.Close()
    End Sub
    Private Sub frmOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        Dim strMap As String
        Dim strRadar As String
        Dim strForecast As String
        Dim intZipCode As Int32
        If IO.File.Exists("config.ini") Then
            Dim Reader As New IO.StreamReader("config.ini")
            ' The zip passes through an integer, dropping leading zeros that the five-digit format
            ' below restores: 02134 reads as 2134 and shows as 02134.
            intZipCode = CInt(Reader.ReadLine)
            strMap = Reader.ReadLine
            strRadar = Reader.ReadLine
            strForecast = Reader.ReadLine
            cboMapList.Text = strMap
            ' A False flag leaves the radio button at its designer default.
            If CBool(strRadar) = True Then
                radioRadar.Checked = True
            End If
            If CBool(strForecast) = True Then
                radioForecast.Checked = True
            End If
            txtZipCode.Text = Format(intZipCode, "00000")
            Reader.Close()
        Else
            ' Creates the missing file with default zip and map, so later loads take the read
            ' branch.
            Dim writer As New IO.StreamWriter("config.ini")
            writer.WriteLine("55107")
            writer.WriteLine("U.S.")
            writer.WriteLine(radioRadar.Checked)
            writer.WriteLine(radioForecast.Checked)
            writer.Close()
            txtZipCode.Text = "55107"
        End If
    End Sub
    Private Sub txtZipCode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtZipCode.GotFocus
        InputPanel1.Enabled = True
    End Sub

    Private Sub txtZipCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtZipCode.LostFocus
        InputPanel1.Enabled = False
    End Sub
End Class
