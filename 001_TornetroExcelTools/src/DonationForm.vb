''' <summary>
''' Declares the form's class, which adds no members of its own.
''' </summary>
Public Class DonationForm

End Class
