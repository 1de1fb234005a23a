' Drives an IQ capture from a networked spectrum analyzer into files on disk, through a borderless
' Windows form. The host box and the Information and Connect buttons identify the analyzer with
' *IDN?, which sets ModelFamily and refills the bandwidth and bit depth lists. Download Settings
' copies the analyzer's settings into the form, and SetupIQStream sends them back before each
' capture. Stream IQ Data runs DMA_StartFileSave on the UI thread: for each file it sends
' MEAS:IQ:CAPT, starts RunStream on a worker thread, polls the growing file through Pause, then
' stops, aborts and writes a metadata file beside the data. The worker and the UI share
' boolStreaming and eStreamResult, and a second click on the Stream button, delivered while Pause
' pumps messages, is what ends a run.
Imports System.IO
Partial Public Class frmIQStream
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by bttnInformation_Click from the model in the *IDN? reply. FillCaptureLists,
    ''' SetupIQStream and the bandwidth handlers branch on it, so the lists and the commands sent
    ''' follow the last analyzer that answered.
    ''' </summary>
    Friend ModelFamily As Platforms
    Dim Length As Integer
    ''' <summary>
    ''' True while a file is being streamed. The worker thread in StreamDMAToFile clears it when
    ''' RunStream returns, and the polling loop in DMA_StartFileSave exits on that.
    ''' </summary>
    Dim boolStreaming As Boolean
    ''' <summary>
    ''' Set by the Stop click. It ends both the polling loop and the loop over files, and
    ''' StopStreaming clears it.
    ''' </summary>
    Dim boolStopStreaming As Boolean
    Dim CurrentFolder As String
    ''' <summary>
    ''' The spin box value seen on the last change, so that updnCaptureBytes_ValueChanged can tell a
    ''' value stepping up onto a decade boundary from one stepping down onto it.
    ''' </summary>
    Dim PrevUpDnCaptureBytesValue As Decimal
    Dim MouseMovement As MouseMovements
    ''' <summary>
    ''' Form bounds and cursor screen position captured on a title bar mouse down. The drag moves
    ''' the form by the cursor's offset from this point.
    ''' </summary>
    Dim FormLocation As Rectangle
    Dim MouseDwnScreen As Point
    ''' <summary>
    ''' Set whenever the host text is edited and cleared after a check, so that choosing from the
    ''' list re-checks the analyzer only after an edit.
    ''' </summary>
    Dim comboHostnameModified As Boolean
    Friend SPA_Model As String = ""
    ''' <summary>
    ''' List position of the chosen bit depth, cast to Sam.BitDepth. SetupIQStream uses it as the
    ''' index into its I8 to F32 table, so DMA_StartFileSave must set it before SetupIQStream runs.
    ''' </summary>
    Friend Capturebits As Sam.BitDepth
    ''' <summary>
    ''' Result of the last RunStream call, written by the worker thread. UpdateStreamStatus shows
    ''' its name when it is not QPCIe_SUCCESS.
    ''' </summary>
    Dim eStreamResult As T_QPCIe_ReturnCodes

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents radioCaptureTime As System.Windows.Forms.RadioButton
    Friend WithEvents chkContinuousFileSize As System.Windows.Forms.CheckBox
    Friend WithEvents updnCaptureBytes As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkStopOnErrors As System.Windows.Forms.CheckBox
    Friend WithEvents lblElapsed As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents pbDownloading As System.Windows.Forms.ProgressBar
    Friend WithEvents comboHostname As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Runs the whole capture on the UI thread and returns only when the run ends, putting the
    ''' Stream button back to Play on each way out. Every wait goes through Pause or DoEvents, so
    ''' clicks such as Stop are handled while this method is still running.
    ''' </summary>
    Private Sub DMA_StartFileSave()
        Dim strCaptureFolder As String
        strCaptureFolder = Me.txtOutputFolder.Text.Trim
        Try
            ' Creating the folder up front turns a bad or protected path into a message before
            ' anything is sent to the analyzer.
            If Not System.IO.Directory.Exists(strCaptureFolder) Then
                System.IO.Directory.CreateDirectory(strCaptureFolder)
            End If
        Catch ex As Exception
            MsgBox("Cannot create the specified folder." & vbCr & "Permission is denied.", MsgBoxStyle.Critical, Application.ProductName)
            Me.bttnStreamIQ.BackColor = Me.BackColor
            Me.bttnStreamIQ.Text = "  Stream IQ Data"
            Me.bttnStreamIQ.ImageKey = "Play"
            Me.bttnStreamIQ.Enabled = True
            boolStreaming = False
            Exit Sub
        End Try

        Dim objStopWatch As New System.Diagnostics.Stopwatch()
        Dim strBitDepth As String
        ' Keeps the first word of the list text, so "16 Bits" gives "16" and "32 Bits Float" gives
        ' "32".
        strBitDepth = Me.comboCaptureBitDepth.Text.Split(" "c)(0).Trim
        If Me.radioCaptureTime.Checked = True Then
            Dim iBitDepth As Integer
            iBitDepth = 8
            Integer.TryParse(strBitDepth, iBitDepth)

            ' Bytes per second as the code counts them: samples per second times bit depth over 4.
            ' The capture cannot be shorter than one 4,194,304 byte packet. For example, 1,000,000
            ' samples a second at 8 bits is 2,000,000 bytes a second, and Ceiling(4194304 /
            ' 2000000) gives 3 seconds.
            Dim iSampleBytes As Double = SamplesPerSecond * iBitDepth / 4.0F
            Dim iMinimumSeconds = CInt(Math.Ceiling(4194304 / iSampleBytes))
            If iMinimumSeconds > Me.updnCaptureTime.Value Then
                Dim strMessage As String
                strMessage = "With the capture parameters as selected, the capture time" & vbCr
                strMessage += String.Format("will be at least {0} seconds.", iMinimumSeconds) & vbCr
                strMessage += String.Format("The current setting is {0} seconds.", Me.updnCaptureTime.Value)
                Dim strQuestion As String
                strQuestion = vbCr & vbCr & "Do you wish to continue with the longer capture time?"
                If MsgBox(strMessage & strQuestion, MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then
                    Me.bttnStreamIQ.BackColor = Me.BackColor
                    Me.bttnStreamIQ.Text = "  Stream IQ Data"
                    Me.bttnStreamIQ.ImageKey = "Play"
                    Me.bttnStreamIQ.Enabled = True
                    boolStreaming = False
                    Exit Sub
                Else
                    ' Accepting raises the time to the minimum, but never above the spin box's
                    ' Maximum.
                    Me.updnCaptureTime.Value = Math.Min(iMinimumSeconds, Me.updnCaptureTime.Maximum)
                End If
            End If
        End If

        ' boolStreaming is True here, so the settings are locked. The Stream button is then
        ' re-enabled so that it can serve as Stop.
        EnableControls(Not boolStreaming, False)
        Me.bttnStreamIQ.Enabled = True

        Dim strScpiResponse As String
        Dim eBW As BandWidthList

        Capturebits = CType(Me.comboCaptureBitDepth.SelectedIndex, Sam.BitDepth)
        ' With nothing selected, SelectedIndex is -1, and the capture falls back to 16 bit
        ' integers.
        If Capturebits = -1 Then Capturebits = Sam.BitDepth.Int16
        ' The tag becomes "I8", "I16", "F32" and so on. It is used in the folder name and in every
        ' metadata file.
        If Me.comboCaptureBitDepth.Text.Contains("Float") Then
            strBitDepth = "F" & strBitDepth
        Else
            strBitDepth = "I" & strBitDepth
        End If

        UpdateStreamStatus()

        ' SetupIQStream reads Capturebits, so it has to come after the cast above.
        SetupIQStream()

        ' Raptor bandwidths sit at enum values from 20 up, so the list position is shifted by 20
        ' to reach the right BandWidthList value. GetSampleRate then refreshes the shared
        ' SamplesPerSecond.
        eBW = Me.comboCaptureBandwidth.SelectedIndex
        If Me.ModelFamily = Platforms.Raptor Then eBW += 20
        GetSampleRate(eBW)

        ' Query attenuation from Analyzer, should match control now
        strScpiResponse = SendSCPI(":SENSe:POWer:RF:ATTenuation?", Me.comboHostname.Text, 3000).Trim

        Dim strSamplesPerSecond() As String = FormatFrequency(CLng(SamplesPerSecond), "").Split(" "c)
        Dim strFrequencySpan() As String = {"-", "Hz"}
        Try
            ' When the span reply is not a number, CLng throws, and the span stays as "-" "Hz" in
            ' the metadata.
            strFrequencySpan = FormatFrequency(CLng(SendSCPI(":SENS:FREQ:SPAN?", Me.comboHostname.Text, 3000).Trim), "").Split(" "c)
        Catch ex As Exception
        End Try

        If Me.chkCreateFolder.Checked Then
            ' The folder name is built once per run, so every file of a continuous series lands in
            ' the same folder, numbered by GetFileNumber. It holds the time (month-day-year, then
            ' 12-hour time with AM/PM), the center frequency text, the bandwidth text and the bit
            ' depth tag.
            strCaptureFolder = String.Format("{0}\{1:MM-dd-yyyy hh.mm.ss tt}-{2} MHz-{3}-{4}", Me.txtOutputFolder.Text.Trim, Now, Me.txtCenterFreq.Text, Me.comboCaptureBandwidth.Text, strBitDepth)
        End If
        Dim strFileName As String
        ' Output format list position 0, 1 and 2 picks dgz, biq or xdat. The metadata branch below
        ' follows the same positions.
        Dim strDataFileExtension As String = (New String() {"dgz", "biq", "xdat"})(Me.comboOutputFormat.SelectedIndex)

        Dim CaptureBytes As Long
        Dim CaptureByteSize As Long

        Me.pbDownloading.Style = ProgressBarStyle.Marquee

        Do
            Dim PreviousCumulativeCaptureBytes As Long
            PreviousCumulativeCaptureBytes = 0

            ' The spin box counts in GiB (1,073,741,824 bytes). For example, 1.5 gives
            ' 1,610,612,736 bytes.
            CaptureByteSize = CLng(Me.updnCaptureBytes.Value * 1073741824)
            Dim dtStart As DateTime = Now

            ' The error file is removed before each file, so the stop-on-errors test at the end of
            ' the outer loop sees only errors from this file.
            If File.Exists(ErrorFile) Then File.Delete(ErrorFile)

            If Me.chkCreateFolder.Checked Then
                Dim iFileNumber As Integer
                iFileNumber = GetFileNumber(strCaptureFolder, strDataFileExtension)
                strFileName = String.Format("{0}\IQ_Stream_{1:D3}.{2}", strCaptureFolder, iFileNumber, strDataFileExtension)
            Else
                ' Without a run folder, each file is named by the time it starts, directly in the
                ' output folder.
                strFileName = String.Format("{0}\{1:MM-dd-yyyy hh.mm.ss tt}.{2}", strCaptureFolder, Now, strDataFileExtension)
            End If

            ' Capture an IQ file
            CurrentFolder = strCaptureFolder
            Me.lblOutputFile.Text = Path.GetFileName(strFileName)

            ' Order matters here. The analyzer gets MEAS:IQ:CAPT and half a second to act on it,
            ' then the stopwatch restarts and the DMA thread starts. The elapsed time is therefore
            ' measured from the start of streaming.
            SendSCPI("MEAS:IQ:CAPT", Me.comboHostname.Text, 3000)
            ' Pause for MEAS:IQ:CAPT command
            Pause(0.5F)
            ' Start the DMA streamer to file 
            boolStreaming = True
            objStopWatch.Restart()
            ' Returns as soon as the worker thread is started. This loop learns that the stream
            ' has ended only through boolStreaming.
            StreamDMAToFile(strFileName)

            Do
                ' Share processor time
                Pause(0.25F)

                'Please consider the time 525 msec to allow analyzer to process file before streaming begins 
                Dim SecondsElapsed As Double = Math.Max(objStopWatch.Elapsed.TotalSeconds - 0.525, 0)
                Me.lblElapsed.Text = "Elapsed: " & SecondsElapsed.ToString("F1") & " sec."

                ' The file may not exist yet when streaming begins. In that case the byte count
                ' shows -1 until it does.
                If File.Exists(strFileName) Then
                    CaptureBytes = (New FileInfo(strFileName)).Length
                Else
                    CaptureBytes = -1
                End If

                ' PreviousCumulativeCaptureBytes is reset to 0 for each file, so the byte count
                ' and rate shown are for the current file only.
                Me.lblRemaining.Text = "Bytes: " & FormatRate(PreviousCumulativeCaptureBytes + CaptureBytes) & "B"
                Me.lblTracePerSecond.Text = String.Format("Rate: {0}B/sec.", FormatRate((PreviousCumulativeCaptureBytes + CaptureBytes) / SecondsElapsed))
                UpdateDiskSpace()

            ' boolStopStreaming keeps a Stop pressed in the pause above, before boolStreaming was set.
            Loop While boolStreaming AndAlso Not boolStopStreaming

            ' The stream must be fully stopped before the stop time is taken and :ABORT is sent,
            ' so the analyzer is not aborted while data is still moving.
            StopAndWait()
            Dim dtStop As DateTime = Now
            objStopWatch.Stop()
            SendSCPI(":ABORT", Me.comboHostname.Text, 3000)

            ' Create a metadata file
            Dim strMetadataFileName As String = ""
            Dim strMetadata As String = ""

            ' Each format writes its own metadata file beside the data. A dgz file gets a ".dgzm"
            ' file from DGZMContents. A biq file gets a ".xml" file. An xdat file gets a ".xhdr"
            ' file. The last two first query the calibration configuration, and only XDAT is given
            ' the stop time.
            If Me.comboOutputFormat.SelectedIndex = 0 Then
                ' DGZM
                strMetadata = DGZMContents(strFileName, SPA_Model, strFrequencySpan, Me.chkTimeStamp.Checked, strBitDepth, CaptureBytes, dtStart, Me.comboHostname.Text)
                strMetadataFileName = strFileName & "m"
            ElseIf Me.comboOutputFormat.SelectedIndex = 1 Then
                ' XML
                strSCPIResponse = SendSCPI(":SENSe:IQ:SAMPle:CALibration:CONFiguration?", Me.comboHostname.Text, 3000).Trim
                strMetadata = XMLContents(strFileName, SPA_Model, strSCPIResponse, strFrequencySpan, Me.chkTimeStamp.Checked, strBitDepth, CaptureBytes, dtStart, Me.comboHostname.Text)
                strMetadataFileName = Path.ChangeExtension(strFileName, "xml")
            ElseIf Me.comboOutputFormat.SelectedIndex = 2 Then
                ' XDAT
                strSCPIResponse = SendSCPI(":SENSe:IQ:SAMPle:CALibration:CONFiguration?", Me.comboHostname.Text, 3000).Trim
                strMetadata = XDATContents(strFileName, SPA_Model, strSCPIResponse, strFrequencySpan, Me.chkTimeStamp.Checked, strBitDepth, CaptureBytes, dtStart, dtStop, Me.comboHostname.Text)
                strMetadataFileName = Path.ChangeExtension(strFileName, "xhdr")
            End If

            ' The metadata file is written after streaming has stopped, using the last file length
            ' that was read.
            File.WriteAllText(strMetadataFileName, strMetadata)
            UpdateStreamStatus()
            UpdateDiskSpace()

        Loop While (Not boolStopStreaming) AndAlso (Me.chkContinuousFileSize.Checked AndAlso ((Not Me.chkStopOnErrors.Checked OrElse (Me.chkStopOnErrors.Checked AndAlso (Not File.Exists(ErrorFile))))))

        ' Clears both flags. This makes EnableControls below unlock the form, and the status read
        ' "Ready" unless there are errors.
        StopStreaming()

        Me.pbDownloading.Style = ProgressBarStyle.Continuous
        Me.pbDownloading.Value = 0

        ' Puts the analyzer back into continuous sweeping once the whole run is over.
        SendSCPI(":INITiate:CONTinuous 1", Me.comboHostname.Text, 3000)
        EnableControls(Not boolStreaming, False)

        Me.bttnStreamIQ.BackColor = Me.BackColor
        Me.bttnStreamIQ.Text = "  Stream IQ Data"
        Me.bttnStreamIQ.ImageKey = "Play"
        Me.bttnStreamIQ.Enabled = True

    End Sub

    ''' <summary>
    ''' Asks the stream to stop, then pumps messages until TransferringData reports False. The two
    ''' seconds after that are a further settling wait before DMA_StartFileSave aborts the analyzer.
    ''' </summary>
    Private Sub StopAndWait()
        StopStream()
        Do
            Application.DoEvents()
        Loop While TransferringData()
        Pause(2)
    End Sub

    Private Sub updnCaptureBytes_ValueChanged(sender As Object, e As EventArgs) Handles updnCaptureBytes.ValueChanged
        ' In Visual Basic, CInt(True) is -1. The spin box therefore shows 0 decimals from 100 up,
        ' and 1 decimal below 100.
        Me.updnCaptureBytes.DecimalPlaces = 1 + CInt(Me.updnCaptureBytes.Value >= 100)

        ' The step follows the decade of the value. Landing exactly on 100, 10 or 1 takes the
        ' larger step only when coming up from below. Going up from 9.9 gives 10 with a step of
        ' 10, while coming down from 20 to 10 keeps the step of 10 and reaches 10 again, then
        ' below 10 the step becomes 1.
        If (Me.updnCaptureBytes.Value > 100) OrElse ((Me.updnCaptureBytes.Value = 100) AndAlso (Me.PrevUpDnCaptureBytesValue < 100)) Then
            Me.updnCaptureBytes.Increment = 100
        ElseIf (Me.updnCaptureBytes.Value > 10) OrElse ((Me.updnCaptureBytes.Value = 10) AndAlso (Me.PrevUpDnCaptureBytesValue < 10)) Then
            Me.updnCaptureBytes.Increment = 10
        ElseIf (Me.updnCaptureBytes.Value > 1) OrElse ((Me.updnCaptureBytes.Value = 1) AndAlso (Me.PrevUpDnCaptureBytesValue < 1)) Then
            Me.updnCaptureBytes.Increment = 1
        Else
            Me.updnCaptureBytes.Increment = 0.1D
        End If
        Me.PrevUpDnCaptureBytesValue = Me.updnCaptureBytes.Value
    End Sub

    Private Sub comboOutputFormat_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboOutputFormat.SelectedIndexChanged
        ' XDAT output forces "16 Bits" and locks the bit depth list. Any other format unlocks it
        ' but keeps whatever is selected.
        If Me.comboOutputFormat.SelectedIndex = 2 Then
            Me.comboCaptureBitDepth.SelectedIndex = 2
        End If
        Me.comboCaptureBitDepth.Enabled = Me.comboOutputFormat.SelectedIndex <> 2
    End Sub

    Private Sub bttnCleanUpOutputFolder_Click(sender As Object, e As EventArgs) Handles bttnCleanUpOutputFolder.Click
        If System.IO.Directory.Exists(Me.txtOutputFolder.Text) Then
            Dim strSubfolder() As String
            ' Lists every subfolder at any depth, so the prompt can report the folder count and
            ' empty folders can be removed afterwards.
            strSubfolder = Directory.GetDirectories(Me.txtOutputFolder.Text, "*.*", SearchOption.AllDirectories)
            Dim strDGZfile() As String = Directory.GetFiles(Me.txtOutputFolder.Text, "*.dgz", SearchOption.AllDirectories)
            Dim strBIQFile() As String = Directory.GetFiles(Me.txtOutputFolder.Text, "*.biq", SearchOption.AllDirectories)
            Dim strXMLfile() As String = Directory.GetFiles(Me.txtOutputFolder.Text, "*.xml", SearchOption.AllDirectories)
            Dim strXDATFile() As String = Directory.GetFiles(Me.txtOutputFolder.Text, "*.xdat", SearchOption.AllDirectories)
            Dim strXHDRFile() As String = Directory.GetFiles(Me.txtOutputFolder.Text, "*.xhdr", SearchOption.AllDirectories)
            ' Only the five IQ data and metadata extensions are counted and deleted. Other files
            ' stay, and so do the folders that hold them.
            Dim intFiles As Integer = strDGZfile.Count + strXDATFile.Count + strXHDRFile.Count + strBIQFile.Count + strXMLfile.Count
            Dim strFile As String
            Dim intByteCount As Long = 0
            For Each strFile In strDGZfile
                Dim objFile As New FileInfo(strFile)
                intByteCount += objFile.Length
            Next
            For Each strFile In strXDATFile
                Dim objFile As New FileInfo(strFile)
                intByteCount += objFile.Length
            Next
            For Each strFile In strXHDRFile
                Dim objFile As New FileInfo(strFile)
                intByteCount += objFile.Length
            Next
            For Each strFile In strBIQFile
                Dim objFile As New FileInfo(strFile)
                intByteCount += objFile.Length
            Next
            For Each strFile In strXMLfile
                Dim objFile As New FileInfo(strFile)
                intByteCount += objFile.Length
            Next

            If MsgBox(String.Format("Delete {0:N0} files in {1:N0} folders?{2}This will recover {3}Bytes.", intFiles, strSubfolder.Count, vbCrLf, FormatRate(intByteCount)), MsgBoxStyle.Information Or MsgBoxStyle.OkCancel, "Delee IQ data files?") = MsgBoxResult.Ok Then
                For Each strFile In strDGZfile
                    File.Delete(strFile)
                Next
                For Each strFile In strXDATFile
                    File.Delete(strFile)
                Next
                For Each strFile In strXHDRFile
                    File.Delete(strFile)
                Next
                For Each strFile In strBIQFile
                    File.Delete(strFile)
                Next
                For Each strFile In strXMLfile
                    File.Delete(strFile)
                Next
                ' Walking the list backwards removes a subfolder before the folder above it
                ' whenever the list names the parent first. A parent emptied that way can then go
                ' in the same pass. Folders that are not empty, or that fail to delete, are
                ' skipped.
                For ix As Integer = strSubfolder.Length - 1 To 0 Step -1
                    Dim objRootDir As New IO.DirectoryInfo(strSubfolder(ix))
                    Try
                        If objRootDir.GetFiles.Count = 0 AndAlso objRootDir.GetDirectories.Count = 0 Then
                            Directory.Delete(strSubfolder(ix))
                        End If
                    Catch ex As Exception

                    End Try
                Next
                UpdateDiskSpace()
            End If
        Else
            MsgBox("Output directory is not set.  No action taken.", MsgBoxStyle.Information, Me.ProductName)
        End If
    End Sub

    Private Sub bttnOpenOutputFolder_Click(sender As Object, e As EventArgs) Handles bttnOpenOutputFolder.Click
        If System.IO.Directory.Exists(Me.txtOutputFolder.Text) Then
            System.Diagnostics.Process.Start(Me.txtOutputFolder.Text)
        Else
            MsgBox("Output directory is not set.  No action taken.", MsgBoxStyle.Information, Me.ProductName)
        End If
    End Sub

    Private Sub bttnDownloadSettings_Click(sender As Object, e As EventArgs) Handles bttnDownloadSettings.Click

        ' Ping returns -1 when the host does not answer. Any other value lets the settings be
        ' read.
        If Ping(Me.comboHostname.Text, 1000) > -1 Then
            Dim strScpiResponse As String
            Dim strFreq As String

            strScpiResponse = SendSCPI(":SENSe:FREQuency:CENTer?", Me.comboHostname.Text, 3000).Trim

            If IsNumeric(strScpiResponse) Then
                ' A numeric center frequency is reformatted as "value unit" before being split
                ' below.
                strFreq = FormatFrequency(CLng(strScpiResponse), "")
            Else
                strFreq = strScpiResponse
            End If
            ' FormatFrequency output is "value unit". The two halves fill the text box and the
            ' units label; a reply without a unit (empty, timed out or not a number) leaves both.
            If strFreq.Contains(" ") Then
                Me.txtCenterFreq.Text = strFreq.Split(" "c)(0)
                Me.lblFreqUnits.Text = strFreq.Split(" "c)(1)
            End If

            If Me.ModelFamily = Platforms.Raptor Then
                strScpiResponse = SendSCPI(":IQ:SAMPle?", Me.comboHostname.Text, 3000).Trim
                Dim iBW As Integer = 0
                ' A Raptor replies with "SB" and a 1-based number. "SB3" selects list position 2,
                ' and a number past the end of the list selects the last entry. Replies that do
                ' not parse, or numbers below 1, leave the selection alone.
                If strScpiResponse.Length > 2 AndAlso strScpiResponse.StartsWith("SB") _
                    AndAlso Integer.TryParse(strScpiResponse.Substring(2), iBW) AndAlso iBW > 0 Then
                    Me.comboCaptureBandwidth.SelectedIndex = Math.Min(Me.comboCaptureBandwidth.Items.Count, iBW) - 1
                End If

            Else
                strScpiResponse = SendSCPI(":IQ:BANDwidth?", Me.comboHostname.Text, 3000).Trim

                ' Other models report a frequency. The list entry whose parsed frequency equals it
                ' exactly is selected. When none matches, the selection is left unchanged.
                Dim dblValue As Double = FrequencyValue(strScpiResponse)
                For iy As Integer = 0 To Me.comboCaptureBandwidth.Items.Count - 1
                    If FrequencyValue(CStr(Me.comboCaptureBandwidth.Items(iy))) = dblValue Then
                        Me.comboCaptureBandwidth.SelectedIndex = iy
                        Exit For
                    End If
                Next

            End If

            strScpiResponse = SendSCPI(":IQ:BITS?", Me.comboHostname.Text, 3000).Trim
            ' Bit depth replies map onto list positions 0 to 4. The positions past 16 Bits are
            ' chosen only when the list has them, which is true only for Raptor lists.
            If strScpiResponse = "I8" OrElse strScpiResponse = "8" Then
                Me.comboCaptureBitDepth.SelectedIndex = 0
            ElseIf strScpiResponse = "I10" OrElse strScpiResponse = "10" Then
                Me.comboCaptureBitDepth.SelectedIndex = 1
            ElseIf strScpiResponse = "I16" OrElse strScpiResponse = "16" Then
                Me.comboCaptureBitDepth.SelectedIndex = 2
            ElseIf (strScpiResponse = "24") AndAlso (Me.comboCaptureBitDepth.Items.Count > 3) Then
                Me.comboCaptureBitDepth.SelectedIndex = 3
            ElseIf (strScpiResponse = "I32") AndAlso (Me.comboCaptureBitDepth.Items.Count > 3) Then
                Me.comboCaptureBitDepth.SelectedIndex = 3
            ElseIf (strScpiResponse = "F32") AndAlso (Me.comboCaptureBitDepth.Items.Count > 4) Then
                Me.comboCaptureBitDepth.SelectedIndex = 4
            End If

            strScpiResponse = SendSCPI(":DISPlay:WINDow:TRACe:Y:SCALe:RLEVel?", Me.comboHostname.Text, 3000).Trim
            If IsNumeric(strScpiResponse) Then
                Me.updnReferenceLevel.Value = CSng(strScpiResponse)
            End If

            strScpiResponse = SendSCPI(":SENSe:POWer:RF:ATTenuation?", Me.comboHostname.Text, 3000).Trim
            If IsNumeric(strScpiResponse) Then
                Me.updnAttenuation.Value = CSng(strScpiResponse)
            End If

            strScpiResponse = SendSCPI(":SENSe:POWer:RF:ATTenuation:AUTO?", Me.comboHostname.Text, 3000).Trim
            ' Switch replies count as on only for exactly "1" or "On". Any other text, including a
            ' timeout, unchecks the box.
            Me.chkAutoAttenuation.Checked = (strScpiResponse = "1") OrElse (strScpiResponse = "On")

            strScpiResponse = SendSCPI(":SENSe:POWer:RF:GAIN:STATe?", Me.comboHostname.Text, 3000).Trim
            Me.chkPreamp.Checked = (strScpiResponse = "1") OrElse (strScpiResponse = "On")

            strScpiResponse = SendSCPI(":SENSe:IQ:PORT?", Me.comboHostname.Text, 3000).Trim
            ' A reply starting with "PCI" or "DAT" selects PCIe. Any other reply selects Ethernet.
            ' Changing the index here also fires comboRaptorOutputPort_SelectedIndexChanged, which
            ' sends the port back to the analyzer.
            If strScpiResponse.StartsWith("PCI") Or strScpiResponse.StartsWith("DAT") Then
                Me.comboRaptorOutputPort.SelectedIndex = 1
            Else
                Me.comboRaptorOutputPort.SelectedIndex = 0
            End If

            strScpiResponse = SendSCPI(":SENS:IQ:TIME?", Me.comboHostname.Text, 3000).Trim
            Me.chkTimeStamp.Checked = (strScpiResponse = "1") OrElse (strScpiResponse = "On")
        Else
            MsgBox("No response from spectrum analyzer.", MsgBoxStyle.Critical, Application.ProductName)
        End If
    End Sub

    Private Sub chkAutoAttenuation_CheckedChanged(sender As Object, e As EventArgs) Handles chkAutoAttenuation.CheckedChanged
        Me.updnAttenuation.Enabled = Not Me.chkAutoAttenuation.Checked
        Me.lblAttenuationUnits.Enabled = Not Me.chkAutoAttenuation.Checked
    End Sub

    Private Sub Label1_DoubleClick(sender As Object, e As EventArgs) Handles Label1.DoubleClick
        ' When the Stream button is disabled, a double-click on this label enables it only if Ctrl
        ' and Alt are both held down.
        If Not Me.bttnStreamIQ.Enabled Then
            Me.bttnStreamIQ.Enabled = My.Computer.Keyboard.CtrlKeyDown AndAlso My.Computer.Keyboard.AltKeyDown
        End If
    End Sub

    Private Sub bttnBenchmark_Click(sender As Object, e As EventArgs) Handles bttnBenchmark.Click
        Dim objPerformanceForm As New frmPerformance
        objPerformanceForm.ShowDialog()

    End Sub

    Private Sub frmIQStream_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        ' Draws a 3 pixel border inset by one pixel, so that the whole pen width stays inside the
        ' client area of the borderless form.
        Dim blue As Pen = New Pen(Color.FromArgb(255, 53, 143, 122), 3)
        Dim border As New Rectangle(1, 1, ClientRectangle.Width - 3, ClientRectangle.Height - 3)
        e.Graphics.DrawRectangle(blue, border)
        blue.Dispose()
    End Sub

    Private Sub pnlMainUI_Paint(sender As Object, e As PaintEventArgs) Handles pnlMainUI.Paint
        ' A dark line above a white one gives the panel's bottom edge an etched groove. Panel2
        ' below draws them in the opposite order for a raised edge.
        e.Graphics.DrawLine(Pens.DarkGray, 0, pnlMainUI.ClientRectangle.Height - 2, pnlMainUI.Width, pnlMainUI.ClientRectangle.Height - 2)
        e.Graphics.DrawLine(Pens.White, 0, pnlMainUI.ClientRectangle.Height - 1, pnlMainUI.Width, pnlMainUI.ClientRectangle.Height - 1)
    End Sub

    Private Sub Panel2_Paint(sender As Object, e As PaintEventArgs) Handles Panel2.Paint
        e.Graphics.DrawLine(Pens.White, 0, Panel2.ClientRectangle.Height - 2, Panel2.Width, Panel2.ClientRectangle.Height - 2)
        e.Graphics.DrawLine(Pens.DarkGray, 0, Panel2.ClientRectangle.Height - 1, Panel2.Width, Panel2.ClientRectangle.Height - 1)
    End Sub

    ''' <summary>
    ''' Keeps the free space label current while files grow, or when space changes outside the
    ''' program.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        UpdateDiskSpace()
    End Sub

    ''' <summary>
    ''' Both the panel and its title label start a drag. MouseMove moves the form only while
    ''' MouseMovement is Moving, and MouseUp ends the drag.
    ''' </summary>
    Private Sub pnlTitleBar_MouseDown(sender As Object, e As MouseEventArgs) Handles pnlTitleBar.MouseDown, lblTitleBar.MouseDown
        FormLocation = Me.Bounds
        Me.MouseDwnScreen.X = System.Windows.Forms.Cursor.Position.X
        Me.MouseDwnScreen.Y = System.Windows.Forms.Cursor.Position.Y
        MouseMovement = MouseMovements.Moving
    End Sub

    Private Sub pnlTitleBar_DoubleClick(sender As Object, e As EventArgs) Handles pnlTitleBar.DoubleClick, lblTitleBar.DoubleClick
        If Me.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Normal
        Else
            Me.WindowState = FormWindowState.Maximized
        End If
    End Sub

    Private Sub pnlTitleBar_MouseMove(sender As Object, e As MouseEventArgs) Handles pnlTitleBar.MouseMove, lblTitleBar.MouseMove
        Dim MouseMovedScreen As New Point(System.Windows.Forms.Cursor.Position)
        If MouseMovement = MouseMovements.Moving Then
            'Change the form back to 'Normal', the user can change and MAX when moving
            If Me.WindowState = FormWindowState.Maximized Then
                Me.WindowState = FormWindowState.Normal
            End If
            ' The form moves by the cursor's offset from where the button went down. With the form
            ' at (100,100), the press at (500,300) and the cursor now at (520,310), the form goes
            ' to (120,110).
            Me.Left = FormLocation.Left - (Me.MouseDwnScreen.X - MouseMovedScreen.X)
            Me.Top = FormLocation.Top - (Me.MouseDwnScreen.Y - MouseMovedScreen.Y)
        End If
    End Sub

    Private Sub pnlTitleBar_MouseUp(sender As Object, e As MouseEventArgs) Handles pnlTitleBar.MouseUp, lblTitleBar.MouseUp
        Me.Cursor = System.Windows.Forms.Cursors.Default
        MouseMovement = MouseMovements.None
    End Sub

    Private Sub bttnMinimizeApplication_Click(sender As Object, e As EventArgs) Handles bttnMinimizeApplication.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub bttnCloseApplication_Click(sender As Object, e As EventArgs) Handles bttnCloseApplication.Click
        Me.Close()
    End Sub

    Private Sub lnkErrorDetails_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkErrorDetails.LinkClicked
        If File.Exists(ErrorFile) Then
            frmErrorList.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Choosing an entry re-checks the analyzer only after the text has been edited, because
    ''' TextChanged sets the flag.
    ''' </summary>
    Private Sub comboHostname_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboHostname.SelectedIndexChanged
        If Me.comboHostnameModified Then
            bttnInformation_Click(Me.comboHostname.Text, e)
        End If
        Me.comboHostnameModified = False
    End Sub

    Private Sub comboHostname_LostFocus(sender As Object, e As EventArgs) Handles comboHostname.LostFocus
        If Me.comboHostname.Text.Trim.Length > 1 Then
            Me.comboHostname.BeginUpdate()
            Dim iEntry As Integer
            ' Keeps the host list in most-recent-first order. A new name is put at the top, and an
            ' existing one is moved there: with a, b, c listed, leaving the box on "c" gives c, a,
            ' b.
            iEntry = Me.comboHostname.FindStringExact(Me.comboHostname.Text)
            If iEntry = -1 Then
                Me.comboHostname.Items.Insert(0, Me.comboHostname.Text)
            ElseIf iEntry > 0 Then
                Dim strHost As String
                strHost = Me.comboHostname.Text
                Me.comboHostname.Items.RemoveAt(iEntry)
                Me.comboHostname.Items.Insert(0, strHost)
                Me.comboHostname.Text = strHost
            End If
            Me.comboHostname.EndUpdate()

            ' The host text is passed as the sender, so the check runs without its details box.
            ' The Insert and RemoveAt calls above can raise TextChanged, so the flag is cleared
            ' after them.
            bttnInformation_Click(Me.comboHostname.Text, e)
            Me.comboHostnameModified = False
        End If
    End Sub

    Private Sub comboHostname_TextChanged(sender As Object, e As EventArgs) Handles comboHostname.TextChanged
        ' Any edit invalidates the last check. The LED goes off, and streaming and port changes
        ' are blocked until bttnInformation_Click succeeds again.
        Me.bttnConnectAnalyzer.ImageKey = "LED Off"
        Me.bttnStreamIQ.Enabled = False
        Me.comboHostnameModified = True
        Me.comboRaptorOutputPort.Enabled = False
    End Sub

    Public Sub New()
        ' The designer half has no DesignerGenerated attribute, so the controls are built here.
        InitializeComponent()
    End Sub

    Private Sub frmIQStream_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' XDAT becomes list position 2, after the entries set in the designer. DMA_StartFileSave
        ' and comboOutputFormat_SelectedIndexChanged rely on that position.
        Me.comboOutputFormat.Items.Add("XDAT (xdat)")
        Me.comboRaptorOutputPort.Items.AddRange(New Object() {"Ethernet", "PCIe"})
        FillCaptureLists()
        Me.comboOutputFormat.SelectedIndex = 0
        Me.comboRaptorOutputPort.SelectedIndex = 0
        UpdateStreamStatus()
        UpdateDiskSpace()
        Me.Timer1.Start()
    End Sub

    ''' <summary>
    ''' Fills the bandwidth and bit depth lists for ModelFamily, keeping the selected positions
    ''' that still exist; a new bit depth list starts at 16 Bits.
    ''' </summary>
    Private Sub FillCaptureLists()
        ' Bandwidth values from 20 up belong to Raptor and the rest to other models. Only one
        ' group is listed, and the handlers add 20 back to a Raptor list position.
        Dim bRaptor As Boolean = Me.ModelFamily = Platforms.Raptor
        Dim iBandwidth As Integer = Math.Max(Me.comboCaptureBandwidth.SelectedIndex, 0)
        Dim iBitDepth As Integer = Me.comboCaptureBitDepth.SelectedIndex
        Me.comboCaptureBandwidth.Items.Clear()
        For Each eBW As BandWidthList In [Enum].GetValues(GetType(BandWidthList))
            If (eBW >= 20) = bRaptor Then Me.comboCaptureBandwidth.Items.Add(FormatFrequency(CLng(BandWidthHz(eBW)), ""))
        Next
        Me.comboCaptureBitDepth.Items.Clear()
        Me.comboCaptureBitDepth.Items.AddRange(New Object() {"8 Bits", "10 Bits", "16 Bits"})
        If bRaptor Then Me.comboCaptureBitDepth.Items.AddRange(New Object() {"32 Bits", "32 Bits Float"})
        Me.comboCaptureBandwidth.SelectedIndex = Math.Min(iBandwidth, Me.comboCaptureBandwidth.Items.Count - 1)
        ' Sam.BitDepth values double as positions in this list. A position lost when a five-entry
        ' list shrinks back to three is replaced by Int16.
        If iBitDepth < 0 OrElse iBitDepth >= Me.comboCaptureBitDepth.Items.Count Then iBitDepth = Sam.BitDepth.Int16
        Me.comboCaptureBitDepth.SelectedIndex = iBitDepth
    End Sub

    ''' <summary>
    ''' Owner-draws the four lists. Index -1 is the edit area with nothing selected, so only the
    ''' background and focus box are drawn there.
    ''' </summary>
    Private Sub comboList_DrawItem(sender As Object, e As DrawItemEventArgs) Handles comboCaptureBandwidth.DrawItem, comboRaptorOutputPort.DrawItem, comboCaptureBitDepth.DrawItem, comboOutputFormat.DrawItem
        e.DrawBackground()
        If e.Index > -1 Then
            Using objBrush As New SolidBrush(e.ForeColor)
                e.Graphics.DrawString(CType(sender, ComboBox).Items(e.Index).ToString, e.Font, objBrush, e.Bounds)
            End Using
        End If
        e.DrawFocusRectangle()
    End Sub

    Private Sub bttnHelp_Click(sender As Object, e As EventArgs) Handles bttnHelp.Click
        MsgBox(String.Format("{0} {1}{2}{2}1. Type the analyzer's host name or address into Analyzer URL and leave the box: the LED turns green when the analyzer answers.{2}" &
                             "2. Press Download Settings to read the capture settings from the analyzer, or set them on the form.{2}" &
                             "3. Choose the output folder, format and run length, then press Stream IQ Data; press it again to stop.", Application.ProductName, Application.ProductVersion, vbCrLf),
               MsgBoxStyle.Information, Application.ProductName)
    End Sub

    ''' <summary>
    ''' PCIe link speed in GT/s; 0 when the card's DLL is missing.
    ''' </summary>
    Private Function PCIeLinkSpeed() As Single
        ' Any failure from PCI_Status is reported as speed 0, which PCIeLinkStatus reads as
        ' Missing_PCIe.
        Try
            Return PCI_Status()
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Missing_PCIe for no link, Degraded_PCIe below 8 GT/s, else Ok.
    ''' </summary>
    Private Function PCIeLinkStatus(ByVal sngLinkSpeed As Single) As StatusResponse
        ' With 5 GT/s the link is Degraded_PCIe. With exactly 8 GT/s it is Ok.
        If sngLinkSpeed = 0 Then Return StatusResponse.Missing_PCIe
        If sngLinkSpeed < 8 Then Return StatusResponse.Degraded_PCIe
        Return StatusResponse.Ok
    End Function

    Private Sub bttnInformation_Click(sender As Object, e As EventArgs) Handles bttnInformation.Click
        ' comboHostname passes the host name as the sender; only a click on the button shows the
        ' analyzer's details.
        Dim strHost As String = Me.comboHostname.Text.Trim
        Dim eStatus As StatusResponse = StatusResponse.Ok
        Dim strIdentity As String = ""
        ' No ping reply leaves the identity empty. The split then yields a single field, which
        ' leads to the no-response branch.
        If Ping(strHost, 1000) > -1 Then strIdentity = SendSCPI("*IDN?", strHost, 3000).Trim
        Dim strFields() As String = strIdentity.Split(","c)
        If strFields.Length > 1 Then
            ' The model is the second comma-separated field of the *IDN? reply. Only MS2090A
            ' counts as Raptor, and any other model that answers counts as SleepyHollow.
            Me.SPA_Model = strFields(1).Trim
            Me.ModelFamily = If(Me.SPA_Model = "MS2090A", Platforms.Raptor, Platforms.SleepyHollow)
            FillCaptureLists()
        Else
            ' On no answer, the lists are not refilled and keep the last family's entries.
            Me.SPA_Model = ""
            Me.ModelFamily = Platforms.Unknown
            eStatus = StatusResponse.No_Response
        End If
        ' StatusResponse values are combined with Or and tested with And, so each one acts as its
        ' own flag.
        If Me.ModelFamily = Platforms.SleepyHollow Then eStatus = eStatus Or StatusResponse.SleepyHollow
        Dim sngLinkSpeed As Single = PCIeLinkSpeed()
        ' The PCIe link is checked whatever port is chosen. A missing or slow link alone turns the
        ' LED yellow.
        eStatus = eStatus Or PCIeLinkStatus(sngLinkSpeed)
        Me.lblSPAModel.Text = Me.SPA_Model

        ' The LED goes red for no answer, yellow for a PCIe problem and green otherwise. The PCIe
        ' label uses its own colours for the same link states.
        Dim bAnswered As Boolean = (eStatus And StatusResponse.No_Response) = 0
        If Not bAnswered Then
            Me.bttnConnectAnalyzer.ImageKey = "Red LED"
        ElseIf (eStatus And (StatusResponse.Missing_PCIe Or StatusResponse.Degraded_PCIe)) <> 0 Then
            Me.bttnConnectAnalyzer.ImageKey = "Yellow LED"
        Else
            Me.bttnConnectAnalyzer.ImageKey = "Green LED"
        End If
        If (eStatus And StatusResponse.Missing_PCIe) <> 0 Then
            Me.lblPCIeStatus.BackColor = Color.LightCoral
        ElseIf (eStatus And StatusResponse.Degraded_PCIe) <> 0 Then
            Me.lblPCIeStatus.BackColor = Color.Yellow
        Else
            Me.lblPCIeStatus.BackColor = Color.LightGreen
        End If
        Me.bttnStreamIQ.Enabled = bAnswered
        Me.comboRaptorOutputPort.Enabled = bAnswered

        If Not bAnswered Then
            MsgBox("No response from spectrum analyzer.", MsgBoxStyle.Critical, Application.ProductName)
        ElseIf sender Is Me.bttnInformation Then
            MsgBox(String.Format("Analyzer: {0}{1}Model: {2}{1}PCIe link speed: {3} GT/s", strIdentity, vbCrLf, Me.SPA_Model, sngLinkSpeed), MsgBoxStyle.Information, Application.ProductName)
        End If
    End Sub

    Private Sub bttnConnectAnalyzer_Click(sender As Object, e As EventArgs) Handles bttnConnectAnalyzer.Click
        bttnInformation_Click(Me.comboHostname.Text, e)
    End Sub

    Private Sub bttnReset_Click(sender As Object, e As EventArgs) Handles bttnReset.Click
        If MsgBox("Reset the spectrum analyzer to its factory defaults?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Application.ProductName) = MsgBoxResult.Yes Then
            ' After the reset, the analyzer's new settings are read back so that the form matches
            ' them.
            SendSCPI("*RST", Me.comboHostname.Text, 3000)
            bttnDownloadSettings_Click(sender, e)
        End If
    End Sub

    Private Sub SendOutputPort()
        ' List position 1 sends PCIe. Any other position, including -1, sends Ethernet.
        SendSCPI(":SENSe:IQ:PORT " & If(Me.comboRaptorOutputPort.SelectedIndex = 1, "PCIe", "ETHernet"), Me.comboHostname.Text, 3000)
    End Sub

    ''' <summary>
    ''' Each change is sent to the analyzer at once. The PCIe status label is shown only while PCIe
    ''' is chosen.
    ''' </summary>
    Private Sub comboRaptorOutputPort_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboRaptorOutputPort.SelectedIndexChanged
        SendOutputPort()
        Me.lblPCIeStatus.Visible = Me.comboRaptorOutputPort.SelectedIndex = 1
    End Sub

    Private Sub lblPCIeStatus_Click(sender As Object, e As EventArgs) Handles lblPCIeStatus.Click
        Dim sngLinkSpeed As Single = PCIeLinkSpeed()
        Dim strMeaning As String = "The PCIe link runs at full speed."
        Select Case PCIeLinkStatus(sngLinkSpeed)
            Case StatusResponse.Missing_PCIe
                strMeaning = "No PCIe link: the PCIe card or its driver is missing."
            Case StatusResponse.Degraded_PCIe
                strMeaning = "The PCIe link is degraded: a fast stream may lose data."
        End Select
        MsgBox(String.Format("PCIe link speed: {0} GT/s{1}{2}", sngLinkSpeed, vbCrLf, strMeaning), MsgBoxStyle.Information, Application.ProductName)
    End Sub

    Private Sub txtCenterFreq_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCenterFreq.KeyPress
        ' 'G', 'M' and 'K' set the units instead of being typed.
        Dim iUnit As Integer = "KMG".IndexOf(Char.ToUpper(e.KeyChar))
        If iUnit > -1 Then
            Me.lblFreqUnits.Text = {"kHz", "MHz", "GHz"}(iUnit)
            e.Handled = True
        End If
    End Sub

    Private Sub GetSampleRate(ByVal eBW As BandWidthList)
        ' SamplesPerSecond is shared with DMA_StartFileSave and PacketsToCapture. With a 10 MHz
        ' bandwidth it becomes 12.5 MHz, so changing the bandwidth changes the minimum capture
        ' time and the packet count.
        SamplesPerSecond = 1.25 * BandWidthHz(eBW)
        Me.lblSampleRate.Text = "(Sample rate: " & FormatFrequency(CLng(SamplesPerSecond), "") & ")"
    End Sub

    Private Sub comboCaptureBandwidth_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboCaptureBandwidth.SelectedIndexChanged
        If Me.comboCaptureBandwidth.SelectedIndex < 0 Then Exit Sub
        Dim eBW As BandWidthList = Me.comboCaptureBandwidth.SelectedIndex
        If Me.ModelFamily = Platforms.Raptor Then eBW += 20
        GetSampleRate(eBW)
    End Sub

    ''' <summary>
    ''' Sends every capture setting on the form to the analyzer.
    ''' </summary>
    Private Sub SetupIQStream()
        Dim strHost As String = Me.comboHostname.Text
        ' The number and the units label are joined before parsing, so the units label decides the
        ' scale of the value sent.
        SendSCPI(":SENSe:FREQuency:CENTer " & CLng(FrequencyValue(Me.txtCenterFreq.Text & Me.lblFreqUnits.Text)), strHost, 3000)
        If Me.ModelFamily = Platforms.Raptor Then
            ' Raptor takes a 1-based "SB" number, so list position 0 sends "SB1".
            ' bttnDownloadSettings_Click reads the reply back the same way.
            SendSCPI(":IQ:SAMPle SB" & (Me.comboCaptureBandwidth.SelectedIndex + 1), strHost, 3000)
        Else
            SendSCPI(":IQ:BANDwidth " & CLng(FrequencyValue(Me.comboCaptureBandwidth.Text)), strHost, 3000)
        End If
        SendSCPI(":IQ:BITS " & {"I8", "I10", "I16", "I32", "F32"}(Capturebits), strHost, 3000)
        ' The invariant culture keeps a "." decimal point in SCPI numbers on any regional setting.
        SendSCPI(":DISPlay:WINDow:TRACe:Y:SCALe:RLEVel " & Me.updnReferenceLevel.Value.ToString(Globalization.CultureInfo.InvariantCulture), strHost, 3000)
        If Me.chkAutoAttenuation.Checked Then
            SendSCPI(":SENSe:POWer:RF:ATTenuation:AUTO 1", strHost, 3000)
        Else
            SendSCPI(":SENSe:POWer:RF:ATTenuation:AUTO 0", strHost, 3000)
            SendSCPI(":SENSe:POWer:RF:ATTenuation " & Me.updnAttenuation.Value.ToString(Globalization.CultureInfo.InvariantCulture), strHost, 3000)
        End If
        SendSCPI(":SENSe:POWer:RF:GAIN:STATe " & If(Me.chkPreamp.Checked, "1", "0"), strHost, 3000)
        SendOutputPort()
        SendSCPI(":SENS:IQ:TIME " & If(Me.chkTimeStamp.Checked, "1", "0"), strHost, 3000)
    End Sub

    Private Sub bttnStreamIQ_Click(sender As Object, e As EventArgs) Handles bttnStreamIQ.Click
        ' boolStreaming is also False between the files of a series, so the button's state tells
        ' a start from a stop.
        If Me.bttnStreamIQ.ImageKey = "Play" Then
            Me.bttnStreamIQ.ImageKey = "Stop"
            Me.bttnStreamIQ.Text = "  Stop Streaming"
            boolStopStreaming = False
            boolStreaming = True
            DMA_StartFileSave()
        Else
            ' DMA_StartFileSave ends the stream at its next pause and puts the button back.
            boolStopStreaming = True
            boolStreaming = False
            Me.bttnStreamIQ.ImageKey = "Wait"
            Me.bttnStreamIQ.Text = "  Stopping..."
            Me.bttnStreamIQ.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Packets of 4,194,304 bytes for the chosen run length; 0 streams until StopStream.
    ''' </summary>
    Private Function PacketsToCapture() As Integer
        If Me.radioCaptureBytes.Checked Then
            ' Counts 4 MiB packets, rounded up. 1.5 GiB gives 1,610,612,736 / 4,194,304 = 384
            ' packets.
            Return CInt(Math.Ceiling(Me.updnCaptureBytes.Value * 1073741824D / 4194304D))
        ElseIf Me.radioCaptureTime.Checked Then
            ' Val reads the leading number of "16 Bits". For 10 seconds at 12,500,000 samples a
            ' second and 16 bits, this gives 500,000,000 bytes, or 119.2 packets, rounded up to
            ' 120.
            Return CInt(Math.Ceiling(Me.updnCaptureTime.Value * SamplesPerSecond * Val(Me.comboCaptureBitDepth.Text) / 4 / 4194304))
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Runs RunStream on a background thread; boolStreaming turns False when it returns.
    ''' </summary>
    Private Sub StreamDMAToFile(ByVal strFileName As String)
        Dim objArgs As StreamArgs
        ' Run length, stop-on-error choice and file name are passed to RunStream as a single
        ' string built by StreamArgs.ToString.
        objArgs.PacketCount = PacketsToCapture()
        objArgs.StopOnError = Me.chkStopOnErrors.Checked
        objArgs.Filename = strFileName
        Me.eStreamResult = T_QPCIe_ReturnCodes.QPCIe_SUCCESS
        ' The worker writes eStreamResult before clearing boolStreaming. Once the polling loop
        ' sees the flag fall, the result is already set.
        Dim objThread As New Threading.Thread(Sub()
                                                  Me.eStreamResult = CType(RunStream(objArgs.ToString), T_QPCIe_ReturnCodes)
                                                  boolStreaming = False
                                              End Sub)
        ' A background thread does not keep the process alive if the form closes mid-stream.
        objThread.IsBackground = True
        objThread.Start()
    End Sub

    Private Sub StopStreaming()
        boolStreaming = False
        boolStopStreaming = False
        UpdateStreamStatus()
    End Sub

    ''' <summary>
    ''' Enables or disables the settings and the buttons beside Help, and sets the Stream button.
    ''' </summary>
    Private Sub EnableControls(ByVal bEnable As Boolean, ByVal bStreamButton As Boolean)
        ' Controls in Panel2 are switched one by one, so that Help stays usable during a capture.
        Me.pnlMainUI.Enabled = bEnable
        For Each objControl As Control In Me.Panel2.Controls
            If objControl IsNot Me.bttnHelp Then objControl.Enabled = bEnable
        Next
        Me.bttnStreamIQ.Enabled = bStreamButton
    End Sub

    ''' <summary>
    ''' Waits the given seconds while the form keeps responding.
    ''' </summary>
    Private Sub Pause(ByVal sngSeconds As Single)
        Dim objWatch As Stopwatch = Stopwatch.StartNew()
        ' Pumps messages every 10 ms, so the form repaints and accepts clicks during the wait.
        ' Event handlers, including Stop, can run inside any call to Pause.
        Do While objWatch.Elapsed.TotalSeconds < sngSeconds
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    Private Sub UpdateStreamStatus()
        If File.Exists(ErrorFile) Then
            ' Error lines take priority, then a failed RunStream result, then the plain state. The
            ' count skips blank lines in the error file.
            Me.lblStreamStatus.Text = String.Format("{0} transfer error(s)", File.ReadAllLines(ErrorFile).Count(Function(strLine) strLine.Trim.Length > 0))
        ElseIf Me.eStreamResult <> T_QPCIe_ReturnCodes.QPCIe_SUCCESS Then
            Me.lblStreamStatus.Text = Me.eStreamResult.ToString
        Else
            Me.lblStreamStatus.Text = If(boolStreaming, "Streaming", "Ready")
        End If
        Me.lnkErrorDetails.Visible = File.Exists(ErrorFile)
    End Sub

    Private Sub UpdateDiskSpace()
        Try
            ' GetFullPath resolves a relative folder against the working directory, and the free
            ' space is that of the drive root found.
            Dim objDrive As New DriveInfo(Path.GetPathRoot(Path.GetFullPath(Me.txtOutputFolder.Text.Trim)))
            Me.lblFreeSpace.Text = FormatRate(objDrive.AvailableFreeSpace) & "B"
        Catch ex As Exception
            ' No output folder yet
            Me.lblFreeSpace.Text = "-"
        End Try
    End Sub

    ''' <summary>
    ''' The next free number of IQ_Stream_NNN in the folder, which is created here when it is new.
    ''' </summary>
    Private Function GetFileNumber(ByVal strFolder As String, ByVal strExtension As String) As Integer
        ' The run folder named in DMA_StartFileSave is first created here. Numbering starts at 1
        ' and takes the first gap: with 001 and 003 present, it returns 2.
        Directory.CreateDirectory(strFolder)
        Dim iNumber As Integer = 1
        Do While File.Exists(String.Format("{0}\IQ_Stream_{1:D3}.{2}", strFolder, iNumber, strExtension))
            iNumber += 1
        Loop
        Return iNumber
    End Function

    ''' <summary>
    ''' All three run length buttons share this handler. The continuous option can be changed only
    ''' in byte-count mode.
    ''' </summary>
    Private Sub radioRunLength_CheckedChanged(sender As Object, e As EventArgs) Handles radioFreeRun.CheckedChanged, radioCaptureTime.CheckedChanged, radioCaptureBytes.CheckedChanged
        Me.updnCaptureTime.Enabled = Me.radioCaptureTime.Checked
        Me.updnCaptureBytes.Enabled = Me.radioCaptureBytes.Checked
        Me.chkContinuousFileSize.Enabled = Me.radioCaptureBytes.Checked
    End Sub

    Private Sub bttnOutputFolder_Click(sender As Object, e As EventArgs) Handles bttnOutputFolder.Click
        Using objDialog As New FolderBrowserDialog()
            ' The dialog opens at the folder already typed in, and the text box is changed only
            ' when OK is pressed.
            objDialog.SelectedPath = Me.txtOutputFolder.Text
            If objDialog.ShowDialog() = DialogResult.OK Then
                Me.txtOutputFolder.Text = objDialog.SelectedPath
                UpdateDiskSpace()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Leaving the box after typing a folder refreshes the free space for the drive it names.
    ''' </summary>
    Private Sub txtOutputFolder_LostFocus(sender As Object, e As EventArgs) Handles txtOutputFolder.LostFocus
        UpdateDiskSpace()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Only managed disposal releases the designer's components. Base disposal runs in the
            ' Finally block, so it runs even if that release throws.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
