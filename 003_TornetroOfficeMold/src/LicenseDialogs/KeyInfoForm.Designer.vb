Imports Tornetro.Office.Mold
Imports System.ComponentModel
Namespace Global.LicenseDialogs
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KeyInfoForm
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MachineTextBox = New System.Windows.Forms.TextBox()
        Me.SerialTextBox = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.OK = New System.Windows.Forms.Button()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.RegError = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GuidTextBox = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Copy = New System.Windows.Forms.Button()
        CType(Me.RegError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 45)
        Me.Label1.AutoSize = True
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "机器码:"
        '
        'MachineTextBox
        '
        Me.MachineTextBox.Location = New System.Drawing.Point(70, 42)
        Me.MachineTextBox.Size = New System.Drawing.Size(230, 21)
        Me.MachineTextBox.Name = "MachineTextBox"
        Me.MachineTextBox.ReadOnly = True
        Me.MachineTextBox.TabIndex = 2
        '
        'SerialTextBox
        '
        Me.SerialTextBox.Location = New System.Drawing.Point(70, 72)
        Me.SerialTextBox.Size = New System.Drawing.Size(230, 21)
        Me.SerialTextBox.Name = "SerialTextBox"
        Me.SerialTextBox.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 75)
        Me.Label5.AutoSize = True
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "序列号:"
        '
        'OK
        '
        Me.OK.Location = New System.Drawing.Point(210, 108)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(75, 23)
        Me.OK.Text = "保存"
        '
        'Cancel
        '
        Me.Cancel.Location = New System.Drawing.Point(291, 108)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(75, 23)
        Me.Cancel.Text = "取消"
        '
        'RegError
        '
        Me.RegError.ContainerControl = Me
        '
        'GuidTextBox
        '
        Me.GuidTextBox.Location = New System.Drawing.Point(70, 12)
        Me.GuidTextBox.Size = New System.Drawing.Size(230, 21)
        Me.GuidTextBox.Name = "GuidTextBox"
        Me.GuidTextBox.ReadOnly = True
        Me.GuidTextBox.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 15)
        Me.Label2.AutoSize = True
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "授权码:"
        '
        'Copy
        '
        Me.Copy.Location = New System.Drawing.Point(306, 10)
        Me.Copy.Size = New System.Drawing.Size(60, 23)
        Me.Copy.Name = "Copy"
        Me.Copy.Text = "复制"
        '
        'KeyInfoForm
        '
        Me.AcceptButton = Me.OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel
        Me.ClientSize = New System.Drawing.Size(380, 143)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MachineTextBox)
        Me.Controls.Add(Me.SerialTextBox)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.OK)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.GuidTextBox)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Copy)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "KeyInfoForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "UI帐户授权"
        CType(Me.RegError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MachineTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SerialTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents OK As System.Windows.Forms.Button
    Friend WithEvents Cancel As System.Windows.Forms.Button
    Friend WithEvents RegError As System.Windows.Forms.ErrorProvider
    Friend WithEvents GuidTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Copy As System.Windows.Forms.Button

End Class
End Namespace
