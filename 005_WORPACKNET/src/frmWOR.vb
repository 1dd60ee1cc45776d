' Declares the controls and state fields of a Windows Forms window and handles its creation and
' disposal. The constructor only calls InitializeComponent. Dispose releases the components
' container before handing off to the base form. The controls are held in Friend WithEvents
' fields, so event handlers can attach through Handles clauses. A few private fields hold state
' shared by the form's code.
Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmWOR
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call, not during finalization, so managed
        ' components are released only then. components stays Nothing if nothing was ever assigned
        ' to it, hence the check.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both the explicit and the finalizer path, so the base form always does its own
        ' cleanup after the container.
        MyBase.Dispose(disposing)
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new control to one moves any Handles-bound
    ''' handlers to the new instance.
    ''' </summary>
    Friend WithEvents fr7zPass As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents masktxt7Z_CheckPassword As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chk7Z_CheckFiles As System.Windows.Forms.CheckBox
    Friend WithEvents optArchPackage As System.Windows.Forms.RadioButton
    Friend WithEvents optStandartPackage As System.Windows.Forms.RadioButton
    Friend WithEvents ToolTips As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Text columns hold cell values as text, while the check-box columns that follow hold Boolean
    ''' cell values.
    ''' </summary>
    Friend WithEvents colRaster As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWidth As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colHeight As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDPI As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPixel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCopy As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colLow As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colEmpty As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents optAddFieldToEveryOne As System.Windows.Forms.RadioButton
    Friend WithEvents optAddFieldsToAll As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdRemoveField As System.Windows.Forms.Button
    Friend WithEvents grdFields As System.Windows.Forms.DataGridView
    Friend WithEvents cmdAddField As System.Windows.Forms.Button
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents lstLayers As System.Windows.Forms.ListBox
    Friend WithEvents grdTableData As System.Windows.Forms.DataGridView
    Friend WithEvents cmdDown As System.Windows.Forms.Button
    Friend WithEvents cmdUp As System.Windows.Forms.Button
    Friend WithEvents cmdApplyFields As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Old_names As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents New_names As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents toolStripMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tbtnChangeLanguage As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtnBatch As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtnMail As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtnExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmnuTabData As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmnuOpenInNewWindow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuSeparator1 As System.Windows.Forms.ToolStripSeparator

    ''' <summary>
    ''' Class-level Dim fields are Private and start as Nothing until code assigns them.
    ''' </summary>
    Dim packager As Package
    Dim objFontCopy As FontCopier
    ''' <summary>
    ''' Short field, 0 until first assigned.
    ''' </summary>
    Dim nStep As Short
    ''' <summary>
    ''' Two-dimensional Object array that stays Nothing until a ReDim sizes it, so each cell can
    ''' hold a value of any type.
    ''' </summary>
    Dim ARR_LAYERS(,) As Object
    ''' <summary>
    ''' Starts as False.
    ''' </summary>
    Dim valMI As Boolean
End Class
