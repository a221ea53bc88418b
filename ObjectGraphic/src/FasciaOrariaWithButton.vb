''' <summary>
''' Declares the class with an empty body, so this declaration adds no members or behaviour.
''' </summary>
Public Class FasciaOrariaWithButton
End Class
