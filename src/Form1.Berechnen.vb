Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Einkunftsarten() As String = {"Einkünfte aus Gewerbebetrieb (diese Gesellschaft)", "weitere Gewerbebetriebe", "Land- und Forstwirtschaft", "selbständige Arbeit", "nichtselbständige Arbeit", "Kapitalvermögen (tariflich)", "Vermietung und Verpachtung", "sonstige Einkünfte"}
    Private Günstigerzeilen() As String = {"Kapitalerträge", "Summe der Einkünfte", "Verlustabzug", "zu versteuerndes Einkommen", "festzusetzende Einkommensteuer", "Abgeltungsteuer", "Solidaritätszuschlag", "Kirchensteuer", "Steuerbelastung gesamt"}

    ''' <summary>
    ''' The partnership's profit and Gewerbesteuer, the partner's income and income tax in both
    ''' variants, then tab 7 with view 0.
    ''' </summary>
    Private Sub Berechnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Berechnen.Click
        Try
            leeren()
            Steuerkorrektur()
            IhrAnteil()
            If combo10.SelectedIndex = 0 Then
                GSEBerechnen()
            End If
            Einkünfteübernehmen()
            Dim A() As Double = Einkommensteuer(False, False)
            Dim B() As Double = Einkommensteuer(True, False)
            ' Views 1 and 2 show the variant with the lower total; on a tie variant A.
            Einkommensteuer(B(8) < A(8), True)
            ' View 4: column 2 variant A, column 3 variant B, column 4 the difference.
            fg(70, 1) = "Günstigerprüfung"
            fg(70, 2) = "Abgeltungsteuer"
            fg(70, 3) = "Tarif"
            fg(70, 4) = "Differenz"
            For i As Integer = 0 To 8
                fg(71 + i, 1) = Günstigerzeilen(i)
                fg(71 + i, 2) = Format(A(i), "#,##0.00")
                fg(71 + i, 3) = Format(B(i), "#,##0.00")
                fg(71 + i, 4) = Format(B(i) - A(i), "#,##0.00")
            Next
            TabC.SelectedIndex = 7
            ' Setting the index it already has raises no SelectedIndexChanged.
            If combo5.SelectedIndex = 0 Then
                Ergebnisdarstellung()
            Else
                combo5.SelectedIndex = 0
            End If
        Catch
            TTs.Text = fehlertext
        End Try
    End Sub

    ''' <summary>
    ''' The partner's income tax. Tarif False is variant A (Kapitalerträge under the
    ''' Abgeltungsteuer), True variant B (all of them under the tariff, § 32d Abs. 6 EStG). With
    ''' Schreiben it fills views 1 and 2 through z. It returns the figures of view 4's rows 71 to
    ''' 79.
    ''' </summary>
    Private Function Einkommensteuer(ByVal Tarif As Boolean, ByVal Schreiben As Boolean) As Double()
        Dim J As Integer = Val(Str(combo1.Text))
        Dim Splitting As Boolean = (combo2.SelectedIndex = 1)
        Dim Vortrag As Boolean = (Combo11.SelectedIndex = 0)
        Dim k As Double = Kirchensteuersatz(combo3.SelectedIndex)
        Dim Kapital, Kapitalerträge, Summe, Positiv, Verlust, Abzug, Rest, zvE, Tarifeinkommen, Basis, Satz As Double
        Dim TarifESt, St34a, Nachsteuer, Ermäßigung, ESt, AbgSt, Soli, KiSt, Gesamt As Double
        Dim i As Integer
        If J < 2009 Then
            ' Before 2009 everything is under the tariff, dividends at half.
            Kapital = Zinsenübrige.Value - WKübrigeZinsen.Value + 0.5 * (DivÜbrige.Value - WKDiv.Value) + übrigeKSO.Value - WKübrigeKSO.Value
            If Kapital > 0 Then
                Kapital = Math.Max(0, Kapital - Sparerfreibetrag(J, Splitting))
            End If
        Else
            Kapital = übrigeKSO.Value - WKübrigeKSO.Value
            Kapitalerträge = Math.Max(0, Zinsenübrige.Value + DivÜbrige.Value - Sparerfreibetrag(J, Splitting))
            If Tarif Then
                Kapital = Kapital + Kapitalerträge
            Else
                AbgSt = Abgeltungsteuer(Kapitalerträge, k)
            End If
        End If
        Dim Einkünfte() As Double = {GSEFirma.Value, GSE.Value, LuF.Value, SArbeit.Value, Nübrige.Value, Kapital, VuVübrige.Value, sonstigeEinkünfte.Value}
        For i = 0 To 7
            Summe = Summe + Einkünfte(i)
            Positiv = Positiv + Math.Max(0, Einkünfte(i))
        Next
        ' § 10d: the Verlustvortrag with the 60 % limit; the Verlustrücktrag (the next year's
        ' loss) up to the positive Summe and MaxVerlustrücktrag. A negative Summe adds to the
        ' Verlustvortrag that remains.
        Verlust = Math.Abs(EstVerlustvortrag.Value)
        MaxVerlustrücktrag = Verlustrücktragsgrenze(J, Splitting)
        If Vortrag Then
            Abzug = Verlustvortragsabzug(Summe, Verlust, Splitting)
            Rest = Verlust - Abzug - Math.Min(0, Summe)
        Else
            Abzug = Math.Min(Verlust, Math.Min(Math.Max(0, Summe), MaxVerlustrücktrag))
            Rest = Verlust - Abzug
        End If
        If Tarif Then
            Nutzbarer_ESt_Verlustvortrag_Alternativ = Abzug
        Else
            Nutzbarer_ESt_Verlustvortrag = Abzug
        End If
        zvE = Math.Max(0, Int(Summe - Abzug - SA.Value))
        Thesbetrag = 0
        Nachbetrag = 0
        If J >= 2008 Then
            Thesbetrag = Math.Min(ThesRücklage.Value, zvE)
            Nachbetrag = Nachversteuerungsbetrag.Value
        End If
        Tarifeinkommen = zvE - Thesbetrag
        ' Progressionsvorbehalt: the rate of the tariff on the rounded tariff income plus
        ' Progeinkommen, applied to the tariff income, the tax rounded down to full EUR.
        If Progeinkommen.Value <> 0 Then
            Basis = Int(Tarifeinkommen) + Progeinkommen.Value
            If Basis > 0 Then
                Satz = Einkommensteuertarif(J, Basis, Splitting) / Basis
            End If
            TarifESt = Int(Tarifeinkommen * Satz)
        Else
            TarifESt = Einkommensteuertarif(J, Tarifeinkommen, Splitting)
            If Tarifeinkommen > 0 Then
                Satz = TarifESt / Tarifeinkommen
            End If
        End If
        St34a = Thesaurierungssatz * Thesbetrag
        Nachsteuer = Nachsteuersatz * Nachbetrag
        ' § 35: at most the Gewerbesteuer (from 2008) and the tariff tax's share of the positive
        ' gewerbliche Einkünfte in the positive Einkünfte.
        Ermäßigung = Anrechnungsfaktor(J) * (GesmessbetragFirma.Value + GSEMessbetrag.Value)
        If J >= 2008 Then
            Ermäßigung = Math.Min(Ermäßigung, antGewSteuFirma.Value + antGewSteu.Value)
        End If
        If Positiv > 0 Then
            Ermäßigung = Math.Min(Ermäßigung, TarifESt * (Math.Max(0, Einkünfte(0)) + Math.Max(0, Einkünfte(1))) / Positiv)
        Else
            Ermäßigung = 0
        End If
        ESt = TarifESt + St34a + Nachsteuer - Ermäßigung
        Soli = Solidaritätszuschlag(ESt, AbgSt, Splitting)
        ' Kirchensteuer on the tax before the § 35 reduction (§ 51a Abs. 2 EStG), capped by the
        ' Kappung, plus the church tax on the Abgeltungsteuer.
        KiSt = k * (ESt + Ermäßigung)
        If combo4.SelectedIndex > 0 Then
            KiSt = Math.Min(KiSt, Kappungssatz(combo4.SelectedIndex) * zvE)
        End If
        KiSt = KiSt + k * AbgSt
        Gesamt = ESt + AbgSt + Soli + KiSt
        If Schreiben Then
            z = 0
            For i = 0 To 7
                Zeilefüllen(Einkunftsarten(i), Einkünfte(i))
            Next
            Zeilefüllen("= Summe der Einkünfte", Summe)
            Zeilefüllen(IIf(Vortrag, "- Verlustvortrag", "- Verlustrücktrag"), Abzug)
            Zeilefüllen("- Sonderausgaben", SA.Value)
            Zeilefüllen("= zu versteuerndes Einkommen", zvE)
            Zeilefüllen(IIf(Vortrag, "verbleibender Verlustvortrag", "nicht ausgeglichener Verlustrücktrag"), Rest)
            LetzteZeileAnsicht1 = z
            z = z + 1
            fg(z, 1) = ""
            fg(z, 2) = ""
            Zeilefüllen("zu versteuerndes Einkommen", zvE)
            Zeilefüllen("davon nach § 34a EStG begünstigt", Thesbetrag)
            Zeilefüllen("nach dem Tarif zu versteuern", Tarifeinkommen)
            Zeilefüllen("Einkünfte unter Progressionsvorbehalt", Progeinkommen.Value)
            Zeilefüllen("Steuersatz in %", 100 * Satz)
            Zeilefüllen("tarifliche Einkommensteuer", TarifESt)
            Zeilefüllen("+ Einkommensteuer § 34a EStG", St34a)
            Zeilefüllen("+ Nachversteuerung § 34a EStG", Nachsteuer)
            Zeilefüllen("- Steuerermäßigung § 35 EStG", Ermäßigung)
            Zeilefüllen("= festzusetzende Einkommensteuer", ESt)
            Zeilefüllen("+ Abgeltungsteuer", AbgSt)
            Zeilefüllen("+ Solidaritätszuschlag", Soli)
            Zeilefüllen("+ Kirchensteuer", KiSt)
            Zeilefüllen("= Steuerbelastung gesamt", Gesamt)
            LetzteZeileAnsicht2 = z
        End If
        Return New Double() {Kapitalerträge, Summe, Abzug, zvE, ESt, AbgSt, Soli, KiSt, Gesamt}
    End Function

    ''' <summary>
    ''' Writes the next row of views 1 and 2 (columns 1 and 2) with the counter z.
    ''' </summary>
    Private Sub Zeilefüllen(ByVal Text As String, ByVal Wert As Double)
        z = z + 1
        Zelle(z, 1, Text, Wert)
    End Sub

End Class
