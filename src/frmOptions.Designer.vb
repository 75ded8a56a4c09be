Partial Class frmOptions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents InputPanel1 As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboMapList As System.Windows.Forms.ComboBox
    Friend WithEvents radioRadar As System.Windows.Forms.RadioButton
    Friend WithEvents radioForecast As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtZipCode As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtZipCode = New System.Windows.Forms.TextBox
        Me.InputPanel1 = New Microsoft.WindowsCE.Forms.InputPanel
        Me.Button1 = New System.Windows.Forms.Button
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.cboMapList = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.radioForecast = New System.Windows.Forms.RadioButton
        Me.radioRadar = New System.Windows.Forms.RadioButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.Label1.Location = New System.Drawing.Point(0, 16)
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.Text = "Your ZipCode:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtZipCode
        '
        Me.txtZipCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular)
        Me.txtZipCode.Location = New System.Drawing.Point(88, 16)
        Me.txtZipCode.MaxLength = 5
        Me.txtZipCode.Size = New System.Drawing.Size(48, 20)
        Me.txtZipCode.Text = ""
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Button1.Location = New System.Drawing.Point(80, 208)
        Me.Button1.Size = New System.Drawing.Size(80, 24)
        Me.Button1.Text = "Save Options"
        '
        'cboMapList
        '
        Me.cboMapList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular)
        Me.cboMapList.Items.Add("U.S.")
        Me.cboMapList.Items.Add("Northeast U.S.")
        Me.cboMapList.Items.Add("East Central U.S.")
        Me.cboMapList.Items.Add("Southeast U.S.")
        Me.cboMapList.Items.Add("South Central U.S.")
        Me.cboMapList.Items.Add("Central U.S.")
        Me.cboMapList.Items.Add("Southwest U.S.")
        Me.cboMapList.Items.Add("West Central U.S.")
        Me.cboMapList.Items.Add("Northwest U.S.")
        Me.cboMapList.Items.Add("North Central U.S.")
        Me.cboMapList.Items.Add("Alaska")
        Me.cboMapList.Items.Add("Hawaii")
        Me.cboMapList.Items.Add("")
        Me.cboMapList.Location = New System.Drawing.Point(88, 48)
        Me.cboMapList.Size = New System.Drawing.Size(144, 21)
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label2.Location = New System.Drawing.Point(0, 48)
        Me.Label2.Size = New System.Drawing.Size(88, 24)
        Me.Label2.Text = "Weather Map:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.radioForecast)
        Me.Panel1.Controls.Add(Me.radioRadar)
        Me.Panel1.Location = New System.Drawing.Point(88, 80)
        Me.Panel1.Size = New System.Drawing.Size(144, 24)
        '
        'radioForecast
        '
        Me.radioForecast.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular)
        Me.radioForecast.Location = New System.Drawing.Point(64, 3)
        Me.radioForecast.Size = New System.Drawing.Size(72, 16)
        Me.radioForecast.Text = "Forecast"
        '
        'radioRadar
        '
        Me.radioRadar.Checked = True
        Me.radioRadar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular)
        Me.radioRadar.Location = New System.Drawing.Point(8, 3)
        Me.radioRadar.Size = New System.Drawing.Size(56, 16)
        Me.radioRadar.Text = "Radar"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Label3.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label3.Location = New System.Drawing.Point(0, 80)
        Me.Label3.Size = New System.Drawing.Size(88, 24)
        Me.Label3.Text = "Map Type:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(0, 248)
        Me.Label4.Size = New System.Drawing.Size(232, 16)
        Me.Label4.Text = "2003 SyneRix Studio"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmOptions
        '
        Me.BackColor = System.Drawing.Color.DodgerBlue
        Me.ControlBox = False
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboMapList)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.txtZipCode)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.MinimizeBox = False
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized

    End Sub

End Class
