''' <summary>
''' Declares the form class; it adds no members or event handlers of its own here.
''' </summary>
Public Class FormNewMetroStyle

End Class
