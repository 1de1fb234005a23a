' Declares the form's designer-bound controls alongside the small types it relies on, namely a
' drag state, a platform code, a combinable status bit set and the argument record that formats
' the RunStream command line.
Partial Public Class frmIQStream
    Inherits System.Windows.Forms.Form

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents radioFreeRun As System.Windows.Forms.RadioButton
    Friend WithEvents radioCaptureBytes As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblFreeSpace As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lnkErrorDetails As System.Windows.Forms.LinkLabel
    Friend WithEvents lblStreamStatus As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblSPAModel As System.Windows.Forms.Label
    Friend WithEvents lblPCIeStatus As System.Windows.Forms.Button

    ''' <summary>
    ''' State of the title-bar drag: Moving from MouseDown until MouseUp.
    ''' </summary>
    Friend Enum MouseMovements
        None
        Moving
    End Enum

    ''' <summary>
    ''' Unknown is 0, so an unassigned Platforms value reads as Unknown.
    ''' </summary>
    Friend Enum Platforms
        Unknown = 0
        Raptor = 1
        SleepyHollow = 2
    End Enum

    ''' <summary>
    ''' Apart from Ok, each value is a distinct bit, so conditions combine with Or and test with
    ''' And; Missing_PCIe Or FW_Out_of_Date gives 5.
    ''' </summary>
    Public Enum StatusResponse
        Ok = &H0
        Missing_PCIe = &H1
        SleepyHollow = &H2
        FW_Out_of_Date = &H4
        Need_Image_Swap = &H8
        Degraded_PCIe = &H10
        Missing_Option = &H20
        No_Response = &H40
    End Enum

    Public Structure StreamArgs
        Public PacketCount As Integer
        Public Interleave As Integer
        Public TestSpeed As Integer
        Public StopOnError As Boolean
        Public Filename As String

        ''' <summary>
        ''' The RunStream argument line: the fields in their declared order, one space apart, with
        ''' StopOnError as 0 or 1 and the file name last.
        ''' </summary>
        Public Overrides Function ToString() As String
            ' For example, 100, 2, 3, True and cap.bin format as "100 2 3 1 cap.bin".
            Return String.Format("{0} {1} {2} {3} {4}", PacketCount, Interleave, TestSpeed, If(StopOnError, 1, 0), Filename)
        End Function
    End Structure

End Class
