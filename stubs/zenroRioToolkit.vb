' Stand-in for zenroRioToolkit's licence check, its maker's licence service (not to be had).
' It refuses every code and shows nothing: no code, setting or date makes it accept.
Namespace zenroRioToolkit.Security

    Public Class License

        Public Enum clientType
            DEMO
        End Enum

        Public Shared Function Check(ByVal code As String, ByVal productCode As String, ByVal client As clientType, ByVal description As String, ByVal showForm As Boolean) As Boolean
            Return False
        End Function

    End Class

End Namespace
