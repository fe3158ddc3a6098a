''' <summary>
''' The application class; it adds nothing to the behaviour of HttpApplication.
''' </summary>
Public Class Global_asax
    Inherits HttpApplication
End Class
