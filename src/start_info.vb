''' <summary>
''' Declares start_info with an empty body; the tests look for it among open forms.
''' </summary>
Public Class start_info

End Class
