Imports IQAcquisition

Public Class FormTests
    <Fact>
    Public Sub MainWindowOpensWithItsListsFilledAndSelected()
        ' OpenForm(False) shows the window without connecting, so every value checked here is one
        ' the form sets up by itself at startup.
        Using objForm As frmIQStream = OpenForm(False)
            Assert.True(objForm.pnlMainUI.Controls.Count > 30)
            For Each objCombo As ComboBox In {objForm.comboCaptureBandwidth, objForm.comboCaptureBitDepth, objForm.comboOutputFormat, objForm.comboRaptorOutputPort}
                Assert.True(objCombo.Items.Count > 1, objCombo.Name)
                Assert.True(objCombo.SelectedIndex > -1, objCombo.Name)
            Next
            ' Index 2 of the output format list is XDAT, the same index MetadataTests selects when
            ' it expects .xdat and .xhdr files.
            Assert.Equal("XDAT (xdat)", objForm.comboOutputFormat.Items(2))
            Assert.Equal("16 Bits", objForm.comboCaptureBitDepth.Text)
            Assert.True(objForm.Timer1.Enabled)
            Assert.Equal("Ready", objForm.lblStreamStatus.Text)
        End Using
    End Sub
End Class
