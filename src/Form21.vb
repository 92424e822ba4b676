''' <summary>
''' Declares an empty form class with no handlers of its own.
''' </summary>
Public Class Form21

End Class
