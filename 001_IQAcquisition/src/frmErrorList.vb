''' <summary>
''' Shows each non-blank line of the error file in a list view beside its line number, closing the
''' form when that file is missing, and copies the listed rows to the clipboard as tab-separated
''' text.
''' </summary>
Public Class frmErrorList

    Private Sub frmErrorList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If System.IO.File.Exists(ErrorFile) Then
            lvErrorList.Items.Clear()
            Dim arrLines() As String = System.IO.File.ReadAllLines(ErrorFile)
            For i = 0 To arrLines.Length - 1
                If arrLines(i).Trim.Length > 0 Then
                    ' Numbers come from the line's position in the file, so skipped blank lines
                    ' leave gaps, e.g. 1 then 3.
                    lvErrorList.Items.Add((i + 1).ToString).SubItems.Add(arrLines(i))
                End If
            Next
        Else
            Me.Close()
        End If
    End Sub

    Private Sub bttnCopy2Clipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bttnCopy2Clipboard.Click
        If lvErrorList.Items.Count > 0 Then
            ' The first row seeds the text so each later row can be prefixed with a newline,
            ' leaving none trailing.
            Dim sErrText As String = lvErrorList.Items(0).SubItems(0).Text & vbTab & _
                lvErrorList.Items(0).SubItems(1).Text
            For i = 1 To lvErrorList.Items.Count - 1
                If lvErrorList.Items(i).SubItems.Count = 2 Then
                    sErrText &= ControlChars.NewLine & _
                        lvErrorList.Items(i).SubItems(0).Text & vbTab & _
                        lvErrorList.Items(i).SubItems(1).Text
                End If
            Next
            ' Any failure to set the clipboard is ignored.
            Try
                Clipboard.SetText(sErrText)
            Catch
            End Try
        End If
    End Sub
End Class
