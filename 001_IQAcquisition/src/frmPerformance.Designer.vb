<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPerformance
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
        Me.lblDrives = New System.Windows.Forms.Label()
        Me.pnlDrives = New System.Windows.Forms.Panel()
        Me.lvSpeeds = New System.Windows.Forms.ListView()
        Me.colDrive = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.col1G = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.col2G = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.col4G = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.col8G = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.bttnRun = New System.Windows.Forms.Button()
        Me.bttnClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblDrives
        '
        Me.lblDrives.AutoSize = True
        Me.lblDrives.Location = New System.Drawing.Point(3, 6)
        Me.lblDrives.Name = "lblDrives"
        Me.lblDrives.Size = New System.Drawing.Size(160, 13)
        Me.lblDrives.TabIndex = 0
        Me.lblDrives.Text = "Select the drives to benchmark:"
        '
        'pnlDrives
        '
        Me.pnlDrives.AutoScroll = True
        Me.pnlDrives.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDrives.Location = New System.Drawing.Point(0, 24)
        Me.pnlDrives.Name = "pnlDrives"
        Me.pnlDrives.Size = New System.Drawing.Size(400, 110)
        Me.pnlDrives.TabIndex = 1
        '
        'lvSpeeds
        '
        Me.lvSpeeds.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colDrive, Me.col1G, Me.col2G, Me.col4G, Me.col8G})
        Me.lvSpeeds.FullRowSelect = True
        Me.lvSpeeds.HideSelection = False
        Me.lvSpeeds.Location = New System.Drawing.Point(0, 137)
        Me.lvSpeeds.Name = "lvSpeeds"
        Me.lvSpeeds.Size = New System.Drawing.Size(400, 160)
        Me.lvSpeeds.TabIndex = 2
        Me.lvSpeeds.UseCompatibleStateImageBehavior = False
        Me.lvSpeeds.View = System.Windows.Forms.View.Details
        '
        'colDrive
        '
        Me.colDrive.Text = "Drive"
        Me.colDrive.Width = 96
        '
        'col1G
        '
        Me.col1G.Text = "1 GB (MB/s)"
        Me.col1G.Width = 75
        '
        'col2G
        '
        Me.col2G.Text = "2 GB (MB/s)"
        Me.col2G.Width = 75
        '
        'col4G
        '
        Me.col4G.Text = "4 GB (MB/s)"
        Me.col4G.Width = 75
        '
        'col8G
        '
        Me.col8G.Text = "8 GB (MB/s)"
        Me.col8G.Width = 75
        '
        'bttnRun
        '
        Me.bttnRun.Location = New System.Drawing.Point(1, 300)
        Me.bttnRun.Name = "bttnRun"
        Me.bttnRun.Size = New System.Drawing.Size(110, 26)
        Me.bttnRun.TabIndex = 3
        Me.bttnRun.Text = "Run Benchmark"
        Me.bttnRun.UseVisualStyleBackColor = True
        '
        'bttnClose
        '
        Me.bttnClose.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bttnClose.Location = New System.Drawing.Point(112, 300)
        Me.bttnClose.Name = "bttnClose"
        Me.bttnClose.Size = New System.Drawing.Size(64, 26)
        Me.bttnClose.TabIndex = 4
        Me.bttnClose.Text = "Close"
        Me.bttnClose.UseVisualStyleBackColor = True
        '
        'frmPerformance
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(400, 327)
        Me.Controls.Add(Me.lblDrives)
        Me.Controls.Add(Me.pnlDrives)
        Me.Controls.Add(Me.lvSpeeds)
        Me.Controls.Add(Me.bttnRun)
        Me.Controls.Add(Me.bttnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPerformance"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Drive Write Performance"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblDrives As System.Windows.Forms.Label
    Friend WithEvents pnlDrives As System.Windows.Forms.Panel
    Friend WithEvents lvSpeeds As System.Windows.Forms.ListView
    Friend WithEvents colDrive As System.Windows.Forms.ColumnHeader
    Friend WithEvents col1G As System.Windows.Forms.ColumnHeader
    Friend WithEvents col2G As System.Windows.Forms.ColumnHeader
    Friend WithEvents col4G As System.Windows.Forms.ColumnHeader
    Friend WithEvents col8G As System.Windows.Forms.ColumnHeader
    Friend WithEvents bttnRun As System.Windows.Forms.Button
    Friend WithEvents bttnClose As System.Windows.Forms.Button
End Class
