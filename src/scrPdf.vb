''' <summary>
''' Declares a form class that has no code of its own in this file.
''' </summary>
Public Class scrPdf

End Class
