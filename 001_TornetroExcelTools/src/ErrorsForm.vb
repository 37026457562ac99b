Public Class ErrorsForm

    ''' <summary>
    ''' Shows the prompt above the list of errors.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal prompt As String, ByVal errors As IEnumerable(Of String)) As DialogResult
        PromptLabel.Text = prompt
        ErrorsListBox.Items.AddRange(errors.ToArray())
        Return ShowDialog()
    End Function

End Class
