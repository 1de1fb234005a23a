Imports IQAcquisition

Public Class StreamTests
    ''' <summary>
    ''' Stream files grow in whole packets of this many bytes, so every length below is checked as a
    ''' multiple of it.
    ''' </summary>
    Private Const PACKET As Long = 4194304

    ''' <summary>
    ''' A connected main window that streams into a new folder with the given run length.
    ''' </summary>
    Private Function StreamingForm(ByVal strFolder As String, ByVal strRunLength As String) As frmIQStream
        StartAnalyzer()
        Dim objForm As frmIQStream = OpenForm()
        objForm.txtOutputFolder.Text = strFolder
        ' Bandwidth index 3 is the 20 MHz span with 25 MS/s that MetadataTests reads back.
        objForm.comboCaptureBandwidth.SelectedIndex = 3
        ' Both the size and the time are set, so whichever run length is picked by name has a
        ' value.
        objForm.updnCaptureBytes.Value = 0.1D
        objForm.updnCaptureTime.Value = 1
        ' The radio button is found by name in GroupBox1; an unknown name gives Nothing, and
        ' setting Checked then throws.
        CType(objForm.GroupBox1.Controls(strRunLength), RadioButton).Checked = True
        Return objForm
    End Function

    <Fact>
    Public Sub RunTimeWritesThePacketsOfItsDuration()
        Dim strFolder As String = NewFolder()
        Using objForm As frmIQStream = StreamingForm(strFolder, "radioCaptureTime")
            Stream(objForm)
            ' 1 s × 25 MS/s × 16 bits / 4 = 100,000,000 bytes, rounded up to 24 packets.
            Assert.Equal(24 * PACKET, New FileInfo(Directory.GetFiles(strFolder, "*.dgz").Single).Length)
            ' Back to Play means the run ended by itself once its duration was written, without a
            ' Stop.
            Assert.Equal("Play", objForm.bttnStreamIQ.ImageKey)
        End Using
        Directory.Delete(strFolder, True)
    End Sub

    <Fact>
    Public Sub FreeRunWritesWholePacketsUntilStop()
        Dim strFolder As String = NewFolder()
        Using objForm As frmIQStream = StreamingForm(strFolder, "radioFreeRun")
            ' Stop is posted after 1.5 s; the file must still hold only whole packets.
            Stream(objForm, 1500)
            Dim lngBytes As Long = New FileInfo(Directory.GetFiles(strFolder, "*.dgz").Single).Length
            Assert.True(lngBytes > 0 AndAlso lngBytes Mod PACKET = 0, lngBytes.ToString)
            ' Stopping must re-enable the stream button and the settings panel.
            Assert.True(objForm.bttnStreamIQ.Enabled)
            Assert.True(objForm.pnlMainUI.Enabled)

            ' A Stop pressed before the transfer starts ends the run as well.
            Stream(objForm, 100)
            Assert.Equal("Play", objForm.bttnStreamIQ.ImageKey)
        End Using
        Directory.Delete(strFolder, True)
    End Sub

    <Fact>
    Public Sub ContinuousModeMakesASeriesInOneSubfolderUntilStop()
        Dim strFolder As String = NewFolder()
        Using objForm As frmIQStream = StreamingForm(strFolder, "radioCaptureBytes")
            ' With both boxes checked, files roll over at each size limit and all land in one new
            ' subfolder, which is why a single directory is expected below.
            objForm.chkCreateFolder.Checked = True
            objForm.chkContinuousFileSize.Checked = True
            Stream(objForm, 7000)
        End Using
        ' Sorting by name puts the zero-padded _001 before _002.
        Dim strFiles() As String = Directory.GetFiles(Directory.GetDirectories(strFolder).Single, "*.dgz").OrderBy(Function(f) f).ToArray
        Assert.True(strFiles.Length >= 2, strFiles.Length.ToString)
        Assert.Equal("IQ_Stream_001.dgz", Path.GetFileName(strFiles(0)))
        Assert.Equal("IQ_Stream_002.dgz", Path.GetFileName(strFiles(1)))
        ' The first file of the series is complete at 26 packets, as in the single 0.1 capture of
        ' MetadataTests.
        Assert.Equal(26 * PACKET, New FileInfo(strFiles(0)).Length)
        Directory.Delete(strFolder, True)
    End Sub

    <Fact>
    Public Sub ATransferErrorEndsAContinuousSeriesAndIsListed()
        Dim strFolder As String = NewFolder()
        ' The card's DLL writes its error file beside itself; under the test host the program's
        ' folder is elsewhere, so the two are joined by a link.
        Dim strDllErrors As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ErrorList.txt")
        ' The old link is removed first, since ln -s fails when its name already exists.
        File.Delete(strDllErrors)
        If strDllErrors <> ErrorFile Then Process.Start("ln", String.Format("-s ""{0}"" ""{1}""", ErrorFile, strDllErrors)).WaitForExit()
        ' Every file name of the next minute is a full disk.
        For iSecond As Integer = 0 To 60
            ' Each link is named by the timestamp pattern for one second from now up to 60 s
            ' later, with backslashes turned into slashes for ln; writes through /dev/full fail
            ' for lack of space.
            Process.Start("ln", String.Format("-s /dev/full ""{0}\{1:MM-dd-yyyy hh.mm.ss tt}.dgz""", strFolder, Now.AddSeconds(iSecond)).Replace("\", "/")).WaitForExit()
        Next
        Try
            Using objForm As frmIQStream = StreamingForm(strFolder, "radioCaptureBytes")
                objForm.chkContinuousFileSize.Checked = True
                Stream(objForm, 20000)
                ' A single metadata file shows the series stopped after the failing file instead
                ' of starting another.
                Assert.Single(Directory.GetFiles(strFolder, "*.dgzm"))
                ' The status must open with a positive count of transfer errors.
                Assert.Matches("^[1-9]\d* transfer error", objForm.lblStreamStatus.Text)
                Assert.True(objForm.lnkErrorDetails.Visible)
            End Using
        Finally
            File.Delete(strDllErrors)
            ' The error file is removed so the error-list test starts only from the lines it
            ' writes.
            File.Delete(ErrorFile)
            Directory.Delete(strFolder, True)
        End Try
    End Sub

    <Fact>
    Public Sub TheErrorListShowsEachErrorByItsLineAndCopiesThem()
        File.WriteAllLines(ErrorFile, {"0.5", "", "1.25"})
        Try
            Using objList As New frmErrorList
                objList.Show()
                Assert.Equal({"1", "3"}, objList.lvErrorList.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
                Assert.Equal("1.25", objList.lvErrorList.Items(1).SubItems(1).Text)
                objList.bttnCopy2Clipboard.PerformClick()
                ' Each copied row is line number, tab, value; rows are joined by CRLF with no
                ' trailing newline.
                Assert.Equal("1" & vbTab & "0.5" & vbCrLf & "3" & vbTab & "1.25", Clipboard.GetText())
            End Using
        Finally
            File.Delete(ErrorFile)
        End Try
    End Sub

    <Fact>
    Public Sub CleanUpDeletesTheIQFilesAndEmptySubfolders()
        Dim strFolder As String = NewFolder()
        ' Five files are IQ data or metadata, in the root and in series; both keep.txt files must
        ' survive.
        For Each strFile As String In {"a.dgz", "b.biq", "b.xml", "keep.txt", "series/c.xdat", "series/c.xhdr", "other/keep.txt"}
            Directory.CreateDirectory(Path.GetDirectoryName(Path.Combine(strFolder, strFile)))
            File.WriteAllText(Path.Combine(strFolder, strFile), "IQ")
        Next
        ' The watcher answers OK to the confirmation and keeps its text for the check below.
        Using objForm As frmIQStream = OpenForm(False), objBoxes As New MessageBoxWatcher(DialogResult.OK)
            objForm.txtOutputFolder.Text = strFolder
            objForm.bttnCleanUpOutputFolder.PerformClick()
            Assert.StartsWith("Delete 5 files in 2 folders?", objBoxes.Messages.Single)
        End Using
        ' Paths are made relative by cutting the folder and its separator, then sorted for a
        ' stable comparison.
        Assert.Equal({"keep.txt", "other/keep.txt"}, Directory.GetFiles(strFolder, "*", SearchOption.AllDirectories).Select(Function(f) f.Substring(strFolder.Length + 1)).OrderBy(Function(f) f))
        Directory.Delete(strFolder, True)
    End Sub

    <Fact>
    Public Sub AnEmptyOutputFolderCannotBeCreated()
        StartAnalyzer()
        Using objForm As frmIQStream = OpenForm(), objBoxes As New MessageBoxWatcher(DialogResult.OK)
            ' With an empty folder name the stream refuses to start: a message is shown and the
            ' button stays on Play.
            objForm.txtOutputFolder.Text = ""
            Stream(objForm)
            Assert.StartsWith("Cannot create the specified folder.", objBoxes.Messages.Single)
            Assert.Equal("Play", objForm.bttnStreamIQ.ImageKey)
        End Using
    End Sub

    <Fact>
    Public Sub TheFileSizeStepGrowsWithEachDecade()
        Using objForm As frmIQStream = OpenForm(False)
            Dim objSize As NumericUpDown = objForm.updnCaptureBytes
            ' Each triple is value, expected Increment and expected DecimalPlaces; e.g. 0.5 gives
            ' step 0.1 with one place, 100 gives step 100 with none, and going back down to 20 and
            ' 10 shrinks the step again.
            For Each objStep In {({0.5D, 0.1D, 1}), ({1D, 1D, 1}), ({10D, 10D, 1}), ({100D, 100D, 0}), ({20D, 10D, 1}), ({10D, 1D, 1})}
                objSize.Value = objStep(0)
                Assert.Equal(objStep(1), objSize.Increment)
                Assert.Equal(CInt(objStep(2)), objSize.DecimalPlaces)
            Next
        End Using
    End Sub
End Class
