<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents MainTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents MainToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents StartToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents StopStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TemplateToolStripDropDownButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OptionToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ClientPanel As System.Windows.Forms.Panel
    Friend WithEvents FieldsDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents FieldNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FieldValueColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InputNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents InputComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents InputDateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ReportNameLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents WorkstatePanel As System.Windows.Forms.Panel
    Friend WithEvents FieldsPanel As System.Windows.Forms.Panel
    Friend WithEvents WorkstateListView As System.Windows.Forms.ListView
    Friend WithEvents TimeColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents MessageColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents SourceColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents InputTextBox As System.Windows.Forms.TextBox

End Class
