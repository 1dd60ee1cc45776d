<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImg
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.grdImg = New System.Windows.Forms.DataGridView
        Me.col0 = New System.Windows.Forms.DataGridViewImageColumn
        Me.col1 = New System.Windows.Forms.DataGridViewImageColumn
        Me.col2 = New System.Windows.Forms.DataGridViewImageColumn
        Me.col3 = New System.Windows.Forms.DataGridViewImageColumn
        Me.col4 = New System.Windows.Forms.DataGridViewImageColumn
        Me.col5 = New System.Windows.Forms.DataGridViewImageColumn
        Me.col6 = New System.Windows.Forms.DataGridViewImageColumn
        Me.col7 = New System.Windows.Forms.DataGridViewImageColumn
        CType(Me.grdImg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdImg
        '
        Me.grdImg.AllowUserToAddRows = False
        Me.grdImg.AllowUserToDeleteRows = False
        Me.grdImg.AllowUserToResizeColumns = False
        Me.grdImg.AllowUserToResizeRows = False
        Me.grdImg.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.grdImg.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.grdImg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdImg.ColumnHeadersVisible = False
        Me.grdImg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.col0, Me.col1, Me.col2, Me.col3, Me.col4, Me.col5, Me.col6, Me.col7})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.PeachPuff
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdImg.DefaultCellStyle = DataGridViewCellStyle1
        Me.grdImg.Location = New System.Drawing.Point(0, 0)
        Me.grdImg.Margin = New System.Windows.Forms.Padding(0)
        Me.grdImg.Name = "grdImg"
        Me.grdImg.RowHeadersVisible = False
        Me.grdImg.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grdImg.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdImg.Size = New System.Drawing.Size(259, 163)
        Me.grdImg.TabIndex = 8
        '
        'col0
        '
        Me.col0.HeaderText = "col0"
        Me.col0.MinimumWidth = 32
        Me.col0.Name = "col0"
        Me.col0.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.col0.Width = 32
        '
        'col1
        '
        Me.col1.HeaderText = "col1"
        Me.col1.Name = "col1"
        Me.col1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'col2
        '
        Me.col2.HeaderText = "col2"
        Me.col2.Name = "col2"
        Me.col2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'col3
        '
        Me.col3.HeaderText = "col3"
        Me.col3.Name = "col3"
        Me.col3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'col4
        '
        Me.col4.HeaderText = "col4"
        Me.col4.Name = "col4"
        Me.col4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'col5
        '
        Me.col5.HeaderText = "col5"
        Me.col5.Name = "col5"
        Me.col5.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'col6
        '
        Me.col6.HeaderText = "col6"
        Me.col6.Name = "col6"
        Me.col6.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'col7
        '
        Me.col7.HeaderText = "col7"
        Me.col7.Name = "col7"
        Me.col7.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'frmImg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(259, 163)
        Me.Controls.Add(Me.grdImg)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmImg"
        Me.Text = "frmImg"
        CType(Me.grdImg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grdImg As System.Windows.Forms.DataGridView
    Friend WithEvents col0 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents col1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents col2 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents col3 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents col4 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents col5 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents col6 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents col7 As System.Windows.Forms.DataGridViewImageColumn
End Class
