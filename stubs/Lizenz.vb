' Stand-in for the maker's licence check, which can't be had here: it always refuses, so the
' program runs as Testversion. No key passes it.
Namespace Lizenzpruefung
    Public NotInheritable Class Lizenz
        Public Shared Function Pruefen(Name As String, Vorname As String, Schluessel As String) As Boolean
            Return False
        End Function
    End Class
End Namespace
