<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmMain
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents txtAlpha As System.Windows.Forms.TextBox
    Public WithEvents cmdExit As System.Windows.Forms.Button
    Public WithEvents cmdOpen As System.Windows.Forms.Button
    Public WithEvents txtWOR As System.Windows.Forms.TextBox
    Public WithEvents cmdBrowseWOR As System.Windows.Forms.Button
    Public WithEvents optWOR As System.Windows.Forms.RadioButton
    Public WithEvents txtTAB As System.Windows.Forms.TextBox
    Public WithEvents cmdBrowseTAB As System.Windows.Forms.Button
    Public WithEvents optTAB As System.Windows.Forms.RadioButton
    Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtAlpha = New System.Windows.Forms.TextBox
        Me.cmdExit = New System.Windows.Forms.Button
        Me.cmdOpen = New System.Windows.Forms.Button
        Me.txtWOR = New System.Windows.Forms.TextBox
        Me.cmdBrowseWOR = New System.Windows.Forms.Button
        Me.optWOR = New System.Windows.Forms.RadioButton
        Me.txtTAB = New System.Windows.Forms.TextBox
        Me.cmdBrowseTAB = New System.Windows.Forms.Button
        Me.optTAB = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.cdlOpen = New System.Windows.Forms.OpenFileDialog
        Me.SuspendLayout()
        '
        'txtAlpha
        '
        Me.txtAlpha.AcceptsReturn = True
        Me.txtAlpha.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtAlpha.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAlpha.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAlpha.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtAlpha.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAlpha.Location = New System.Drawing.Point(216, 102)
        Me.txtAlpha.MaxLength = 0
        Me.txtAlpha.Name = "txtAlpha"
        Me.txtAlpha.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAlpha.Size = New System.Drawing.Size(71, 22)
        Me.txtAlpha.TabIndex = 8
        Me.txtAlpha.Text = "220"
        Me.txtAlpha.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExit.Location = New System.Drawing.Point(179, 133)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExit.Size = New System.Drawing.Size(71, 22)
        Me.cmdExit.TabIndex = 6
        Me.cmdExit.Text = "Вихід"
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'cmdOpen
        '
        Me.cmdOpen.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOpen.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOpen.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdOpen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOpen.Location = New System.Drawing.Point(109, 133)
        Me.cmdOpen.Name = "cmdOpen"
        Me.cmdOpen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOpen.Size = New System.Drawing.Size(71, 22)
        Me.cmdOpen.TabIndex = 7
        Me.cmdOpen.Text = "Відкрити"
        Me.cmdOpen.UseVisualStyleBackColor = False
        '
        'txtWOR
        '
        Me.txtWOR.AcceptsReturn = True
        Me.txtWOR.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtWOR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWOR.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWOR.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWOR.Location = New System.Drawing.Point(4, 74)
        Me.txtWOR.MaxLength = 0
        Me.txtWOR.Name = "txtWOR"
        Me.txtWOR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWOR.Size = New System.Drawing.Size(283, 20)
        Me.txtWOR.TabIndex = 3
        '
        'cmdBrowseWOR
        '
        Me.cmdBrowseWOR.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBrowseWOR.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBrowseWOR.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdBrowseWOR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBrowseWOR.Location = New System.Drawing.Point(290, 73)
        Me.cmdBrowseWOR.Name = "cmdBrowseWOR"
        Me.cmdBrowseWOR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBrowseWOR.Size = New System.Drawing.Size(64, 22)
        Me.cmdBrowseWOR.TabIndex = 5
        Me.cmdBrowseWOR.Text = "Огляд"
        Me.cmdBrowseWOR.UseVisualStyleBackColor = False
        '
        'optWOR
        '
        Me.optWOR.BackColor = System.Drawing.Color.Transparent
        Me.optWOR.Cursor = System.Windows.Forms.Cursors.Default
        Me.optWOR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.optWOR.Location = New System.Drawing.Point(4, 53)
        Me.optWOR.Name = "optWOR"
        Me.optWOR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optWOR.Size = New System.Drawing.Size(283, 22)
        Me.optWOR.TabIndex = 4
        Me.optWOR.TabStop = True
        Me.optWOR.Text = "Відкрити робочий набір"
        Me.optWOR.UseVisualStyleBackColor = False
        '
        'txtTAB
        '
        Me.txtTAB.AcceptsReturn = True
        Me.txtTAB.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTAB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTAB.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTAB.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTAB.Location = New System.Drawing.Point(4, 25)
        Me.txtTAB.MaxLength = 0
        Me.txtTAB.Name = "txtTAB"
        Me.txtTAB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTAB.Size = New System.Drawing.Size(283, 20)
        Me.txtTAB.TabIndex = 0
        '
        'cmdBrowseTAB
        '
        Me.cmdBrowseTAB.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBrowseTAB.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBrowseTAB.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdBrowseTAB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBrowseTAB.Location = New System.Drawing.Point(290, 24)
        Me.cmdBrowseTAB.Name = "cmdBrowseTAB"
        Me.cmdBrowseTAB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBrowseTAB.Size = New System.Drawing.Size(64, 22)
        Me.cmdBrowseTAB.TabIndex = 2
        Me.cmdBrowseTAB.Text = "Огляд"
        Me.cmdBrowseTAB.UseVisualStyleBackColor = False
        '
        'optTAB
        '
        Me.optTAB.BackColor = System.Drawing.Color.Transparent
        Me.optTAB.Cursor = System.Windows.Forms.Cursors.Default
        Me.optTAB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.optTAB.Location = New System.Drawing.Point(4, 4)
        Me.optTAB.Name = "optTAB"
        Me.optTAB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optTAB.Size = New System.Drawing.Size(283, 22)
        Me.optTAB.TabIndex = 1
        Me.optTAB.TabStop = True
        Me.optTAB.Text = "Відкрити таблицю"
        Me.optTAB.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(14, 102)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(196, 22)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Прозорість вікна (1...255):"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(358, 159)
        Me.Controls.Add(Me.txtAlpha)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.cmdOpen)
        Me.Controls.Add(Me.txtWOR)
        Me.Controls.Add(Me.cmdBrowseWOR)
        Me.Controls.Add(Me.optWOR)
        Me.Controls.Add(Me.txtTAB)
        Me.Controls.Add(Me.cmdBrowseTAB)
        Me.Controls.Add(Me.optTAB)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 24)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "MapInfo Transparent "
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cdlOpen As System.Windows.Forms.OpenFileDialog
#End Region
End Class
