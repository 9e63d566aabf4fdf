''' <summary>
''' Every tax figure that Berechnen needs, by year where it changes: the § 32a tariff with
''' Splitting, Solidaritätszuschlag, Sparerfreibetrag, § 10d, § 35, § 34a, the Zinsschranke, the
''' Abgeltungsteuer and the Kirchensteuer.
''' </summary>
Public Module Steuerdaten

    Public Const GewStFreibetrag As Double = 24500
    Public Const Zinsschranke_Freigrenze As Double = 3000000
    Public Const Zinsschranke_Quote As Double = 0.3
    Public Const Thesaurierungssatz As Double = 0.2825
    Public Const Nachsteuersatz As Double = 0.25
    Public Const Solisatz As Double = 0.055

    ''' <summary>
    ''' The § 32a figures of the year: GFB, L1, L2, L3, a, b, c, d, e, f, g.
    ''' </summary>
    Private Function Tarifwerte(ByVal Jahr As Integer) As Double()
        Select Case Jahr
            Case Is <= 2004
                ' 2004 has no 42 % zone: L3 = L2, so 45 % applies above L2.
                Return New Double() {7664, 12739, 52151, 52151, 793.1, 1600, 265.78, 2405, 1016, 0, 8845}
            Case 2005, 2006
                ' 2005 and 2006 have no 45 % zone.
                Return New Double() {7664, 12739, 52151, Double.MaxValue, 883.74, 1500, 228.74, 2397, 989, 7914, 0}
            Case 2007, 2008
                Return New Double() {7664, 12739, 52151, 250000, 883.74, 1500, 228.74, 2397, 989, 7914, 15414}
            Case 2009
                Return New Double() {7834, 13139, 52551, 250400, 939.68, 1400, 228.74, 2397, 1007, 8064, 15576}
            Case 2010 To 2012
                Return New Double() {8004, 13469, 52881, 250730, 912.17, 1400, 228.74, 2397, 1038, 8172, 15694}
            Case 2013
                Return New Double() {8130, 13469, 52881, 250730, 933.7, 1400, 228.74, 2397, 1014, 8196, 15718}
            Case 2014
                Return New Double() {8354, 13469, 52881, 250730, 974.58, 1400, 228.74, 2397, 971, 8239, 15761}
            Case 2015
                Return New Double() {8472, 13469, 52881, 250730, 997.6, 1400, 228.74, 2397, 948.68, 8261.29, 15783.19}
            Case Else
                Return New Double() {8652, 13669, 53665, 254446, 993.62, 1400, 225.4, 2397, 952.48, 8394.14, 16027.52}
        End Select
    End Function

    ''' <summary>
    ''' Grundtabelle: zvE and tax both rounded down to full EUR; each zone's upper limit belongs to
    ''' it.
    ''' </summary>
    Public Function Grundtarif(ByVal Jahr As Integer, ByVal zvE As Double) As Double
        Dim t() As Double = Tarifwerte(Jahr)
        Dim x As Double = Int(zvE)
        Dim y As Double
        If x <= t(0) Then Return 0
        If x <= t(1) Then
            y = (x - t(0)) / 10000
            Return Int((t(4) * y + t(5)) * y)
        End If
        If x <= t(2) Then
            y = (x - t(1)) / 10000
            Return Int((t(6) * y + t(7)) * y + t(8))
        End If
        If x <= t(3) Then Return Int(0.42 * x - t(9))
        Return Int(0.45 * x - t(10))
    End Function

    ''' <summary>
    ''' Splittingtabelle: twice the tax on half the zvE.
    ''' </summary>
    Public Function Einkommensteuertarif(ByVal Jahr As Integer, ByVal zvE As Double, ByVal Splitting As Boolean) As Double
        If Splitting Then Return 2 * Grundtarif(Jahr, zvE / 2)
        Return Grundtarif(Jahr, zvE)
    End Function

    ''' <summary>
    ''' Allowances and limits are doubled under the Splittingtabelle.
    ''' </summary>
    Private Function Faktor(ByVal Splitting As Boolean) As Double
        Return IIf(Splitting, 2, 1)
    End Function

    ''' <summary>
    ''' Cuts off at the cent. The rounding to 6 places first keeps a binary rest such as
    ''' 252.99999999 (for 2.53) from costing a cent.
    ''' </summary>
    Public Function Abschneiden(ByVal Betrag As Double) As Double
        Return Int(Math.Round(Betrag * 100, 6)) / 100
    End Function

    ''' <summary>
    ''' 5.5 % of the income tax, nothing up to the Freigrenze of 972 (Splitting 1,944), at most
    ''' 20 % of the tax above it; on the Abgeltungsteuer always 5.5 %.
    ''' </summary>
    Public Function Solidaritätszuschlag(ByVal Einkommensteuer As Double, ByVal Abgeltungsteuer As Double, ByVal Splitting As Boolean) As Double
        Dim Freigrenze As Double = 972 * Faktor(Splitting)
        Dim Soli As Double = 0
        If Einkommensteuer > Freigrenze Then
            Soli = Abschneiden(Math.Min(Solisatz * Einkommensteuer, 0.2 * (Einkommensteuer - Freigrenze)))
        End If
        Return Soli + Abschneiden(Solisatz * Abgeltungsteuer)
    End Function

    ''' <summary>
    ''' Sparerfreibetrag 1,370 up to 2006, 750 in 2007 and 2008, Sparer-Pauschbetrag 801 from 2009.
    ''' </summary>
    Public Function Sparerfreibetrag(ByVal Jahr As Integer, ByVal Splitting As Boolean) As Double
        If Jahr <= 2006 Then Return 1370 * Faktor(Splitting)
        If Jahr <= 2008 Then Return 750 * Faktor(Splitting)
        Return 801 * Faktor(Splitting)
    End Function

    ''' <summary>
    ''' § 10d Abs. 2: the part of the Verlustvortrag that a positive Summe der Einkünfte takes,
    ''' fully up to 1,000,000 (Splitting 2,000,000) and 60 % of the Summe above that.
    ''' </summary>
    Public Function Verlustvortragsabzug(ByVal Summe As Double, ByVal Verlust As Double, ByVal Splitting As Boolean) As Double
        Dim Sockel As Double = 1000000 * Faktor(Splitting)
        If Summe <= 0 Then Return 0
        Return Math.Min(Verlust, Math.Min(Summe, Sockel) + 0.6 * Math.Max(0, Summe - Sockel))
    End Function

    ''' <summary>
    ''' § 10d Abs. 1: Verlustrücktrag at most 511,500 up to 2012, 1,000,000 from 2013 (doubled
    ''' with Splitting).
    ''' </summary>
    Public Function Verlustrücktragsgrenze(ByVal Jahr As Integer, ByVal Splitting As Boolean) As Double
        If Jahr <= 2012 Then Return 511500 * Faktor(Splitting)
        Return 1000000 * Faktor(Splitting)
    End Function

    ''' <summary>
    ''' § 35 EStG: the Messbetrag counts 1.8 times up to 2007, 3.8 times from 2008.
    ''' </summary>
    Public Function Anrechnungsfaktor(ByVal Jahr As Integer) As Double
        If Jahr < 2008 Then Return 1.8
        Return 3.8
    End Function

    ''' <summary>
    ''' combo3: none, 8 %, 9 %.
    ''' </summary>
    Public Function Kirchensteuersatz(ByVal Index As Integer) As Double
        Return New Double() {0, 0.08, 0.09}(Index)
    End Function

    ''' <summary>
    ''' combo4: no Kappung, 2.75 %, 3 %, 3.5 %, 4 % of the zvE.
    ''' </summary>
    Public Function Kappungssatz(ByVal Index As Integer) As Double
        Return New Double() {0, 0.0275, 0.03, 0.035, 0.04}(Index)
    End Function

    ''' <summary>
    ''' Abgeltungsteuer (from 2009): Kapitalerträge / (4 + k), so 25 % without church tax.
    ''' </summary>
    Public Function Abgeltungsteuer(ByVal Kapitalerträge As Double, ByVal k As Double) As Double
        Return Kapitalerträge / (4 + k)
    End Function

End Module
