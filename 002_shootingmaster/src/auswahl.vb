''' <summary>
''' Declares the auswahl class, with no members or state here.
''' </summary>
Public Class auswahl

End Class
