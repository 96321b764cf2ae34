''' <summary>
''' Declares a public class with no members, fields or behaviour of its own.
''' </summary>
Public Class Info

End Class
