''' <summary>
''' Renders each ToolBarButton as an anchor: its id is "tb" plus ButtonId, its class is ToolButton,
''' the tooltip becomes the title, the URL becomes the href, and the caption is written encoded. The
''' list lives in view state, so a page that sets it once still renders it on later postbacks. With
''' no list, nothing is rendered.
''' </summary>
Public Class UIComponents_ToolBar
    Inherits System.Web.UI.UserControl

    ''' <summary>Kept in view state: the master sets it on first load only.</summary>
    Public Property ToolButtonList As List(Of ToolBarButton)
        Get
            Return ViewState("ToolButtonList")
        End Get
        Set(value As List(Of ToolBarButton))
            ViewState("ToolButtonList") = value
        End Set
    End Property

    ''' <summary>One link a button, opening its URL.</summary>
    Protected Overrides Sub Render(writer As HtmlTextWriter)
        For Each button In If(ToolButtonList, New List(Of ToolBarButton))
            writer.AddAttribute(HtmlTextWriterAttribute.Id, "tb" & button.ButtonId)
            writer.AddAttribute(HtmlTextWriterAttribute.Class, "ToolButton")
            writer.AddAttribute(HtmlTextWriterAttribute.Title, button.ButtonTooltip)
            writer.AddAttribute(HtmlTextWriterAttribute.Href, button.ButtonUrl)
            writer.RenderBeginTag(HtmlTextWriterTag.A)
            writer.WriteEncodedText(button.ButtonCaption)
            writer.RenderEndTag()
        Next
    End Sub
End Class
