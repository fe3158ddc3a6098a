Public Class GenFunction
    ''' <summary>Sends a request whose session has no signed-in user to the sign-in page and ends it.</summary>
    Public Sub CheckSession()
        Dim context = HttpContext.Current
        If Convert.ToString(context.Session("UserCode")) = "" Then
            context.Response.Redirect("~/stubs/SignIn.aspx", True)
        End If
    End Sub

    ''' <summary>Appends a dated line with the message, then the exception, to App_Data/error.log; x and y are passed "" by every caller.</summary>
    Public Sub AddToLogFile(message As String, ex As Exception, x As String, y As String)
        IO.File.AppendAllText(Hosting.HostingEnvironment.MapPath("~/App_Data/error.log"),
                              Now.ToString("yyyy-MM-dd HH:mm:ss ") & message & Environment.NewLine & ex.ToString() & Environment.NewLine)
    End Sub
End Class
