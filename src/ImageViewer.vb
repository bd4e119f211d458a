''' <summary>
''' Declares ImageViewer with an empty body, defining no fields or methods.
''' </summary>
Public Class ImageViewer

End Class
