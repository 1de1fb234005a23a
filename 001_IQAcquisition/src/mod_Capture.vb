Imports System.Globalization
Imports System.IO

''' <summary>
''' Sample formats of the IQ stream, in the order of the bit depth combo items.
''' </summary>
Friend Class Sam
    Friend Enum BitDepth
        Int8
        Int10
        Int16
        Int32
        Float32
    End Enum
End Class

''' <summary>
''' Capture bandwidths, each named by its bandwidth after the family prefix ("_" stands for the
''' decimal point). SleepyHollow models use members 0 to 19, Raptor models the members from 20 on,
''' so a Raptor combo index i is member i + 20.
''' </summary>
Friend Enum BandWidthList
    SH_2_5kHz
    SH_5kHz
    SH_10kHz
    SH_25kHz
    SH_50kHz
    SH_100kHz
    SH_250kHz
    SH_500kHz
    SH_1MHz
    SH_2_5MHz
    SH_5MHz
    SH_10MHz
    SH_20MHz
    SH_25MHz
    SH_30MHz
    SH_40MHz
    SH_50MHz
    SH_60MHz
    SH_75MHz
    SH_100MHz
    RP_2_5MHz
    RP_5MHz
    RP_10MHz
    RP_20MHz
    RP_40MHz
    RP_60MHz
    RP_80MHz
    RP_110MHz
End Enum

Module mod_Capture
    ''' <summary>
    ''' IQ samples per second of the chosen bandwidth, set by GetSampleRate.
    ''' </summary>
    Friend SamplesPerSecond As Double

    ''' <summary>
    ''' The PCIe DLL appends one line per transfer error to ErrorList.txt beside itself, which is
    ''' beside the program.
    ''' </summary>
    Friend ReadOnly Property ErrorFile As String
        Get
            Return Path.Combine(Application.StartupPath, "ErrorList.txt")
        End Get
    End Property

    Friend Function BandWidthHz(ByVal eBW As BandWidthList) As Double
        Return FrequencyValue(eBW.ToString.Substring(3).Replace("_", "."))
    End Function

    ''' <summary>
    ''' "value unit" with the largest unit of Hz, kHz, MHz and GHz that keeps the value at 1 or
    ''' more, e.g. 2500000 gives "2.5 MHz".
    ''' </summary>
    Friend Function FormatFrequency(ByVal lngHz As Long, ByVal strFormat As String) As String
        Dim iPrefix As Integer = 0
        Do While iPrefix < 3 AndAlso Math.Abs(lngHz) >= 1000 ^ (iPrefix + 1)
            iPrefix += 1
        Loop
        Return (lngHz / 1000 ^ iPrefix).ToString(strFormat, CultureInfo.InvariantCulture) & " " & {"Hz", "kHz", "MHz", "GHz"}(iPrefix)
    End Function

    ''' <summary>
    ''' Hz of a text such as "20000000", "2.5 kHz", "20MHz" or "1.5G".
    ''' </summary>
    Friend Function FrequencyValue(ByVal strFrequency As String) As Double
        Dim strValue As String = strFrequency.ToUpper.Replace("HZ", "").Trim
        Return Val(strValue) * 1000 ^ ("KMG".IndexOf(Right(strValue, 1)) + 1)
    End Function

    ''' <summary>
    ''' A byte count or rate with a binary prefix, e.g. 109051904 gives "104.0 M"; the caller adds
    ''' the unit.
    ''' </summary>
    Friend Function FormatRate(ByVal dblValue As Double) As String
        If Double.IsNaN(dblValue) OrElse Double.IsInfinity(dblValue) Then dblValue = 0
        Dim iPrefix As Integer = 0
        Do While iPrefix < 4 AndAlso Math.Abs(dblValue) >= 1024
            dblValue /= 1024
            iPrefix += 1
        Loop
        Return dblValue.ToString("F1") & " " & {"", "K", "M", "G", "T"}(iPrefix)
    End Function

    ''' <summary>
    ''' The values every metadata format shares; the centre frequency is read from the analyzer.
    ''' </summary>
    Private Function Metadata(ByVal strFormat As String, ByVal strFileName As String, ByVal strModel As String, ByVal strFrequencySpan() As String, ByVal bTimeStamp As Boolean, ByVal strBitDepth As String, ByVal lngBytes As Long, ByVal dtStart As DateTime, ByVal strHost As String) As XElement
        ' A sample is an I and a Q value, so it takes bits / 4 bytes.
        Dim dblSampleBytes As Double = Val(strBitDepth.Substring(1)) / 4
        Return <IQMetadata Format=<%= strFormat %>>
                   <DataFile><%= Path.GetFileName(strFileName) %></DataFile>
                   <Model><%= strModel %></Model>
                   <Host><%= strHost %></Host>
                   <CenterFrequency><%= SendSCPI(":SENSe:FREQuency:CENTer?", strHost, 3000).Trim %></CenterFrequency>
                   <Span><%= String.Join(" ", strFrequencySpan) %></Span>
                   <SampleRate><%= SamplesPerSecond %></SampleRate>
                   <BitDepth><%= strBitDepth %></BitDepth>
                   <TimeStamp><%= bTimeStamp %></TimeStamp>
                   <ByteCount><%= lngBytes %></ByteCount>
                   <SampleCount><%= CLng(Math.Floor(lngBytes / dblSampleBytes)) %></SampleCount>
                   <StartTime><%= dtStart %></StartTime>
               </IQMetadata>
    End Function

    Friend Function DGZMContents(ByVal strFileName As String, ByVal strModel As String, ByVal strFrequencySpan() As String, ByVal bTimeStamp As Boolean, ByVal strBitDepth As String, ByVal lngBytes As Long, ByVal dtStart As DateTime, ByVal strHost As String) As String
        Return Metadata("DGZ", strFileName, strModel, strFrequencySpan, bTimeStamp, strBitDepth, lngBytes, dtStart, strHost).ToString
    End Function

    Friend Function XMLContents(ByVal strFileName As String, ByVal strModel As String, ByVal strCalibration As String, ByVal strFrequencySpan() As String, ByVal bTimeStamp As Boolean, ByVal strBitDepth As String, ByVal lngBytes As Long, ByVal dtStart As DateTime, ByVal strHost As String) As String
        Dim xMetadata As XElement = Metadata("BIQ", strFileName, strModel, strFrequencySpan, bTimeStamp, strBitDepth, lngBytes, dtStart, strHost)
        xMetadata.Add(<Calibration><%= strCalibration %></Calibration>)
        Return xMetadata.ToString
    End Function

    Friend Function XDATContents(ByVal strFileName As String, ByVal strModel As String, ByVal strCalibration As String, ByVal strFrequencySpan() As String, ByVal bTimeStamp As Boolean, ByVal strBitDepth As String, ByVal lngBytes As Long, ByVal dtStart As DateTime, ByVal dtStop As DateTime, ByVal strHost As String) As String
        Dim xMetadata As XElement = Metadata("XDAT", strFileName, strModel, strFrequencySpan, bTimeStamp, strBitDepth, lngBytes, dtStart, strHost)
        xMetadata.Add(<Calibration><%= strCalibration %></Calibration>, <StopTime><%= dtStop %></StopTime>)
        Return xMetadata.ToString
    End Function
End Module
