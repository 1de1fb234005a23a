Imports IQAcquisition

Public Class CaptureTests
    ''' <summary>
    ''' One run for each family. The Raptor MS2090A takes its bandwidth as an SB code, and the
    ''' MS2720T takes it in Hz. Index 2 is SB3 on Raptor and SH_10kHz, 10000 Hz, on the other
    ''' family.
    ''' </summary>
    <Theory>
    <InlineData("MS2090A", ":IQ:SAMPle?", "SB3")>
    <InlineData("MS2720T", ":IQ:BANDwidth?", "10000")>
    Public Sub StreamingSendsEveryCaptureSettingToTheAnalyzer(ByVal strModel As String, ByVal strBandwidthQuery As String, ByVal strBandwidth As String)
        StartAnalyzer(strModel)
        Dim strFolder As String = NewFolder()
        Using objForm As frmIQStream = OpenForm()
            objForm.txtCenterFreq.Text = "2.4"
            objForm.lblFreqUnits.Text = "GHz"
            objForm.comboCaptureBandwidth.SelectedIndex = 2
            objForm.comboCaptureBitDepth.SelectedIndex = 1
            objForm.updnReferenceLevel.Value = -10
            objForm.chkAutoAttenuation.Checked = False
            objForm.updnAttenuation.Value = 20
            objForm.chkPreamp.Checked = True
            objForm.comboRaptorOutputPort.SelectedIndex = 1
            objForm.chkTimeStamp.Checked = True
            objForm.txtOutputFolder.Text = strFolder
            objForm.radioCaptureBytes.Checked = True
            objForm.updnCaptureBytes.Value = 0.1D
            ' Every setting must have reached the analyzer by the time the capture has run, as the
            ' queries below check.
            Stream(objForm)
        End Using
        ' The queries use short SCPI forms of the commands set by the form.
        Assert.Equal("2400000000", Query(":FREQ:CENT?"))
        Assert.Equal(strBandwidth, Query(strBandwidthQuery))
        ' Bit depth index 1 is Int10, sent as I10.
        Assert.Equal("I10", Query(":IQ:BITS?"))
        Assert.Equal("-10", Query(":DISP:WIND:TRAC:Y:SCAL:RLEV?"))
        Assert.Equal("0", Query(":POW:RF:ATT:AUTO?"))
        Assert.Equal("20", Query(":POW:RF:ATT?"))
        Assert.Equal("1", Query(":POW:RF:GAIN:STAT?"))
        Assert.Equal("PCIe", Query(":IQ:PORT?"))
        Assert.Equal("1", Query(":IQ:TIME?"))
        Directory.Delete(strFolder, True)
    End Sub

    <Fact>
    Public Sub FrequencyTextFollowsItsUnits()
        ' An empty format gives no padding. 999 stays below 1000 and so stays in Hz, while
        ' 1000000000 reaches GHz.
        Assert.Equal("2.5 MHz", FormatFrequency(2500000, ""))
        Assert.Equal("999 Hz", FormatFrequency(999, ""))
        Assert.Equal("1 GHz", FormatFrequency(1000000000, ""))
        Assert.Equal(2500.0, FrequencyValue("2.5 kHz"))
        Assert.Equal(20000000.0, FrequencyValue("20000000"))
        ' The unit may follow the number with no space, and G scales by 1000 cubed.
        Assert.Equal(1500000000.0, FrequencyValue("1.5GHz"))
        Using objForm As frmIQStream = OpenForm(False)
            ' A g key is consumed and turns the units label to GHz.
            Dim objKey As New KeyPressEventArgs("g"c)
            Raise(objForm, "txtCenterFreq_KeyPress", objKey)
            Assert.True(objKey.Handled)
            Assert.Equal("GHz", objForm.lblFreqUnits.Text)
            ' A digit reaches the box and keeps the units.
            objKey = New KeyPressEventArgs("5"c)
            Raise(objForm, "txtCenterFreq_KeyPress", objKey)
            Assert.False(objKey.Handled)
            Assert.Equal("GHz", objForm.lblFreqUnits.Text)
        End Using
    End Sub

    <Fact>
    Public Sub TheSampleRateIsAQuarterAboveTheBandwidthOfEachFamily()
        StartAnalyzer()
        Using objForm As frmIQStream = OpenForm()
            ' On the Raptor analyzer, index 3 is RP_20MHz, and 20 MHz times 1.25 gives 25 MHz.
            objForm.comboCaptureBandwidth.SelectedIndex = 3
            Assert.Equal(25000000.0, SamplesPerSecond)
            Assert.Equal("(Sample rate: 25 MHz)", objForm.lblSampleRate.Text)
        End Using
        Using objForm As frmIQStream = OpenForm(False)
            ' Without a Raptor connection the SleepyHollow list applies. Index 0 is SH_2_5kHz, and
            ' 2500 times 1.25 gives 3125.
            objForm.comboCaptureBandwidth.SelectedIndex = 0
            Assert.Equal(3125.0, SamplesPerSecond)
        End Using
    End Sub

    <Fact>
    Public Sub XdatLocksTheBitDepthAt16Bits()
        Using objForm As frmIQStream = OpenForm(False)
            ' Starting from Int8 lets the forced change to 16 Bits show.
            objForm.comboCaptureBitDepth.SelectedIndex = 0
            objForm.comboOutputFormat.SelectedIndex = 2
            Assert.Equal("16 Bits", objForm.comboCaptureBitDepth.Text)
            Assert.False(objForm.comboCaptureBitDepth.Enabled)
            ' Any other format gives the box back.
            objForm.comboOutputFormat.SelectedIndex = 1
            Assert.True(objForm.comboCaptureBitDepth.Enabled)
        End Using
    End Sub
End Class
