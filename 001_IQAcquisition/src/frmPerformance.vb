Public Class frmPerformance

    ' One entry per ready drive, in the order of their check boxes.
    Private objDrives As New System.Collections.Generic.List(Of DriveDef)

    ' Test file sizes: 1, 2, 4 and 8 GiB.
    Private ReadOnly arrSizes() As Long = {1073741824L, 2147483648L, 4294967296L, 8589934592L}

    Private Sub frmPerformance_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.objDrives.Clear()
        Me.pnlDrives.Controls.Clear()
        For Each objInfo As System.IO.DriveInfo In System.IO.DriveInfo.GetDrives()
            Try
                If objInfo.IsReady AndAlso objInfo.TotalSize > 0 Then
                    Dim objDrive As New DriveDef
                    objDrive.Name = objInfo.Name
                    objDrive.Root = objInfo.RootDirectory.FullName
                    objDrive.DType = objInfo.DriveType
                    objDrive.Capacity = objInfo.TotalSize
                    objDrive.FreeSpace = objInfo.AvailableFreeSpace
                    objDrive.BufferSize = objDrive.OptimizeBufferSize()
                    objDrive.Check.Text = objDrive.Name & "  (" & objDrive.DType.ToString & ")  " & _
                        (objDrive.Capacity / 2 ^ 30).ToString("0.0") & " GB, " & _
                        (objDrive.FreeSpace / 2 ^ 30).ToString("0.0") & " GB free"
                    objDrive.Check.Checked = False
                    objDrive.Check.AutoSize = True
                    objDrive.Check.Location = New Point(3, 3 + Me.objDrives.Count * 23)
                    Me.pnlDrives.Controls.Add(objDrive.Check)
                    Me.objDrives.Add(objDrive)
                End If
            Catch
                ' A drive that vanishes or refuses access while being read is left out.
            End Try
        Next
    End Sub

    Private Sub bttnRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bttnRun.Click
        Me.Cursor = Cursors.WaitCursor
        ' The buttons stay off while DoEvents runs, so a second click cannot start a nested run.
        Me.bttnRun.Enabled = False
        Me.bttnClose.Enabled = False
        Try
            For Each objDrive As DriveDef In Me.objDrives
                If objDrive.Check.Checked Then
                    Try
                        Me.BenchmarkDrive(objDrive)
                    Catch ex As Exception
                        ' A failed drive is reported and the other checked drives are still measured.
                        MessageBox.Show(Me, objDrive.Name & ": " & ex.Message, Me.Text, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
            Next
        Finally
            Me.bttnRun.Enabled = True
            Me.bttnClose.Enabled = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    'Write and time the 1, 2, 4 and 8 GiB test files in a temporary folder on the drive and store the speeds in MB/s
    Friend Sub BenchmarkDrive(ByVal objDrive As DriveDef)
        Dim lBufferSize As Long = objDrive.BufferSize
        If lBufferSize <= 0 Then lBufferSize = objDrive.OptimizeBufferSize()
        Dim arrBuffer(CInt(lBufferSize) - 1) As Byte
        ' Random bytes, so a drive that compresses its data cannot shortcut the writes.
        Dim objRandom As New Random(1)
        objRandom.NextBytes(arrBuffer)

        ' Sizes that are skipped keep a speed of 0.
        objDrive.Speed1G = 0.0
        objDrive.Speed2G = 0.0
        objDrive.Speed4G = 0.0
        objDrive.Speed8G = 0.0
        Me.ShowSpeeds(objDrive)

        Dim strFolder As String = System.IO.Path.Combine(objDrive.Root, "IQBenchmark.tmp")
        System.IO.Directory.CreateDirectory(strFolder)
        Try
            For i = 0 To Me.arrSizes.Length - 1
                Application.DoEvents()
                ' Free space is re-read before each size; the smaller of the stored FreeSpace and
                ' the drive's current free space counts, and a larger size is skipped.
                Dim lFreeSpace As Long = Math.Min(objDrive.FreeSpace, Me.ReadFreeSpace(objDrive.Root))
                If Me.arrSizes(i) <= lFreeSpace Then
                    Dim strFile As String = System.IO.Path.Combine(strFolder, "Test" & (2 ^ i).ToString & "G.bin")
                    Dim dSpeed As Double = Me.TimeWrite(strFile, Me.arrSizes(i), arrBuffer)
                    Select Case i
                        Case 0 : objDrive.Speed1G = dSpeed
                        Case 1 : objDrive.Speed2G = dSpeed
                        Case 2 : objDrive.Speed4G = dSpeed
                        Case 3 : objDrive.Speed8G = dSpeed
                    End Select
                    Me.ShowSpeeds(objDrive)
                End If
            Next
        Finally
            ' Removes the folder with anything a failed write left in it.
            If System.IO.Directory.Exists(strFolder) Then System.IO.Directory.Delete(strFolder, True)
        End Try
        Application.DoEvents()
    End Sub

    'Write lSize bytes to a new file in blocks of the buffer, flushed to disk, delete it and return MB/s
    Private Function TimeWrite(ByVal strFile As String, ByVal lSize As Long, ByVal arrBuffer() As Byte) As Double
        Dim objWatch As New System.Diagnostics.Stopwatch
        Try
            Using objStream As New System.IO.FileStream(strFile, System.IO.FileMode.Create, _
                    System.IO.FileAccess.Write, System.IO.FileShare.None)
                objWatch.Start()
                Dim lWritten As Long = 0
                Do While lWritten < lSize
                    Dim iCount As Integer = CInt(Math.Min(arrBuffer.Length, lSize - lWritten))
                    objStream.Write(arrBuffer, 0, iCount)
                    lWritten += iCount
                Loop
                objStream.Flush(True)
                objWatch.Stop()
            End Using
        Finally
            If System.IO.File.Exists(strFile) Then System.IO.File.Delete(strFile)
        End Try
        Return lSize / 1000000.0 / Math.Max(objWatch.Elapsed.TotalSeconds, 0.000001)
    End Function

    'Current free space of the ready drive holding strPath (the one with the longest matching root), Long.MaxValue if none is found
    Private Function ReadFreeSpace(ByVal strPath As String) As Long
        Dim lFreeSpace As Long = Long.MaxValue
        Dim iRootLength As Integer = -1
        Dim strFullPath As String = System.IO.Path.GetFullPath(strPath).TrimEnd("\"c, "/"c) & System.IO.Path.DirectorySeparatorChar
        For Each objInfo As System.IO.DriveInfo In System.IO.DriveInfo.GetDrives()
            Try
                Dim strRoot As String = objInfo.RootDirectory.FullName.TrimEnd("\"c, "/"c) & System.IO.Path.DirectorySeparatorChar
                If strRoot.Length > iRootLength AndAlso _
                        strFullPath.StartsWith(strRoot, StringComparison.OrdinalIgnoreCase) AndAlso _
                        objInfo.IsReady Then
                    lFreeSpace = objInfo.AvailableFreeSpace
                    iRootLength = strRoot.Length
                End If
            Catch
                ' A drive that cannot be read does not count.
            End Try
        Next
        Return lFreeSpace
    End Function

    'Show the drive's speeds in its row of the list, adding the row the first time
    Private Sub ShowSpeeds(ByVal objDrive As DriveDef)
        Dim objItem As ListViewItem = Nothing
        For Each objRow As ListViewItem In Me.lvSpeeds.Items
            If objRow.Tag Is objDrive Then objItem = objRow
        Next
        If objItem Is Nothing Then
            objItem = Me.lvSpeeds.Items.Add(objDrive.Name)
            objItem.Tag = objDrive
            For i = 1 To 4
                objItem.SubItems.Add("")
            Next
        End If
        Dim arrSpeeds() As Double = {objDrive.Speed1G, objDrive.Speed2G, objDrive.Speed4G, objDrive.Speed8G}
        For i = 0 To arrSpeeds.Length - 1
            ' A size not measured (skipped or still to come) shows a dash.
            objItem.SubItems(i + 1).Text = If(arrSpeeds(i) > 0, arrSpeeds(i).ToString("0.0"), "-")
        Next
    End Sub
End Class
