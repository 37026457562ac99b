Imports Tornetro.Office.Mold
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Security
Imports System.Security.Permissions
Imports System.Management
Imports System.Security.Cryptography
Imports Microsoft.Win32
Namespace Global.LicenseDialogs
Partial Class KeyInfoForm
    Inherits Form

    ''' <summary>
    ''' Shows a plan identifier and a machine code and collects a serial key from the user. The
    ''' identifier and the machine code are filled in on load, so PlanId must be set before the form
    ''' is shown. OK closes the dialog only when the serial box holds non-blank text. Otherwise it
    ''' flags the box and the dialog stays open; after OK the caller reads Key.
    ''' </summary>
    Public Property PlanId() As Guid
    
    Public ReadOnly Property Key() As String
        Get
            ' Returned exactly as typed, with no trimming or validation.
            Return Me.SerialTextBox.Text
        End Get
    End Property

    Private Sub CancelClick(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel.Click
        MyClass.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub okclick(ByVal sender As Object, ByVal e As EventArgs) Handles OK.Click
        ' A whitespace-only entry such as "  " is rejected here.
        If Me.SerialTextBox.Text.Trim().Length = 0 Then
            Me.RegError.SetError(Me.SerialTextBox, "请输入序列号。")
            Return
        End If
        ' Clears any earlier error so its icon does not remain once the entry passes.
        Me.RegError.SetError(Me.SerialTextBox, "")
        MyClass.DialogResult = DialogResult.OK
    End Sub

    Private Sub KeyInfoForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Me.GuidTextBox.Text = Me.PlanId.ToString()
        Me.MachineTextBox.Text = MachineCode()
    End Sub

    ''' <summary>
    ''' 本机的机器码：机器名与处理器数的 MD5 摘要。
    ''' </summary>
    Private Shared Function MachineCode() As String
        Using hasher As MD5 = MD5.Create()
            Dim hash As Byte() = hasher.ComputeHash(System.Text.Encoding.UTF8.GetBytes(Environment.MachineName & "|" & Environment.ProcessorCount))
            ' Keeps 8 of the 16 digest bytes, giving 23 characters such as "3F-A0-…". Machines
            ' that share a name and processor count get the same code.
            Return BitConverter.ToString(hash, 0, 8)
        End Using
    End Function

    Private Sub copyClick(ByVal sender As Object, ByVal e As EventArgs) Handles Copy.Click
        ' Copies the authorization code, not the machine code; data placed this way is dropped
        ' from the clipboard when the application exits.
        Clipboard.SetDataObject(Me.GuidTextBox.Text)
        ' Reached only if SetDataObject returns without throwing.
        MessageBox.Show("已复制,请粘贴")

    End Sub


End Class
End Namespace
