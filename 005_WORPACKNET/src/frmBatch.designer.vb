<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBatch
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBatch))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lblBatchStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cmdDelRow = New System.Windows.Forms.Button()
        Me.cmdAddRow = New System.Windows.Forms.Button()
        Me.cmdBatchClose = New System.Windows.Forms.Button()
        Me.cmdBatchPack = New System.Windows.Forms.Button()
        Me.cmdBrowse = New System.Windows.Forms.Button()
        Me.txtBatchPath = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grid = New System.Windows.Forms.DataGridView()
        Me.cdlOpen = New System.Windows.Forms.OpenFileDialog()
        Me.cdlFolder = New System.Windows.Forms.FolderBrowserDialog()
        Me.ToolStripContainer1.BottomToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStripContainer1
        '
        Me.ToolStripContainer1.AccessibleDescription = Nothing
        Me.ToolStripContainer1.AccessibleName = Nothing
        resources.ApplyResources(Me.ToolStripContainer1, "ToolStripContainer1")
        '
        'ToolStripContainer1.BottomToolStripPanel
        '
        Me.ToolStripContainer1.BottomToolStripPanel.AccessibleDescription = Nothing
        Me.ToolStripContainer1.BottomToolStripPanel.AccessibleName = Nothing
        Me.ToolStripContainer1.BottomToolStripPanel.BackgroundImage = Nothing
        resources.ApplyResources(Me.ToolStripContainer1.BottomToolStripPanel, "ToolStripContainer1.BottomToolStripPanel")
        Me.ToolStripContainer1.BottomToolStripPanel.Controls.Add(Me.StatusStrip1)
        Me.ToolStripContainer1.BottomToolStripPanel.Font = Nothing
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.AccessibleDescription = Nothing
        Me.ToolStripContainer1.ContentPanel.AccessibleName = Nothing
        resources.ApplyResources(Me.ToolStripContainer1.ContentPanel, "ToolStripContainer1.ContentPanel")
        Me.ToolStripContainer1.ContentPanel.BackgroundImage = Nothing
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.cmdDelRow)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.cmdAddRow)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.cmdBatchClose)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.cmdBatchPack)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.cmdBrowse)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.txtBatchPath)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.Label1)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.grid)
        Me.ToolStripContainer1.ContentPanel.Font = Nothing
        Me.ToolStripContainer1.Font = Nothing
        '
        'ToolStripContainer1.LeftToolStripPanel
        '
        Me.ToolStripContainer1.LeftToolStripPanel.AccessibleDescription = Nothing
        Me.ToolStripContainer1.LeftToolStripPanel.AccessibleName = Nothing
        Me.ToolStripContainer1.LeftToolStripPanel.BackgroundImage = Nothing
        resources.ApplyResources(Me.ToolStripContainer1.LeftToolStripPanel, "ToolStripContainer1.LeftToolStripPanel")
        Me.ToolStripContainer1.LeftToolStripPanel.Font = Nothing
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        '
        'ToolStripContainer1.RightToolStripPanel
        '
        Me.ToolStripContainer1.RightToolStripPanel.AccessibleDescription = Nothing
        Me.ToolStripContainer1.RightToolStripPanel.AccessibleName = Nothing
        Me.ToolStripContainer1.RightToolStripPanel.BackgroundImage = Nothing
        resources.ApplyResources(Me.ToolStripContainer1.RightToolStripPanel, "ToolStripContainer1.RightToolStripPanel")
        Me.ToolStripContainer1.RightToolStripPanel.Font = Nothing
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.AccessibleDescription = Nothing
        Me.ToolStripContainer1.TopToolStripPanel.AccessibleName = Nothing
        Me.ToolStripContainer1.TopToolStripPanel.BackgroundImage = Nothing
        resources.ApplyResources(Me.ToolStripContainer1.TopToolStripPanel, "ToolStripContainer1.TopToolStripPanel")
        Me.ToolStripContainer1.TopToolStripPanel.Font = Nothing
        '
        'StatusStrip1
        '
        Me.StatusStrip1.AccessibleDescription = Nothing
        Me.StatusStrip1.AccessibleName = Nothing
        resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
        Me.StatusStrip1.BackgroundImage = Nothing
        Me.StatusStrip1.Font = Nothing
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblBatchStatus})
        Me.StatusStrip1.Name = "StatusStrip1"
        '
        'lblBatchStatus
        '
        Me.lblBatchStatus.AccessibleDescription = Nothing
        Me.lblBatchStatus.AccessibleName = Nothing
        resources.ApplyResources(Me.lblBatchStatus, "lblBatchStatus")
        Me.lblBatchStatus.BackgroundImage = Nothing
        Me.lblBatchStatus.Name = "lblBatchStatus"
        Me.lblBatchStatus.Spring = True
        '
        'cmdDelRow
        '
        Me.cmdDelRow.AccessibleDescription = Nothing
        Me.cmdDelRow.AccessibleName = Nothing
        resources.ApplyResources(Me.cmdDelRow, "cmdDelRow")
        Me.cmdDelRow.BackgroundImage = Nothing
        Me.cmdDelRow.Font = Nothing
        Me.cmdDelRow.Name = "cmdDelRow"
        Me.cmdDelRow.UseVisualStyleBackColor = True
        '
        'cmdAddRow
        '
        Me.cmdAddRow.AccessibleDescription = Nothing
        Me.cmdAddRow.AccessibleName = Nothing
        resources.ApplyResources(Me.cmdAddRow, "cmdAddRow")
        Me.cmdAddRow.BackgroundImage = Nothing
        Me.cmdAddRow.Font = Nothing
        Me.cmdAddRow.Name = "cmdAddRow"
        Me.cmdAddRow.UseVisualStyleBackColor = True
        '
        'cmdBatchClose
        '
        Me.cmdBatchClose.AccessibleDescription = Nothing
        Me.cmdBatchClose.AccessibleName = Nothing
        resources.ApplyResources(Me.cmdBatchClose, "cmdBatchClose")
        Me.cmdBatchClose.BackgroundImage = Nothing
        Me.cmdBatchClose.Font = Nothing
        Me.cmdBatchClose.Name = "cmdBatchClose"
        Me.cmdBatchClose.UseVisualStyleBackColor = True
        '
        'cmdBatchPack
        '
        Me.cmdBatchPack.AccessibleDescription = Nothing
        Me.cmdBatchPack.AccessibleName = Nothing
        resources.ApplyResources(Me.cmdBatchPack, "cmdBatchPack")
        Me.cmdBatchPack.BackgroundImage = Nothing
        Me.cmdBatchPack.Font = Nothing
        Me.cmdBatchPack.Name = "cmdBatchPack"
        Me.cmdBatchPack.UseVisualStyleBackColor = True
        '
        'cmdBrowse
        '
        Me.cmdBrowse.AccessibleDescription = Nothing
        Me.cmdBrowse.AccessibleName = Nothing
        resources.ApplyResources(Me.cmdBrowse, "cmdBrowse")
        Me.cmdBrowse.BackgroundImage = Nothing
        Me.cmdBrowse.Font = Nothing
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.UseVisualStyleBackColor = True
        '
        'txtBatchPath
        '
        Me.txtBatchPath.AccessibleDescription = Nothing
        Me.txtBatchPath.AccessibleName = Nothing
        resources.ApplyResources(Me.txtBatchPath, "txtBatchPath")
        Me.txtBatchPath.BackgroundImage = Nothing
        Me.txtBatchPath.Font = Nothing
        Me.txtBatchPath.Name = "txtBatchPath"
        '
        'Label1
        '
        Me.Label1.AccessibleDescription = Nothing
        Me.Label1.AccessibleName = Nothing
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Font = Nothing
        Me.Label1.Name = "Label1"
        '
        'grid
        '
        Me.grid.AccessibleDescription = Nothing
        Me.grid.AccessibleName = Nothing
        Me.grid.AllowUserToAddRows = False
        Me.grid.AllowUserToResizeRows = False
        resources.ApplyResources(Me.grid, "grid")
        Me.grid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.grid.BackgroundImage = Nothing
        Me.grid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.NavajoWhite
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grid.DefaultCellStyle = DataGridViewCellStyle1
        Me.grid.Font = Nothing
        Me.grid.Name = "grid"
        Me.grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'cdlOpen
        '
        resources.ApplyResources(Me.cdlOpen, "cdlOpen")
        '
        'cdlFolder
        '
        resources.ApplyResources(Me.cdlFolder, "cdlFolder")
        '
        'frmBatch
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.Font = Nothing
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmBatch"
        Me.ToolStripContainer1.BottomToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.BottomToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.ContentPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cdlOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cdlFolder As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents cmdDelRow As System.Windows.Forms.Button
    Friend WithEvents cmdAddRow As System.Windows.Forms.Button
    Friend WithEvents cmdBatchClose As System.Windows.Forms.Button
    Friend WithEvents cmdBatchPack As System.Windows.Forms.Button
    Friend WithEvents cmdBrowse As System.Windows.Forms.Button
    Friend WithEvents txtBatchPath As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grid As System.Windows.Forms.DataGridView
    Friend WithEvents lblBatchStatus As System.Windows.Forms.ToolStripStatusLabel
End Class
