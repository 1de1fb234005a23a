Imports System.IO
Imports IQAcquisition

Module mod_Main
    ''' <summary>
    ''' Runs one PCIe stream from the command line, its arguments in TestParams' constructor order.
    ''' </summary>
    Function Main(ByVal args() As String) As Integer
        ' Exactly five arguments are needed; any other count prints the usage and returns 1.
        If args.Length <> 5 Then
            Console.WriteLine("Usage: IQConsole StopOnError(0|1) PacketCount TestSpeed Interleave Filename")
            Return 1
        End If
        ' The arguments come in usage order (StopOnError, PacketCount, TestSpeed, Interleave,
        ' Filename). StreamArgs.ToString puts them in its own order, so each field is copied by
        ' name.
        Dim objParams As New TestParams(CBool(args(0)), CInt(args(1)), CShort(args(2)), CShort(args(3)), args(4))
        Dim objArgs As frmIQStream.StreamArgs
        objArgs.PacketCount = objParams.Packetcount
        objArgs.Interleave = objParams.InterLeaveValue
        objArgs.TestSpeed = objParams.TestSpeed
        objArgs.StopOnError = objParams.StopOnError
        objArgs.Filename = objParams.Filename
        ' RunStream's integer result is read as a T_QPCIe_ReturnCodes and printed by name, such as
        ' QPCIe_SUCCESS.
        Dim eResult As T_QPCIe_ReturnCodes = CType(RunStream(objArgs.ToString), T_QPCIe_ReturnCodes)
        Console.WriteLine(eResult.ToString)
        ' A file that was never created reports 0 bytes.
        Console.WriteLine("{0} bytes", If(File.Exists(objParams.Filename), New FileInfo(objParams.Filename).Length, 0))
        ' Returns 0 whenever the stream ran, whatever its result; only a wrong argument count
        ' gives 1.
        Return 0
    End Function
End Module
