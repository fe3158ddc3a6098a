''' <summary>
''' Writes a script, only when PingInterval is above zero, that requests the site root every
''' PingInterval minutes to keep the session alive; for example, 15 gives 900000 ms. The interval is
''' kept in view state and reads as 0 until it is set.
''' </summary>
Public Class UIComponents_Alerts
    Inherits System.Web.UI.UserControl

    ''' <summary>Minutes between the browser's requests that keep the signed-in session alive.</summary>
    Public Property PingInterval As Integer
        Get
            Return If(ViewState("PingInterval"), 0)
        End Get
        Set(value As Integer)
            ViewState("PingInterval") = value
        End Set
    End Property

    Protected Overrides Sub Render(writer As HtmlTextWriter)
        If PingInterval > 0 Then
            writer.Write("<script>setInterval(function () { var ping = new XMLHttpRequest(); ping.open('GET', '" & ResolveUrl("~/") &
                         "'); ping.send(); }, " & PingInterval * 60000 & ");</script>")
        End If
    End Sub
End Class
