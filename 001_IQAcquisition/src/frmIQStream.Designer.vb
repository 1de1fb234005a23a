Partial Class frmIQStream
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmIQStream))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lblRemaining = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblTracePerSecond = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblElapsed = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblFreeSpace = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtOutputFolder = New System.Windows.Forms.TextBox()
        Me.comboCaptureBandwidth = New System.Windows.Forms.ComboBox()
        Me.chkCreateFolder = New System.Windows.Forms.CheckBox()
        Me.chkTimeStamp = New System.Windows.Forms.CheckBox()
        Me.chkPreamp = New System.Windows.Forms.CheckBox()
        Me.comboRaptorOutputPort = New System.Windows.Forms.ComboBox()
        Me.bttnHelp = New System.Windows.Forms.Button()
        Me.bttnReset = New System.Windows.Forms.Button()
        Me.bttnInformation = New System.Windows.Forms.Button()
        Me.updnCaptureTime = New System.Windows.Forms.NumericUpDown()
        Me.bttnStreamIQ = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.txtCenterFreq = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.bttnDownloadSettings = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.updnReferenceLevel = New System.Windows.Forms.NumericUpDown()
        Me.chkAutoAttenuation = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.updnAttenuation = New System.Windows.Forms.NumericUpDown()
        Me.bttnCleanUpOutputFolder = New System.Windows.Forms.Button()
        Me.bttnOpenOutputFolder = New System.Windows.Forms.Button()
        Me.bttnConnectAnalyzer = New System.Windows.Forms.Button()
        Me.bttnBenchmark = New System.Windows.Forms.Button()
        Me.bttnCloseApplication = New System.Windows.Forms.Button()
        Me.bttnMinimizeApplication = New System.Windows.Forms.Button()
        Me.updnCaptureBytes = New System.Windows.Forms.NumericUpDown()
        Me.comboCaptureBitDepth = New System.Windows.Forms.ComboBox()
        Me.comboOutputFormat = New System.Windows.Forms.ComboBox()
        Me.chkStopOnErrors = New System.Windows.Forms.CheckBox()
        Me.radioFreeRun = New System.Windows.Forms.RadioButton()
        Me.radioCaptureTime = New System.Windows.Forms.RadioButton()
        Me.radioCaptureBytes = New System.Windows.Forms.RadioButton()
        Me.chkContinuousFileSize = New System.Windows.Forms.CheckBox()
        Me.lblOutputFile = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblStreamStatus = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.comboHostname = New System.Windows.Forms.ComboBox()
        Me.lblPCIeStatus = New System.Windows.Forms.Button()
        Me.lblFreqUnits = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.bttnOutputFolder = New System.Windows.Forms.Button()
        Me.lblPort = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblSampleRate = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblAttenuationUnits = New System.Windows.Forms.Label()
        Me.pnlMainUI = New System.Windows.Forms.Panel()
        Me.lblSPAModel = New System.Windows.Forms.Label()
        Me.pbDownloading = New System.Windows.Forms.ProgressBar()
        Me.lnkErrorDetails = New System.Windows.Forms.LinkLabel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.pnlTitleBar = New System.Windows.Forms.Panel()
        Me.lblTitleBar = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.updnCaptureTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.updnReferenceLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.updnAttenuation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.updnCaptureBytes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.pnlMainUI.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.pnlTitleBar.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.GripMargin = New System.Windows.Forms.Padding(0)
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(0, 16)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblRemaining, Me.lblTracePerSecond, Me.lblElapsed, Me.lblFreeSpace})
        Me.StatusStrip1.Location = New System.Drawing.Point(2, 399)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 16, 0)
        Me.StatusStrip1.ShowItemToolTips = True
        Me.StatusStrip1.Size = New System.Drawing.Size(481, 26)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lblRemaining
        '
        Me.lblRemaining.AutoSize = False
        Me.lblRemaining.BackColor = System.Drawing.SystemColors.Control
        Me.lblRemaining.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.lblRemaining.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.lblRemaining.Name = "lblRemaining"
        Me.lblRemaining.Size = New System.Drawing.Size(128, 21)
        Me.lblRemaining.Text = "Bytes: ... "
        Me.lblRemaining.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblRemaining.ToolTipText = "Total number of bytes transferred in the most recent data stream."
        '
        'lblTracePerSecond
        '
        Me.lblTracePerSecond.AutoSize = False
        Me.lblTracePerSecond.BackColor = System.Drawing.SystemColors.Control
        Me.lblTracePerSecond.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.lblTracePerSecond.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.lblTracePerSecond.Name = "lblTracePerSecond"
        Me.lblTracePerSecond.Size = New System.Drawing.Size(146, 21)
        Me.lblTracePerSecond.Text = "Rate: ... "
        Me.lblTracePerSecond.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTracePerSecond.ToolTipText = "Overall transfer rate of the most recent data stream."
        '
        'lblElapsed
        '
        Me.lblElapsed.AutoSize = False
        Me.lblElapsed.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.lblElapsed.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.lblElapsed.Name = "lblElapsed"
        Me.lblElapsed.Size = New System.Drawing.Size(120, 21)
        Me.lblElapsed.Text = "Elapsed: ..."
        Me.lblElapsed.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblElapsed.ToolTipText = "Elapsed time for the most recent transfer stream."
        '
        'lblFreeSpace
        '
        Me.lblFreeSpace.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.lblFreeSpace.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.lblFreeSpace.Name = "lblFreeSpace"
        Me.lblFreeSpace.Size = New System.Drawing.Size(70, 21)
        Me.lblFreeSpace.Spring = True
        Me.lblFreeSpace.Text = "..."
        Me.lblFreeSpace.ToolTipText = "Free disk space on the output folder path."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 198)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(107, 15)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Capture Bit Depth:"
        Me.ToolTip1.SetToolTip(Me.Label4, "Select the number of bits for the IQ values.")
        '
        'txtOutputFolder
        '
        Me.txtOutputFolder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOutputFolder.Location = New System.Drawing.Point(139, 247)
        Me.txtOutputFolder.Name = "txtOutputFolder"
        Me.txtOutputFolder.Size = New System.Drawing.Size(307, 21)
        Me.txtOutputFolder.TabIndex = 23
        Me.ToolTip1.SetToolTip(Me.txtOutputFolder, "Folder where IQ files are stored.  If you check the optiion to create new subfold" &
        "ers, then IQ files will be in a folder under this one.")
        '
        'comboCaptureBandwidth
        '
        Me.comboCaptureBandwidth.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.comboCaptureBandwidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboCaptureBandwidth.FormattingEnabled = True
        Me.comboCaptureBandwidth.Location = New System.Drawing.Point(139, 117)
        Me.comboCaptureBandwidth.Name = "comboCaptureBandwidth"
        Me.comboCaptureBandwidth.Size = New System.Drawing.Size(138, 22)
        Me.comboCaptureBandwidth.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.comboCaptureBandwidth, "Select the IQ capture bandwidth.  The available options depend on the type of ana" &
        "lyzer in use.")
        '
        'chkCreateFolder
        '
        Me.chkCreateFolder.AutoSize = True
        Me.chkCreateFolder.Location = New System.Drawing.Point(346, 223)
        Me.chkCreateFolder.Name = "chkCreateFolder"
        Me.chkCreateFolder.Size = New System.Drawing.Size(119, 19)
        Me.chkCreateFolder.TabIndex = 30
        Me.chkCreateFolder.Text = "Create Subfolder"
        Me.ToolTip1.SetToolTip(Me.chkCreateFolder, "Will cause a subfolder to be created to hold the IQ files for each Series of capt" &
        "ures.")
        Me.chkCreateFolder.UseVisualStyleBackColor = True
        '
        'chkTimeStamp
        '
        Me.chkTimeStamp.AutoSize = True
        Me.chkTimeStamp.Location = New System.Drawing.Point(346, 197)
        Me.chkTimeStamp.Name = "chkTimeStamp"
        Me.chkTimeStamp.Size = New System.Drawing.Size(93, 19)
        Me.chkTimeStamp.TabIndex = 29
        Me.chkTimeStamp.Text = "Time Stamp"
        Me.ToolTip1.SetToolTip(Me.chkTimeStamp, "Include time stamps in the IQ data. This may reduce the bit-depth by one bit.")
        Me.chkTimeStamp.UseVisualStyleBackColor = True
        '
        'chkPreamp
        '
        Me.chkPreamp.AutoSize = True
        Me.chkPreamp.Location = New System.Drawing.Point(346, 145)
        Me.chkPreamp.Name = "chkPreamp"
        Me.chkPreamp.Size = New System.Drawing.Size(100, 19)
        Me.chkPreamp.TabIndex = 27
        Me.chkPreamp.Text = "Preamp state"
        Me.ToolTip1.SetToolTip(Me.chkPreamp, "Turn On/Off the preamp on the spectrum analyzer. This may be overridden by the a" &
        "nalyzer firmware if the power is too high.")
        Me.chkPreamp.UseVisualStyleBackColor = True
        '
        'comboRaptorOutputPort
        '
        Me.comboRaptorOutputPort.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.comboRaptorOutputPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboRaptorOutputPort.FormattingEnabled = True
        Me.comboRaptorOutputPort.Location = New System.Drawing.Point(139, 65)
        Me.comboRaptorOutputPort.Name = "comboRaptorOutputPort"
        Me.comboRaptorOutputPort.Size = New System.Drawing.Size(138, 22)
        Me.comboRaptorOutputPort.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.comboRaptorOutputPort, "Select the connection mode:  Ethernet or PCIe")
        '
        'bttnHelp
        '
        Me.bttnHelp.Font = New System.Drawing.Font("Verdana", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bttnHelp.ForeColor = System.Drawing.Color.Green
        Me.bttnHelp.Image = CType(resources.GetObject("bttnHelp.Image"), System.Drawing.Image)
        Me.bttnHelp.Location = New System.Drawing.Point(355, 3)
        Me.bttnHelp.Name = "bttnHelp"
        Me.bttnHelp.Size = New System.Drawing.Size(31, 28)
        Me.bttnHelp.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.bttnHelp, "Program help ")
        Me.bttnHelp.UseVisualStyleBackColor = True
        '
        'bttnReset
        '
        Me.bttnReset.Font = New System.Drawing.Font("Verdana", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bttnReset.ForeColor = System.Drawing.Color.Green
        Me.bttnReset.Image = CType(resources.GetObject("bttnReset.Image"), System.Drawing.Image)
        Me.bttnReset.Location = New System.Drawing.Point(322, 3)
        Me.bttnReset.Name = "bttnReset"
        Me.bttnReset.Size = New System.Drawing.Size(31, 28)
        Me.bttnReset.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.bttnReset, "Reset spectrum analyzer to factory defaults")
        Me.bttnReset.UseVisualStyleBackColor = True
        '
        'bttnInformation
        '
        Me.bttnInformation.Font = New System.Drawing.Font("Verdana", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bttnInformation.ForeColor = System.Drawing.Color.Green
        Me.bttnInformation.Image = CType(resources.GetObject("bttnInformation.Image"), System.Drawing.Image)
        Me.bttnInformation.Location = New System.Drawing.Point(3, 3)
        Me.bttnInformation.Name = "bttnInformation"
        Me.bttnInformation.Size = New System.Drawing.Size(31, 28)
        Me.bttnInformation.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.bttnInformation, "Spectrum analyzer information")
        Me.bttnInformation.UseVisualStyleBackColor = True
        '
        'updnCaptureTime
        '
        Me.updnCaptureTime.Enabled = False
        Me.updnCaptureTime.Location = New System.Drawing.Point(381, 20)
        Me.updnCaptureTime.Maximum = New Decimal(New Integer() {3600, 0, 0, 0})
        Me.updnCaptureTime.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.updnCaptureTime.Name = "updnCaptureTime"
        Me.updnCaptureTime.Size = New System.Drawing.Size(47, 21)
        Me.updnCaptureTime.TabIndex = 5
        Me.updnCaptureTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.updnCaptureTime, "The number of seconds to capture IQ data.")
        Me.updnCaptureTime.Value = New Decimal(New Integer() {3600, 0, 0, 0})
        '
        'bttnStreamIQ
        '
        Me.bttnStreamIQ.Enabled = False
        Me.bttnStreamIQ.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bttnStreamIQ.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bttnStreamIQ.ImageKey = "Play"
        Me.bttnStreamIQ.ImageList = Me.ImageList1
        Me.bttnStreamIQ.Location = New System.Drawing.Point(67, 3)
        Me.bttnStreamIQ.Margin = New System.Windows.Forms.Padding(9, 3, 3, 3)
        Me.bttnStreamIQ.Name = "bttnStreamIQ"
        Me.bttnStreamIQ.Padding = New System.Windows.Forms.Padding(9, 0, 0, 0)
        Me.bttnStreamIQ.Size = New System.Drawing.Size(158, 29)
        Me.bttnStreamIQ.TabIndex = 2
        Me.bttnStreamIQ.Text = "  Stream IQ Data"
        Me.bttnStreamIQ.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.bttnStreamIQ, "Press to begin streaming IQ data to disk file.")
        Me.bttnStreamIQ.UseVisualStyleBackColor = True
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Green LED")
        Me.ImageList1.Images.SetKeyName(1, "LED off")
        Me.ImageList1.Images.SetKeyName(2, "Yellow LED")
        Me.ImageList1.Images.SetKeyName(3, "Maximize")
        Me.ImageList1.Images.SetKeyName(4, "Minimize")
        Me.ImageList1.Images.SetKeyName(5, "Restore")
        Me.ImageList1.Images.SetKeyName(6, "Play")
        Me.ImageList1.Images.SetKeyName(7, "Stop")
        Me.ImageList1.Images.SetKeyName(8, "Wait")
        Me.ImageList1.Images.SetKeyName(9, "Red LED")
        '
        'txtCenterFreq
        '
        Me.txtCenterFreq.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCenterFreq.Location = New System.Drawing.Point(3, 2)
        Me.txtCenterFreq.Name = "txtCenterFreq"
        Me.txtCenterFreq.Size = New System.Drawing.Size(93, 14)
        Me.txtCenterFreq.TabIndex = 0
        Me.txtCenterFreq.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtCenterFreq, "Enter the Center Frequency for IQ capture." & Global.Microsoft.VisualBasic.ChrW(13) & "Press 'G', 'M', or 'K' to set the units.")
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(9, 224)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 15)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "Output Format:"
        Me.ToolTip1.SetToolTip(Me.Label8, "Select the number of bits for the IQ values.")
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(9, 250)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(84, 15)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "Output Folder:"
        Me.ToolTip1.SetToolTip(Me.Label10, "Select the number of bits for the IQ values.")
        '
        'bttnDownloadSettings
        '
        Me.bttnDownloadSettings.Font = New System.Drawing.Font("Verdana", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bttnDownloadSettings.ForeColor = System.Drawing.Color.Green
        Me.bttnDownloadSettings.Image = CType(resources.GetObject("bttnDownloadSettings.Image"), System.Drawing.Image)
        Me.bttnDownloadSettings.Location = New System.Drawing.Point(34, 3)
        Me.bttnDownloadSettings.Margin = New System.Windows.Forms.Padding(3, 3, 9, 3)
        Me.bttnDownloadSettings.Name = "bttnDownloadSettings"
        Me.bttnDownloadSettings.Size = New System.Drawing.Size(31, 28)
        Me.bttnDownloadSettings.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.bttnDownloadSettings, "Download capture settings from Spectrum Analyzer")
        Me.bttnDownloadSettings.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 146)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(99, 15)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Reference Level:"
        Me.ToolTip1.SetToolTip(Me.Label5, "Select the number of bits for the IQ values.")
        '
        'updnReferenceLevel
        '
        Me.updnReferenceLevel.Location = New System.Drawing.Point(139, 144)
        Me.updnReferenceLevel.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.updnReferenceLevel.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.updnReferenceLevel.Name = "updnReferenceLevel"
        Me.updnReferenceLevel.Size = New System.Drawing.Size(91, 21)
        Me.updnReferenceLevel.TabIndex = 13
        Me.updnReferenceLevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.updnReferenceLevel, "Reference level to set on Spectrum Analyzer")
        Me.updnReferenceLevel.Value = New Decimal(New Integer() {40, 0, 0, -2147483648})
        '
        'chkAutoAttenuation
        '
        Me.chkAutoAttenuation.AutoSize = True
        Me.chkAutoAttenuation.Location = New System.Drawing.Point(346, 171)
        Me.chkAutoAttenuation.Name = "chkAutoAttenuation"
        Me.chkAutoAttenuation.Size = New System.Drawing.Size(115, 19)
        Me.chkAutoAttenuation.TabIndex = 28
        Me.chkAutoAttenuation.Text = "Auto-Attenuation"
        Me.ToolTip1.SetToolTip(Me.chkAutoAttenuation, "Turn On/Off Auto-attenuation on the spectrum analyzer.")
        Me.chkAutoAttenuation.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(9, 172)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(71, 15)
        Me.Label15.TabIndex = 15
        Me.Label15.Text = "Attenuation:"
        Me.ToolTip1.SetToolTip(Me.Label15, "Select the number of bits for the IQ values.")
        '
        'updnAttenuation
        '
        Me.updnAttenuation.Location = New System.Drawing.Point(139, 170)
        Me.updnAttenuation.Maximum = New Decimal(New Integer() {65, 0, 0, 0})
        Me.updnAttenuation.Name = "updnAttenuation"
        Me.updnAttenuation.Size = New System.Drawing.Size(91, 21)
        Me.updnAttenuation.TabIndex = 16
        Me.updnAttenuation.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.updnAttenuation, "Attenuation setting on spectrum analyzer")
        '
        'bttnCleanUpOutputFolder
        '
        Me.bttnCleanUpOutputFolder.Font = New System.Drawing.Font("Verdana", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bttnCleanUpOutputFolder.ForeColor = System.Drawing.Color.Green
        Me.bttnCleanUpOutputFolder.Image = CType(resources.GetObject("bttnCleanUpOutputFolder.Image"), System.Drawing.Image)
        Me.bttnCleanUpOutputFolder.Location = New System.Drawing.Point(258, 3)
        Me.bttnCleanUpOutputFolder.Name = "bttnCleanUpOutputFolder"
        Me.bttnCleanUpOutputFolder.Size = New System.Drawing.Size(31, 28)
        Me.bttnCleanUpOutputFolder.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.bttnCleanUpOutputFolder, "Cleanup folder system - Delete all files in output folder.")
        Me.bttnCleanUpOutputFolder.UseVisualStyleBackColor = True
        '
        'bttnOpenOutputFolder
        '
        Me.bttnOpenOutputFolder.Font = New System.Drawing.Font("Verdana", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bttnOpenOutputFolder.ForeColor = System.Drawing.Color.Green
        Me.bttnOpenOutputFolder.Image = CType(resources.GetObject("bttnOpenOutputFolder.Image"), System.Drawing.Image)
        Me.bttnOpenOutputFolder.Location = New System.Drawing.Point(227, 3)
        Me.bttnOpenOutputFolder.Name = "bttnOpenOutputFolder"
        Me.bttnOpenOutputFolder.Size = New System.Drawing.Size(31, 28)
        Me.bttnOpenOutputFolder.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.bttnOpenOutputFolder, "Open output folder for browsing")
        Me.bttnOpenOutputFolder.UseVisualStyleBackColor = True
        '
        'bttnConnectAnalyzer
        '
        Me.bttnConnectAnalyzer.FlatAppearance.BorderSize = 0
        Me.bttnConnectAnalyzer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bttnConnectAnalyzer.Font = New System.Drawing.Font("Verdana", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bttnConnectAnalyzer.ForeColor = System.Drawing.Color.Green
        Me.bttnConnectAnalyzer.ImageKey = "LED off"
        Me.bttnConnectAnalyzer.ImageList = Me.ImageList1
        Me.bttnConnectAnalyzer.Location = New System.Drawing.Point(8, 36)
        Me.bttnConnectAnalyzer.Name = "bttnConnectAnalyzer"
        Me.bttnConnectAnalyzer.Size = New System.Drawing.Size(30, 27)
        Me.bttnConnectAnalyzer.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.bttnConnectAnalyzer, "Spectrum analyzer connection status")
        Me.bttnConnectAnalyzer.UseVisualStyleBackColor = True
        '
        'bttnBenchmark
        '
        Me.bttnBenchmark.Font = New System.Drawing.Font("Verdana", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bttnBenchmark.ForeColor = System.Drawing.Color.Green
        Me.bttnBenchmark.Image = CType(resources.GetObject("bttnBenchmark.Image"), System.Drawing.Image)
        Me.bttnBenchmark.Location = New System.Drawing.Point(291, 3)
        Me.bttnBenchmark.Name = "bttnBenchmark"
        Me.bttnBenchmark.Size = New System.Drawing.Size(31, 28)
        Me.bttnBenchmark.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.bttnBenchmark, "Benchmark and optimize transfer parameters")
        Me.bttnBenchmark.UseVisualStyleBackColor = True
        '
        'bttnCloseApplication
        '
        Me.bttnCloseApplication.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bttnCloseApplication.FlatAppearance.BorderSize = 0
        Me.bttnCloseApplication.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Green
        Me.bttnCloseApplication.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.bttnCloseApplication.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bttnCloseApplication.Image = CType(resources.GetObject("bttnCloseApplication.Image"), System.Drawing.Image)
        Me.bttnCloseApplication.Location = New System.Drawing.Point(453, -3)
        Me.bttnCloseApplication.Name = "bttnCloseApplication"
        Me.bttnCloseApplication.Size = New System.Drawing.Size(27, 24)
        Me.bttnCloseApplication.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.bttnCloseApplication, "Close application")
        Me.bttnCloseApplication.UseVisualStyleBackColor = True
        '
        'bttnMinimizeApplication
        '
        Me.bttnMinimizeApplication.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bttnMinimizeApplication.FlatAppearance.BorderSize = 0
        Me.bttnMinimizeApplication.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Green
        Me.bttnMinimizeApplication.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.bttnMinimizeApplication.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bttnMinimizeApplication.Image = CType(resources.GetObject("bttnMinimizeApplication.Image"), System.Drawing.Image)
        Me.bttnMinimizeApplication.Location = New System.Drawing.Point(423, -3)
        Me.bttnMinimizeApplication.Name = "bttnMinimizeApplication"
        Me.bttnMinimizeApplication.Size = New System.Drawing.Size(27, 24)
        Me.bttnMinimizeApplication.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.bttnMinimizeApplication, "Minimize applicaiton window")
        Me.bttnMinimizeApplication.UseVisualStyleBackColor = True
        '
        'updnCaptureBytes
        '
        Me.updnCaptureBytes.DecimalPlaces = 1
        Me.updnCaptureBytes.Enabled = False
        Me.updnCaptureBytes.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.updnCaptureBytes.Location = New System.Drawing.Point(185, 20)
        Me.updnCaptureBytes.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.updnCaptureBytes.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.updnCaptureBytes.Name = "updnCaptureBytes"
        Me.updnCaptureBytes.Size = New System.Drawing.Size(56, 21)
        Me.updnCaptureBytes.TabIndex = 2
        Me.updnCaptureBytes.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.updnCaptureBytes, "When an IQ file reaches this size, a new file will be created in the same folder." &
        "  Because downloads come in chunks, the actual file size will be larger.")
        Me.updnCaptureBytes.Value = New Decimal(New Integer() {2000, 0, 0, 0})
        '
        'comboCaptureBitDepth
        '
        Me.comboCaptureBitDepth.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.comboCaptureBitDepth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboCaptureBitDepth.FormattingEnabled = True
        Me.comboCaptureBitDepth.Location = New System.Drawing.Point(139, 195)
        Me.comboCaptureBitDepth.Name = "comboCaptureBitDepth"
        Me.comboCaptureBitDepth.Size = New System.Drawing.Size(138, 22)
        Me.comboCaptureBitDepth.TabIndex = 19
        Me.ToolTip1.SetToolTip(Me.comboCaptureBitDepth, "Capture bit-depth.")
        '
        'comboOutputFormat
        '
        Me.comboOutputFormat.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.comboOutputFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboOutputFormat.FormattingEnabled = True
        Me.comboOutputFormat.Items.AddRange(New Object() {"Raw IQ (DGZ)", "Binary IQ (biq)"})
        Me.comboOutputFormat.Location = New System.Drawing.Point(139, 221)
        Me.comboOutputFormat.Name = "comboOutputFormat"
        Me.comboOutputFormat.Size = New System.Drawing.Size(138, 22)
        Me.comboOutputFormat.TabIndex = 21
        Me.ToolTip1.SetToolTip(Me.comboOutputFormat, "Output file format.")
        '
        'chkStopOnErrors
        '
        Me.chkStopOnErrors.AutoSize = True
        Me.chkStopOnErrors.Checked = True
        Me.chkStopOnErrors.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkStopOnErrors.Location = New System.Drawing.Point(346, 93)
        Me.chkStopOnErrors.Name = "chkStopOnErrors"
        Me.chkStopOnErrors.Size = New System.Drawing.Size(120, 19)
        Me.chkStopOnErrors.TabIndex = 26
        Me.chkStopOnErrors.Text = "Stop on All Errors"
        Me.ToolTip1.SetToolTip(Me.chkStopOnErrors, "If clear, data collection will continue even if errors are detected in the data s" &
        "tream.")
        Me.chkStopOnErrors.UseVisualStyleBackColor = True
        '
        'radioFreeRun
        '
        Me.radioFreeRun.AutoSize = True
        Me.radioFreeRun.Checked = True
        Me.radioFreeRun.Location = New System.Drawing.Point(9, 20)
        Me.radioFreeRun.Name = "radioFreeRun"
        Me.radioFreeRun.Size = New System.Drawing.Size(76, 19)
        Me.radioFreeRun.TabIndex = 0
        Me.radioFreeRun.TabStop = True
        Me.radioFreeRun.Text = "Free Run"
        Me.ToolTip1.SetToolTip(Me.radioFreeRun, "When selected, data transfer is controlled by the user selecting 'Start' and 'Sto" &
        "p', or until the selected hard drive fills up.")
        Me.radioFreeRun.UseVisualStyleBackColor = True
        '
        'radioCaptureTime
        '
        Me.radioCaptureTime.AutoSize = True
        Me.radioCaptureTime.Location = New System.Drawing.Point(296, 20)
        Me.radioCaptureTime.Name = "radioCaptureTime"
        Me.radioCaptureTime.Size = New System.Drawing.Size(82, 19)
        Me.radioCaptureTime.TabIndex = 4
        Me.radioCaptureTime.Text = "Run Time:"
        Me.ToolTip1.SetToolTip(Me.radioCaptureTime, "When selected, the I/Q data stream will continue for the selected total collectio" &
        "n time.")
        Me.radioCaptureTime.UseVisualStyleBackColor = True
        '
        'radioCaptureBytes
        '
        Me.radioCaptureBytes.AutoSize = True
        Me.radioCaptureBytes.Location = New System.Drawing.Point(108, 20)
        Me.radioCaptureBytes.Name = "radioCaptureBytes"
        Me.radioCaptureBytes.Size = New System.Drawing.Size(74, 19)
        Me.radioCaptureBytes.TabIndex = 1
        Me.radioCaptureBytes.Text = "File Size:"
        Me.ToolTip1.SetToolTip(Me.radioCaptureBytes, "When selected, the I/Q data stream will continue until the desgnated file size is" &
        " reached.")
        Me.radioCaptureBytes.UseVisualStyleBackColor = True
        '
        'chkContinuousFileSize
        '
        Me.chkContinuousFileSize.AutoSize = True
        Me.chkContinuousFileSize.Enabled = False
        Me.chkContinuousFileSize.Location = New System.Drawing.Point(346, 67)
        Me.chkContinuousFileSize.Name = "chkContinuousFileSize"
        Me.chkContinuousFileSize.Size = New System.Drawing.Size(123, 19)
        Me.chkContinuousFileSize.TabIndex = 25
        Me.chkContinuousFileSize.Text = "Continuous Mode"
        Me.ToolTip1.SetToolTip(Me.chkContinuousFileSize, "If checked, data collection will continue, creating a series of output files, unt" &
        "il stopped by the user.")
        Me.chkContinuousFileSize.UseVisualStyleBackColor = True
        '
        'lblOutputFile
        '
        Me.lblOutputFile.BackColor = System.Drawing.SystemColors.Control
        Me.lblOutputFile.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblOutputFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOutputFile.ForeColor = System.Drawing.Color.Black
        Me.lblOutputFile.Location = New System.Drawing.Point(139, 272)
        Me.lblOutputFile.Margin = New System.Windows.Forms.Padding(12, 0, 3, 0)
        Me.lblOutputFile.Name = "lblOutputFile"
        Me.lblOutputFile.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me.lblOutputFile.Size = New System.Drawing.Size(333, 21)
        Me.lblOutputFile.TabIndex = 32
        Me.lblOutputFile.Tag = "Output File:  "
        Me.lblOutputFile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblOutputFile, "Output file for most recent I/Q data stream")
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 351)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 15)
        Me.Label7.TabIndex = 34
        Me.Label7.Text = "Stream Status:"
        Me.ToolTip1.SetToolTip(Me.Label7, "Select the number of bits for the IQ values.")
        '
        'lblStreamStatus
        '
        Me.lblStreamStatus.Location = New System.Drawing.Point(99, 351)
        Me.lblStreamStatus.Name = "lblStreamStatus"
        Me.lblStreamStatus.Size = New System.Drawing.Size(261, 15)
        Me.lblStreamStatus.TabIndex = 35
        Me.lblStreamStatus.Text = "..."
        Me.ToolTip1.SetToolTip(Me.lblStreamStatus, "Select the number of bits for the IQ values.")
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(9, 276)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(69, 15)
        Me.Label12.TabIndex = 31
        Me.Label12.Text = "Output File:"
        Me.ToolTip1.SetToolTip(Me.Label12, "Select the number of bits for the IQ values.")
        '
        'comboHostname
        '
        Me.comboHostname.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.comboHostname.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.comboHostname.FormattingEnabled = True
        Me.comboHostname.Location = New System.Drawing.Point(139, 38)
        Me.comboHostname.Name = "comboHostname"
        Me.comboHostname.Size = New System.Drawing.Size(221, 23)
        Me.comboHostname.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.comboHostname, "Select the connection mode:  Ethernet or PCIe")
        '
        'lblPCIeStatus
        '
        Me.lblPCIeStatus.FlatAppearance.BorderSize = 0
        Me.lblPCIeStatus.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblPCIeStatus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblPCIeStatus.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPCIeStatus.ForeColor = System.Drawing.Color.Black
        Me.lblPCIeStatus.Location = New System.Drawing.Point(427, 38)
        Me.lblPCIeStatus.Name = "lblPCIeStatus"
        Me.lblPCIeStatus.Size = New System.Drawing.Size(44, 21)
        Me.lblPCIeStatus.TabIndex = 4
        Me.lblPCIeStatus.Text = "PCIe"
        Me.ToolTip1.SetToolTip(Me.lblPCIeStatus, "Program help ")
        Me.lblPCIeStatus.UseVisualStyleBackColor = True
        Me.lblPCIeStatus.Visible = False
        '
        'lblFreqUnits
        '
        Me.lblFreqUnits.AutoSize = True
        Me.lblFreqUnits.Location = New System.Drawing.Point(99, 2)
        Me.lblFreqUnits.Name = "lblFreqUnits"
        Me.lblFreqUnits.Size = New System.Drawing.Size(30, 15)
        Me.lblFreqUnits.TabIndex = 1
        Me.lblFreqUnits.Text = "MHz"
        Me.ToolTip1.SetToolTip(Me.lblFreqUnits, "Press 'G', 'M', or 'K' to set units" & Global.Microsoft.VisualBasic.ChrW(13) & "when editing the frequency value.")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.ImageKey = "LED off"
        Me.Label1.Location = New System.Drawing.Point(38, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 15)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Analyzer URL:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 94)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(107, 15)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Center Frequency:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(115, 15)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Capture Bandwidth:"
        '
        'bttnOutputFolder
        '
        Me.bttnOutputFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bttnOutputFolder.Image = CType(resources.GetObject("bttnOutputFolder.Image"), System.Drawing.Image)
        Me.bttnOutputFolder.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bttnOutputFolder.Location = New System.Drawing.Point(447, 246)
        Me.bttnOutputFolder.Name = "bttnOutputFolder"
        Me.bttnOutputFolder.Size = New System.Drawing.Size(25, 24)
        Me.bttnOutputFolder.TabIndex = 24
        Me.bttnOutputFolder.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bttnOutputFolder.UseVisualStyleBackColor = True
        '
        'lblPort
        '
        Me.lblPort.AutoSize = True
        Me.lblPort.Location = New System.Drawing.Point(9, 68)
        Me.lblPort.Name = "lblPort"
        Me.lblPort.Size = New System.Drawing.Size(92, 15)
        Me.lblPort.TabIndex = 5
        Me.lblPort.Text = "Streaming Port:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(431, 22)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(30, 15)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "sec."
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblFreqUnits)
        Me.Panel1.Controls.Add(Me.txtCenterFreq)
        Me.Panel1.Location = New System.Drawing.Point(139, 91)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(138, 22)
        Me.Panel1.TabIndex = 8
        '
        'lblSampleRate
        '
        Me.lblSampleRate.AutoSize = True
        Me.lblSampleRate.ForeColor = System.Drawing.Color.Black
        Me.lblSampleRate.Location = New System.Drawing.Point(283, 120)
        Me.lblSampleRate.Name = "lblSampleRate"
        Me.lblSampleRate.Size = New System.Drawing.Size(85, 15)
        Me.lblSampleRate.TabIndex = 11
        Me.lblSampleRate.Text = "(Sample rate:)"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(237, 146)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(33, 15)
        Me.Label14.TabIndex = 14
        Me.Label14.Text = "dBm"
        '
        'lblAttenuationUnits
        '
        Me.lblAttenuationUnits.AutoSize = True
        Me.lblAttenuationUnits.Location = New System.Drawing.Point(236, 172)
        Me.lblAttenuationUnits.Name = "lblAttenuationUnits"
        Me.lblAttenuationUnits.Size = New System.Drawing.Size(22, 15)
        Me.lblAttenuationUnits.TabIndex = 17
        Me.lblAttenuationUnits.Text = "dB"
        '
        'pnlMainUI
        '
        Me.pnlMainUI.BackColor = System.Drawing.SystemColors.Control
        Me.pnlMainUI.Controls.Add(Me.lblPCIeStatus)
        Me.pnlMainUI.Controls.Add(Me.comboHostname)
        Me.pnlMainUI.Controls.Add(Me.lblSPAModel)
        Me.pnlMainUI.Controls.Add(Me.pbDownloading)
        Me.pnlMainUI.Controls.Add(Me.Label12)
        Me.pnlMainUI.Controls.Add(Me.lnkErrorDetails)
        Me.pnlMainUI.Controls.Add(Me.lblStreamStatus)
        Me.pnlMainUI.Controls.Add(Me.lblOutputFile)
        Me.pnlMainUI.Controls.Add(Me.Label7)
        Me.pnlMainUI.Controls.Add(Me.chkStopOnErrors)
        Me.pnlMainUI.Controls.Add(Me.GroupBox1)
        Me.pnlMainUI.Controls.Add(Me.bttnConnectAnalyzer)
        Me.pnlMainUI.Controls.Add(Me.chkContinuousFileSize)
        Me.pnlMainUI.Controls.Add(Me.updnAttenuation)
        Me.pnlMainUI.Controls.Add(Me.lblAttenuationUnits)
        Me.pnlMainUI.Controls.Add(Me.Label15)
        Me.pnlMainUI.Controls.Add(Me.comboRaptorOutputPort)
        Me.pnlMainUI.Controls.Add(Me.chkPreamp)
        Me.pnlMainUI.Controls.Add(Me.chkAutoAttenuation)
        Me.pnlMainUI.Controls.Add(Me.chkTimeStamp)
        Me.pnlMainUI.Controls.Add(Me.updnReferenceLevel)
        Me.pnlMainUI.Controls.Add(Me.Label2)
        Me.pnlMainUI.Controls.Add(Me.chkCreateFolder)
        Me.pnlMainUI.Controls.Add(Me.Label14)
        Me.pnlMainUI.Controls.Add(Me.Label3)
        Me.pnlMainUI.Controls.Add(Me.Label5)
        Me.pnlMainUI.Controls.Add(Me.Label4)
        Me.pnlMainUI.Controls.Add(Me.lblPort)
        Me.pnlMainUI.Controls.Add(Me.Panel1)
        Me.pnlMainUI.Controls.Add(Me.txtOutputFolder)
        Me.pnlMainUI.Controls.Add(Me.lblSampleRate)
        Me.pnlMainUI.Controls.Add(Me.Label8)
        Me.pnlMainUI.Controls.Add(Me.bttnOutputFolder)
        Me.pnlMainUI.Controls.Add(Me.comboCaptureBitDepth)
        Me.pnlMainUI.Controls.Add(Me.Label10)
        Me.pnlMainUI.Controls.Add(Me.comboOutputFormat)
        Me.pnlMainUI.Controls.Add(Me.comboCaptureBandwidth)
        Me.pnlMainUI.Controls.Add(Me.Label1)
        Me.pnlMainUI.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMainUI.Location = New System.Drawing.Point(2, 24)
        Me.pnlMainUI.Name = "pnlMainUI"
        Me.pnlMainUI.Size = New System.Drawing.Size(481, 375)
        Me.pnlMainUI.TabIndex = 3
        '
        'lblSPAModel
        '
        Me.lblSPAModel.AutoSize = True
        Me.lblSPAModel.ForeColor = System.Drawing.Color.Black
        Me.lblSPAModel.Location = New System.Drawing.Point(366, 42)
        Me.lblSPAModel.Name = "lblSPAModel"
        Me.lblSPAModel.Size = New System.Drawing.Size(59, 15)
        Me.lblSPAModel.TabIndex = 3
        Me.lblSPAModel.Text = "MS2090A"
        '
        'pbDownloading
        '
        Me.pbDownloading.BackColor = System.Drawing.SystemColors.Control
        Me.pbDownloading.Location = New System.Drawing.Point(8, 368)
        Me.pbDownloading.MarqueeAnimationSpeed = 25
        Me.pbDownloading.Name = "pbDownloading"
        Me.pbDownloading.Size = New System.Drawing.Size(465, 3)
        Me.pbDownloading.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pbDownloading.TabIndex = 37
        '
        'lnkErrorDetails
        '
        Me.lnkErrorDetails.AutoSize = True
        Me.lnkErrorDetails.Location = New System.Drawing.Point(366, 351)
        Me.lnkErrorDetails.Name = "lnkErrorDetails"
        Me.lnkErrorDetails.Size = New System.Drawing.Size(105, 15)
        Me.lnkErrorDetails.TabIndex = 36
        Me.lnkErrorDetails.TabStop = True
        Me.lnkErrorDetails.Text = "View Error Details"
        Me.lnkErrorDetails.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.updnCaptureBytes)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.radioFreeRun)
        Me.GroupBox1.Controls.Add(Me.radioCaptureTime)
        Me.GroupBox1.Controls.Add(Me.radioCaptureBytes)
        Me.GroupBox1.Controls.Add(Me.updnCaptureTime)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 298)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(462, 47)
        Me.GroupBox1.TabIndex = 33
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Run Length Control"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(245, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(24, 15)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "GB"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Controls.Add(Me.bttnBenchmark)
        Me.Panel2.Controls.Add(Me.bttnHelp)
        Me.Panel2.Controls.Add(Me.bttnReset)
        Me.Panel2.Controls.Add(Me.bttnCleanUpOutputFolder)
        Me.Panel2.Controls.Add(Me.bttnOpenOutputFolder)
        Me.Panel2.Controls.Add(Me.bttnStreamIQ)
        Me.Panel2.Controls.Add(Me.bttnDownloadSettings)
        Me.Panel2.Controls.Add(Me.bttnInformation)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(2, 24)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(481, 34)
        Me.Panel2.TabIndex = 0
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'pnlTitleBar
        '
        Me.pnlTitleBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.pnlTitleBar.Controls.Add(Me.bttnCloseApplication)
        Me.pnlTitleBar.Controls.Add(Me.bttnMinimizeApplication)
        Me.pnlTitleBar.Controls.Add(Me.lblTitleBar)
        Me.pnlTitleBar.Controls.Add(Me.PictureBox1)
        Me.pnlTitleBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTitleBar.Location = New System.Drawing.Point(2, 2)
        Me.pnlTitleBar.Name = "pnlTitleBar"
        Me.pnlTitleBar.Size = New System.Drawing.Size(481, 22)
        Me.pnlTitleBar.TabIndex = 1
        '
        'lblTitleBar
        '
        Me.lblTitleBar.AutoSize = True
        Me.lblTitleBar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitleBar.ForeColor = System.Drawing.Color.White
        Me.lblTitleBar.Location = New System.Drawing.Point(27, 3)
        Me.lblTitleBar.Name = "lblTitleBar"
        Me.lblTitleBar.Size = New System.Drawing.Size(120, 16)
        Me.lblTitleBar.TabIndex = 0
        Me.lblTitleBar.Text = "IQ Acquisition Tool"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Left
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(22, 22)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'frmIQStream
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(485, 427)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.pnlMainUI)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.pnlTitleBar)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(463, 374)
        Me.Name = "frmIQStream"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.Text = "IQ Acquisition Tool"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.updnCaptureTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.updnReferenceLevel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.updnAttenuation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.updnCaptureBytes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlMainUI.ResumeLayout(False)
        Me.pnlMainUI.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.pnlTitleBar.ResumeLayout(False)
        Me.pnlTitleBar.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
