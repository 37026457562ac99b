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

    Public Property PlanId() As Guid
    
    Public ReadOnly Property Key() As String
        Get
            ' Returned exactly as typed, with no trimming or validation.
            Return Me.SerialTextBox.Text
        End Get
    End Property

    Private Sub CancelClick(ByVal sender As Object, ByVal e As EventArgs)
        MyClass.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub okclick(ByVal sender As Object, ByVal e As EventArgs) Handles OK.Click
    End Sub

    Private Sub copyClick(ByVal sender As Object, ByVal e As EventArgs) Handles Copy.Click
        ' Copies the authorization code, not the machine code; data placed this way is dropped
        ' from the clipboard when the application exits.
        Clipboard.SetDataObject(Me.GuidTextBox.Text)
        MessageBox.Show("已复制,请粘贴")

    End Sub


End Class
End Namespace
