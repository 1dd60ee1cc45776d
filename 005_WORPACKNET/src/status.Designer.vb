<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class status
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(status))
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.prBar = New System.Windows.Forms.ProgressBar()
        Me.prBarFont = New System.Windows.Forms.ProgressBar()
        Me.lblStatusFont = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblStatus
        '
        Me.lblStatus.AccessibleDescription = Nothing
        Me.lblStatus.AccessibleName = Nothing
        resources.ApplyResources(Me.lblStatus, "lblStatus")
        Me.lblStatus.AutoEllipsis = True
        Me.lblStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblStatus.Font = Nothing
        Me.lblStatus.Name = "lblStatus"
        '
        'Label1
        '
        Me.Label1.AccessibleDescription = Nothing
        Me.Label1.AccessibleName = Nothing
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        '
        'prBar
        '
        Me.prBar.AccessibleDescription = Nothing
        Me.prBar.AccessibleName = Nothing
        resources.ApplyResources(Me.prBar, "prBar")
        Me.prBar.BackgroundImage = Nothing
        Me.prBar.Font = Nothing
        Me.prBar.Name = "prBar"
        '
        'prBarFont
        '
        Me.prBarFont.AccessibleDescription = Nothing
        Me.prBarFont.AccessibleName = Nothing
        resources.ApplyResources(Me.prBarFont, "prBarFont")
        Me.prBarFont.BackgroundImage = Nothing
        Me.prBarFont.Font = Nothing
        Me.prBarFont.Name = "prBarFont"
        '
        'lblStatusFont
        '
        Me.lblStatusFont.AccessibleDescription = Nothing
        Me.lblStatusFont.AccessibleName = Nothing
        resources.ApplyResources(Me.lblStatusFont, "lblStatusFont")
        Me.lblStatusFont.AutoEllipsis = True
        Me.lblStatusFont.BackColor = System.Drawing.Color.Transparent
        Me.lblStatusFont.Font = Nothing
        Me.lblStatusFont.Name = "lblStatusFont"
        '
        'status
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ControlBox = False
        Me.Controls.Add(Me.lblStatusFont)
        Me.Controls.Add(Me.prBarFont)
        Me.Controls.Add(Me.prBar)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.DoubleBuffered = True
        Me.Font = Nothing
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = Nothing
        Me.Name = "status"
        Me.ShowInTaskbar = False
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents prBar As System.Windows.Forms.ProgressBar
    Friend WithEvents prBarFont As System.Windows.Forms.ProgressBar
    Friend WithEvents lblStatusFont As System.Windows.Forms.Label
End Class
