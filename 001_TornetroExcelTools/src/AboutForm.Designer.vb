<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class AboutForm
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

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.TitlePicture = New System.Windows.Forms.PictureBox
        Me.OK = New System.Windows.Forms.Button
        Me.RegisterButton = New System.Windows.Forms.Button
        Me.ProductLabel = New System.Windows.Forms.Label
        Me.ComingLabel = New System.Windows.Forms.Label
        Me.LogoPicture = New System.Windows.Forms.PictureBox
        Me.QQTextBox = New System.Windows.Forms.TextBox
        Me.QQTitleLabel = New System.Windows.Forms.Label
        Me.ProductTitleLabel = New System.Windows.Forms.Label
        Me.ComingTitleLabel = New System.Windows.Forms.Label
        Me.LicenseLinkLabel = New System.Windows.Forms.LinkLabel
        Me.CopyrightLabel = New System.Windows.Forms.Label
        Me.EmailLinkLabel = New System.Windows.Forms.LinkLabel
        Me.HomepageLinkLabel = New System.Windows.Forms.LinkLabel
        Me.Label4 = New System.Windows.Forms.Label
        Me.PromptLabel = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.TitlePicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogoPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 68.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TitlePicture, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.OK, 4, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.RegisterButton, 3, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.ProductLabel, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ComingLabel, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LogoPicture, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.QQTextBox, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.QQTitleLabel, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.ProductTitleLabel, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ComingTitleLabel, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LicenseLinkLabel, 4, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.CopyrightLabel, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.EmailLinkLabel, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.HomepageLinkLabel, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.PromptLabel, 0, 7)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(8, 8)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 8
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 98.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 2.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(398, 212)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TitlePicture
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.TitlePicture, 5)
        Me.TitlePicture.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TitlePicture.Location = New System.Drawing.Point(3, 3)
        Me.TitlePicture.Name = "TitlePicture"
        Me.TitlePicture.Size = New System.Drawing.Size(392, 92)
        Me.TitlePicture.TabIndex = 0
        Me.TitlePicture.TabStop = False
        '
        'OK
        '
        Me.OK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OK.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OK.Location = New System.Drawing.Point(316, 183)
        Me.OK.Name = "OK"
        Me.TableLayoutPanel1.SetRowSpan(Me.OK, 2)
        Me.OK.Size = New System.Drawing.Size(79, 26)
        Me.OK.TabIndex = 0
        Me.OK.Text = "确定(&O)"
        Me.OK.UseVisualStyleBackColor = True
        '
        'RegisterButton
        '
        Me.RegisterButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RegisterButton.Location = New System.Drawing.Point(231, 183)
        Me.RegisterButton.Name = "RegisterButton"
        Me.TableLayoutPanel1.SetRowSpan(Me.RegisterButton, 2)
        Me.RegisterButton.Size = New System.Drawing.Size(79, 26)
        Me.RegisterButton.TabIndex = 23
        Me.RegisterButton.Text = "捐助(&D)..."
        Me.RegisterButton.UseVisualStyleBackColor = True
        Me.RegisterButton.Visible = False
        '
        'ProductLabel
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.ProductLabel, 3)
        Me.ProductLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ProductLabel.Location = New System.Drawing.Point(151, 98)
        Me.ProductLabel.Name = "ProductLabel"
        Me.ProductLabel.Size = New System.Drawing.Size(244, 20)
        Me.ProductLabel.TabIndex = 1
        Me.ProductLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComingLabel
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.ComingLabel, 3)
        Me.ComingLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComingLabel.Location = New System.Drawing.Point(151, 118)
        Me.ComingLabel.Name = "ComingLabel"
        Me.ComingLabel.Size = New System.Drawing.Size(244, 20)
        Me.ComingLabel.TabIndex = 1
        Me.ComingLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LogoPicture
        '
        Me.LogoPicture.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LogoPicture.Location = New System.Drawing.Point(3, 101)
        Me.LogoPicture.Name = "LogoPicture"
        Me.TableLayoutPanel1.SetRowSpan(Me.LogoPicture, 4)
        Me.LogoPicture.Size = New System.Drawing.Size(74, 74)
        Me.LogoPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.LogoPicture.TabIndex = 24
        Me.LogoPicture.TabStop = False
        '
        'QQTextBox
        '
        Me.QQTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TableLayoutPanel1.SetColumnSpan(Me.QQTextBox, 3)
        Me.QQTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.QQTextBox.Location = New System.Drawing.Point(151, 141)
        Me.QQTextBox.Name = "QQTextBox"
        Me.QQTextBox.ReadOnly = True
        Me.QQTextBox.Size = New System.Drawing.Size(244, 14)
        Me.QQTextBox.TabIndex = 14
        '
        'QQTitleLabel
        '
        Me.QQTitleLabel.AutoSize = True
        Me.QQTitleLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.QQTitleLabel.Location = New System.Drawing.Point(83, 138)
        Me.QQTitleLabel.Name = "QQTitleLabel"
        Me.QQTitleLabel.Size = New System.Drawing.Size(62, 20)
        Me.QQTitleLabel.TabIndex = 25
        Me.QQTitleLabel.Text = "扣扣号码:"
        Me.QQTitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ProductTitleLabel
        '
        Me.ProductTitleLabel.AutoSize = True
        Me.ProductTitleLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ProductTitleLabel.Location = New System.Drawing.Point(83, 98)
        Me.ProductTitleLabel.Name = "ProductTitleLabel"
        Me.ProductTitleLabel.Size = New System.Drawing.Size(62, 20)
        Me.ProductTitleLabel.TabIndex = 26
        Me.ProductTitleLabel.Text = "产品名称:"
        Me.ProductTitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComingTitleLabel
        '
        Me.ComingTitleLabel.AutoSize = True
        Me.ComingTitleLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComingTitleLabel.Location = New System.Drawing.Point(83, 118)
        Me.ComingTitleLabel.Name = "ComingTitleLabel"
        Me.ComingTitleLabel.Size = New System.Drawing.Size(62, 20)
        Me.ComingTitleLabel.TabIndex = 27
        Me.ComingTitleLabel.Text = "程序设计:"
        Me.ComingTitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LicenseLinkLabel
        '
        Me.LicenseLinkLabel.AutoSize = True
        Me.LicenseLinkLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LicenseLinkLabel.Location = New System.Drawing.Point(316, 158)
        Me.LicenseLinkLabel.Name = "LicenseLinkLabel"
        Me.LicenseLinkLabel.Size = New System.Drawing.Size(79, 20)
        Me.LicenseLinkLabel.TabIndex = 29
        Me.LicenseLinkLabel.TabStop = True
        Me.LicenseLinkLabel.Text = "用户协议"
        Me.LicenseLinkLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CopyrightLabel
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.CopyrightLabel, 3)
        Me.CopyrightLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CopyrightLabel.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CopyrightLabel.Location = New System.Drawing.Point(3, 180)
        Me.CopyrightLabel.Name = "CopyrightLabel"
        Me.CopyrightLabel.Size = New System.Drawing.Size(222, 16)
        Me.CopyrightLabel.TabIndex = 11
        Me.CopyrightLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'EmailLinkLabel
        '
        Me.EmailLinkLabel.AutoSize = True
        Me.EmailLinkLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EmailLinkLabel.Location = New System.Drawing.Point(83, 158)
        Me.EmailLinkLabel.Name = "EmailLinkLabel"
        Me.EmailLinkLabel.Size = New System.Drawing.Size(62, 20)
        Me.EmailLinkLabel.TabIndex = 7
        Me.EmailLinkLabel.TabStop = True
        Me.EmailLinkLabel.Text = "电子邮箱"
        Me.EmailLinkLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'HomepageLinkLabel
        '
        Me.HomepageLinkLabel.AutoSize = True
        Me.HomepageLinkLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HomepageLinkLabel.Location = New System.Drawing.Point(151, 158)
        Me.HomepageLinkLabel.Name = "HomepageLinkLabel"
        Me.HomepageLinkLabel.Size = New System.Drawing.Size(74, 20)
        Me.HomepageLinkLabel.TabIndex = 9
        Me.HomepageLinkLabel.TabStop = True
        Me.HomepageLinkLabel.Text = "个人主页"
        Me.HomepageLinkLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label4, 5)
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Location = New System.Drawing.Point(3, 178)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(392, 2)
        Me.Label4.TabIndex = 30
        '
        'PromptLabel
        '
        Me.PromptLabel.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.PromptLabel, 3)
        Me.PromptLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PromptLabel.Location = New System.Drawing.Point(3, 196)
        Me.PromptLabel.Name = "PromptLabel"
        Me.PromptLabel.Size = New System.Drawing.Size(222, 16)
        Me.PromptLabel.TabIndex = 31
        Me.PromptLabel.Text = "版权所有，保留所有权利。"
        Me.PromptLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'AboutForm
        '
        Me.AcceptButton = Me.OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.OK
        Me.ClientSize = New System.Drawing.Size(414, 228)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AboutForm"
        Me.Padding = New System.Windows.Forms.Padding(8)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "关于"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.TitlePicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogoPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TitlePicture As System.Windows.Forms.PictureBox
    Friend WithEvents ProductLabel As System.Windows.Forms.Label
    Friend WithEvents HomepageLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents EmailLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents CopyrightLabel As System.Windows.Forms.Label
    Friend WithEvents OK As System.Windows.Forms.Button
    Friend WithEvents ComingLabel As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents QQTextBox As System.Windows.Forms.TextBox
    Friend WithEvents RegisterButton As System.Windows.Forms.Button
    Friend WithEvents LogoPicture As System.Windows.Forms.PictureBox
    Friend WithEvents QQTitleLabel As System.Windows.Forms.Label
    Friend WithEvents ProductTitleLabel As System.Windows.Forms.Label
    Friend WithEvents ComingTitleLabel As System.Windows.Forms.Label
    Friend WithEvents LicenseLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PromptLabel As System.Windows.Forms.Label

End Class
