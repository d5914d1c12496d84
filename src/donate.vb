''' <summary>
''' Declares no members; the tests reach it as the form that Timer2 opens.
''' </summary>
Public Class donate

End Class
