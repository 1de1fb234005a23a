Imports System.Xml.Linq
Imports IQAcquisition

Public Class MetadataTests
    ''' <summary>
    ''' Each case gives an output format index, then the extension of the data file and of the
    ''' metadata file written beside it.
    ''' </summary>
    <Theory>
    <InlineData(0, "dgz", "dgzm")>
    <InlineData(1, "biq", "xml")>
    <InlineData(2, "xdat", "xhdr")>
    Public Sub ACaptureLeavesItsMetadataBeside(ByVal iFormat As Integer, ByVal strData As String, ByVal strMetadata As String)
        StartAnalyzer()
        SendSCPI(":SENSe:IQ:SAMPle:CALibration:CONFiguration 7", HOST, 3000)
        Dim strFolder As String = NewFolder()
        ' Taken before the form opens, so the StartTime read back must fall between this and the
        ' moment streaming returns.
        Dim dtBefore As DateTime = Now
        Using objForm As frmIQStream = OpenForm()
            objForm.txtOutputFolder.Text = strFolder
            objForm.txtCenterFreq.Text = "2.4"
            objForm.lblFreqUnits.Text = "GHz"
            objForm.comboCaptureBandwidth.SelectedIndex = 3
            objForm.comboCaptureBitDepth.SelectedIndex = 2
            objForm.comboOutputFormat.SelectedIndex = iFormat
            objForm.radioCaptureBytes.Checked = True
            objForm.updnCaptureBytes.Value = 0.1D
            Stream(objForm)
        End Using
        Dim strFile As String = Directory.GetFiles(strFolder, "*." & strData).Single
        ' 109,051,904 bytes is 26 whole packets of 4,194,304 bytes, the same size StreamTests
        ' expects for 0.1.
        Assert.Equal(109051904L, New FileInfo(strFile).Length)
        Dim xMetadata As XElement = XElement.Load(Path.ChangeExtension(strFile, strMetadata))
        Assert.Equal(Path.GetFileName(strFile), xMetadata.Element("DataFile").Value)
        Assert.Equal("MS2090A", xMetadata.Element("Model").Value)
        Assert.Equal(HOST, xMetadata.Element("Host").Value)
        Assert.Equal("2400000000", xMetadata.Element("CenterFrequency").Value)
        Assert.Equal("20 MHz", xMetadata.Element("Span").Value)
        Assert.Equal("25000000", xMetadata.Element("SampleRate").Value)
        Assert.Equal("I16", xMetadata.Element("BitDepth").Value)
        Assert.Equal("109051904", xMetadata.Element("ByteCount").Value)
        ' At I16 each sample is four bytes, so 109,051,904 / 4 = 27,262,976 samples.
        Assert.Equal("27262976", xMetadata.Element("SampleCount").Value)
        Dim dtStart As DateTime = CDate(xMetadata.Element("StartTime"))
        Assert.InRange(dtStart, dtBefore, Now)
        ' For dgz (index 0) the element is absent, ?. yields Nothing, and Nothing = "7" is False,
        ' so the assertion expects False; biq and xdat must carry "7".
        Assert.Equal(iFormat > 0, xMetadata.Element("Calibration")?.Value = "7")
        ' Only xdat metadata has a StopTime, and it must come after the StartTime.
        Assert.Equal(iFormat = 2, xMetadata.Element("StopTime") IsNot Nothing AndAlso CDate(xMetadata.Element("StopTime")) > dtStart)
        Directory.Delete(strFolder, True)
    End Sub
End Class
