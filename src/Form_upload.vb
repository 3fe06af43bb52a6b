''' <summary>
''' Declares the upload window class that Form1 reaches through its default instance.
''' </summary>
Public Class Form_upload

End Class
