' Computes a trade-tax worksheet. It derives a weighted municipal rate from wage shares, builds
' the add-backs, reductions and tax correction, and writes a full breakdown into the grid fg,
' running from the partnership's profit through the interest barrier and trade tax to one
' partner's income. Focus-leaving handlers recompute the section whose inputs changed, and each
' calculation first calls leeren so that blank numeric fields read as 0. The subtotals reach the
' main breakdown only through shared fields: the buttons copy Hebesatzzerlegung, HinzuII and
' Kürzung into Hebesatz, Hinzu and GesKürzung, and Steuerkorrektur fills KorrSteuern.
' Einkünfteübernehmen reads all of these, so those steps must run first for the breakdown to be
' current. Errors inside the calculations are caught and only show fehlertext in TTs, which can
' leave outputs partly updated.
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports C1.C1Pdf
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Zerlegung_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AL1.LostFocus, AL2.LostFocus, AL3.LostFocus, AL4.LostFocus, AL5.LostFocus, HS1.LostFocus, HS2.LostFocus, HS3.LostFocus, HS4.LostFocus, HS5.LostFocus, VZ1.LostFocus, VZ2.LostFocus, VZ3.LostFocus, VZ4.LostFocus, VZ5.LostFocus
        ' Each wage, rate or advance-payment field triggers a full recomputation of all five
        ' municipalities, not just the one edited.
        zerlegung()
    End Sub
    Private Sub Steuerkorrektur_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GewStbis2007.LostFocus, GewStab2008.LostFocus, GewStVz.LostFocus
        ' Only KorrSteuern is refreshed here; Einkünfteübernehmen reads that field, so the grid
        ' shows the new correction only after its own next run.
        Steuerkorrektur()
    End Sub
    ''' <summary>
    ''' GesMiete, GesZinsen and Gesgehalt are also handled by Einkünfte_LostFocus, so leaving one of
    ''' them runs both handlers.
    ''' </summary>
    Private Sub IhrAnteil_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Gesübrige.LostFocus, Beteiligung.LostFocus, Gesgehalt.LostFocus, GesMiete.LostFocus, GesZinsen.LostFocus
        IhrAnteil()
    End Sub
    Private Sub GSE_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BetGSE.LostFocus, HebesatzGSE.LostFocus, GewKorrektur.LostFocus, GSEvorGewSt.LostFocus
        GSEBerechnen()


    End Sub

   
    ''' <summary>
    ''' Splits the municipal rate across up to five municipalities by wage share. Example: AL1 =
    ''' 30000 at HS1 = 400 and AL2 = 10000 at HS2 = 300 give 75 % and 25 %, so Hebesatzzerlegung =
    ''' 300 + 75 = 375.
    ''' </summary>
    Private Sub zerlegung()
        Try
            ' Blank fields must be zeroed before the sums below read .Value.
            leeren()
            Dim GewichteterHebesatz As Double = 0
            ' Outputs are reset first, so a municipality that drops below the threshold, or a zero
            ' wage total, leaves no stale share or rate behind.
            AL6.Value = 0
            Proz1.Value = 0
            Proz2.Value = 0
            Proz3.Value = 0
            Proz4.Value = 0
            Proz5.Value = 0
            Proz6.Value = 0
            Hebesatzzerlegung.Value = 0
            ' ALrunden takes ByRef Object, and VB writes the rounded temporary back into each
            ' Value property, so the fields themselves change, e.g. 34567 becomes 34000.
            ALrunden(AL1.Value)
            ALrunden(AL2.Value)
            ALrunden(AL3.Value)
            ALrunden(AL4.Value)
            ALrunden(AL5.Value)
            ' After rounding, only municipalities with at least 1,000 count; negative wages are
            ' excluded as well, and their Proz stays 0 so they add nothing to the rate.
            If AL1.Value >= 1000 Then
                AL6.Value = AL6.Value + AL1.Value
            End If
            If AL2.Value >= 1000 Then
                AL6.Value = AL6.Value + AL2.Value
            End If
            If AL3.Value >= 1000 Then
                AL6.Value = AL6.Value + AL3.Value
            End If
            If AL4.Value >= 1000 Then
                AL6.Value = AL6.Value + AL4.Value
            End If
            If AL5.Value >= 1000 Then
                AL6.Value = AL6.Value + AL5.Value
            End If
            ' Advance payments are summed for all five municipalities without the wage threshold.
            VZ6.Value = VZ1.Value + VZ2.Value + VZ3.Value + VZ4.Value + VZ5.Value
            ' With no qualifying wages the percentages, Proz6 and the weighted rate all stay 0,
            ' which also avoids dividing by zero.
            If AL6.Value > 0 Then
                If AL1.Value >= 1000 Then
                    Proz1.Value = 100 * AL1.Value / AL6.Value

                End If
                If AL2.Value >= 1000 Then
                    Proz2.Value = 100 * AL2.Value / AL6.Value
                End If
                If AL3.Value >= 1000 Then
                    Proz3.Value = 100 * AL3.Value / AL6.Value
                End If
                If AL4.Value >= 1000 Then
                    Proz4.Value = 100 * AL4.Value / AL6.Value
                End If
                If AL5.Value >= 1000 Then
                    Proz5.Value = 100 * AL5.Value / AL6.Value
                End If
                Proz6.Value = 100
                ' Each rate is weighted by its share; a municipality with wages but a blank rate
                ' (zeroed by leeren) pulls the weighted rate down.
                GewichteterHebesatz = GewichteterHebesatz + (HS1.Value * Proz1.Value / 100)
                GewichteterHebesatz = GewichteterHebesatz + (HS2.Value * Proz2.Value / 100)
                GewichteterHebesatz = GewichteterHebesatz + (HS3.Value * Proz3.Value / 100)
                GewichteterHebesatz = GewichteterHebesatz + (HS4.Value * Proz4.Value / 100)
                GewichteterHebesatz = GewichteterHebesatz + (HS5.Value * Proz5.Value / 100)
                Hebesatzzerlegung.Value = GewichteterHebesatz


            End If
        Catch
            TTs.Text = fehlertext
        End Try


    End Sub

    ''' <summary>
    ''' Rounds one municipality's wages down to full 1,000 EUR (§ 29 Abs. 3 GewStG).
    ''' </summary>
    Private Sub ALrunden(ByRef Arbeitslohn As Object)
        ' Int floors toward negative infinity, so -1500 becomes -2000, not -1000.
        Arbeitslohn = Int(CDbl(Arbeitslohn) / 1000) * 1000
    End Sub

    ''' <summary>
    ''' Builds the add-back total HinzuII from H1 to H7 under the rule for the tax year, plus H8E
    ''' and sonstigeHinzu; Button2_Click copies the result into Hinzu.
    ''' </summary>
    Private Sub Hinzurechnen()
        Try
            leeren()
            ' The tax year comes from combo1's text: 2008 and later use weighted parts with an
            ' allowance, and earlier years use fixed halves.
            If Val(Str(combo1.Text)) >= 2008 Then
                H1E.Value = H1.Value
                H2E.Value = H2.Value
                H3E.Value = H3.Value
                H4E.Value = H4.Value
                H5E.Value = 0.2 * H5.Value
                ' H6 is weighted 65 % for 2008 and 2009 and 50 % from 2010 on.
                If Val(Str(combo1.Text)) < 2010 Then
                    H6E.Value = 0.65 * H6.Value
                Else
                    H6E.Value = 0.5 * H6.Value
                End If
                H7E.Value = 0.25 * H7.Value
                SummeH1.Value = H1E.Value + H2E.Value + H3E.Value + H4E.Value + H5E.Value + H6E.Value + H7E.Value
                ' The allowance is the sum capped at 100,000, so Zwi1 is 0 for any sum up to
                ' 100,000 and also for a negative sum. Example: H1 = 200,000 alone gives SummeH1
                ' 200,000, Zwi1 100,000 and HinzuI 25,000.
                If SummeH1.Value >= 100000 Then
                    Zinsfreibetrag.Value = 100000
                Else
                    Zinsfreibetrag.Value = SummeH1.Value
                End If
                Zwi1.Value = SummeH1.Value - Zinsfreibetrag.Value
                HinzuI.Value = 0.25 * Zwi1.Value
            Else

                ' Before 2008 H1 and H5 are halved, H3 and H4 count fully and H2, H6 and H7 are
                ' ignored; the sum itself is the add-back, with no allowance and no 25 % factor.
                H1E.Value = 0.5 * H1.Value
                H2E.Value = 0
                H3E.Value = H3.Value
                H4E.Value = H4.Value
                H5E.Value = 0.5 * H5.Value
                H6E.Value = 0
                H7E.Value = 0
                Zinsfreibetrag.Value = 0
                Zwi1.Value = 0
                SummeH1.Value = H1E.Value + H2E.Value + H3E.Value + H4E.Value + H5E.Value + H6E.Value + H7E.Value
                HinzuI.Value = SummeH1.Value
            End If
            ' H8E and sonstigeHinzu are entered directly and join the total in both year branches.
            HinzuII.Value = HinzuI.Value + H8E.Value + sonstigeHinzu.Value




        Catch
            TTs.Text = fehlertext
        End Try
    End Sub

    ''' <summary>
    ''' Builds the reduction total Kürzung. Only the K1 and K5 parts are derived here; K2E, K3E,
    ''' K4E, K7E and K8E are entered directly.
    ''' </summary>
    Private Sub Kürzen()
        Try
            leeren()
            ' K1E is 1.68 % of K1, e.g. K1 = 100,000 gives 1,680.
            K1E.Value = 0.0168 * K1.Value


            ' From 2008 on, the K5 part is forced to 0 whatever K5 holds.
            If Val(Str(combo1.Text)) >= 2008 Then
                K5E.Value = 0

            Else
                K5E.Value = K5.Value

            End If
            Kürzung.Value = K1E.Value + K2E.Value + K3E.Value + K4E.Value + K5E.Value + K7E.Value + K8E.Value


        Catch
            TTs.Text = fehlertext
        End Try
    End Sub
    ''' <summary>
    ''' KorrSteuern is GewStVz, plus GewStab2008 from 2008 on; Einkünfteübernehmen adds it to the
    ''' profit.
    ''' </summary>
    Private Sub Steuerkorrektur()
        Try
            leeren()
            Dim Gewerbesteuerkorrektur As Double = GewStVz.Value
            If Val(Str(combo1.Text)) >= 2008 Then
                Gewerbesteuerkorrektur = Gewerbesteuerkorrektur + GewStab2008.Value

            End If
            KorrSteuern.Value = Gewerbesteuerkorrektur
        Catch
            TTs.Text = fehlertext
        End Try
    End Sub

    ''' <summary>
    ''' K1 and K5 are raw inputs while the others are entered results, so both kinds trigger a
    ''' recalculation.
    ''' </summary>
    Private Sub Kürzen_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles K1.LostFocus, K2E.LostFocus, K3E.LostFocus, K4E.LostFocus, K7E.LostFocus, K8E.LostFocus, K5.LostFocus
        Kürzen()
    End Sub

    Private Sub Hinzurechnen_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles H8E.LostFocus, sonstigeHinzu.LostFocus, H1.LostFocus, H2.LostFocus, H3.LostFocus, H4.LostFocus, H5.LostFocus, H6.LostFocus, H7.LostFocus
        Hinzurechnen()
    End Sub

    Private Sub Einkünfte_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GesMiete.LostFocus, GesZinsen.LostFocus, Gesgehalt.LostFocus
        Einkünfteübernehmen()
    End Sub
    ''' <summary>
    ''' Rebuilds the whole breakdown in fg on each call, reading the totals that other steps left in
    ''' KorrSteuern, Hinzu, GesKürzung and Hebesatz. It ends by writing the partner's shares into
    ''' GesmessbetragFirma, antGewSteuFirma and GSEFirma.
    ''' </summary>
    Private Sub Einkünfteübernehmen()
        Try
            leeren()
            ' Local Doubles start at 0, and the year branches below rely on that.
            Dim J As Integer = Val(Str(combo1.Text))
            Dim Gewinn, Aufwand, Vortrag, Ertrag, Freigrenze, EBITDA, EBITDAVortrag, NeuerEBITDAVortrag As Double
            Dim GewSt, GewStAufwand, Messbetrag, Gewerbeertrag, Verlustabzug, Freibetrag, Anteil As Double
            ' View 3, columns 6 and 7: the partnership's profit. Row 7 is subtracted, as its
            ' caption says.
            Gewinn = Zelle(1, 6, "Jahresüberschuss", Jahresüberschuss.Value)
            ' A partner remuneration enters the profit only where Vergütung finds it booked as an
            ' expense.
            Gewinn = Gewinn + Zelle(2, 6, "+ Gehälter", Vergütung(Gesgehalt.Value, combo6))
            Gewinn = Gewinn + Zelle(3, 6, "+ Miet- und Pachtzahlungen", Vergütung(GesMiete.Value, combo7))
            Gewinn = Gewinn + Zelle(4, 6, "+ Darlehenszinsen", Vergütung(GesZinsen.Value, combo8))
            Gewinn = Gewinn + Zelle(5, 6, "+ übrige Vergütungen an Gesellschafter", Vergütung(Gesübrige.Value, combo9))
            Gewinn = Gewinn + Zelle(6, 6, "+ nicht abzugsfähige Betriebsausgaben", nabzBA.Value)
            Gewinn = Gewinn - Zelle(7, 6, "- steuerfreie Erträge", stfrErträge.Value)
            Gewinn = Gewinn + Zelle(8, 6, "+/- Bilanzkorrektur", Bilanzkorrektur.Value)
            Gewinn = Gewinn + Zelle(9, 6, "+ Gewerbesteuer-Korrektur", KorrSteuern.Value)
            Gewinn = Gewinn + Zelle(10, 6, "+/- Sonderbetriebsergebnis", SonderErgebnis.Value)
            Gewinn = Gewinn + Zelle(11, 6, "+/- Ergebnis der Ergänzungsbilanzen", ErgBilErgebnis.Value)
            Zelle(12, 6, "= maßgeblicher Gewinn", Gewinn)
            ' Row 13 is a heading, so its amount cell is cleared.
            fg(13, 6) = "Zinsschranke (§ 4h EStG)"
            fg(13, 7) = ""
            ' Before 2008 every figure of the Zinsschranke stays 0, and so does the result.
            If J >= 2008 Then
                Aufwand = Zinsaufwand.Value
                Vortrag = Zinsvortrag.Value
                Ertrag = Zinsertrag.Value
                EBITDAVortrag = EBITDA_Vortrag.Value
                Freigrenze = Zinsschranke_Freigrenze
                EBITDA = Gewinn + Aufwand - Ertrag + Afa.Value
            End If
            ' These results go to form-level fields, not locals, so they stay readable after the
            ' call.
            Nettozinsaufwand = Aufwand + Vortrag - Ertrag
            VerrechenbaresEBITDA = Math.Max(0, Zinsschranke_Quote * EBITDA) + EBITDAVortrag
            ' Below the threshold all interest, including the carryforward, is deductible and the
            ' EBITDA carryforward passes on unchanged.
            If Nettozinsaufwand < Freigrenze Then
                AbziehbareZinsen = Aufwand + Vortrag
                NeuerEBITDAVortrag = EBITDAVortrag
            Else
                ' Example, with net interest at or above Freigrenze and Zinsschranke_Quote at 0.3
                ' as its caption says: Aufwand 5,000,000, Vortrag 0, Ertrag 1,000,000 and EBITDA
                ' 10,000,000 give a verrechenbares EBITDA of 3,000,000. Deductible interest is
                ' min(5,000,000, 4,000,000) = 4,000,000, and the new EBITDA carryforward is max(0,
                ' 3,000,000 - 4,000,000) = 0.
                AbziehbareZinsen = Math.Min(Aufwand + Vortrag, Ertrag + VerrechenbaresEBITDA)
                NeuerEBITDAVortrag = Math.Max(0, VerrechenbaresEBITDA - Nettozinsaufwand)
            End If
            ' The non-deductible part becomes the new interest carryforward; it is shown twice,
            ' once as the carryforward and once as an add-back.
            zinsschranke = Aufwand + Vortrag - AbziehbareZinsen
            Zelle(14, 6, "Zinsaufwand", Aufwand)
            Zelle(15, 6, "+ Zinsvortrag aus Vorjahren", Vortrag)
            Zelle(16, 6, "- Zinserträge", Ertrag)
            Zelle(17, 6, "= Nettozinsaufwand", Nettozinsaufwand)
            Zelle(18, 6, "Freigrenze", Freigrenze)
            Zelle(19, 6, "steuerliches EBITDA", EBITDA)
            Zelle(20, 6, "30 % des EBITDA", Math.Max(0, Zinsschranke_Quote * EBITDA))
            Zelle(21, 6, "+ EBITDA-Vortrag", EBITDAVortrag)
            Zelle(22, 6, "= verrechenbares EBITDA", VerrechenbaresEBITDA)
            Zelle(23, 6, "abziehbare Zinsaufwendungen", AbziehbareZinsen)
            Zelle(24, 6, "neuer Zinsvortrag", zinsschranke)
            Zelle(25, 6, "neuer EBITDA-Vortrag", NeuerEBITDAVortrag)
            Zelle(26, 6, "+ nicht abziehbare Zinsen", zinsschranke)
            Zelle(27, 6, "- Zinsvortrag aus Vorjahren", Vortrag)
            ' The profit already contains this year's interest expense. So the non-deductible part
            ' is added back and the carried-forward interest, deducted now, is subtracted; below
            ' the threshold this reduces to minus Vortrag.
            Gewinn = Gewinn + zinsschranke - Vortrag
            Zelle(28, 6, "= Gewinn vor Gewerbesteuer", Gewinn)
            ' View 0, columns 4 and 5: the partnership's Gewerbesteuer.
            Gewsteuer1.Gewsteuer(J, 1, Gewinn, Hebesatz.Value, 2, GewSt, Hinzu.Value, Messbetrag, Gewerbeertrag, GesKürzung.Value, Gewverlustvortrag.Value, Verlustabzug)
            ' Only before 2008 is the trade tax itself a deduction; from 2008 on, GewStAufwand
            ' stays 0 in both views.
            If J < 2008 Then
                GewStAufwand = GewSt
            End If
            ' The allowance never exceeds the trade income and is 0 when that income is negative,
            ' so it never pushes the taxable income below 0. For example, a Gewerbeertrag below
            ' GewStFreibetrag leaves 0.
            Freibetrag = Math.Max(0, Math.Min(GewStFreibetrag, Gewerbeertrag))
            Zelle(30, 4, "Gewinn vor Gewerbesteuer", Gewinn)
            Zelle(31, 4, "+ Hinzurechnungen (§ 8 GewStG)", Hinzu.Value)
            Zelle(32, 4, "- Kürzungen (§ 9 GewStG)", GesKürzung.Value)
            ' This subtotal is computed here and is not taken from the Gewsteuer call.
            Zelle(33, 4, "= Gewerbeertrag vor Verlustabzug", Gewinn + Hinzu.Value - GesKürzung.Value)
            Zelle(34, 4, "- Gewerbesteuer (bis 2007)", GewStAufwand)
            Zelle(35, 4, "- Gewerbeverlust", Verlustabzug)
            Zelle(36, 4, "= Gewerbeertrag, abgerundet", Gewerbeertrag)
            Zelle(37, 4, "- Freibetrag", Freibetrag)
            Zelle(38, 4, "= maßgeblicher Gewerbeertrag", Gewerbeertrag - Freibetrag)
            Zelle(39, 4, "Steuermessbetrag", Messbetrag)
            Zelle(40, 4, "Hebesatz in %", Hebesatz.Value)
            Zelle(41, 4, "= Gewerbesteuer", GewSt)
            Zelle(42, 4, "- Vorauszahlungen", GewStVz.Value)
            Zelle(43, 4, "= Nachzahlung / Erstattung (-)", GewSt - GewStVz.Value)
            ' The remaining loss is the carryforward less the part the call used.
            Zelle(44, 4, "verbleibender Gewerbeverlust", Gewverlustvortrag.Value - Verlustabzug)
            ' Shares scale by Beteiligung in percent, e.g. a Messbetrag of 10,000 at 25 gives
            ' 2,500.
            GesmessbetragFirma.Value = Zelle(45, 4, "Ihr Anteil am Messbetrag", Messbetrag * Beteiligung.Value / 100)
            antGewSteuFirma.Value = Zelle(46, 4, "Ihr Anteil an der Gewerbesteuer", GewSt * Beteiligung.Value / 100)
            ' View 3 again: from the profit to the partner's share.
            Gewinn = Gewinn - Zelle(29, 6, "- Gewerbesteuer (bis 2007)", GewStAufwand)
            Zelle(30, 6, "= steuerlicher Gewinn der Gesellschaft", Gewinn)
            Gewinn = Gewinn - Zelle(31, 6, "- Vorabvergütungen und Sonderergebnisse", Gesgehalt.Value + GesMiete.Value + GesZinsen.Value + Gesübrige.Value + SonderErgebnis.Value + ErgBilErgebnis.Value)
            Zelle(32, 6, "= Restgewinn", Gewinn)
            Zelle(33, 6, "Ihre Beteiligung in %", Beteiligung.Value)
            ' Only the residual profit is split by the holding; the partner's own remunerations
            ' and special results (the A fields) are added in full.
            Anteil = Zelle(34, 6, "Ihr Anteil am Restgewinn", Gewinn * Beteiligung.Value / 100)
            Anteil = Anteil + Zelle(35, 6, "+ Ihre Vergütungen", GesgehaltA.Value + GesMieteA.Value + GesZinsenA.Value + GesübrigeA.Value)
            Anteil = Anteil + Zelle(36, 6, "+ Ihr Sonder- und Ergänzungsbilanzergebnis", SonderergebnisA.Value + ErgBilErgebnisA.Value)
            GSEFirma.Value = Zelle(37, 6, "= Ihre Einkünfte aus dieser Gesellschaft", Anteil)
        Catch
            TTs.Text = fehlertext
        End Try
    End Sub

    ''' <summary>
    ''' Writes a caption into column Spalte of fg and the amount beside it, and returns the amount.
    ''' </summary>
    Private Function Zelle(ByVal Zeile As Integer, ByVal Spalte As Integer, ByVal Text As String, ByVal Wert As Double) As Double
        fg(Zeile, Spalte) = Text
        ' Format follows the current culture, so 1234.5 shows as 1,234.50 under en-US and 1.234,50
        ' under de-DE.
        fg(Zeile, Spalte + 1) = Format(Wert, "#,##0.00")
        Return Wert
    End Function

    ''' <summary>
    ''' A partner's remuneration is added back only where its combo says "ja" (booked as expense).
    ''' </summary>
    Private Function Vergütung(ByVal Betrag As Double, ByVal Gebucht As ComboBox) As Double
        ' SelectedIndex 0 and -1 (no selection) both give 0, leaving the amount out of the profit.
        If Gebucht.SelectedIndex = 1 Then Return Betrag
        Return 0
    End Function


    ''' <summary>
    ''' Sets every blank numeric field to 0 so that the calculations can read .Value. Fields that
    ''' hold text are left alone, so it can run before every calculation without losing input.
    ''' </summary>
    Private Sub leeren()
        Try


            If Jahresüberschuss.Text = "" Then
                Jahresüberschuss.Value = 0
            End If
            If Gesgehalt.Text = "" Then
                Gesgehalt.Value = 0
            End If
            If GesMiete.Text = "" Then
                GesMiete.Value = 0
            End If
            If GesZinsen.Text = "" Then
                GesZinsen.Value = 0
            End If
            If nabzBA.Text = "" Then
                nabzBA.Value = 0
            End If
            If stfrErträge.Text = "" Then
                stfrErträge.Value = 0
            End If
            If Bilanzkorrektur.Text = "" Then
                Bilanzkorrektur.Value = 0
            End If
            If Hinzu.Text = "" Then
                Hinzu.Value = 0
            End If
            If GesKürzung.Text = "" Then
                GesKürzung.Value = 0
            End If
            If Hebesatz.Text = "" Then
                Hebesatz.Value = 0
            End If
            If Gewverlustvortrag.Text = "" Then
                Gewverlustvortrag.Value = 0
            End If
            If Zinsertrag.Text = "" Then
                Zinsertrag.Value = 0
            End If
            If Zinsaufwand.Text = "" Then
                Zinsaufwand.Value = 0
            End If
            If Afa.Text = "" Then
                Afa.Value = 0
            End If
            If EstVerlustvortrag.Text = "" Then
                EstVerlustvortrag.Value = 0
            End If
            If DivÜbrige.Text = "" Then
                DivÜbrige.Value = 0
            End If
            If WKDiv.Text = "" Then
                WKDiv.Value = 0
            End If
            If Zinsenübrige.Text = "" Then
                Zinsenübrige.Value = 0
            End If
            If WKübrigeZinsen.Text = "" Then
                WKübrigeZinsen.Value = 0
            End If
            If übrigeKSO.Text = "" Then
                übrigeKSO.Value = 0
            End If
            If WKübrigeKSO.Text = "" Then
                WKübrigeKSO.Value = 0
            End If
            If GSE.Text = "" Then
                GSE.Value = 0
            End If
            If GSEMessbetrag.Text = "" Then
                GSEMessbetrag.Value = 0
            End If
            If antGewSteu.Text = "" Then
                antGewSteu.Value = 0
            End If
            If SArbeit.Text = "" Then
                SArbeit.Value = 0
            End If
            If LuF.Text = "" Then
                LuF.Value = 0
            End If
            If ThesRücklage.Text = "" Then
                ThesRücklage.Value = 0
            End If
            If Nachversteuerungsbetrag.Text = "" Then
                Nachversteuerungsbetrag.Value = 0
            End If
            If Nübrige.Text = "" Then
                Nübrige.Value = 0
            End If
            If VuVübrige.Text = "" Then
                VuVübrige.Value = 0
            End If
            If sonstigeEinkünfte.Text = "" Then
                sonstigeEinkünfte.Value = 0
            End If
            If SA.Text = "" Then
                SA.Value = 0
            End If
            If H1.Text = "" Then
                H1.Value = 0
            End If
            If H2.Text = "" Then
                H2.Value = 0
            End If
            If H3.Text = "" Then
                H3.Value = 0
            End If
            If H4.Text = "" Then
                H4.Value = 0
            End If
            If H5.Text = "" Then
                H5.Value = 0
            End If
            If H6.Text = "" Then
                H6.Value = 0
            End If
            If H7.Text = "" Then
                H7.Value = 0
            End If
            If H8E.Text = "" Then
                H8E.Value = 0
            End If
            If sonstigeHinzu.Text = "" Then
                sonstigeHinzu.Value = 0
            End If
            If K1.Text = "" Then
                K1.Value = 0
            End If
            If K2E.Text = "" Then
                K2E.Value = 0
            End If
            If K3E.Text = "" Then
                K3E.Value = 0
            End If
            If K4E.Text = "" Then
                K4E.Value = 0
            End If
            If K5.Text = "" Then
                K5.Value = 0
            End If
            If K5E.Text = "" Then
                K5E.Value = 0
            End If
            If K7E.Text = "" Then
                K7E.Value = 0
            End If
            If K8E.Text = "" Then
                K8E.Value = 0
            End If
            If HS1.Text = "" Then
                HS1.Value = 0
            End If
            If HS2.Text = "" Then
                HS2.Value = 0
            End If
            If HS3.Text = "" Then
                HS3.Value = 0
            End If
            If HS4.Text = "" Then
                HS4.Value = 0
            End If
            If HS5.Text = "" Then
                HS5.Value = 0
            End If
            If AL1.Text = "" Then
                AL1.Value = 0
            End If
            If AL2.Text = "" Then
                AL2.Value = 0
            End If
            If AL3.Text = "" Then
                AL3.Value = 0
            End If
            If AL4.Text = "" Then
                AL4.Value = 0
            End If
            If AL5.Text = "" Then
                AL5.Value = 0
            End If
            If VZ1.Text = "" Then
                VZ1.Value = 0
            End If
            If VZ2.Text = "" Then
                VZ2.Value = 0
            End If
            If VZ3.Text = "" Then
                VZ3.Value = 0
            End If
            If VZ4.Text = "" Then
                VZ4.Value = 0
            End If
            If VZ5.Text = "" Then
                VZ5.Value = 0
            End If
            If KorrSteuern.Text = "" Then
                KorrSteuern.Value = 0
            End If
            If GewStVz.Text = "" Then
                GewStVz.Value = 0
            End If
            If GewStbis2007.Text = "" Then
                GewStbis2007.Value = 0
            End If
            If GewStab2008.Text = "" Then
                GewStab2008.Value = 0
            End If
            If Progeinkommen.Text = "" Then
                Progeinkommen.Value = 0
            End If
            If Beteiligung.Text = "" Then
                Beteiligung.Value = 0
            End If
            If GesgehaltA.Text = "" Then
                GesgehaltA.Value = 0
            End If
            If GesMieteA.Text = "" Then
                GesMieteA.Value = 0
            End If
            If GesZinsenA.Text = "" Then
                GesZinsenA.Value = 0
            End If
            If Gesübrige.Text = "" Then
                Gesübrige.Value = 0
            End If
            If GesübrigeA.Text = "" Then
                GesübrigeA.Value = 0
            End If
            If SonderErgebnis.Text = "" Then
                SonderErgebnis.Value = 0
            End If
            If SonderergebnisA.Text = "" Then
                SonderergebnisA.Value = 0
            End If
            If ErgBilErgebnis.Text = "" Then
                ErgBilErgebnis.Value = 0
            End If
            If ErgBilErgebnisA.Text = "" Then
                ErgBilErgebnisA.Value = 0
            End If
            If GSEvorGewSt.Text = "" Then
                GSEvorGewSt.Value = 0
            End If
            If GewKorrektur.Text = "" Then
                GewKorrektur.Value = 0
            End If
            If HebesatzGSE.Text = "" Then
                HebesatzGSE.Value = 0
            End If
            ' BetGSE alone defaults to 100, not 0.
            If BetGSE.Text = "" Then
                BetGSE.Value = 100
            End If
            If Zinsvortrag.Text = "" Then
                Zinsvortrag.Value = 0
            End If
            If EBITDA_Vortrag.Text = "" Then
                EBITDA_Vortrag.Value = 0
            End If
        Catch
            TTs.Text = fehlertext
        End Try

    End Sub
    ''' <summary>
    ''' Makes exactly one of the two carryforwards editable: the interest carryforward when rb3 is
    ''' checked, otherwise the EBITDA carryforward. The locked one is zeroed so an old value cannot
    ''' flow into the interest-barrier calculation.
    ''' </summary>
    Private Sub radioauswahl()
        If rb3.Checked Then
            EBITDA_Vortrag.Value = 0
            Zinsvortrag.Enabled = True
            Zinsvortrag.ReadOnly = False
            EBITDA_Vortrag.Enabled = False
            EBITDA_Vortrag.ReadOnly = True

        Else
            Zinsvortrag.Value = 0
            Zinsvortrag.Enabled = False
            Zinsvortrag.ReadOnly = True
            EBITDA_Vortrag.Enabled = True
            EBITDA_Vortrag.ReadOnly = False

        End If
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Copies the last computed weighted rate without recomputing it, so it reflects the wage
        ' section as of its last focus change, then switches to the first tab.
        Hebesatz.Value = Hebesatzzerlegung.Value
        TabC.SelectedIndex = 0
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        ' Recomputes first so the copied total matches the current inputs.
        Hinzurechnen()
        Hinzu.Value = HinzuII.Value
        TabC.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' The reductions are recalculated before copying, as the add-backs are in Button2_Click.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        Kürzen()
        GesKürzung.Value = Kürzung.Value
        TabC.SelectedIndex = 0
    End Sub

  
End Class
