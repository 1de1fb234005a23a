Imports IQAcquisition

Public Class AnalyzerTests
    <Fact>
    Public Sub ConnectShowsTheModelAndTheLinkState()
        ' StartAnalyzer brings up an analyzer that reports MS2090A, a Raptor model, and the form
        ' connects to it.
        StartAnalyzer()
        Using objForm As frmIQStream = OpenForm()
            Assert.Equal("MS2090A", objForm.lblSPAModel.Text)
            Assert.Equal(frmIQStream.Platforms.Raptor, objForm.ModelFamily)
            Assert.Equal("Green LED", objForm.bttnConnectAnalyzer.ImageKey)
            Assert.True(objForm.bttnStreamIQ.Enabled)
            ' One item for each of the five Sam.BitDepth members.
            Assert.Equal(5, objForm.comboCaptureBitDepth.Items.Count)
            ' A slow PCIe link still connects, with a warning.
            Environment.SetEnvironmentVariable("PCIE_LINK_SPEED", "5")
            Try
                objForm.bttnConnectAnalyzer.PerformClick()
                Assert.Equal("Yellow LED", objForm.bttnConnectAnalyzer.ImageKey)
                Assert.Equal(Color.Yellow, objForm.lblPCIeStatus.BackColor)
            Finally
                ' Cleared in Finally so a failed assertion cannot leave the slow link set for
                ' later tests.
                Environment.SetEnvironmentVariable("PCIE_LINK_SPEED", Nothing)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub AnUnknownHostGivesNoResponseAndARedLed()
        ' The watcher answers each message box with OK and records its text, so the dialog does
        ' not block the test.
        Using objForm As frmIQStream = OpenForm(False), objBoxes As New MessageBoxWatcher(DialogResult.OK)
            ' The .invalid top-level domain never resolves, so no analyzer answers.
            objForm.comboHostname.Text = "no-such-analyzer.invalid"
            objForm.bttnConnectAnalyzer.PerformClick()
            ' Exactly one message box appears, with this text.
            Assert.Equal({"No response from spectrum analyzer."}, objBoxes.Messages)
            Assert.Equal("Red LED", objForm.bttnConnectAnalyzer.ImageKey)
            Assert.False(objForm.bttnStreamIQ.Enabled)
            Assert.Equal(frmIQStream.Platforms.Unknown, objForm.ModelFamily)
        End Using
    End Sub

    <Fact>
    Public Sub DownloadSettingsFillsEveryControlAndResetBringsBackTheDefaults()
        StartAnalyzer()
        ' Each value is set on the analyzer first so the download has known values to read. SB4
        ' should come back as bandwidth index 3, F32 as the float depth and IQ TIME 1 as the time
        ' stamp box.
        For Each strCommand As String In {":SENSe:FREQuency:CENTer 2400000000", ":IQ:SAMPle SB4", ":IQ:BITS F32", ":DISPlay:WINDow:TRACe:Y:SCALe:RLEVel -20",
                                          ":SENSe:POWer:RF:ATTenuation 30", ":SENSe:POWer:RF:ATTenuation:AUTO 0", ":SENSe:POWer:RF:GAIN:STATe 1", ":SENSe:IQ:PORT PCIe", ":SENS:IQ:TIME 1"}
            SendSCPI(strCommand, HOST, 3000)
        Next
        ' Yes is the answer that confirms the reset further down.
        Using objForm As frmIQStream = OpenForm(), objBoxes As New MessageBoxWatcher(DialogResult.Yes)
            objForm.bttnDownloadSettings.PerformClick()
            ' The analyzer's 2400000000 Hz shows as 2.4 with GHz.
            Assert.Equal("2.4 GHz", objForm.txtCenterFreq.Text & " " & objForm.lblFreqUnits.Text)
            Assert.Equal(3, objForm.comboCaptureBandwidth.SelectedIndex)
            Assert.Equal("32 Bits Float", objForm.comboCaptureBitDepth.Text)
            Assert.Equal(-20D, objForm.updnReferenceLevel.Value)
            Assert.Equal(30D, objForm.updnAttenuation.Value)
            Assert.False(objForm.chkAutoAttenuation.Checked)
            Assert.True(objForm.chkPreamp.Checked)
            Assert.Equal("PCIe", objForm.comboRaptorOutputPort.Text)
            Assert.True(objForm.chkTimeStamp.Checked)

            objForm.bttnReset.PerformClick()
            ' The reset asked once, and the download raised no message.
            Assert.Single(objBoxes.Messages)
            Assert.Equal("1 GHz", objForm.txtCenterFreq.Text & " " & objForm.lblFreqUnits.Text)
            Assert.Equal(0, objForm.comboCaptureBandwidth.SelectedIndex)
            Assert.Equal("16 Bits", objForm.comboCaptureBitDepth.Text)
            Assert.True(objForm.chkAutoAttenuation.Checked)
            Assert.False(objForm.chkPreamp.Checked)
            Assert.Equal("Ethernet", objForm.comboRaptorOutputPort.Text)

            ' A centre frequency reply that is not a number leaves the box as it was; the rest
            ' still downloads.
            SendSCPI(":SENSe:FREQuency:CENTer ERR", HOST, 3000)
            ' F32 again, so the bit depth check below proves the download still ran after the
            ' failed frequency.
            SendSCPI(":IQ:BITS F32", HOST, 3000)
            objForm.bttnDownloadSettings.PerformClick()
            Assert.Equal("1 GHz", objForm.txtCenterFreq.Text & " " & objForm.lblFreqUnits.Text)
            Assert.Equal("32 Bits Float", objForm.comboCaptureBitDepth.Text)
        End Using
    End Sub

    <Fact>
    Public Sub HostnamesAreKeptMostRecentlyUsedFirst()
        StartAnalyzer()
        ' Under Mono, moving the selected entry to the top clears the text for a moment, which may
        ' bring up the no-response message; the watcher answers it.
        Using objForm As frmIQStream = OpenForm(False), objBoxes As New MessageBoxWatcher(DialogResult.OK)
            ' HOST comes back after localhost, so it must move to the top rather than be added a
            ' second time.
            For Each strHost As String In {HOST, "localhost", HOST}
                objForm.comboHostname.Text = strHost
                ' Raise calls the form's LostFocus handler by name, which is where a typed host
                ' enters the list.
                Raise(objForm, "comboHostname_LostFocus", EventArgs.Empty)
            Next
            Assert.Equal({HOST, "localhost"}, objForm.comboHostname.Items.Cast(Of String))
            Assert.Equal(HOST, objForm.comboHostname.Text)
            ' The last host typed was HOST, and the form is connected to it.
            Assert.Equal("MS2090A", objForm.lblSPAModel.Text)
        End Using
    End Sub
End Class
