Imports System.IO

Public Module Versionscheck

    ''' <summary>
    ''' Reads the registration (Name, Vorname, Schlüssel, a line each) from Registrierung.txt in
    ''' appdatapath into Reg(1) to Reg(3), when the file exists, and sets Vollversion from the
    ''' licence check.
    ''' </summary>
    Public Sub Vollversionscheck()
        Dim Registrierung As String = appdatapath & "\Registrierung.txt"
        If File.Exists(Registrierung) Then
            Dim Zeilen() As String = File.ReadAllLines(Registrierung)
            For i As Integer = 1 To Math.Min(3, Zeilen.Length)
                Reg(i) = Zeilen(i - 1)
            Next
        End If
        Vollversion = Lizenzpruefung.Lizenz.Pruefen(Reg(1), Reg(2), Reg(3))
    End Sub

End Module
