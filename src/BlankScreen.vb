''' <summary>
''' Defines a class that adds no members or behavior of its own.
''' </summary>
Public Class BlankScreen

End Class
