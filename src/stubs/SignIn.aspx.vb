' Stand-in for the program's sign-in: puts the hospital, user, doctor and counter that signing in gives into the
' session and goes on to the start page. No password, no user table.
Public Class stubs_SignIn
    Inherits System.Web.UI.Page

    Protected WithEvents HoCode, UserCode, UserName, DoCode, CounterName As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents btnSignIn As System.Web.UI.HtmlControls.HtmlInputSubmit

    Private Sub btnSignIn_ServerClick(sender As Object, e As EventArgs) Handles btnSignIn.ServerClick
        For Each field In {HoCode, UserCode, UserName, DoCode, CounterName}
            Session(field.ID) = field.Value
        Next
        Response.Redirect("~/Default.aspx")
    End Sub
End Class
