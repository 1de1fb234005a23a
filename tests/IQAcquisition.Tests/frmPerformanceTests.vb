Imports IQAcquisition

Public Class frmPerformanceTests

    <Fact>
    Public Sub BenchmarkDrive_FreeSpaceOf1_5GiB_Measures1GiBOnlyAndLeavesNothing()
        ' A fresh, empty folder under the temp path stands in for a drive root.
        Dim strRoot As String = NewFolder()
        Try
            Dim objDrive As New DriveDef
            objDrive.Name = "Test"
            objDrive.Root = strRoot
            ' 1.5 GiB: the smaller of this and the real free space counts, so only the 1 GiB file fits.
            objDrive.FreeSpace = 1610612736L
            objDrive.BufferSize = objDrive.OptimizeBufferSize()
            Using objForm As New frmPerformance
                objForm.BenchmarkDrive(objDrive)
            End Using
            Assert.True(objDrive.Speed1G > 0, "Speed1G = " & objDrive.Speed1G.ToString)
            Assert.Equal(0.0, objDrive.Speed2G)
            Assert.Equal(0.0, objDrive.Speed4G)
            Assert.Equal(0.0, objDrive.Speed8G)
            ' Neither a test file nor the temporary folder is left behind.
            Assert.Empty(System.IO.Directory.GetFileSystemEntries(strRoot))
        Finally
            System.IO.Directory.Delete(strRoot, True)
        End Try
    End Sub
End Class
