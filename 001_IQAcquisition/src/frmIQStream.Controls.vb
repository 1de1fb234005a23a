Partial Class frmIQStream
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Its index counts within the connected family's part of BandWidthList. For a Raptor model,
    ''' index i is member i + 20; otherwise it is member i. Choosing an index sets SamplesPerSecond
    ''' to 1.25 times the bandwidth. For example, Raptor index 3 is RP_20MHz, so 20 MHz gives 25
    ''' MHz.
    ''' </summary>
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lblRemaining As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblTracePerSecond As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtOutputFolder As System.Windows.Forms.TextBox
    Friend WithEvents bttnOutputFolder As System.Windows.Forms.Button
    Friend WithEvents comboCaptureBandwidth As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' There are five items, in Sam.BitDepth order, and index 1 is sent to the analyzer as I10.
    ''' While comboOutputFormat is at index 2 (XDAT), this box is forced to "16 Bits" and disabled.
    ''' </summary>
    Friend WithEvents comboCaptureBitDepth As System.Windows.Forms.ComboBox
    Friend WithEvents lblPort As System.Windows.Forms.Label
    Friend WithEvents chkCreateFolder As System.Windows.Forms.CheckBox
    Friend WithEvents chkTimeStamp As System.Windows.Forms.CheckBox
    Friend WithEvents chkPreamp As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Index 1 is PCIe, and a reset returns it to Ethernet.
    ''' </summary>
    Friend WithEvents comboRaptorOutputPort As System.Windows.Forms.ComboBox
    Friend WithEvents bttnHelp As System.Windows.Forms.Button
    ''' <summary>
    ''' Asks once for confirmation, then restores the defaults: 1 GHz, bandwidth index 0, 16 Bits,
    ''' auto attenuation on, preamp off and Ethernet.
    ''' </summary>
    Friend WithEvents bttnReset As System.Windows.Forms.Button
    Friend WithEvents bttnInformation As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents updnCaptureTime As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' Enabled after a successful connect and disabled when the analyzer gives no response.
    ''' </summary>
    Friend WithEvents bttnStreamIQ As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Holds the unit of txtCenterFreq, so "2.4" with GHz is sent as 2400000000 Hz. Typing g in the
    ''' box sets this to GHz and swallows the key, while digits pass through and leave it unchanged.
    ''' </summary>
    Friend WithEvents lblFreqUnits As System.Windows.Forms.Label
    Friend WithEvents txtCenterFreq As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents comboOutputFormat As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblSampleRate As System.Windows.Forms.Label
    ''' <summary>
    ''' Reads each capture setting back from the analyzer into its control. A centre frequency reply
    ''' that is not a number leaves txtCenterFreq unchanged, and the other settings still load.
    ''' </summary>
    Friend WithEvents bttnDownloadSettings As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    ''' <summary>
    ''' These map to the analyzer's reference level, automatic attenuation and RF attenuation
    ''' settings.
    ''' </summary>
    Friend WithEvents updnReferenceLevel As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkAutoAttenuation As System.Windows.Forms.CheckBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblAttenuationUnits As System.Windows.Forms.Label
    Friend WithEvents updnAttenuation As System.Windows.Forms.NumericUpDown
    Friend WithEvents pnlMainUI As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents bttnOpenOutputFolder As System.Windows.Forms.Button
    Friend WithEvents bttnCleanUpOutputFolder As System.Windows.Forms.Button
    Friend WithEvents lblOutputFile As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    ''' <summary>
    ''' Its ImageKey shows the link: Green LED when connected, Yellow LED on a slow PCIe link and
    ''' Red LED when there is no response.
    ''' </summary>
    Friend WithEvents bttnConnectAnalyzer As System.Windows.Forms.Button
    Friend WithEvents bttnBenchmark As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
#Region "TitleBar"
    ''' <summary>
    ''' These controls take the place of the window's caption, and MouseMovements tracks a drag of
    ''' the form from MouseDown until MouseUp.
    ''' </summary>
    Friend WithEvents pnlTitleBar As System.Windows.Forms.Panel
    Friend WithEvents bttnCloseApplication As System.Windows.Forms.Button
    Friend WithEvents bttnMinimizeApplication As System.Windows.Forms.Button
    Friend WithEvents lblTitleBar As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
#End Region
End Class
