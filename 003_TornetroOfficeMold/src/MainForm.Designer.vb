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

    'Windows 窗体设计器所必需的
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MainToolStrip = New System.Windows.Forms.ToolStrip()
        Me.StartToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.StopStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TemplateToolStripDropDownButton = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.OptionToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ClientPanel = New System.Windows.Forms.Panel()
        Me.MainTableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.FieldsPanel = New System.Windows.Forms.Panel()
        Me.FieldsDataGridView = New System.Windows.Forms.DataGridView()
        Me.FieldNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FieldValueColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InputTextBox = New System.Windows.Forms.TextBox()
        Me.InputNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.InputComboBox = New System.Windows.Forms.ComboBox()
        Me.InputDateTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.WorkstatePanel = New System.Windows.Forms.Panel()
        Me.WorkstateListView = New System.Windows.Forms.ListView()
        Me.TimeColumn = New System.Windows.Forms.ColumnHeader()
        Me.MessageColumn = New System.Windows.Forms.ColumnHeader()
        Me.SourceColumn = New System.Windows.Forms.ColumnHeader()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ReportNameLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MainToolStrip.SuspendLayout()
        Me.ClientPanel.SuspendLayout()
        Me.MainTableLayoutPanel.SuspendLayout()
        Me.FieldsPanel.SuspendLayout()
        CType(Me.FieldsDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InputNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.WorkstatePanel.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainToolStrip
        '
        Me.MainToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.MainToolStrip.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.MainToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StartToolStripButton, Me.StopStripButton, Me.ToolStripSeparator1, Me.TemplateToolStripDropDownButton, Me.ToolStripSeparator3, Me.OptionToolStripButton, Me.ToolStripSeparator4, Me.AboutToolStripButton})
        Me.MainToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.MainToolStrip.Name = "MainToolStrip"
        Me.MainToolStrip.Size = New System.Drawing.Size(584, 55)
        Me.MainToolStrip.TabIndex = 0
        '
        'StartToolStripButton
        '
        Me.StartToolStripButton.Image = Global.Tornetro.Office.Mold.My.Resources.Resources.Start
        Me.StartToolStripButton.Name = "StartToolStripButton"
        Me.StartToolStripButton.Text = "开始"
        Me.StartToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'StopStripButton
        '
        Me.StopStripButton.Image = Global.Tornetro.Office.Mold.My.Resources.Resources._Stop
        Me.StopStripButton.Name = "StopStripButton"
        Me.StopStripButton.Text = "停止"
        Me.StopStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'TemplateToolStripDropDownButton
        '
        Me.TemplateToolStripDropDownButton.Image = Global.Tornetro.Office.Mold.My.Resources.Resources.document48
        Me.TemplateToolStripDropDownButton.Name = "TemplateToolStripDropDownButton"
        Me.TemplateToolStripDropDownButton.Text = "方案"
        Me.TemplateToolStripDropDownButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'OptionToolStripButton
        '
        Me.OptionToolStripButton.Image = Global.Tornetro.Office.Mold.My.Resources.Resources.Setting
        Me.OptionToolStripButton.Name = "OptionToolStripButton"
        Me.OptionToolStripButton.Text = "选项"
        Me.OptionToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'AboutToolStripButton
        '
        Me.AboutToolStripButton.Image = Global.Tornetro.Office.Mold.My.Resources.Resources.About
        Me.AboutToolStripButton.Name = "AboutToolStripButton"
        Me.AboutToolStripButton.Text = "关于"
        Me.AboutToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.MainTableLayoutPanel)
        Me.ClientPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ClientPanel.Name = "ClientPanel"
        Me.ClientPanel.TabIndex = 1
        '
        'MainTableLayoutPanel
        '
        Me.MainTableLayoutPanel.ColumnCount = 1
        Me.MainTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MainTableLayoutPanel.Controls.Add(Me.FieldsPanel, 0, 0)
        Me.MainTableLayoutPanel.Controls.Add(Me.WorkstatePanel, 0, 1)
        Me.MainTableLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainTableLayoutPanel.Name = "MainTableLayoutPanel"
        Me.MainTableLayoutPanel.RowCount = 2
        Me.MainTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.MainTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.MainTableLayoutPanel.TabIndex = 0
        '
        'FieldsPanel
        '
        Me.FieldsPanel.Controls.Add(Me.InputTextBox)
        Me.FieldsPanel.Controls.Add(Me.InputNumericUpDown)
        Me.FieldsPanel.Controls.Add(Me.InputComboBox)
        Me.FieldsPanel.Controls.Add(Me.InputDateTimePicker)
        Me.FieldsPanel.Controls.Add(Me.FieldsDataGridView)
        Me.FieldsPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FieldsPanel.Name = "FieldsPanel"
        Me.FieldsPanel.TabIndex = 0
        '
        'FieldsDataGridView
        '
        Me.FieldsDataGridView.AllowUserToAddRows = False
        Me.FieldsDataGridView.AllowUserToDeleteRows = False
        Me.FieldsDataGridView.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.FieldsDataGridView.BackgroundColor = System.Drawing.SystemColors.Window
        Me.FieldsDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FieldNameColumn, Me.FieldValueColumn})
        Me.FieldsDataGridView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FieldsDataGridView.Name = "FieldsDataGridView"
        Me.FieldsDataGridView.RowHeadersVisible = False
        Me.FieldsDataGridView.TabIndex = 0
        '
        'FieldNameColumn
        '
        Me.FieldNameColumn.FillWeight = 40.0!
        Me.FieldNameColumn.HeaderText = "名称"
        Me.FieldNameColumn.Name = "FieldNameColumn"
        Me.FieldNameColumn.ReadOnly = True
        '
        'FieldValueColumn
        '
        Me.FieldValueColumn.FillWeight = 60.0!
        Me.FieldValueColumn.HeaderText = "值"
        Me.FieldValueColumn.Name = "FieldValueColumn"
        '
        'InputTextBox
        '
        Me.InputTextBox.Name = "InputTextBox"
        Me.InputTextBox.TabIndex = 1
        Me.InputTextBox.Visible = False
        '
        'InputNumericUpDown
        '
        Me.InputNumericUpDown.DecimalPlaces = 2
        Me.InputNumericUpDown.Maximum = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.InputNumericUpDown.Minimum = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.InputNumericUpDown.Name = "InputNumericUpDown"
        Me.InputNumericUpDown.TabIndex = 2
        Me.InputNumericUpDown.Visible = False
        '
        'InputComboBox
        '
        Me.InputComboBox.Name = "InputComboBox"
        Me.InputComboBox.TabIndex = 3
        Me.InputComboBox.Visible = False
        '
        'InputDateTimePicker
        '
        Me.InputDateTimePicker.Name = "InputDateTimePicker"
        Me.InputDateTimePicker.TabIndex = 4
        Me.InputDateTimePicker.Visible = False
        '
        'WorkstatePanel
        '
        Me.WorkstatePanel.Controls.Add(Me.WorkstateListView)
        Me.WorkstatePanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WorkstatePanel.Name = "WorkstatePanel"
        Me.WorkstatePanel.TabIndex = 1
        '
        'WorkstateListView
        '
        Me.WorkstateListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.TimeColumn, Me.MessageColumn, Me.SourceColumn})
        Me.WorkstateListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WorkstateListView.FullRowSelect = True
        Me.WorkstateListView.GridLines = True
        Me.WorkstateListView.Name = "WorkstateListView"
        Me.WorkstateListView.TabIndex = 0
        Me.WorkstateListView.UseCompatibleStateImageBehavior = False
        Me.WorkstateListView.View = System.Windows.Forms.View.Details
        '
        'TimeColumn
        '
        Me.TimeColumn.Text = "时间"
        Me.TimeColumn.Width = 70
        '
        'MessageColumn
        '
        Me.MessageColumn.Text = "信息"
        Me.MessageColumn.Width = 380
        '
        'SourceColumn
        '
        Me.SourceColumn.Text = "来源"
        Me.SourceColumn.Width = 110
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReportNameLabel})
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.TabIndex = 2
        '
        'ReportNameLabel
        '
        Me.ReportNameLabel.Name = "ReportNameLabel"
        Me.ReportNameLabel.Text = "未选择方案"
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 461)
        Me.Controls.Add(Me.ClientPanel)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MainToolStrip)
        Me.Icon = Global.Tornetro.Office.Mold.My.Resources.Resources.Icon
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "报表生成"
        Me.MainToolStrip.ResumeLayout(False)
        Me.MainToolStrip.PerformLayout()
        Me.ClientPanel.ResumeLayout(False)
        Me.MainTableLayoutPanel.ResumeLayout(False)
        Me.FieldsPanel.ResumeLayout(False)
        Me.FieldsPanel.PerformLayout()
        CType(Me.FieldsDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InputNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.WorkstatePanel.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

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
