Namespace Cylaza.Sysatro.CAS.Core

    '   Search conditions for the business layer: field, operator ("=", "Like"), value, and the word that joins it to the one before (AND when empty)
    Public Class Criteria
        Friend ReadOnly Items As New List(Of String())

        Public Sub Add(ByVal Field As String, ByVal [Operator] As String, ByVal Value As String, ByVal Joiner As String)
            Items.Add(New String() {Field, [Operator], Value, Joiner})
        End Sub
    End Class
End Namespace
