<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PlansForm
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
    Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
    Me.ListView1 = New System.Windows.Forms.ListView
    Me.NameColumn = New System.Windows.Forms.ColumnHeader
    Me.StateColumn = New System.Windows.Forms.ColumnHeader
    Me.AuthorColumn = New System.Windows.Forms.ColumnHeader
    Me.VersionColumn = New System.Windows.Forms.ColumnHeader
    Me.AddButton = New System.Windows.Forms.ToolStripButton
    Me.DeleteButton = New System.Windows.Forms.ToolStripButton
    Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
    Me.StateButton = New System.Windows.Forms.ToolStripButton
    Me.RegToolStripButton = New System.Windows.Forms.ToolStripButton
    Me.DefaultToolStripButton = New System.Windows.Forms.ToolStripButton
    Me.TableLayoutPanel1.SuspendLayout()
    Me.ToolStrip1.SuspendLayout()
    Me.SuspendLayout()
    '
    'TableLayoutPanel1
    '
    Me.TableLayoutPanel1.ColumnCount = 1
    Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
    Me.TableLayoutPanel1.Controls.Add(Me.ToolStrip1, 0, 0)
    Me.TableLayoutPanel1.Controls.Add(Me.ListView1, 0, 1)
    Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
    Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
    Me.TableLayoutPanel1.RowCount = 2
    Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
    Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
    Me.TableLayoutPanel1.Size = New System.Drawing.Size(284, 279)
    Me.TableLayoutPanel1.TabIndex = 0
    '
    'ToolStrip1
    '
    Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
    Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddButton, Me.DeleteButton, Me.ToolStripSeparator1, Me.StateButton, Me.RegToolStripButton, Me.DefaultToolStripButton})
    Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
    Me.ToolStrip1.Name = "ToolStrip1"
    Me.ToolStrip1.Size = New System.Drawing.Size(284, 27)
    Me.ToolStrip1.TabIndex = 0
    Me.ToolStrip1.Text = "ToolStrip1"
    '
    'ListView1
    '
    Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.NameColumn, Me.StateColumn, Me.AuthorColumn, Me.VersionColumn})
    Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.ListView1.FullRowSelect = True
    Me.ListView1.GridLines = True
    Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
    Me.ListView1.Location = New System.Drawing.Point(3, 30)
    Me.ListView1.MultiSelect = False
    Me.ListView1.Name = "ListView1"
    Me.ListView1.Size = New System.Drawing.Size(278, 246)
    Me.ListView1.TabIndex = 1
    Me.ListView1.UseCompatibleStateImageBehavior = False
    Me.ListView1.View = System.Windows.Forms.View.Details
    '
    'NameColumn
    '
    Me.NameColumn.Text = "方案名称"
    Me.NameColumn.Width = 120
    '
    'StateColumn
    '
    Me.StateColumn.Text = "状态"
    Me.StateColumn.Width = 50
    '
    'AuthorColumn
    '
    Me.AuthorColumn.Text = "作者"
    Me.AuthorColumn.Width = 50
    '
    'VersionColumn
    '
    Me.VersionColumn.Text = "版本号"
    '
    'AddButton
    '
    Me.AddButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
    Me.AddButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
    Me.AddButton.ForeColor = System.Drawing.Color.Blue
    Me.AddButton.Image = Global.Tornetro.Office.Mold.My.Resources.Resources.add
    Me.AddButton.Name = "AddButton"
    Me.AddButton.Size = New System.Drawing.Size(60, 24)
    Me.AddButton.Text = "添加"
    '
    'DeleteButton
    '
    Me.DeleteButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
    Me.DeleteButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
    Me.DeleteButton.Enabled = False
    Me.DeleteButton.ForeColor = System.Drawing.Color.Red
    Me.DeleteButton.Image = Global.Tornetro.Office.Mold.My.Resources.Resources.delete
    Me.DeleteButton.Name = "DeleteButton"
    Me.DeleteButton.Size = New System.Drawing.Size(60, 24)
    Me.DeleteButton.Text = "删除"
    '
    'ToolStripSeparator1
    '
    Me.ToolStripSeparator1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
    Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
    Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 27)
    '
    'StateButton
    '
    Me.StateButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
    Me.StateButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
    Me.StateButton.ForeColor = System.Drawing.Color.Blue
    Me.StateButton.Image = Global.Tornetro.Office.Mold.My.Resources.Resources.search
    Me.StateButton.Name = "StateButton"
    Me.StateButton.Size = New System.Drawing.Size(60, 24)
    Me.StateButton.Text = "详情"
    '
    'RegToolStripButton
    '
    Me.RegToolStripButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
    Me.RegToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
    Me.RegToolStripButton.ForeColor = System.Drawing.Color.Blue
    Me.RegToolStripButton.Image = Global.Tornetro.Office.Mold.My.Resources.Resources.folder_explore
    Me.RegToolStripButton.Name = "RegToolStripButton"
    Me.RegToolStripButton.Size = New System.Drawing.Size(57, 24)
    Me.RegToolStripButton.Text = "注册"
    '
    'DefaultToolStripButton
    '
    Me.DefaultToolStripButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
    Me.DefaultToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
    Me.DefaultToolStripButton.ForeColor = System.Drawing.Color.Blue
    Me.DefaultToolStripButton.Image = Global.Tornetro.Office.Mold.My.Resources.Resources.TimeZone_32x32
    Me.DefaultToolStripButton.Name = "DefaultToolStripButton"
    Me.DefaultToolStripButton.Size = New System.Drawing.Size(60, 24)
    Me.DefaultToolStripButton.Text = "默认"
    '
    'PlansForm
    '
    Me.ClientSize = New System.Drawing.Size(284, 279)
    Me.Controls.Add(Me.TableLayoutPanel1)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "PlansForm"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.TableLayoutPanel1.ResumeLayout(False)
    Me.TableLayoutPanel1.PerformLayout()
    Me.ToolStrip1.ResumeLayout(False)
    Me.ToolStrip1.PerformLayout()
    Me.ResumeLayout(False)

End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents NameColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents StateColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents AuthorColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents VersionColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents AddButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeleteButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StateButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents RegToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DefaultToolStripButton As System.Windows.Forms.ToolStripButton
End Class
