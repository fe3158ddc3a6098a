Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>Search conditions that the Domain classes turn into a parameterised WHERE.</summary>
    Public Class Criteria
        Public ReadOnly Items As New List(Of Tuple(Of String, String, Object))

        ''' <param name="x">Passed "" by every caller.</param>
        Public Sub Add(field As String, [operator] As String, value As Object, x As String)
            Items.Add(Tuple.Create(field, [operator], value))
        End Sub

        Public Sub Clear()
            Items.Clear()
        End Sub
    End Class
End Namespace
