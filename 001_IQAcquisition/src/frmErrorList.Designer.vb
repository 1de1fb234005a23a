<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmErrorList
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmErrorList))
        Me.bttnCopy2Clipboard = New System.Windows.Forms.Button()
        Me.bttnClose = New System.Windows.Forms.Button()
        Me.lvErrorList = New System.Windows.Forms.ListView()
        Me.colErrNumber = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colBoundaryOffset = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SuspendLayout()
        '
        'bttnCopy2Clipboard
        '
        Me.bttnCopy2Clipboard.Image = CType(resources.GetObject("bttnCopy2Clipboard.Image"), System.Drawing.Image)
        Me.bttnCopy2Clipboard.Location = New System.Drawing.Point(1, 341)
        Me.bttnCopy2Clipboard.Name = "bttnCopy2Clipboard"
        Me.bttnCopy2Clipboard.Size = New System.Drawing.Size(124, 26)
        Me.bttnCopy2Clipboard.TabIndex = 1
        Me.bttnCopy2Clipboard.Text = "  Copy to Clipboard"
        Me.bttnCopy2Clipboard.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bttnCopy2Clipboard.UseVisualStyleBackColor = True
        '
        'bttnClose
        '
        Me.bttnClose.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bttnClose.Image = CType(resources.GetObject("bttnClose.Image"), System.Drawing.Image)
        Me.bttnClose.Location = New System.Drawing.Point(124, 341)
        Me.bttnClose.Name = "bttnClose"
        Me.bttnClose.Size = New System.Drawing.Size(64, 26)
        Me.bttnClose.TabIndex = 2
        Me.bttnClose.Text = " Close"
        Me.bttnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bttnClose.UseVisualStyleBackColor = True
        '
        'lvErrorList
        '
        Me.lvErrorList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colErrNumber, Me.colBoundaryOffset})
        Me.lvErrorList.Dock = System.Windows.Forms.DockStyle.Top
        Me.lvErrorList.FullRowSelect = True
        Me.lvErrorList.HideSelection = False
        Me.lvErrorList.Location = New System.Drawing.Point(0, 0)
        Me.lvErrorList.Name = "lvErrorList"
        Me.lvErrorList.Size = New System.Drawing.Size(189, 338)
        Me.lvErrorList.TabIndex = 3
        Me.lvErrorList.UseCompatibleStateImageBehavior = False
        Me.lvErrorList.View = System.Windows.Forms.View.Details
        '
        'colErrNumber
        '
        Me.colErrNumber.Text = "#"
        Me.colErrNumber.Width = 32
        '
        'colBoundaryOffset
        '
        Me.colBoundaryOffset.Text = "Error Offset (seconds)"
        Me.colBoundaryOffset.Width = 132
        '
        'frmErrorList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(189, 368)
        Me.Controls.Add(Me.lvErrorList)
        Me.Controls.Add(Me.bttnClose)
        Me.Controls.Add(Me.bttnCopy2Clipboard)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmErrorList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Transfer Error List"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents bttnCopy2Clipboard As System.Windows.Forms.Button
    Friend WithEvents bttnClose As System.Windows.Forms.Button
    Friend WithEvents lvErrorList As System.Windows.Forms.ListView
    Friend WithEvents colBoundaryOffset As System.Windows.Forms.ColumnHeader
    Friend WithEvents colErrNumber As System.Windows.Forms.ColumnHeader
End Class
