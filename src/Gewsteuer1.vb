Public Module Gewsteuer1

    Private Const Staffelstufe As Double = 12000

    ''' <summary>
    ''' The trade tax of one business. Rechtsform 1 is a sole trader or partnership (Freibetrag,
    ''' before 2008 the Staffel); Stellen is the number of decimals of the results. Before 2008 the
    ''' Gewerbesteuer was an expense of its own base, so the steps repeat until it no longer
    ''' changes.
    ''' </summary>
    Public Sub Gewsteuer(ByVal Jahr As Integer, ByVal Rechtsform As Integer, ByVal Gewinn As Double, ByVal Hebesatz As Double, ByVal Stellen As Integer, ByRef Gewerbesteuer As Double, ByVal Hinzurechnungen As Double, ByRef Messbetrag As Double, ByRef Gewerbeertrag As Double, ByVal Kürzungen As Double, ByVal Verlustvortrag As Double, ByRef Verlustabzug As Double)
        Dim Ertrag, Vorher As Double
        Dim Runden As Integer = 0
        Gewerbesteuer = 0
        Do
            Vorher = Gewerbesteuer
            Ertrag = Gewinn + Hinzurechnungen - Kürzungen
            If Jahr < 2008 Then Ertrag = Ertrag - Gewerbesteuer
            ' § 10a GewStG takes the loss as § 10d EStG does: fully up to 1,000,000, 60 % above.
            Verlustabzug = Verlustvortragsabzug(Ertrag, Math.Abs(Verlustvortrag), False)
            Gewerbeertrag = Int((Ertrag - Verlustabzug) / 100) * 100
            If Rechtsform = 1 Then
                Messbetrag = Messbetragberechnen(Jahr, Math.Max(0, Gewerbeertrag - GewStFreibetrag))
            Else
                Messbetrag = Math.Max(0, Gewerbeertrag) * IIf(Jahr < 2008, 0.05, 0.035)
            End If
            Messbetrag = Math.Round(Messbetrag, Stellen)
            Gewerbesteuer = Math.Round(Messbetrag * Hebesatz / 100, Stellen)
            Runden = Runden + 1
        Loop While Jahr < 2008 And Gewerbesteuer <> Vorher And Runden < 100
    End Sub

    ''' <summary>
    ''' Steuermesszahl: from 2008 3.5 %; before, 1 % to 4 % on four slices of 12,000 each and
    ''' 5 % on the rest.
    ''' </summary>
    Private Function Messbetragberechnen(ByVal Jahr As Integer, ByVal Betrag As Double) As Double
        If Jahr >= 2008 Then Return Betrag * 0.035
        Dim Ergebnis As Double = 0
        For Stufe As Integer = 1 To 4
            Ergebnis = Ergebnis + Math.Min(Betrag, Staffelstufe) * Stufe / 100
            Betrag = Math.Max(0, Betrag - Staffelstufe)
        Next
        Return Ergebnis + Betrag * 0.05
    End Function

End Module
