<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMakeBrush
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMakeBrush))
        Me.dlgColor = New System.Windows.Forms.ColorDialog
        Me.grdColor = New System.Windows.Forms.DataGridView
        Me.colButton = New System.Windows.Forms.DataGridViewButtonColumn
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colPic = New System.Windows.Forms.DataGridViewImageColumn
        Me.colR = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colG = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colB = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colBack = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.colBack_R = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colBack_G = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colBack_B = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDescription = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSample = New System.Windows.Forms.DataGridViewImageColumn
        Me.colSampleID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblStatus = New System.Windows.Forms.Label
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdAdd = New System.Windows.Forms.Button
        Me.cmdDel = New System.Windows.Forms.Button
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog
        Me.prBar = New System.Windows.Forms.ProgressBar
        CType(Me.grdColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dlgColor
        '
        Me.dlgColor.FullOpen = True
        '
        'grdColor
        '
        Me.grdColor.AllowUserToAddRows = False
        Me.grdColor.AllowUserToDeleteRows = False
        Me.grdColor.AllowUserToResizeRows = False
        Me.grdColor.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdColor.BackgroundColor = System.Drawing.Color.Linen
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.Beige
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdColor.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.grdColor.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdColor.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colButton, Me.colName, Me.colPic, Me.colR, Me.colG, Me.colB, Me.colBack, Me.colBack_R, Me.colBack_G, Me.colBack_B, Me.colDescription, Me.colSample, Me.colSampleID})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.Beige
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdColor.DefaultCellStyle = DataGridViewCellStyle5
        Me.grdColor.Location = New System.Drawing.Point(0, 28)
        Me.grdColor.Name = "grdColor"
        Me.grdColor.RowHeadersVisible = False
        Me.grdColor.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.grdColor.Size = New System.Drawing.Size(812, 459)
        Me.grdColor.TabIndex = 2
        '
        'colButton
        '
        Me.colButton.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colButton.Frozen = True
        Me.colButton.HeaderText = "..."
        Me.colButton.Name = "colButton"
        Me.colButton.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colButton.Text = "..."
        Me.colButton.ToolTipText = "Натисніть для вибору кольору"
        Me.colButton.UseColumnTextForButtonValue = True
        Me.colButton.Width = 25
        '
        'colName
        '
        Me.colName.Frozen = True
        Me.colName.HeaderText = "Індекс"
        Me.colName.Name = "colName"
        Me.colName.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colName.ToolTipText = "Індекс"
        Me.colName.Width = 150
        '
        'colPic
        '
        Me.colPic.Frozen = True
        Me.colPic.HeaderText = "Мал."
        Me.colPic.MinimumWidth = 32
        Me.colPic.Name = "colPic"
        Me.colPic.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colPic.Width = 32
        '
        'colR
        '
        Me.colR.Frozen = True
        Me.colR.HeaderText = "Колір-R"
        Me.colR.Name = "colR"
        Me.colR.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colR.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colR.Width = 50
        '
        'colG
        '
        Me.colG.Frozen = True
        Me.colG.HeaderText = "Колір-G"
        Me.colG.Name = "colG"
        Me.colG.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colG.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colG.Width = 50
        '
        'colB
        '
        Me.colB.Frozen = True
        Me.colB.HeaderText = "Колір-B"
        Me.colB.Name = "colB"
        Me.colB.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colB.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colB.Width = 50
        '
        'colBack
        '
        Me.colBack.Frozen = True
        Me.colBack.HeaderText = "Фон"
        Me.colBack.Name = "colBack"
        Me.colBack.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colBack.Width = 35
        '
        'colBack_R
        '
        Me.colBack_R.Frozen = True
        Me.colBack_R.HeaderText = "Фон-R"
        Me.colBack_R.Name = "colBack_R"
        Me.colBack_R.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colBack_R.Width = 50
        '
        'colBack_G
        '
        Me.colBack_G.Frozen = True
        Me.colBack_G.HeaderText = "Фон-G"
        Me.colBack_G.Name = "colBack_G"
        Me.colBack_G.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colBack_G.Width = 50
        '
        'colBack_B
        '
        Me.colBack_B.Frozen = True
        Me.colBack_B.HeaderText = "Фон-B"
        Me.colBack_B.Name = "colBack_B"
        Me.colBack_B.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colBack_B.Width = 50
        '
        'colDescription
        '
        Me.colDescription.Frozen = True
        Me.colDescription.HeaderText = "Назва /короткий опис/"
        Me.colDescription.Name = "colDescription"
        Me.colDescription.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colDescription.ToolTipText = "Назва /короткий опис/"
        Me.colDescription.Width = 200
        '
        'colSample
        '
        Me.colSample.Frozen = True
        Me.colSample.HeaderText = ""
        Me.colSample.Name = "colSample"
        Me.colSample.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colSample.ToolTipText = "Зразок"
        Me.colSample.Width = 32
        '
        'colSampleID
        '
        DataGridViewCellStyle7.NullValue = "0"
        Me.colSampleID.DefaultCellStyle = DataGridViewCellStyle7
        Me.colSampleID.Frozen = True
        Me.colSampleID.HeaderText = "SampleID"
        Me.colSampleID.Name = "colSampleID"
        Me.colSampleID.Visible = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 812.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 487)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(812, 28)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblStatus)
        Me.Panel1.Controls.Add(Me.cmdClose)
        Me.Panel1.Controls.Add(Me.cmdAdd)
        Me.Panel1.Controls.Add(Me.cmdDel)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(806, 22)
        Me.Panel1.TabIndex = 3
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(49, 5)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(39, 13)
        Me.lblStatus.TabIndex = 7
        Me.lblStatus.Text = "Label1"
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Location = New System.Drawing.Point(739, 0)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(67, 22)
        Me.cmdClose.TabIndex = 6
        Me.cmdClose.Text = "Закрити"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdAdd
        '
        Me.cmdAdd.Location = New System.Drawing.Point(0, 0)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(22, 22)
        Me.cmdAdd.TabIndex = 4
        Me.cmdAdd.Text = "+"
        Me.cmdAdd.UseVisualStyleBackColor = True
        '
        'cmdDel
        '
        Me.cmdDel.Location = New System.Drawing.Point(21, 0)
        Me.cmdDel.Name = "cmdDel"
        Me.cmdDel.Size = New System.Drawing.Size(22, 22)
        Me.cmdDel.TabIndex = 3
        Me.cmdDel.Text = "-"
        Me.cmdDel.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.OpenToolStripButton, Me.SaveToolStripButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(812, 25)
        Me.ToolStrip1.TabIndex = 3
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'NewToolStripButton
        '
        Me.NewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NewToolStripButton.Image = CType(resources.GetObject("NewToolStripButton.Image"), System.Drawing.Image)
        Me.NewToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NewToolStripButton.Name = "NewToolStripButton"
        Me.NewToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.NewToolStripButton.Text = "&New"
        '
        'OpenToolStripButton
        '
        Me.OpenToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.OpenToolStripButton.Image = CType(resources.GetObject("OpenToolStripButton.Image"), System.Drawing.Image)
        Me.OpenToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OpenToolStripButton.Name = "OpenToolStripButton"
        Me.OpenToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.OpenToolStripButton.Text = "&Open"
        '
        'SaveToolStripButton
        '
        Me.SaveToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveToolStripButton.Image = CType(resources.GetObject("SaveToolStripButton.Image"), System.Drawing.Image)
        Me.SaveToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.SaveToolStripButton.Text = "&Save"
        '
        'prBar
        '
        Me.prBar.Location = New System.Drawing.Point(79, 4)
        Me.prBar.Name = "prBar"
        Me.prBar.Size = New System.Drawing.Size(730, 18)
        Me.prBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.prBar.TabIndex = 7
        Me.prBar.Visible = False
        '
        'frmMakeBrush
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(812, 515)
        Me.Controls.Add(Me.prBar)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.grdColor)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MinimumSize = New System.Drawing.Size(820, 550)
        Me.Name = "frmMakeBrush"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SELDAVEX_Brush Maker"
        CType(Me.grdColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dlgColor As System.Windows.Forms.ColorDialog
    Friend WithEvents grdColor As System.Windows.Forms.DataGridView
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmdDel As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents OpenToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents dlgOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents dlgSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents colButton As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents colName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPic As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colG As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colB As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBack As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colBack_R As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBack_G As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBack_B As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSample As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colSampleID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents prBar As System.Windows.Forms.ProgressBar
    Friend WithEvents lblStatus As System.Windows.Forms.Label

End Class
