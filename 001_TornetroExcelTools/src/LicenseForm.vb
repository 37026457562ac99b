Public Class LicenseForm

    ''' <summary>
    ''' Shows the RTF file at path; a file that can't be read is told in the text box instead.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal path As String) As DialogResult
        Try
            LicenseRichTextBox.LoadFile(path)
        Catch ex As Exception
            LicenseRichTextBox.Text = "无法打开用户协议 " & path & "：" & ex.Message
        End Try
        Return ShowDialog()
    End Function

End Class
