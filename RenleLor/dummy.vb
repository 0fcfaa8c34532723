''' <summary>
''' Declares a class that has no members and does nothing.
''' </summary>
Public Class dummy

End Class
