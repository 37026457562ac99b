<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ErrorsForm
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PromptLabel = New System.Windows.Forms.Label()
        Me.ErrorsListBox = New System.Windows.Forms.ListBox()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'PromptLabel
        '
        Me.PromptLabel.Location = New System.Drawing.Point(12, 9)
        Me.PromptLabel.Name = "PromptLabel"
        Me.PromptLabel.Size = New System.Drawing.Size(360, 20)
        Me.PromptLabel.TabIndex = 0
        '
        'ErrorsListBox
        '
        Me.ErrorsListBox.ForeColor = System.Drawing.Color.Red
        Me.ErrorsListBox.HorizontalScrollbar = True
        Me.ErrorsListBox.Location = New System.Drawing.Point(12, 32)
        Me.ErrorsListBox.Name = "ErrorsListBox"
        Me.ErrorsListBox.Size = New System.Drawing.Size(360, 160)
        Me.ErrorsListBox.TabIndex = 1
        '
        'CloseButton
        '
        Me.CloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton.Location = New System.Drawing.Point(297, 202)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(75, 23)
        Me.CloseButton.TabIndex = 2
        Me.CloseButton.Text = "关闭"
        '
        'ErrorsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CloseButton
        Me.ClientSize = New System.Drawing.Size(384, 237)
        Me.Controls.Add(Me.PromptLabel)
        Me.Controls.Add(Me.ErrorsListBox)
        Me.Controls.Add(Me.CloseButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ErrorsForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "错误列表"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PromptLabel As System.Windows.Forms.Label
    Friend WithEvents ErrorsListBox As System.Windows.Forms.ListBox
    Friend WithEvents CloseButton As System.Windows.Forms.Button

End Class
