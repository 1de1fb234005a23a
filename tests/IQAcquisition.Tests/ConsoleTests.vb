Imports IQConsole

Public Class ConsoleTests
    ''' <summary>
    ''' Captures what Main prints and checks its exit code: 0 for five arguments, 1 otherwise.
    ''' </summary>
    Private Function RunConsole(ByVal ParamArray strArgs() As String) As String
        Dim objOutput As New StringWriter
        Dim objStandard As TextWriter = Console.Out
        Console.SetOut(objOutput)
        Try
            Assert.Equal(If(strArgs.Length = 5, 0, 1), mod_Main.Main(strArgs))
        Finally
            ' Restored in Finally so later tests write to the real console.
            Console.SetOut(objStandard)
        End Try
        Return objOutput.ToString
    End Function

    <Fact>
    Public Sub OneStreamWritesItsPacketsAndTellsTheResult()
        Dim strFolder As String = NewFolder()
        ' Three packets write 12582912 bytes, 4194304 bytes each.
        Assert.Equal({"QPCIe_SUCCESS", "12582912 bytes"}, RunConsole("1", "3", "100", "0", Path.Combine(strFolder, "capture.dgz")).Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries))
        ' A folder that does not exist makes the stream fail.
        Assert.StartsWith("QPCIe_FAILURE", RunConsole("1", "3", "100", "0", Path.Combine(strFolder, "missing", "capture.dgz")))
        Assert.StartsWith("Usage: IQConsole", RunConsole())
        Directory.Delete(strFolder, True)
    End Sub
End Class
