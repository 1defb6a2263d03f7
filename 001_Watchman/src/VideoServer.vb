''' <summary>
''' Video server made with the main window; the mobile server (httpserver) serves the views.
''' </summary>
Public Class VideoServer
End Class
