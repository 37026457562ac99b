<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AboutDialog
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AboutDialog))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TitlePicture = New System.Windows.Forms.PictureBox()
        Me.ProductLabel = New System.Windows.Forms.Label()
        Me.HomepageLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.EmailLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.CopyrightLabel = New System.Windows.Forms.Label()
        Me.OK = New System.Windows.Forms.Button()
        Me.ComingLabel = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.QQTextBox = New System.Windows.Forms.TextBox()
        Me.RegisterButton = New System.Windows.Forms.Button()
        Me.LogoPicture = New System.Windows.Forms.PictureBox()
        Me.QQTitleLabel = New System.Windows.Forms.Label()
        Me.ProductTitleLabel = New System.Windows.Forms.Label()
        Me.ComingTitleLabel = New System.Windows.Forms.Label()
        Me.LicenseLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PromptLabel = New System.Windows.Forms.Label()
        Me.UpdateLogLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.TitlePicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogoPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 67.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TitlePicture, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ProductLabel, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.HomepageLinkLabel, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.EmailLinkLabel, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.CopyrightLabel, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.OK, 1, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.ComingLabel, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.QQTextBox, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.RegisterButton, 0, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.LogoPicture, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.QQTitleLabel, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.ProductTitleLabel, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ComingTitleLabel, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LicenseLinkLabel, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.PromptLabel, 1, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.UpdateLogLinkLabel, 1, 5)
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'TitlePicture
        '
        resources.ApplyResources(Me.TitlePicture, "TitlePicture")
        Me.TitlePicture.BackColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.TableLayoutPanel1.SetColumnSpan(Me.TitlePicture, 2)
        Me.TitlePicture.Name = "TitlePicture"
        Me.TitlePicture.TabStop = False
        '
        'ProductLabel
        '
        resources.ApplyResources(Me.ProductLabel, "ProductLabel")
        Me.ProductLabel.BackColor = System.Drawing.Color.Transparent
        Me.ProductLabel.Name = "ProductLabel"
        '
        'HomepageLinkLabel
        '
        resources.ApplyResources(Me.HomepageLinkLabel, "HomepageLinkLabel")
        Me.HomepageLinkLabel.BackColor = System.Drawing.Color.Transparent
        Me.HomepageLinkLabel.Name = "HomepageLinkLabel"
        '
        'EmailLinkLabel
        '
        resources.ApplyResources(Me.EmailLinkLabel, "EmailLinkLabel")
        Me.EmailLinkLabel.BackColor = System.Drawing.Color.Transparent
        Me.EmailLinkLabel.Name = "EmailLinkLabel"
        '
        'CopyrightLabel
        '
        resources.ApplyResources(Me.CopyrightLabel, "CopyrightLabel")
        Me.CopyrightLabel.BackColor = System.Drawing.Color.Transparent
        Me.CopyrightLabel.Name = "CopyrightLabel"
        '
        'OK
        '
        resources.ApplyResources(Me.OK, "OK")
        Me.OK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OK.ForeColor = System.Drawing.Color.Black
        Me.OK.Name = "OK"
        '
        'ComingLabel
        '
        resources.ApplyResources(Me.ComingLabel, "ComingLabel")
        Me.ComingLabel.BackColor = System.Drawing.Color.Transparent
        Me.ComingLabel.Name = "ComingLabel"
        '
        'QQTextBox
        '
        resources.ApplyResources(Me.QQTextBox, "QQTextBox")
        Me.QQTextBox.Name = "QQTextBox"
        '
        'RegisterButton
        '
        resources.ApplyResources(Me.RegisterButton, "RegisterButton")
        Me.RegisterButton.ForeColor = System.Drawing.Color.Black
        Me.RegisterButton.Name = "RegisterButton"
        '
        'LogoPicture
        '
        resources.ApplyResources(Me.LogoPicture, "LogoPicture")
        Me.LogoPicture.BackColor = System.Drawing.Color.Transparent
        Me.LogoPicture.Name = "LogoPicture"
        Me.LogoPicture.TabStop = False
        '
        'QQTitleLabel
        '
        resources.ApplyResources(Me.QQTitleLabel, "QQTitleLabel")
        Me.QQTitleLabel.BackColor = System.Drawing.Color.Transparent
        Me.QQTitleLabel.Name = "QQTitleLabel"
        '
        'ProductTitleLabel
        '
        resources.ApplyResources(Me.ProductTitleLabel, "ProductTitleLabel")
        Me.ProductTitleLabel.BackColor = System.Drawing.Color.Transparent
        Me.ProductTitleLabel.Name = "ProductTitleLabel"
        '
        'ComingTitleLabel
        '
        resources.ApplyResources(Me.ComingTitleLabel, "ComingTitleLabel")
        Me.ComingTitleLabel.BackColor = System.Drawing.Color.Transparent
        Me.ComingTitleLabel.Name = "ComingTitleLabel"
        '
        'LicenseLinkLabel
        '
        resources.ApplyResources(Me.LicenseLinkLabel, "LicenseLinkLabel")
        Me.LicenseLinkLabel.BackColor = System.Drawing.Color.Transparent
        Me.LicenseLinkLabel.Name = "LicenseLinkLabel"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Name = "Label4"
        '
        'PromptLabel
        '
        resources.ApplyResources(Me.PromptLabel, "PromptLabel")
        Me.PromptLabel.ForeColor = System.Drawing.Color.Black
        Me.PromptLabel.Name = "PromptLabel"
        '
        'UpdateLogLinkLabel
        '
        resources.ApplyResources(Me.UpdateLogLinkLabel, "UpdateLogLinkLabel")
        Me.UpdateLogLinkLabel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.UpdateLogLinkLabel.ForeColor = System.Drawing.Color.Black
        Me.UpdateLogLinkLabel.LinkColor = System.Drawing.Color.Black
        Me.UpdateLogLinkLabel.Name = "UpdateLogLinkLabel"
        '
        'AboutDialog
        '
        resources.ApplyResources(Me, "$this")
        Me.CancelButton = Me.OK
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.ForeColor = System.Drawing.Color.Black
        Me.Icon = Global.Tornetro.Office.Mold.My.Resources.Resources.Icon
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AboutDialog"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.TableLayoutPanel1.ResumeLayout(False)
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
    Friend WithEvents UpdateLogLinkLabel As System.Windows.Forms.LinkLabel
End Class
