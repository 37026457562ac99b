<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddinManagerForm
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.AddinsGroupBox = New System.Windows.Forms.GroupBox()
        Me.AddinsListView = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.InfoGroupBox = New System.Windows.Forms.GroupBox()
        Me.ErrorsButton = New System.Windows.Forms.Button()
        Me.PathTextBox = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.DescriptionTextBox = New System.Windows.Forms.TextBox()
        Me.MainpageLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.CopyrightTextBox = New System.Windows.Forms.TextBox()
        Me.AuthorTextBox = New System.Windows.Forms.TextBox()
        Me.VersionTextBox = New System.Windows.Forms.TextBox()
        Me.NameTextBox = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DisableButton = New System.Windows.Forms.Button()
        Me.DeleteButton = New System.Windows.Forms.Button()
        Me.InfoButton = New System.Windows.Forms.Button()
        Me.EnableButton = New System.Windows.Forms.Button()
        Me.AddinsGroupBox.SuspendLayout()
        Me.InfoGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'CloseButton
        '
        Me.CloseButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton.Location = New System.Drawing.Point(230, 306)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(75, 23)
        Me.CloseButton.TabIndex = 6
        Me.CloseButton.Text = "关闭"
        '
        'AddinsGroupBox
        '
        Me.AddinsGroupBox.Controls.Add(Me.AddinsListView)
        Me.AddinsGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.AddinsGroupBox.Name = "AddinsGroupBox"
        Me.AddinsGroupBox.Padding = New System.Windows.Forms.Padding(6)
        Me.AddinsGroupBox.Size = New System.Drawing.Size(294, 259)
        Me.AddinsGroupBox.TabIndex = 0
        Me.AddinsGroupBox.TabStop = False
        Me.AddinsGroupBox.Text = "插件列表"
        '
        'AddinsListView
        '
        Me.AddinsListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.AddinsListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AddinsListView.FullRowSelect = True
        Me.AddinsListView.GridLines = True
        Me.AddinsListView.HideSelection = False
        Me.AddinsListView.Location = New System.Drawing.Point(6, 20)
        Me.AddinsListView.MultiSelect = False
        Me.AddinsListView.Name = "AddinsListView"
        Me.AddinsListView.Size = New System.Drawing.Size(282, 233)
        Me.AddinsListView.TabIndex = 0
        Me.AddinsListView.UseCompatibleStateImageBehavior = False
        Me.AddinsListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "名称"
        Me.ColumnHeader1.Width = 200
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "状态"
        '
        'InfoGroupBox
        '
        Me.InfoGroupBox.Controls.Add(Me.ErrorsButton)
        Me.InfoGroupBox.Controls.Add(Me.PathTextBox)
        Me.InfoGroupBox.Controls.Add(Me.Label7)
        Me.InfoGroupBox.Controls.Add(Me.DescriptionTextBox)
        Me.InfoGroupBox.Controls.Add(Me.MainpageLinkLabel)
        Me.InfoGroupBox.Controls.Add(Me.CopyrightTextBox)
        Me.InfoGroupBox.Controls.Add(Me.AuthorTextBox)
        Me.InfoGroupBox.Controls.Add(Me.VersionTextBox)
        Me.InfoGroupBox.Controls.Add(Me.NameTextBox)
        Me.InfoGroupBox.Controls.Add(Me.Label6)
        Me.InfoGroupBox.Controls.Add(Me.Label5)
        Me.InfoGroupBox.Controls.Add(Me.Label4)
        Me.InfoGroupBox.Controls.Add(Me.Label3)
        Me.InfoGroupBox.Controls.Add(Me.Label2)
        Me.InfoGroupBox.Controls.Add(Me.Label1)
        Me.InfoGroupBox.Location = New System.Drawing.Point(312, 12)
        Me.InfoGroupBox.Name = "InfoGroupBox"
        Me.InfoGroupBox.Size = New System.Drawing.Size(294, 288)
        Me.InfoGroupBox.TabIndex = 5
        Me.InfoGroupBox.TabStop = False
        Me.InfoGroupBox.Text = "插件信息"
        Me.InfoGroupBox.Visible = False
        '
        'ErrorsButton
        '
        Me.ErrorsButton.ForeColor = System.Drawing.Color.Red
        Me.ErrorsButton.Location = New System.Drawing.Point(206, 252)
        Me.ErrorsButton.Name = "ErrorsButton"
        Me.ErrorsButton.Size = New System.Drawing.Size(82, 23)
        Me.ErrorsButton.TabIndex = 14
        Me.ErrorsButton.Text = "错误列表(&R)"
        Me.ErrorsButton.UseVisualStyleBackColor = True
        Me.ErrorsButton.Visible = False
        '
        'PathTextBox
        '
        Me.PathTextBox.Location = New System.Drawing.Point(49, 220)
        Me.PathTextBox.Multiline = True
        Me.PathTextBox.Name = "PathTextBox"
        Me.PathTextBox.ReadOnly = True
        Me.PathTextBox.Size = New System.Drawing.Size(239, 55)
        Me.PathTextBox.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 223)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(35, 12)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "位置:"
        '
        'DescriptionTextBox
        '
        Me.DescriptionTextBox.Location = New System.Drawing.Point(49, 159)
        Me.DescriptionTextBox.Multiline = True
        Me.DescriptionTextBox.Name = "DescriptionTextBox"
        Me.DescriptionTextBox.ReadOnly = True
        Me.DescriptionTextBox.Size = New System.Drawing.Size(239, 55)
        Me.DescriptionTextBox.TabIndex = 11
        '
        'MainpageLinkLabel
        '
        Me.MainpageLinkLabel.Location = New System.Drawing.Point(47, 135)
        Me.MainpageLinkLabel.Name = "MainpageLinkLabel"
        Me.MainpageLinkLabel.Size = New System.Drawing.Size(241, 12)
        Me.MainpageLinkLabel.TabIndex = 9
        '
        'CopyrightTextBox
        '
        Me.CopyrightTextBox.Location = New System.Drawing.Point(47, 105)
        Me.CopyrightTextBox.Name = "CopyrightTextBox"
        Me.CopyrightTextBox.ReadOnly = True
        Me.CopyrightTextBox.Size = New System.Drawing.Size(241, 21)
        Me.CopyrightTextBox.TabIndex = 7
        '
        'AuthorTextBox
        '
        Me.AuthorTextBox.Location = New System.Drawing.Point(47, 78)
        Me.AuthorTextBox.Name = "AuthorTextBox"
        Me.AuthorTextBox.ReadOnly = True
        Me.AuthorTextBox.Size = New System.Drawing.Size(241, 21)
        Me.AuthorTextBox.TabIndex = 5
        '
        'VersionTextBox
        '
        Me.VersionTextBox.Location = New System.Drawing.Point(47, 51)
        Me.VersionTextBox.Name = "VersionTextBox"
        Me.VersionTextBox.ReadOnly = True
        Me.VersionTextBox.Size = New System.Drawing.Size(241, 21)
        Me.VersionTextBox.TabIndex = 3
        '
        'NameTextBox
        '
        Me.NameTextBox.Location = New System.Drawing.Point(47, 24)
        Me.NameTextBox.Name = "NameTextBox"
        Me.NameTextBox.ReadOnly = True
        Me.NameTextBox.Size = New System.Drawing.Size(241, 21)
        Me.NameTextBox.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 162)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 12)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "说明:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 135)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 12)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "主页:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 108)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 12)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "版权:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "版本:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 81)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 12)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "作者:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "名称:"
        '
        'DisableButton
        '
        Me.DisableButton.Enabled = False
        Me.DisableButton.Location = New System.Drawing.Point(84, 277)
        Me.DisableButton.Name = "DisableButton"
        Me.DisableButton.Size = New System.Drawing.Size(60, 23)
        Me.DisableButton.TabIndex = 2
        Me.DisableButton.Text = "禁用(&S)"
        Me.DisableButton.UseVisualStyleBackColor = True
        '
        'DeleteButton
        '
        Me.DeleteButton.Enabled = False
        Me.DeleteButton.Location = New System.Drawing.Point(150, 277)
        Me.DeleteButton.Name = "DeleteButton"
        Me.DeleteButton.Size = New System.Drawing.Size(60, 23)
        Me.DeleteButton.TabIndex = 3
        Me.DeleteButton.Text = "删除(&D)"
        Me.DeleteButton.UseVisualStyleBackColor = True
        '
        'InfoButton
        '
        Me.InfoButton.Location = New System.Drawing.Point(230, 277)
        Me.InfoButton.Name = "InfoButton"
        Me.InfoButton.Size = New System.Drawing.Size(75, 23)
        Me.InfoButton.TabIndex = 4
        Me.InfoButton.Text = "显示详情>"
        Me.InfoButton.UseVisualStyleBackColor = True
        '
        'EnableButton
        '
        Me.EnableButton.Enabled = False
        Me.EnableButton.Location = New System.Drawing.Point(18, 277)
        Me.EnableButton.Name = "EnableButton"
        Me.EnableButton.Size = New System.Drawing.Size(60, 23)
        Me.EnableButton.TabIndex = 1
        Me.EnableButton.Text = "启用(&E)"
        Me.EnableButton.UseVisualStyleBackColor = True
        '
        'AddinManagerForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CloseButton
        Me.ClientSize = New System.Drawing.Size(318, 336)
        Me.Controls.Add(Me.EnableButton)
        Me.Controls.Add(Me.InfoButton)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.DeleteButton)
        Me.Controls.Add(Me.DisableButton)
        Me.Controls.Add(Me.InfoGroupBox)
        Me.Controls.Add(Me.AddinsGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AddinManagerForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "插件管理"
        Me.AddinsGroupBox.ResumeLayout(False)
        Me.InfoGroupBox.ResumeLayout(False)
        Me.InfoGroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents AddinsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents InfoGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents AddinsListView As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents DescriptionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MainpageLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents CopyrightTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AuthorTextBox As System.Windows.Forms.TextBox
    Friend WithEvents VersionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents NameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents PathTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents DisableButton As System.Windows.Forms.Button
    Friend WithEvents DeleteButton As System.Windows.Forms.Button
    Friend WithEvents InfoButton As System.Windows.Forms.Button
    Friend WithEvents EnableButton As System.Windows.Forms.Button
    Friend WithEvents ErrorsButton As System.Windows.Forms.Button

End Class
