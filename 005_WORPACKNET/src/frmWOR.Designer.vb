Partial Public Class frmWOR
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWOR))
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.FolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.frStep2 = New System.Windows.Forms.GroupBox
        Me.dGrid = New System.Windows.Forms.DataGridView
        Me.colRaster = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colWidth = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colHeight = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDPI = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colPixel = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colCopy = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.colLow = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.colEmpty = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdPack = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.chkPen = New System.Windows.Forms.CheckBox
        Me.chkFont = New System.Windows.Forms.CheckBox
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.chkOpenReport = New System.Windows.Forms.CheckBox
        Me.chkOpenWOR = New System.Windows.Forms.CheckBox
        Me.chkOpenFolder = New System.Windows.Forms.CheckBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.chkStructure = New System.Windows.Forms.CheckBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.optAddFieldToEveryOne = New System.Windows.Forms.RadioButton
        Me.optAddFieldsToAll = New System.Windows.Forms.RadioButton
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.optCloseUnmapped = New System.Windows.Forms.RadioButton
        Me.optPackUnmapped = New System.Windows.Forms.RadioButton
        Me.chkSelectable = New System.Windows.Forms.CheckBox
        Me.chkEditLayer = New System.Windows.Forms.CheckBox
        Me.chkRasterCopy = New System.Windows.Forms.CheckBox
        Me.chkTree = New System.Windows.Forms.CheckBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.chkRenameDir = New System.Windows.Forms.CheckBox
        Me.frStep0 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.optArchPackage = New System.Windows.Forms.RadioButton
        Me.optStandartPackage = New System.Windows.Forms.RadioButton
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.txtName = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtWorNew = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtWORPath = New System.Windows.Forms.TextBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.lblStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.chk7Z_SetPassword = New System.Windows.Forms.CheckBox
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.frRenameDir = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Label4 = New System.Windows.Forms.Label
        Me.grdDir = New System.Windows.Forms.DataGridView
        Me.Old_names = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.New_names = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.frAddFields = New System.Windows.Forms.GroupBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.lstLayers = New System.Windows.Forms.ListBox
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.cmdUnselectAll = New System.Windows.Forms.Button
        Me.cmdSelectAll = New System.Windows.Forms.Button
        Me.lstToLayers = New System.Windows.Forms.CheckedListBox
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.cmdApplyFields = New System.Windows.Forms.Button
        Me.cmdDown = New System.Windows.Forms.Button
        Me.cmdUp = New System.Windows.Forms.Button
        Me.cmdRemoveField = New System.Windows.Forms.Button
        Me.grdFields = New System.Windows.Forms.DataGridView
        Me.cmdAddField = New System.Windows.Forms.Button
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.grdTableData = New System.Windows.Forms.DataGridView
        Me.cmnuTabData = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuOpenInNewWindow = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.cmnuExport = New System.Windows.Forms.ToolStripMenuItem
        Me.frZIP = New System.Windows.Forms.GroupBox
        Me.chk7Z_CheckFiles = New System.Windows.Forms.CheckBox
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.optUltra = New System.Windows.Forms.RadioButton
        Me.optMax = New System.Windows.Forms.RadioButton
        Me.optNormal = New System.Windows.Forms.RadioButton
        Me.optFast = New System.Windows.Forms.RadioButton
        Me.optFastest = New System.Windows.Forms.RadioButton
        Me.fr7Z_Format = New System.Windows.Forms.GroupBox
        Me.optSFX = New System.Windows.Forms.RadioButton
        Me.optTAR = New System.Windows.Forms.RadioButton
        Me.optBZIP2 = New System.Windows.Forms.RadioButton
        Me.optGZIP = New System.Windows.Forms.RadioButton
        Me.optZIP = New System.Windows.Forms.RadioButton
        Me.opt7z = New System.Windows.Forms.RadioButton
        Me.fr7zPass = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.masktxt7Z_CheckPassword = New System.Windows.Forms.MaskedTextBox
        Me.masktxt7Z_Password = New System.Windows.Forms.MaskedTextBox
        Me.ToolTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.toolStripMain = New System.Windows.Forms.ToolStrip
        Me.tbtnChangeLanguage = New System.Windows.Forms.ToolStripButton
        Me.tbtnBatch = New System.Windows.Forms.ToolStripButton
        Me.tbtnMail = New System.Windows.Forms.ToolStripButton
        Me.tbtnExit = New System.Windows.Forms.ToolStripButton
        Me.frStep2.SuspendLayout()
        CType(Me.dGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.frStep0.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.frRenameDir.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.grdDir, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frAddFields.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        CType(Me.grdFields, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.grdTableData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmnuTabData.SuspendLayout()
        Me.frZIP.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.fr7Z_Format.SuspendLayout()
        Me.fr7zPass.SuspendLayout()
        Me.toolStripMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'FolderBrowserDialog
        '
        resources.ApplyResources(Me.FolderBrowserDialog, "FolderBrowserDialog")
        '
        'OpenFileDialog
        '
        resources.ApplyResources(Me.OpenFileDialog, "OpenFileDialog")
        '
        'frStep2
        '
        Me.frStep2.AccessibleDescription = Nothing
        Me.frStep2.AccessibleName = Nothing
        resources.ApplyResources(Me.frStep2, "frStep2")
        Me.frStep2.BackgroundImage = Nothing
        Me.frStep2.Controls.Add(Me.dGrid)
        Me.frStep2.Font = Nothing
        Me.frStep2.Name = "frStep2"
        Me.frStep2.TabStop = False
        Me.ToolTips.SetToolTip(Me.frStep2, resources.GetString("frStep2.ToolTip"))
        '
        'dGrid
        '
        Me.dGrid.AccessibleDescription = Nothing
        Me.dGrid.AccessibleName = Nothing
        Me.dGrid.AllowUserToAddRows = False
        Me.dGrid.AllowUserToDeleteRows = False
        Me.dGrid.AllowUserToResizeRows = False
        resources.ApplyResources(Me.dGrid, "dGrid")
        Me.dGrid.BackgroundColor = System.Drawing.Color.White
        Me.dGrid.BackgroundImage = Nothing
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.dGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colRaster, Me.colWidth, Me.colHeight, Me.colDPI, Me.colPixel, Me.colCopy, Me.colLow, Me.colEmpty})
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.Color.NavajoWhite
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dGrid.DefaultCellStyle = DataGridViewCellStyle15
        Me.dGrid.Font = Nothing
        Me.dGrid.MultiSelect = False
        Me.dGrid.Name = "dGrid"
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dGrid.RowHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.dGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ToolTips.SetToolTip(Me.dGrid, resources.GetString("dGrid.ToolTip"))
        '
        'colRaster
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colRaster.DefaultCellStyle = DataGridViewCellStyle16
        resources.ApplyResources(Me.colRaster, "colRaster")
        Me.colRaster.Name = "colRaster"
        Me.colRaster.ReadOnly = True
        '
        'colWidth
        '
        resources.ApplyResources(Me.colWidth, "colWidth")
        Me.colWidth.Name = "colWidth"
        Me.colWidth.ReadOnly = True
        '
        'colHeight
        '
        resources.ApplyResources(Me.colHeight, "colHeight")
        Me.colHeight.Name = "colHeight"
        Me.colHeight.ReadOnly = True
        '
        'colDPI
        '
        resources.ApplyResources(Me.colDPI, "colDPI")
        Me.colDPI.Name = "colDPI"
        Me.colDPI.ReadOnly = True
        '
        'colPixel
        '
        resources.ApplyResources(Me.colPixel, "colPixel")
        Me.colPixel.Name = "colPixel"
        Me.colPixel.ReadOnly = True
        '
        'colCopy
        '
        Me.colCopy.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        resources.ApplyResources(Me.colCopy, "colCopy")
        Me.colCopy.Name = "colCopy"
        '
        'colLow
        '
        Me.colLow.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        resources.ApplyResources(Me.colLow, "colLow")
        Me.colLow.Name = "colLow"
        '
        'colEmpty
        '
        Me.colEmpty.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        resources.ApplyResources(Me.colEmpty, "colEmpty")
        Me.colEmpty.Name = "colEmpty"
        '
        'cmdClose
        '
        Me.cmdClose.AccessibleDescription = Nothing
        Me.cmdClose.AccessibleName = Nothing
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.BackgroundImage = Nothing
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdClose.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.cmdClose.FlatAppearance.BorderSize = 0
        Me.cmdClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.cmdClose.Font = Nothing
        Me.cmdClose.Name = "cmdClose"
        Me.ToolTips.SetToolTip(Me.cmdClose, resources.GetString("cmdClose.ToolTip"))
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdPack
        '
        Me.cmdPack.AccessibleDescription = Nothing
        Me.cmdPack.AccessibleName = Nothing
        resources.ApplyResources(Me.cmdPack, "cmdPack")
        Me.cmdPack.BackgroundImage = Nothing
        Me.cmdPack.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdPack.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.cmdPack.FlatAppearance.BorderSize = 0
        Me.cmdPack.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.cmdPack.Font = Nothing
        Me.cmdPack.Name = "cmdPack"
        Me.ToolTips.SetToolTip(Me.cmdPack, resources.GetString("cmdPack.ToolTip"))
        Me.cmdPack.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.AccessibleDescription = Nothing
        Me.GroupBox3.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.BackgroundImage = Nothing
        Me.GroupBox3.Controls.Add(Me.GroupBox10)
        Me.GroupBox3.Controls.Add(Me.GroupBox9)
        Me.GroupBox3.Controls.Add(Me.GroupBox8)
        Me.GroupBox3.Font = Nothing
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        Me.ToolTips.SetToolTip(Me.GroupBox3, resources.GetString("GroupBox3.ToolTip"))
        '
        'GroupBox10
        '
        Me.GroupBox10.AccessibleDescription = Nothing
        Me.GroupBox10.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox10, "GroupBox10")
        Me.GroupBox10.BackgroundImage = Nothing
        Me.GroupBox10.Controls.Add(Me.chkPen)
        Me.GroupBox10.Controls.Add(Me.chkFont)
        Me.GroupBox10.Font = Nothing
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.TabStop = False
        Me.ToolTips.SetToolTip(Me.GroupBox10, resources.GetString("GroupBox10.ToolTip"))
        '
        'chkPen
        '
        Me.chkPen.AccessibleDescription = Nothing
        Me.chkPen.AccessibleName = Nothing
        resources.ApplyResources(Me.chkPen, "chkPen")
        Me.chkPen.BackgroundImage = Nothing
        Me.chkPen.Checked = True
        Me.chkPen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPen.Font = Nothing
        Me.chkPen.Name = "chkPen"
        Me.ToolTips.SetToolTip(Me.chkPen, resources.GetString("chkPen.ToolTip"))
        Me.chkPen.UseVisualStyleBackColor = True
        '
        'chkFont
        '
        Me.chkFont.AccessibleDescription = Nothing
        Me.chkFont.AccessibleName = Nothing
        resources.ApplyResources(Me.chkFont, "chkFont")
        Me.chkFont.BackgroundImage = Nothing
        Me.chkFont.Checked = True
        Me.chkFont.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFont.Font = Nothing
        Me.chkFont.Name = "chkFont"
        Me.ToolTips.SetToolTip(Me.chkFont, resources.GetString("chkFont.ToolTip"))
        Me.chkFont.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.AccessibleDescription = Nothing
        Me.GroupBox9.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox9, "GroupBox9")
        Me.GroupBox9.BackgroundImage = Nothing
        Me.GroupBox9.Controls.Add(Me.chkOpenReport)
        Me.GroupBox9.Controls.Add(Me.chkOpenWOR)
        Me.GroupBox9.Controls.Add(Me.chkOpenFolder)
        Me.GroupBox9.Font = Nothing
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.TabStop = False
        Me.ToolTips.SetToolTip(Me.GroupBox9, resources.GetString("GroupBox9.ToolTip"))
        '
        'chkOpenReport
        '
        Me.chkOpenReport.AccessibleDescription = Nothing
        Me.chkOpenReport.AccessibleName = Nothing
        resources.ApplyResources(Me.chkOpenReport, "chkOpenReport")
        Me.chkOpenReport.BackgroundImage = Nothing
        Me.chkOpenReport.Font = Nothing
        Me.chkOpenReport.Name = "chkOpenReport"
        Me.ToolTips.SetToolTip(Me.chkOpenReport, resources.GetString("chkOpenReport.ToolTip"))
        Me.chkOpenReport.UseVisualStyleBackColor = True
        '
        'chkOpenWOR
        '
        Me.chkOpenWOR.AccessibleDescription = Nothing
        Me.chkOpenWOR.AccessibleName = Nothing
        resources.ApplyResources(Me.chkOpenWOR, "chkOpenWOR")
        Me.chkOpenWOR.BackgroundImage = Nothing
        Me.chkOpenWOR.Font = Nothing
        Me.chkOpenWOR.Name = "chkOpenWOR"
        Me.ToolTips.SetToolTip(Me.chkOpenWOR, resources.GetString("chkOpenWOR.ToolTip"))
        Me.chkOpenWOR.UseVisualStyleBackColor = True
        '
        'chkOpenFolder
        '
        Me.chkOpenFolder.AccessibleDescription = Nothing
        Me.chkOpenFolder.AccessibleName = Nothing
        resources.ApplyResources(Me.chkOpenFolder, "chkOpenFolder")
        Me.chkOpenFolder.BackgroundImage = Nothing
        Me.chkOpenFolder.Font = Nothing
        Me.chkOpenFolder.Name = "chkOpenFolder"
        Me.ToolTips.SetToolTip(Me.chkOpenFolder, resources.GetString("chkOpenFolder.ToolTip"))
        Me.chkOpenFolder.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.AccessibleDescription = Nothing
        Me.GroupBox8.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox8, "GroupBox8")
        Me.GroupBox8.BackgroundImage = Nothing
        Me.GroupBox8.Controls.Add(Me.chkStructure)
        Me.GroupBox8.Controls.Add(Me.GroupBox4)
        Me.GroupBox8.Controls.Add(Me.GroupBox11)
        Me.GroupBox8.Controls.Add(Me.chkSelectable)
        Me.GroupBox8.Controls.Add(Me.chkEditLayer)
        Me.GroupBox8.Controls.Add(Me.chkRasterCopy)
        Me.GroupBox8.Controls.Add(Me.chkTree)
        Me.GroupBox8.Controls.Add(Me.GroupBox7)
        Me.GroupBox8.Font = Nothing
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.TabStop = False
        Me.ToolTips.SetToolTip(Me.GroupBox8, resources.GetString("GroupBox8.ToolTip"))
        '
        'chkStructure
        '
        Me.chkStructure.AccessibleDescription = Nothing
        Me.chkStructure.AccessibleName = Nothing
        resources.ApplyResources(Me.chkStructure, "chkStructure")
        Me.chkStructure.BackgroundImage = Nothing
        Me.chkStructure.Font = Nothing
        Me.chkStructure.Name = "chkStructure"
        Me.ToolTips.SetToolTip(Me.chkStructure, resources.GetString("chkStructure.ToolTip"))
        Me.chkStructure.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.AccessibleDescription = Nothing
        Me.GroupBox4.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.BackgroundImage = Nothing
        Me.GroupBox4.Controls.Add(Me.optAddFieldToEveryOne)
        Me.GroupBox4.Controls.Add(Me.optAddFieldsToAll)
        Me.GroupBox4.Font = Nothing
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        Me.ToolTips.SetToolTip(Me.GroupBox4, resources.GetString("GroupBox4.ToolTip"))
        '
        'optAddFieldToEveryOne
        '
        Me.optAddFieldToEveryOne.AccessibleDescription = Nothing
        Me.optAddFieldToEveryOne.AccessibleName = Nothing
        resources.ApplyResources(Me.optAddFieldToEveryOne, "optAddFieldToEveryOne")
        Me.optAddFieldToEveryOne.BackgroundImage = Nothing
        Me.optAddFieldToEveryOne.Font = Nothing
        Me.optAddFieldToEveryOne.Name = "optAddFieldToEveryOne"
        Me.ToolTips.SetToolTip(Me.optAddFieldToEveryOne, resources.GetString("optAddFieldToEveryOne.ToolTip"))
        Me.optAddFieldToEveryOne.UseVisualStyleBackColor = True
        '
        'optAddFieldsToAll
        '
        Me.optAddFieldsToAll.AccessibleDescription = Nothing
        Me.optAddFieldsToAll.AccessibleName = Nothing
        resources.ApplyResources(Me.optAddFieldsToAll, "optAddFieldsToAll")
        Me.optAddFieldsToAll.BackgroundImage = Nothing
        Me.optAddFieldsToAll.Checked = True
        Me.optAddFieldsToAll.Font = Nothing
        Me.optAddFieldsToAll.Name = "optAddFieldsToAll"
        Me.optAddFieldsToAll.TabStop = True
        Me.ToolTips.SetToolTip(Me.optAddFieldsToAll, resources.GetString("optAddFieldsToAll.ToolTip"))
        Me.optAddFieldsToAll.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.AccessibleDescription = Nothing
        Me.GroupBox11.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox11, "GroupBox11")
        Me.GroupBox11.BackgroundImage = Nothing
        Me.GroupBox11.Controls.Add(Me.optCloseUnmapped)
        Me.GroupBox11.Controls.Add(Me.optPackUnmapped)
        Me.GroupBox11.Font = Nothing
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.TabStop = False
        Me.ToolTips.SetToolTip(Me.GroupBox11, resources.GetString("GroupBox11.ToolTip"))
        '
        'optCloseUnmapped
        '
        Me.optCloseUnmapped.AccessibleDescription = Nothing
        Me.optCloseUnmapped.AccessibleName = Nothing
        resources.ApplyResources(Me.optCloseUnmapped, "optCloseUnmapped")
        Me.optCloseUnmapped.BackgroundImage = Nothing
        Me.optCloseUnmapped.Font = Nothing
        Me.optCloseUnmapped.Name = "optCloseUnmapped"
        Me.ToolTips.SetToolTip(Me.optCloseUnmapped, resources.GetString("optCloseUnmapped.ToolTip"))
        Me.optCloseUnmapped.UseVisualStyleBackColor = True
        '
        'optPackUnmapped
        '
        Me.optPackUnmapped.AccessibleDescription = Nothing
        Me.optPackUnmapped.AccessibleName = Nothing
        resources.ApplyResources(Me.optPackUnmapped, "optPackUnmapped")
        Me.optPackUnmapped.BackgroundImage = Nothing
        Me.optPackUnmapped.Checked = True
        Me.optPackUnmapped.Font = Nothing
        Me.optPackUnmapped.Name = "optPackUnmapped"
        Me.optPackUnmapped.TabStop = True
        Me.ToolTips.SetToolTip(Me.optPackUnmapped, resources.GetString("optPackUnmapped.ToolTip"))
        Me.optPackUnmapped.UseVisualStyleBackColor = True
        '
        'chkSelectable
        '
        Me.chkSelectable.AccessibleDescription = Nothing
        Me.chkSelectable.AccessibleName = Nothing
        resources.ApplyResources(Me.chkSelectable, "chkSelectable")
        Me.chkSelectable.BackgroundImage = Nothing
        Me.chkSelectable.Checked = True
        Me.chkSelectable.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSelectable.Font = Nothing
        Me.chkSelectable.Name = "chkSelectable"
        Me.ToolTips.SetToolTip(Me.chkSelectable, resources.GetString("chkSelectable.ToolTip"))
        Me.chkSelectable.UseVisualStyleBackColor = True
        '
        'chkEditLayer
        '
        Me.chkEditLayer.AccessibleDescription = Nothing
        Me.chkEditLayer.AccessibleName = Nothing
        resources.ApplyResources(Me.chkEditLayer, "chkEditLayer")
        Me.chkEditLayer.BackgroundImage = Nothing
        Me.chkEditLayer.Checked = True
        Me.chkEditLayer.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEditLayer.Font = Nothing
        Me.chkEditLayer.Name = "chkEditLayer"
        Me.ToolTips.SetToolTip(Me.chkEditLayer, resources.GetString("chkEditLayer.ToolTip"))
        Me.chkEditLayer.UseVisualStyleBackColor = True
        '
        'chkRasterCopy
        '
        Me.chkRasterCopy.AccessibleDescription = Nothing
        Me.chkRasterCopy.AccessibleName = Nothing
        resources.ApplyResources(Me.chkRasterCopy, "chkRasterCopy")
        Me.chkRasterCopy.BackgroundImage = Nothing
        Me.chkRasterCopy.Checked = True
        Me.chkRasterCopy.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRasterCopy.Font = Nothing
        Me.chkRasterCopy.Name = "chkRasterCopy"
        Me.ToolTips.SetToolTip(Me.chkRasterCopy, resources.GetString("chkRasterCopy.ToolTip"))
        Me.chkRasterCopy.UseVisualStyleBackColor = True
        '
        'chkTree
        '
        Me.chkTree.AccessibleDescription = Nothing
        Me.chkTree.AccessibleName = Nothing
        resources.ApplyResources(Me.chkTree, "chkTree")
        Me.chkTree.BackgroundImage = Nothing
        Me.chkTree.Checked = True
        Me.chkTree.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTree.Font = Nothing
        Me.chkTree.Name = "chkTree"
        Me.ToolTips.SetToolTip(Me.chkTree, resources.GetString("chkTree.ToolTip"))
        Me.chkTree.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.AccessibleDescription = Nothing
        Me.GroupBox7.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox7, "GroupBox7")
        Me.GroupBox7.BackgroundImage = Nothing
        Me.GroupBox7.Controls.Add(Me.chkRenameDir)
        Me.GroupBox7.Font = Nothing
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.TabStop = False
        Me.ToolTips.SetToolTip(Me.GroupBox7, resources.GetString("GroupBox7.ToolTip"))
        '
        'chkRenameDir
        '
        Me.chkRenameDir.AccessibleDescription = Nothing
        Me.chkRenameDir.AccessibleName = Nothing
        resources.ApplyResources(Me.chkRenameDir, "chkRenameDir")
        Me.chkRenameDir.BackgroundImage = Nothing
        Me.chkRenameDir.Font = Nothing
        Me.chkRenameDir.Name = "chkRenameDir"
        Me.ToolTips.SetToolTip(Me.chkRenameDir, resources.GetString("chkRenameDir.ToolTip"))
        Me.chkRenameDir.UseVisualStyleBackColor = True
        '
        'frStep0
        '
        Me.frStep0.AccessibleDescription = Nothing
        Me.frStep0.AccessibleName = Nothing
        resources.ApplyResources(Me.frStep0, "frStep0")
        Me.frStep0.BackgroundImage = Nothing
        Me.frStep0.Controls.Add(Me.GroupBox3)
        Me.frStep0.Controls.Add(Me.GroupBox2)
        Me.frStep0.Controls.Add(Me.GroupBox1)
        Me.frStep0.Font = Nothing
        Me.frStep0.Name = "frStep0"
        Me.frStep0.TabStop = False
        Me.ToolTips.SetToolTip(Me.frStep0, resources.GetString("frStep0.ToolTip"))
        '
        'GroupBox2
        '
        Me.GroupBox2.AccessibleDescription = Nothing
        Me.GroupBox2.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.BackgroundImage = Nothing
        Me.GroupBox2.Controls.Add(Me.optArchPackage)
        Me.GroupBox2.Controls.Add(Me.optStandartPackage)
        Me.GroupBox2.Controls.Add(Me.PictureBox2)
        Me.GroupBox2.Controls.Add(Me.txtName)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.txtWorNew)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Font = Nothing
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        Me.ToolTips.SetToolTip(Me.GroupBox2, resources.GetString("GroupBox2.ToolTip"))
        '
        'optArchPackage
        '
        Me.optArchPackage.AccessibleDescription = Nothing
        Me.optArchPackage.AccessibleName = Nothing
        resources.ApplyResources(Me.optArchPackage, "optArchPackage")
        Me.optArchPackage.BackgroundImage = Nothing
        Me.optArchPackage.Font = Nothing
        Me.optArchPackage.Name = "optArchPackage"
        Me.ToolTips.SetToolTip(Me.optArchPackage, resources.GetString("optArchPackage.ToolTip"))
        Me.optArchPackage.UseVisualStyleBackColor = True
        '
        'optStandartPackage
        '
        Me.optStandartPackage.AccessibleDescription = Nothing
        Me.optStandartPackage.AccessibleName = Nothing
        resources.ApplyResources(Me.optStandartPackage, "optStandartPackage")
        Me.optStandartPackage.BackgroundImage = Nothing
        Me.optStandartPackage.Checked = True
        Me.optStandartPackage.Font = Nothing
        Me.optStandartPackage.Name = "optStandartPackage"
        Me.optStandartPackage.TabStop = True
        Me.ToolTips.SetToolTip(Me.optStandartPackage, resources.GetString("optStandartPackage.ToolTip"))
        Me.optStandartPackage.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.AccessibleDescription = Nothing
        Me.PictureBox2.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.BackgroundImage = Nothing
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox2.Font = Nothing
        Me.PictureBox2.ImageLocation = Nothing
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = False
        Me.ToolTips.SetToolTip(Me.PictureBox2, resources.GetString("PictureBox2.ToolTip"))
        '
        'txtName
        '
        Me.txtName.AccessibleDescription = Nothing
        Me.txtName.AccessibleName = Nothing
        resources.ApplyResources(Me.txtName, "txtName")
        Me.txtName.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtName.BackgroundImage = Nothing
        Me.txtName.Font = Nothing
        Me.txtName.Name = "txtName"
        Me.ToolTips.SetToolTip(Me.txtName, resources.GetString("txtName.ToolTip"))
        '
        'Label3
        '
        Me.Label3.AccessibleDescription = Nothing
        Me.Label3.AccessibleName = Nothing
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Font = Nothing
        Me.Label3.Name = "Label3"
        Me.ToolTips.SetToolTip(Me.Label3, resources.GetString("Label3.ToolTip"))
        '
        'txtWorNew
        '
        Me.txtWorNew.AccessibleDescription = Nothing
        Me.txtWorNew.AccessibleName = Nothing
        resources.ApplyResources(Me.txtWorNew, "txtWorNew")
        Me.txtWorNew.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtWorNew.BackgroundImage = Nothing
        Me.txtWorNew.Font = Nothing
        Me.txtWorNew.Name = "txtWorNew"
        Me.ToolTips.SetToolTip(Me.txtWorNew, resources.GetString("txtWorNew.ToolTip"))
        '
        'Label2
        '
        Me.Label2.AccessibleDescription = Nothing
        Me.Label2.AccessibleName = Nothing
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Font = Nothing
        Me.Label2.Name = "Label2"
        Me.ToolTips.SetToolTip(Me.Label2, resources.GetString("Label2.ToolTip"))
        '
        'GroupBox1
        '
        Me.GroupBox1.AccessibleDescription = Nothing
        Me.GroupBox1.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.BackgroundImage = Nothing
        Me.GroupBox1.Controls.Add(Me.txtWORPath)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = Nothing
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        Me.ToolTips.SetToolTip(Me.GroupBox1, resources.GetString("GroupBox1.ToolTip"))
        '
        'txtWORPath
        '
        Me.txtWORPath.AccessibleDescription = Nothing
        Me.txtWORPath.AccessibleName = Nothing
        resources.ApplyResources(Me.txtWORPath, "txtWORPath")
        Me.txtWORPath.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtWORPath.BackgroundImage = Nothing
        Me.txtWORPath.Font = Nothing
        Me.txtWORPath.Name = "txtWORPath"
        Me.ToolTips.SetToolTip(Me.txtWORPath, resources.GetString("txtWORPath.ToolTip"))
        '
        'PictureBox1
        '
        Me.PictureBox1.AccessibleDescription = Nothing
        Me.PictureBox1.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.BackgroundImage = Nothing
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Font = Nothing
        Me.PictureBox1.ImageLocation = Nothing
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        Me.ToolTips.SetToolTip(Me.PictureBox1, resources.GetString("PictureBox1.ToolTip"))
        '
        'Label1
        '
        Me.Label1.AccessibleDescription = Nothing
        Me.Label1.AccessibleName = Nothing
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Font = Nothing
        Me.Label1.Name = "Label1"
        Me.ToolTips.SetToolTip(Me.Label1, resources.GetString("Label1.ToolTip"))
        '
        'StatusStrip1
        '
        Me.StatusStrip1.AccessibleDescription = Nothing
        Me.StatusStrip1.AccessibleName = Nothing
        resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
        Me.StatusStrip1.BackgroundImage = Nothing
        Me.StatusStrip1.Font = Nothing
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblStatus})
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolTips.SetToolTip(Me.StatusStrip1, resources.GetString("StatusStrip1.ToolTip"))
        '
        'lblStatus
        '
        Me.lblStatus.AccessibleDescription = Nothing
        Me.lblStatus.AccessibleName = Nothing
        resources.ApplyResources(Me.lblStatus, "lblStatus")
        Me.lblStatus.AutoToolTip = True
        Me.lblStatus.BackgroundImage = Nothing
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Spring = True
        '
        'chk7Z_SetPassword
        '
        Me.chk7Z_SetPassword.AccessibleDescription = Nothing
        Me.chk7Z_SetPassword.AccessibleName = Nothing
        resources.ApplyResources(Me.chk7Z_SetPassword, "chk7Z_SetPassword")
        Me.chk7Z_SetPassword.BackgroundImage = Nothing
        Me.chk7Z_SetPassword.Font = Nothing
        Me.chk7Z_SetPassword.Name = "chk7Z_SetPassword"
        Me.ToolTips.SetToolTip(Me.chk7Z_SetPassword, resources.GetString("chk7Z_SetPassword.ToolTip"))
        Me.chk7Z_SetPassword.UseVisualStyleBackColor = True
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AccessibleDescription = Nothing
        Me.LinkLabel1.AccessibleName = Nothing
        resources.ApplyResources(Me.LinkLabel1, "LinkLabel1")
        Me.LinkLabel1.Font = Nothing
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.TabStop = True
        Me.ToolTips.SetToolTip(Me.LinkLabel1, resources.GetString("LinkLabel1.ToolTip"))
        '
        'frRenameDir
        '
        Me.frRenameDir.AccessibleDescription = Nothing
        Me.frRenameDir.AccessibleName = Nothing
        resources.ApplyResources(Me.frRenameDir, "frRenameDir")
        Me.frRenameDir.BackgroundImage = Nothing
        Me.frRenameDir.Controls.Add(Me.TableLayoutPanel1)
        Me.frRenameDir.Font = Nothing
        Me.frRenameDir.Name = "frRenameDir"
        Me.frRenameDir.TabStop = False
        Me.ToolTips.SetToolTip(Me.frRenameDir, resources.GetString("frRenameDir.ToolTip"))
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AccessibleDescription = Nothing
        Me.TableLayoutPanel1.AccessibleName = Nothing
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.BackgroundImage = Nothing
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.grdDir, 0, 1)
        Me.TableLayoutPanel1.Font = Nothing
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.ToolTips.SetToolTip(Me.TableLayoutPanel1, resources.GetString("TableLayoutPanel1.ToolTip"))
        '
        'Label4
        '
        Me.Label4.AccessibleDescription = Nothing
        Me.Label4.AccessibleName = Nothing
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Font = Nothing
        Me.Label4.Name = "Label4"
        Me.ToolTips.SetToolTip(Me.Label4, resources.GetString("Label4.ToolTip"))
        '
        'grdDir
        '
        Me.grdDir.AccessibleDescription = Nothing
        Me.grdDir.AccessibleName = Nothing
        Me.grdDir.AllowUserToAddRows = False
        Me.grdDir.AllowUserToDeleteRows = False
        Me.grdDir.AllowUserToResizeRows = False
        resources.ApplyResources(Me.grdDir, "grdDir")
        Me.grdDir.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.grdDir.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.grdDir.BackgroundImage = Nothing
        Me.grdDir.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle31.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle31.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle31.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle31.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle31.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDir.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle31
        Me.grdDir.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdDir.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Old_names, Me.New_names})
        Me.grdDir.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle32.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle32.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle32.SelectionBackColor = System.Drawing.Color.NavajoWhite
        DataGridViewCellStyle32.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle32.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdDir.DefaultCellStyle = DataGridViewCellStyle32
        Me.grdDir.Font = Nothing
        Me.grdDir.MultiSelect = False
        Me.grdDir.Name = "grdDir"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDir.RowHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me.grdDir.RowHeadersVisible = False
        Me.grdDir.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.ToolTips.SetToolTip(Me.grdDir, resources.GetString("grdDir.ToolTip"))
        '
        'Old_names
        '
        Me.Old_names.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Old_names.FillWeight = 338.0!
        resources.ApplyResources(Me.Old_names, "Old_names")
        Me.Old_names.Name = "Old_names"
        Me.Old_names.ReadOnly = True
        Me.Old_names.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'New_names
        '
        Me.New_names.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.New_names.FillWeight = 337.0!
        resources.ApplyResources(Me.New_names, "New_names")
        Me.New_names.Name = "New_names"
        Me.New_names.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'frAddFields
        '
        Me.frAddFields.AccessibleDescription = Nothing
        Me.frAddFields.AccessibleName = Nothing
        resources.ApplyResources(Me.frAddFields, "frAddFields")
        Me.frAddFields.BackgroundImage = Nothing
        Me.frAddFields.Controls.Add(Me.GroupBox6)
        Me.frAddFields.Controls.Add(Me.GroupBox13)
        Me.frAddFields.Controls.Add(Me.GroupBox12)
        Me.frAddFields.Controls.Add(Me.GroupBox5)
        Me.frAddFields.Font = Nothing
        Me.frAddFields.Name = "frAddFields"
        Me.frAddFields.TabStop = False
        Me.ToolTips.SetToolTip(Me.frAddFields, resources.GetString("frAddFields.ToolTip"))
        '
        'GroupBox6
        '
        Me.GroupBox6.AccessibleDescription = Nothing
        Me.GroupBox6.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.BackgroundImage = Nothing
        Me.GroupBox6.Controls.Add(Me.lstLayers)
        Me.GroupBox6.Font = Nothing
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        Me.ToolTips.SetToolTip(Me.GroupBox6, resources.GetString("GroupBox6.ToolTip"))
        '
        'lstLayers
        '
        Me.lstLayers.AccessibleDescription = Nothing
        Me.lstLayers.AccessibleName = Nothing
        resources.ApplyResources(Me.lstLayers, "lstLayers")
        Me.lstLayers.BackgroundImage = Nothing
        Me.lstLayers.Font = Nothing
        Me.lstLayers.FormattingEnabled = True
        Me.lstLayers.Name = "lstLayers"
        Me.ToolTips.SetToolTip(Me.lstLayers, resources.GetString("lstLayers.ToolTip"))
        '
        'GroupBox13
        '
        Me.GroupBox13.AccessibleDescription = Nothing
        Me.GroupBox13.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox13, "GroupBox13")
        Me.GroupBox13.BackgroundImage = Nothing
        Me.GroupBox13.Controls.Add(Me.cmdUnselectAll)
        Me.GroupBox13.Controls.Add(Me.cmdSelectAll)
        Me.GroupBox13.Controls.Add(Me.lstToLayers)
        Me.GroupBox13.Font = Nothing
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.TabStop = False
        Me.ToolTips.SetToolTip(Me.GroupBox13, resources.GetString("GroupBox13.ToolTip"))
        '
        'cmdUnselectAll
        '
        Me.cmdUnselectAll.AccessibleDescription = Nothing
        Me.cmdUnselectAll.AccessibleName = Nothing
        resources.ApplyResources(Me.cmdUnselectAll, "cmdUnselectAll")
        Me.cmdUnselectAll.BackgroundImage = Nothing
        Me.cmdUnselectAll.Font = Nothing
        Me.cmdUnselectAll.Name = "cmdUnselectAll"
        Me.ToolTips.SetToolTip(Me.cmdUnselectAll, resources.GetString("cmdUnselectAll.ToolTip"))
        Me.cmdUnselectAll.UseVisualStyleBackColor = True
        '
        'cmdSelectAll
        '
        Me.cmdSelectAll.AccessibleDescription = Nothing
        Me.cmdSelectAll.AccessibleName = Nothing
        resources.ApplyResources(Me.cmdSelectAll, "cmdSelectAll")
        Me.cmdSelectAll.BackgroundImage = Nothing
        Me.cmdSelectAll.Font = Nothing
        Me.cmdSelectAll.Name = "cmdSelectAll"
        Me.ToolTips.SetToolTip(Me.cmdSelectAll, resources.GetString("cmdSelectAll.ToolTip"))
        Me.cmdSelectAll.UseVisualStyleBackColor = True
        '
        'lstToLayers
        '
        Me.lstToLayers.AccessibleDescription = Nothing
        Me.lstToLayers.AccessibleName = Nothing
        resources.ApplyResources(Me.lstToLayers, "lstToLayers")
        Me.lstToLayers.BackgroundImage = Nothing
        Me.lstToLayers.CheckOnClick = True
        Me.lstToLayers.Font = Nothing
        Me.lstToLayers.FormattingEnabled = True
        Me.lstToLayers.Name = "lstToLayers"
        Me.ToolTips.SetToolTip(Me.lstToLayers, resources.GetString("lstToLayers.ToolTip"))
        '
        'GroupBox12
        '
        Me.GroupBox12.AccessibleDescription = Nothing
        Me.GroupBox12.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox12, "GroupBox12")
        Me.GroupBox12.BackgroundImage = Nothing
        Me.GroupBox12.Controls.Add(Me.cmdApplyFields)
        Me.GroupBox12.Controls.Add(Me.cmdDown)
        Me.GroupBox12.Controls.Add(Me.cmdUp)
        Me.GroupBox12.Controls.Add(Me.cmdRemoveField)
        Me.GroupBox12.Controls.Add(Me.grdFields)
        Me.GroupBox12.Controls.Add(Me.cmdAddField)
        Me.GroupBox12.Font = Nothing
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.TabStop = False
        Me.ToolTips.SetToolTip(Me.GroupBox12, resources.GetString("GroupBox12.ToolTip"))
        '
        'cmdApplyFields
        '
        Me.cmdApplyFields.AccessibleDescription = Nothing
        Me.cmdApplyFields.AccessibleName = Nothing
        resources.ApplyResources(Me.cmdApplyFields, "cmdApplyFields")
        Me.cmdApplyFields.BackgroundImage = Nothing
        Me.cmdApplyFields.Font = Nothing
        Me.cmdApplyFields.Name = "cmdApplyFields"
        Me.ToolTips.SetToolTip(Me.cmdApplyFields, resources.GetString("cmdApplyFields.ToolTip"))
        Me.cmdApplyFields.UseVisualStyleBackColor = True
        '
        'cmdDown
        '
        Me.cmdDown.AccessibleDescription = Nothing
        Me.cmdDown.AccessibleName = Nothing
        resources.ApplyResources(Me.cmdDown, "cmdDown")
        Me.cmdDown.BackgroundImage = Nothing
        Me.cmdDown.Font = Nothing
        Me.cmdDown.Name = "cmdDown"
        Me.ToolTips.SetToolTip(Me.cmdDown, resources.GetString("cmdDown.ToolTip"))
        Me.cmdDown.UseVisualStyleBackColor = True
        '
        'cmdUp
        '
        Me.cmdUp.AccessibleDescription = Nothing
        Me.cmdUp.AccessibleName = Nothing
        resources.ApplyResources(Me.cmdUp, "cmdUp")
        Me.cmdUp.BackgroundImage = Nothing
        Me.cmdUp.Font = Nothing
        Me.cmdUp.Name = "cmdUp"
        Me.ToolTips.SetToolTip(Me.cmdUp, resources.GetString("cmdUp.ToolTip"))
        Me.cmdUp.UseVisualStyleBackColor = True
        '
        'cmdRemoveField
        '
        Me.cmdRemoveField.AccessibleDescription = Nothing
        Me.cmdRemoveField.AccessibleName = Nothing
        resources.ApplyResources(Me.cmdRemoveField, "cmdRemoveField")
        Me.cmdRemoveField.BackgroundImage = Nothing
        Me.cmdRemoveField.Font = Nothing
        Me.cmdRemoveField.Name = "cmdRemoveField"
        Me.ToolTips.SetToolTip(Me.cmdRemoveField, resources.GetString("cmdRemoveField.ToolTip"))
        Me.cmdRemoveField.UseVisualStyleBackColor = True
        '
        'grdFields
        '
        Me.grdFields.AccessibleDescription = Nothing
        Me.grdFields.AccessibleName = Nothing
        Me.grdFields.AllowUserToAddRows = False
        Me.grdFields.AllowUserToDeleteRows = False
        Me.grdFields.AllowUserToResizeColumns = False
        Me.grdFields.AllowUserToResizeRows = False
        resources.ApplyResources(Me.grdFields, "grdFields")
        Me.grdFields.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.grdFields.BackgroundImage = Nothing
        Me.grdFields.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdFields.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.grdFields.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.grdFields.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.Color.NavajoWhite
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdFields.DefaultCellStyle = DataGridViewCellStyle19
        Me.grdFields.Font = Nothing
        Me.grdFields.MultiSelect = False
        Me.grdFields.Name = "grdFields"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdFields.RowHeadersDefaultCellStyle = DataGridViewCellStyle21
        Me.grdFields.RowHeadersVisible = False
        Me.grdFields.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdFields.ShowCellErrors = False
        Me.grdFields.ShowRowErrors = False
        Me.ToolTips.SetToolTip(Me.grdFields, resources.GetString("grdFields.ToolTip"))
        '
        'cmdAddField
        '
        Me.cmdAddField.AccessibleDescription = Nothing
        Me.cmdAddField.AccessibleName = Nothing
        resources.ApplyResources(Me.cmdAddField, "cmdAddField")
        Me.cmdAddField.BackgroundImage = Nothing
        Me.cmdAddField.Font = Nothing
        Me.cmdAddField.Name = "cmdAddField"
        Me.ToolTips.SetToolTip(Me.cmdAddField, resources.GetString("cmdAddField.ToolTip"))
        Me.cmdAddField.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.AccessibleDescription = Nothing
        Me.GroupBox5.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.BackgroundImage = Nothing
        Me.GroupBox5.Controls.Add(Me.grdTableData)
        Me.GroupBox5.Font = Nothing
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        Me.ToolTips.SetToolTip(Me.GroupBox5, resources.GetString("GroupBox5.ToolTip"))
        '
        'grdTableData
        '
        Me.grdTableData.AccessibleDescription = Nothing
        Me.grdTableData.AccessibleName = Nothing
        Me.grdTableData.AllowUserToAddRows = False
        Me.grdTableData.AllowUserToDeleteRows = False
        Me.grdTableData.AllowUserToResizeRows = False
        resources.ApplyResources(Me.grdTableData, "grdTableData")
        Me.grdTableData.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.grdTableData.BackgroundImage = Nothing
        Me.grdTableData.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle22.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle22.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdTableData.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle22
        Me.grdTableData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.grdTableData.ContextMenuStrip = Me.cmnuTabData
        Me.grdTableData.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle23.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle23.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.Color.NavajoWhite
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdTableData.DefaultCellStyle = DataGridViewCellStyle23
        Me.grdTableData.Font = Nothing
        Me.grdTableData.MultiSelect = False
        Me.grdTableData.Name = "grdTableData"
        Me.grdTableData.ReadOnly = True
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle24.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle24.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdTableData.RowHeadersDefaultCellStyle = DataGridViewCellStyle24
        Me.grdTableData.RowHeadersVisible = False
        Me.grdTableData.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdTableData.ShowCellErrors = False
        Me.grdTableData.ShowRowErrors = False
        Me.ToolTips.SetToolTip(Me.grdTableData, resources.GetString("grdTableData.ToolTip"))
        '
        'cmnuTabData
        '
        Me.cmnuTabData.AccessibleDescription = Nothing
        Me.cmnuTabData.AccessibleName = Nothing
        resources.ApplyResources(Me.cmnuTabData, "cmnuTabData")
        Me.cmnuTabData.BackgroundImage = Nothing
        Me.cmnuTabData.Font = Nothing
        Me.cmnuTabData.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuOpenInNewWindow, Me.cmnuSeparator1, Me.cmnuExport})
        Me.cmnuTabData.Name = "cmnuTabData"
        Me.ToolTips.SetToolTip(Me.cmnuTabData, resources.GetString("cmnuTabData.ToolTip"))
        '
        'cmnuOpenInNewWindow
        '
        Me.cmnuOpenInNewWindow.AccessibleDescription = Nothing
        Me.cmnuOpenInNewWindow.AccessibleName = Nothing
        resources.ApplyResources(Me.cmnuOpenInNewWindow, "cmnuOpenInNewWindow")
        Me.cmnuOpenInNewWindow.BackgroundImage = Nothing
        Me.cmnuOpenInNewWindow.Name = "cmnuOpenInNewWindow"
        Me.cmnuOpenInNewWindow.ShortcutKeyDisplayString = Nothing
        '
        'cmnuSeparator1
        '
        Me.cmnuSeparator1.AccessibleDescription = Nothing
        Me.cmnuSeparator1.AccessibleName = Nothing
        resources.ApplyResources(Me.cmnuSeparator1, "cmnuSeparator1")
        Me.cmnuSeparator1.Name = "cmnuSeparator1"
        '
        'cmnuExport
        '
        Me.cmnuExport.AccessibleDescription = Nothing
        Me.cmnuExport.AccessibleName = Nothing
        resources.ApplyResources(Me.cmnuExport, "cmnuExport")
        Me.cmnuExport.BackgroundImage = Nothing
        Me.cmnuExport.Name = "cmnuExport"
        Me.cmnuExport.ShortcutKeyDisplayString = Nothing
        '
        'frZIP
        '
        Me.frZIP.AccessibleDescription = Nothing
        Me.frZIP.AccessibleName = Nothing
        resources.ApplyResources(Me.frZIP, "frZIP")
        Me.frZIP.BackgroundImage = Nothing
        Me.frZIP.Controls.Add(Me.chk7Z_CheckFiles)
        Me.frZIP.Controls.Add(Me.GroupBox15)
        Me.frZIP.Controls.Add(Me.chk7Z_SetPassword)
        Me.frZIP.Controls.Add(Me.fr7Z_Format)
        Me.frZIP.Controls.Add(Me.fr7zPass)
        Me.frZIP.Font = Nothing
        Me.frZIP.Name = "frZIP"
        Me.frZIP.TabStop = False
        Me.ToolTips.SetToolTip(Me.frZIP, resources.GetString("frZIP.ToolTip"))
        '
        'chk7Z_CheckFiles
        '
        Me.chk7Z_CheckFiles.AccessibleDescription = Nothing
        Me.chk7Z_CheckFiles.AccessibleName = Nothing
        resources.ApplyResources(Me.chk7Z_CheckFiles, "chk7Z_CheckFiles")
        Me.chk7Z_CheckFiles.BackgroundImage = Nothing
        Me.chk7Z_CheckFiles.Font = Nothing
        Me.chk7Z_CheckFiles.Name = "chk7Z_CheckFiles"
        Me.ToolTips.SetToolTip(Me.chk7Z_CheckFiles, resources.GetString("chk7Z_CheckFiles.ToolTip"))
        Me.chk7Z_CheckFiles.UseVisualStyleBackColor = True
        '
        'GroupBox15
        '
        Me.GroupBox15.AccessibleDescription = Nothing
        Me.GroupBox15.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox15, "GroupBox15")
        Me.GroupBox15.BackgroundImage = Nothing
        Me.GroupBox15.Controls.Add(Me.optUltra)
        Me.GroupBox15.Controls.Add(Me.optMax)
        Me.GroupBox15.Controls.Add(Me.optNormal)
        Me.GroupBox15.Controls.Add(Me.optFast)
        Me.GroupBox15.Controls.Add(Me.optFastest)
        Me.GroupBox15.Font = Nothing
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.TabStop = False
        Me.ToolTips.SetToolTip(Me.GroupBox15, resources.GetString("GroupBox15.ToolTip"))
        '
        'optUltra
        '
        Me.optUltra.AccessibleDescription = Nothing
        Me.optUltra.AccessibleName = Nothing
        resources.ApplyResources(Me.optUltra, "optUltra")
        Me.optUltra.BackgroundImage = Nothing
        Me.optUltra.Font = Nothing
        Me.optUltra.Name = "optUltra"
        Me.optUltra.TabStop = True
        Me.ToolTips.SetToolTip(Me.optUltra, resources.GetString("optUltra.ToolTip"))
        Me.optUltra.UseVisualStyleBackColor = True
        '
        'optMax
        '
        Me.optMax.AccessibleDescription = Nothing
        Me.optMax.AccessibleName = Nothing
        resources.ApplyResources(Me.optMax, "optMax")
        Me.optMax.BackgroundImage = Nothing
        Me.optMax.Font = Nothing
        Me.optMax.Name = "optMax"
        Me.optMax.TabStop = True
        Me.ToolTips.SetToolTip(Me.optMax, resources.GetString("optMax.ToolTip"))
        Me.optMax.UseVisualStyleBackColor = True
        '
        'optNormal
        '
        Me.optNormal.AccessibleDescription = Nothing
        Me.optNormal.AccessibleName = Nothing
        resources.ApplyResources(Me.optNormal, "optNormal")
        Me.optNormal.BackgroundImage = Nothing
        Me.optNormal.Checked = True
        Me.optNormal.Font = Nothing
        Me.optNormal.Name = "optNormal"
        Me.optNormal.TabStop = True
        Me.ToolTips.SetToolTip(Me.optNormal, resources.GetString("optNormal.ToolTip"))
        Me.optNormal.UseVisualStyleBackColor = True
        '
        'optFast
        '
        Me.optFast.AccessibleDescription = Nothing
        Me.optFast.AccessibleName = Nothing
        resources.ApplyResources(Me.optFast, "optFast")
        Me.optFast.BackgroundImage = Nothing
        Me.optFast.Font = Nothing
        Me.optFast.Name = "optFast"
        Me.optFast.TabStop = True
        Me.ToolTips.SetToolTip(Me.optFast, resources.GetString("optFast.ToolTip"))
        Me.optFast.UseVisualStyleBackColor = True
        '
        'optFastest
        '
        Me.optFastest.AccessibleDescription = Nothing
        Me.optFastest.AccessibleName = Nothing
        resources.ApplyResources(Me.optFastest, "optFastest")
        Me.optFastest.BackgroundImage = Nothing
        Me.optFastest.Font = Nothing
        Me.optFastest.Name = "optFastest"
        Me.optFastest.TabStop = True
        Me.ToolTips.SetToolTip(Me.optFastest, resources.GetString("optFastest.ToolTip"))
        Me.optFastest.UseVisualStyleBackColor = True
        '
        'fr7Z_Format
        '
        Me.fr7Z_Format.AccessibleDescription = Nothing
        Me.fr7Z_Format.AccessibleName = Nothing
        resources.ApplyResources(Me.fr7Z_Format, "fr7Z_Format")
        Me.fr7Z_Format.BackgroundImage = Nothing
        Me.fr7Z_Format.Controls.Add(Me.optSFX)
        Me.fr7Z_Format.Controls.Add(Me.optTAR)
        Me.fr7Z_Format.Controls.Add(Me.optBZIP2)
        Me.fr7Z_Format.Controls.Add(Me.optGZIP)
        Me.fr7Z_Format.Controls.Add(Me.optZIP)
        Me.fr7Z_Format.Controls.Add(Me.opt7z)
        Me.fr7Z_Format.Font = Nothing
        Me.fr7Z_Format.Name = "fr7Z_Format"
        Me.fr7Z_Format.TabStop = False
        Me.ToolTips.SetToolTip(Me.fr7Z_Format, resources.GetString("fr7Z_Format.ToolTip"))
        '
        'optSFX
        '
        Me.optSFX.AccessibleDescription = Nothing
        Me.optSFX.AccessibleName = Nothing
        resources.ApplyResources(Me.optSFX, "optSFX")
        Me.optSFX.BackgroundImage = Nothing
        Me.optSFX.Font = Nothing
        Me.optSFX.Name = "optSFX"
        Me.optSFX.TabStop = True
        Me.ToolTips.SetToolTip(Me.optSFX, resources.GetString("optSFX.ToolTip"))
        Me.optSFX.UseVisualStyleBackColor = True
        '
        'optTAR
        '
        Me.optTAR.AccessibleDescription = Nothing
        Me.optTAR.AccessibleName = Nothing
        resources.ApplyResources(Me.optTAR, "optTAR")
        Me.optTAR.BackgroundImage = Nothing
        Me.optTAR.Font = Nothing
        Me.optTAR.Name = "optTAR"
        Me.optTAR.TabStop = True
        Me.ToolTips.SetToolTip(Me.optTAR, resources.GetString("optTAR.ToolTip"))
        Me.optTAR.UseVisualStyleBackColor = True
        '
        'optBZIP2
        '
        Me.optBZIP2.AccessibleDescription = Nothing
        Me.optBZIP2.AccessibleName = Nothing
        resources.ApplyResources(Me.optBZIP2, "optBZIP2")
        Me.optBZIP2.BackgroundImage = Nothing
        Me.optBZIP2.Font = Nothing
        Me.optBZIP2.Name = "optBZIP2"
        Me.optBZIP2.TabStop = True
        Me.ToolTips.SetToolTip(Me.optBZIP2, resources.GetString("optBZIP2.ToolTip"))
        Me.optBZIP2.UseVisualStyleBackColor = True
        '
        'optGZIP
        '
        Me.optGZIP.AccessibleDescription = Nothing
        Me.optGZIP.AccessibleName = Nothing
        resources.ApplyResources(Me.optGZIP, "optGZIP")
        Me.optGZIP.BackgroundImage = Nothing
        Me.optGZIP.Font = Nothing
        Me.optGZIP.Name = "optGZIP"
        Me.optGZIP.TabStop = True
        Me.ToolTips.SetToolTip(Me.optGZIP, resources.GetString("optGZIP.ToolTip"))
        Me.optGZIP.UseVisualStyleBackColor = True
        '
        'optZIP
        '
        Me.optZIP.AccessibleDescription = Nothing
        Me.optZIP.AccessibleName = Nothing
        resources.ApplyResources(Me.optZIP, "optZIP")
        Me.optZIP.BackgroundImage = Nothing
        Me.optZIP.Font = Nothing
        Me.optZIP.Name = "optZIP"
        Me.optZIP.TabStop = True
        Me.ToolTips.SetToolTip(Me.optZIP, resources.GetString("optZIP.ToolTip"))
        Me.optZIP.UseVisualStyleBackColor = True
        '
        'opt7z
        '
        Me.opt7z.AccessibleDescription = Nothing
        Me.opt7z.AccessibleName = Nothing
        resources.ApplyResources(Me.opt7z, "opt7z")
        Me.opt7z.BackgroundImage = Nothing
        Me.opt7z.Checked = True
        Me.opt7z.Font = Nothing
        Me.opt7z.Name = "opt7z"
        Me.opt7z.TabStop = True
        Me.ToolTips.SetToolTip(Me.opt7z, resources.GetString("opt7z.ToolTip"))
        Me.opt7z.UseVisualStyleBackColor = True
        '
        'fr7zPass
        '
        Me.fr7zPass.AccessibleDescription = Nothing
        Me.fr7zPass.AccessibleName = Nothing
        resources.ApplyResources(Me.fr7zPass, "fr7zPass")
        Me.fr7zPass.BackgroundImage = Nothing
        Me.fr7zPass.Controls.Add(Me.Label6)
        Me.fr7zPass.Controls.Add(Me.Label5)
        Me.fr7zPass.Controls.Add(Me.masktxt7Z_CheckPassword)
        Me.fr7zPass.Controls.Add(Me.masktxt7Z_Password)
        Me.fr7zPass.Font = Nothing
        Me.fr7zPass.Name = "fr7zPass"
        Me.fr7zPass.TabStop = False
        Me.ToolTips.SetToolTip(Me.fr7zPass, resources.GetString("fr7zPass.ToolTip"))
        '
        'Label6
        '
        Me.Label6.AccessibleDescription = Nothing
        Me.Label6.AccessibleName = Nothing
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Font = Nothing
        Me.Label6.Name = "Label6"
        Me.ToolTips.SetToolTip(Me.Label6, resources.GetString("Label6.ToolTip"))
        '
        'Label5
        '
        Me.Label5.AccessibleDescription = Nothing
        Me.Label5.AccessibleName = Nothing
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Font = Nothing
        Me.Label5.Name = "Label5"
        Me.ToolTips.SetToolTip(Me.Label5, resources.GetString("Label5.ToolTip"))
        '
        'masktxt7Z_CheckPassword
        '
        Me.masktxt7Z_CheckPassword.AccessibleDescription = Nothing
        Me.masktxt7Z_CheckPassword.AccessibleName = Nothing
        resources.ApplyResources(Me.masktxt7Z_CheckPassword, "masktxt7Z_CheckPassword")
        Me.masktxt7Z_CheckPassword.AsciiOnly = True
        Me.masktxt7Z_CheckPassword.BackgroundImage = Nothing
        Me.masktxt7Z_CheckPassword.BeepOnError = True
        Me.masktxt7Z_CheckPassword.Culture = New System.Globalization.CultureInfo("en-US")
        Me.masktxt7Z_CheckPassword.Font = Nothing
        Me.masktxt7Z_CheckPassword.Name = "masktxt7Z_CheckPassword"
        Me.masktxt7Z_CheckPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.ToolTips.SetToolTip(Me.masktxt7Z_CheckPassword, resources.GetString("masktxt7Z_CheckPassword.ToolTip"))
        '
        'masktxt7Z_Password
        '
        Me.masktxt7Z_Password.AccessibleDescription = Nothing
        Me.masktxt7Z_Password.AccessibleName = Nothing
        resources.ApplyResources(Me.masktxt7Z_Password, "masktxt7Z_Password")
        Me.masktxt7Z_Password.AsciiOnly = True
        Me.masktxt7Z_Password.BackgroundImage = Nothing
        Me.masktxt7Z_Password.BeepOnError = True
        Me.masktxt7Z_Password.Culture = New System.Globalization.CultureInfo("en-US")
        Me.masktxt7Z_Password.Font = Nothing
        Me.masktxt7Z_Password.Name = "masktxt7Z_Password"
        Me.masktxt7Z_Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.ToolTips.SetToolTip(Me.masktxt7Z_Password, resources.GetString("masktxt7Z_Password.ToolTip"))
        '
        'ToolTips
        '
        Me.ToolTips.AutomaticDelay = 1000
        Me.ToolTips.AutoPopDelay = 10000
        Me.ToolTips.BackColor = System.Drawing.Color.LightYellow
        Me.ToolTips.ForeColor = System.Drawing.Color.Green
        Me.ToolTips.InitialDelay = 1000
        Me.ToolTips.IsBalloon = True
        Me.ToolTips.ReshowDelay = 200
        Me.ToolTips.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTips.ToolTipTitle = "WOR_PACK_NET"
        '
        'toolStripMain
        '
        Me.toolStripMain.AccessibleDescription = Nothing
        Me.toolStripMain.AccessibleName = Nothing
        resources.ApplyResources(Me.toolStripMain, "toolStripMain")
        Me.toolStripMain.BackgroundImage = Nothing
        Me.toolStripMain.Font = Nothing
        Me.toolStripMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbtnChangeLanguage, Me.tbtnBatch, Me.tbtnMail, Me.tbtnExit})
        Me.toolStripMain.Name = "toolStripMain"
        Me.ToolTips.SetToolTip(Me.toolStripMain, resources.GetString("toolStripMain.ToolTip"))
        '
        'tbtnChangeLanguage
        '
        Me.tbtnChangeLanguage.AccessibleDescription = Nothing
        Me.tbtnChangeLanguage.AccessibleName = Nothing
        resources.ApplyResources(Me.tbtnChangeLanguage, "tbtnChangeLanguage")
        Me.tbtnChangeLanguage.BackgroundImage = Nothing
        Me.tbtnChangeLanguage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbtnChangeLanguage.Image = My.Resources.Resources.language_16
        Me.tbtnChangeLanguage.Name = "tbtnChangeLanguage"
        '
        'tbtnBatch
        '
        Me.tbtnBatch.AccessibleDescription = Nothing
        Me.tbtnBatch.AccessibleName = Nothing
        resources.ApplyResources(Me.tbtnBatch, "tbtnBatch")
        Me.tbtnBatch.BackgroundImage = Nothing
        Me.tbtnBatch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbtnBatch.Image = My.Resources.Resources.prefs_16
        Me.tbtnBatch.Name = "tbtnBatch"
        '
        'tbtnMail
        '
        Me.tbtnMail.AccessibleDescription = Nothing
        Me.tbtnMail.AccessibleName = Nothing
        resources.ApplyResources(Me.tbtnMail, "tbtnMail")
        Me.tbtnMail.BackgroundImage = Nothing
        Me.tbtnMail.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbtnMail.Image = My.Resources.Resources.mail_16
        Me.tbtnMail.Name = "tbtnMail"
        '
        'tbtnExit
        '
        Me.tbtnExit.AccessibleDescription = Nothing
        Me.tbtnExit.AccessibleName = Nothing
        resources.ApplyResources(Me.tbtnExit, "tbtnExit")
        Me.tbtnExit.BackgroundImage = Nothing
        Me.tbtnExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbtnExit.Image = My.Resources.Resources.delete_16
        Me.tbtnExit.Name = "tbtnExit"
        '
        'frmWOR
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.toolStripMain)
        Me.Controls.Add(Me.frAddFields)
        Me.Controls.Add(Me.frRenameDir)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.cmdPack)
        Me.Controls.Add(Me.frStep0)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.frZIP)
        Me.Controls.Add(Me.frStep2)
        Me.Font = Nothing
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmWOR"
        Me.ToolTips.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.frStep2.ResumeLayout(False)
        CType(Me.dGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.frStep0.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.frRenameDir.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.grdDir, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frAddFields.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        CType(Me.grdFields, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.grdTableData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmnuTabData.ResumeLayout(False)
        Me.frZIP.ResumeLayout(False)
        Me.frZIP.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.fr7Z_Format.ResumeLayout(False)
        Me.fr7Z_Format.PerformLayout()
        Me.fr7zPass.ResumeLayout(False)
        Me.fr7zPass.PerformLayout()
        Me.toolStripMain.ResumeLayout(False)
        Me.toolStripMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
