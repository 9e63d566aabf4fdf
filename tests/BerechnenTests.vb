''' <summary>
''' Berechnen (tool bar) and the result grid fg, against figures worked out by hand. Every
''' case starts from neu: 2016, Grundtabelle, no church tax.
''' </summary>
Public Class BerechnenTests

    ''' <summary>
    ''' Formats an expected figure the way the grid cells are compared here: grouped thousands and
    ''' exactly two decimals under the current culture, so 8242.5 becomes "8,242.50" under an
    ''' English culture. Comparing strings rather than doubles also checks the grid's rounding.
    ''' </summary>
    Private Shared Function B(x As Double) As String
        Return Format(x, "#,##0.00")
    End Function

    ''' <summary>
    ''' Reads the grid cell at the given row and column through CStr, so it can be compared directly
    ''' with a string made by B.
    ''' </summary>
    Private Shared Function Zelle(f As Form1, Zeile As Integer, Spalte As Integer) As String
        Return CStr(f.fg(Zeile, Spalte))
    End Function

    ''' <summary>
    ''' Clicks the tool bar button as a user would, then pumps the message queue so work queued by
    ''' the click runs before any assertion. A run whose status text equals fehlertext fails at
    ''' once, before any figures are compared.
    ''' </summary>
    Private Shared Sub Rechnen(f As Form1)
        f.Berechnen.PerformClick()
        Application.DoEvents()
        Assert.NotEqual(fehlertext, f.TTs.Text)
    End Sub

    <Fact>
    Public Sub Fall_2016_über_die_Symbolleiste()
        ' Every input goes in through Value on the input boxes. Fields left unset keep whatever
        ' the form holds after neu.
        MitFormular(
            Sub(f)
                f.Jahresüberschuss.Value = 200000
                f.Gesgehalt.Value = 60000
                f.GesgehaltA.Value = 30000
                f.nabzBA.Value = 5000
                f.stfrErträge.Value = 2000
                f.GewStVz.Value = 10000
                f.Beteiligung.Value = 50
                f.Hinzu.Value = 10000
                f.GesKürzung.Value = 3000
                f.Hebesatz.Value = 400
                f.Gewverlustvortrag.Value = 20000
                f.SA.Value = 5000
                Rechnen(f)
                ' After a calculation the form is expected on tab index 7 with the view selector
                ' combo5 at index 0.
                Assert.Equal(7, f.TabC.SelectedIndex)
                Assert.Equal(0, f.combo5.SelectedIndex)
                Assert.True(f.fg.Visible)
                ' A row height of 0 hides a row in the current view. In view 0, row 41 must be
                ' shown and row 29 hidden.
                Assert.True(f.fg.Rows(41).Height > 0)
                Assert.Equal(0, f.fg.Rows(29).Height)
                ' View 3: 200,000 + 60,000 (Gehalt booked) + 5,000 - 2,000 + 10,000 (GewSt-Vz.) = 273,000;
                ' Restgewinn 273,000 - 60,000 = 213,000; 50 % = 106,500 + Gehalt 30,000 = 136,500.
                Assert.Equal(B(273000), Zelle(f, 12, 7))
                Assert.Equal(B(273000), Zelle(f, 28, 7))
                Assert.Equal(B(213000), Zelle(f, 32, 7))
                Assert.Equal(B(136500), Zelle(f, 37, 7))
                ' The share for the partner is also written back into GSEFirma as a Double, not
                ' only shown in the grid.
                Assert.Equal(136500.0, f.GSEFirma.Value)
                ' View 0: 273,000 + 10,000 - 3,000 = 280,000; less loss 20,000 = 260,000; less 24,500
                ' = 235,500 * 3.5 % = 8,242.50 * 400 % = 32,970; less Vz. 22,970; 50 %: 4,121.25, 16,485.
                Assert.Equal("= Gewerbesteuer", Zelle(f, 41, 4))
                Assert.Equal(B(280000), Zelle(f, 33, 5))
                Assert.Equal(B(260000), Zelle(f, 36, 5))
                Assert.Equal(B(235500), Zelle(f, 38, 5))
                Assert.Equal(B(8242.5), Zelle(f, 39, 5))
                Assert.Equal(B(32970), Zelle(f, 41, 5))
                Assert.Equal(B(22970), Zelle(f, 43, 5))
                Assert.Equal(B(0), Zelle(f, 44, 5))
                Assert.Equal(B(4121.25), Zelle(f, 45, 5))
                Assert.Equal(16485.0, f.antGewSteuFirma.Value)
                ' Views 1 and 2: zvE 136,500 - 5,000 = 131,500; 0.42 * 131,500 - 8,394.14 = 46,835;
                ' § 35: 3.8 * 4,121.25 = 15,660.75 (under 16,485); ESt 31,174.25; Soli 5.5 % =
                ' 1,714.58; total 32,888.83.
                Assert.Equal(13, CInt(Feld(f, "LetzteZeileAnsicht1")))
                Assert.Equal(28, CInt(Feld(f, "LetzteZeileAnsicht2")))
                Assert.Equal(B(131500), Zelle(f, 12, 2))
                Assert.Equal(B(46835), Zelle(f, 20, 2))
                Assert.Equal(B(15660.75), Zelle(f, 23, 2))
                Assert.Equal(B(31174.25), Zelle(f, 24, 2))
                Assert.Equal(B(1714.58), Zelle(f, 26, 2))
                Assert.Equal(B(32888.83), Zelle(f, 28, 2))
                ' View 4: no capital income, both variants alike.
                Assert.Equal(B(32888.83), Zelle(f, 79, 3))
                Assert.Equal(B(0), Zelle(f, 79, 4))
            End Sub)
    End Sub

    <Fact>
    Public Sub Vor_2008_Gewerbesteuer_als_Aufwand_Staffel_und_Faktor_1_8()
        MitFormular(
            Sub(f)
                ' Index 3 of combo1 is the year this test treats as before 2008. The large
                ' interest expense is there only to show that nothing is added back for it.
                f.combo1.SelectedIndex = 3
                f.Jahresüberschuss.Value = 100000
                f.Hebesatz.Value = 400
                f.Beteiligung.Value = 100
                f.Zinsaufwand.Value = 5000000
                Rechnen(f)
                ' No Zinsschranke before 2008.
                Assert.Equal(B(0), Zelle(f, 14, 7))
                Assert.Equal(B(0), Zelle(f, 26, 7))
                ' 100,000 - 8,580 = 91,420 -> 91,400 - 24,500 = 66,900: 1,200 on 48,000 + 5 % of
                ' 18,900 = 2,145; * 400 % = 8,580, which is the tax taken off.
                Assert.Equal(B(8580), Zelle(f, 34, 5))
                Assert.Equal(B(91400), Zelle(f, 36, 5))
                Assert.Equal(B(2145), Zelle(f, 39, 5))
                Assert.Equal(B(8580), Zelle(f, 29, 7))
                Assert.Equal(B(91420), Zelle(f, 37, 7))
                ' 2007 tariff: 0.42 * 91,420 - 7,914 = 30,482; § 35: 1.8 * 2,145 = 3,861; ESt 26,621;
                ' Soli 1,464.15; total 28,085.15.
                Assert.Equal(B(30482), Zelle(f, 20, 2))
                Assert.Equal(B(3861), Zelle(f, 23, 2))
                Assert.Equal(B(28085.15), Zelle(f, 28, 2))
            End Sub)
    End Sub

    <Fact>
    Public Sub Zinsschranke_über_der_Freigrenze()
        MitFormular(
            Sub(f)
                f.Jahresüberschuss.Value = 1000000
                f.Zinsaufwand.Value = 5000000
                f.Zinsertrag.Value = 500000
                f.Afa.Value = 1000000
                f.Zinsvortrag.Value = 1000000
                f.Beteiligung.Value = 100
                Rechnen(f)
                ' Netto 5,000,000 + 1,000,000 - 500,000 = 5,500,000 >= 3,000,000; EBITDA 1,000,000 +
                ' 5,000,000 - 500,000 + 1,000,000 = 6,500,000, 30 % = 1,950,000; deductible
                ' min(6,000,000; 500,000 + 1,950,000) = 2,450,000; not deductible 3,550,000.
                Assert.Equal(B(5500000), Zelle(f, 17, 7))
                Assert.Equal(B(3000000), Zelle(f, 18, 7))
                Assert.Equal(B(1950000), Zelle(f, 22, 7))
                Assert.Equal(B(2450000), Zelle(f, 23, 7))
                Assert.Equal(B(0), Zelle(f, 25, 7))
                Assert.Equal("+ nicht abziehbare Zinsen", Zelle(f, 26, 6))
                Assert.Equal(B(3550000), Zelle(f, 26, 7))
                Assert.Equal(3550000.0, CDbl(Feld(f, "zinsschranke")))
                ' 1,000,000 + 3,550,000 - 1,000,000 (Vortrag used) = 3,550,000.
                Assert.Equal(B(3550000), Zelle(f, 28, 7))
                ' Switching the view with combo5 only changes which rows are shown, without a
                ' recalculation. View 3 shows row 26 and hides row 38.
                f.combo5.SelectedIndex = 3
                Assert.True(f.fg.Rows(26).Height > 0)
                Assert.Equal(0, f.fg.Rows(38).Height)
                ' 2008 checks the EBITDA-Vortrag; a year before 2008 goes back to the Zinsvortrag.
                f.combo1.SelectedIndex = 4
                f.combo1.SelectedIndex = 3
                Assert.True(f.rb3.Checked)
            End Sub)
    End Sub

    <Fact>
    Public Sub Verlustvortrag_gegen_Verlustrücktrag()
        MitFormular(
            Sub(f)
                ' Only Nübrige and EstVerlustvortrag are set, so the Summe equals 3,000,000.
                f.combo1.SelectedIndex = 8
                f.Nübrige.Value = 3000000
                f.EstVerlustvortrag.Value = 2500000
                Rechnen(f)
                ' Vortrag: 1,000,000 + 60 % of 2,000,000 = 2,200,000; zvE 800,000; 300,000 left.
                Assert.Equal("- Verlustvortrag", Zelle(f, 10, 1))
                Assert.Equal(B(2200000), Zelle(f, 10, 2))
                Assert.Equal(B(800000), Zelle(f, 12, 2))
                Assert.Equal(B(300000), Zelle(f, 13, 2))
                Assert.Equal(2200000.0, CDbl(Feld(f, "Nutzbarer_ESt_Verlustvortrag")))
                ' Rücktrag 2012: at most 511,500; zvE 2,488,500; 1,988,500 not used.
                f.Combo11.SelectedIndex = 1
                Rechnen(f)
                Assert.Equal("- Verlustrücktrag", Zelle(f, 10, 1))
                Assert.Equal(B(511500), Zelle(f, 10, 2))
                Assert.Equal(B(2488500), Zelle(f, 12, 2))
                Assert.Equal("nicht ausgeglichener Verlustrücktrag", Zelle(f, 13, 1))
                Assert.Equal(B(1988500), Zelle(f, 13, 2))
                Assert.Equal(511500.0, CDbl(Feld(f, "MaxVerlustrücktrag")))
                ' A negative Summe uses nothing and adds to the Vortrag: 50,000 + 100,000.
                f.Combo11.SelectedIndex = 0
                f.Nübrige.Value = -100000
                f.EstVerlustvortrag.Value = 50000
                Rechnen(f)
                Assert.Equal(B(0), Zelle(f, 10, 2))
                Assert.Equal(B(0), Zelle(f, 12, 2))
                Assert.Equal(B(150000), Zelle(f, 13, 2))
            End Sub)
    End Sub

    <Fact>
    Public Sub Splittingtabelle_verdoppelt_Tarif_Freigrenze_und_Pauschbetrag()
        MitFormular(
            Sub(f)
                ' Index 1 of combo2 selects the Splittingtabelle, which doubles the tariff, the
                ' Soli Freigrenze and the Pauschbetrag, as the test name states.
                f.combo2.SelectedIndex = 1
                f.Nübrige.Value = 29000
                f.Zinsenübrige.Value = 2000
                Rechnen(f)
                ' 2 * tariff(14,500) = 2 * 1,153 = 2,306; Soli min(126.83; 20 % of (2,306 - 1,944))
                ' = 72.40 plus 5.5 % of the Abgeltungsteuer: (2,000 - 1,602) / 4 = 99.50 -> 5.47.
                Assert.Equal(B(398), Zelle(f, 71, 2))
                Assert.Equal(B(2306), Zelle(f, 20, 2))
                Assert.Equal(B(99.5), Zelle(f, 25, 2))
                Assert.Equal(B(77.87), Zelle(f, 26, 2))
                Assert.Equal(B(2483.37), Zelle(f, 28, 2))
            End Sub)
    End Sub

    <Fact>
    Public Sub Kirchensteuer_mit_und_ohne_Kappung()
        MitFormular(
            Sub(f)
                f.Nübrige.Value = 1000000
                f.Zinsenübrige.Value = 10801
                ' Index 2 of combo3 and combo4 selects the church tax setting with Kappung, as the
                ' test name states. Row 28 traces 433,972 + 2,444.99 + 24,002.93 + 30,220.05 =
                ' 490,639.97.
                f.combo3.SelectedIndex = 2
                f.combo4.SelectedIndex = 2
                Rechnen(f)
                ' ESt 0.45 * 1,000,000 - 16,027.52 = 433,972; 9 % = 39,057.48, capped at 3 % of
                ' 1,000,000 = 30,000; Abgeltung 10,000 / 4.09 = 2,444.99, church 9 % of it 220.05.
                ' Soli 23,868.46 + 134.47 = 24,002.93.
                Assert.Equal(B(2444.99), Zelle(f, 25, 2))
                Assert.Equal(B(24002.93), Zelle(f, 26, 2))
                Assert.Equal(B(30220.05), Zelle(f, 27, 2))
                Assert.Equal(B(490639.97), Zelle(f, 28, 2))
                ' Index 0 of combo4 is the setting without Kappung, so row 27 becomes the full 9
                ' %: 39,057.48 + 220.05 = 39,277.53.
                f.combo4.SelectedIndex = 0
                Rechnen(f)
                Assert.Equal(B(39277.53), Zelle(f, 27, 2))
            End Sub)
    End Sub

    <Fact>
    Public Sub Progressionsvorbehalt()
        MitFormular(
            Sub(f)
                f.Nübrige.Value = 50000
                f.Progeinkommen.Value = 10000
                Rechnen(f)
                ' tariff(60,000) = 16,805 = 28.0083 %; on 50,000: 14,004 (without: 12,636).
                Assert.Equal(B(10000), Zelle(f, 18, 2))
                ' The rate is shown rounded to two decimals, 28.0083 to 28.01. The tax in row 20
                ' uses the unrounded rate: 50,000 × 28.0083 % = 14,004.17, shown as 14,004.
                Assert.Equal(B(28.01), Zelle(f, 19, 2))
                Assert.Equal(B(14004), Zelle(f, 20, 2))
            End Sub)
    End Sub

    <Fact>
    Public Sub Paragraph_34a_Thesaurierung_und_Nachversteuerung()
        MitFormular(
            Sub(f)
                ' Row 17 is LuF less the retained part: 150,000 − 50,000 = 100,000. Row 24 sums
                ' 33,605 + 14,125 + 2,500 = 50,230, and 5.5 % of that is 2,762.65.
                f.LuF.Value = 150000
                f.ThesRücklage.Value = 50000
                f.Nachversteuerungsbetrag.Value = 10000
                Rechnen(f)
                ' tariff(100,000) = 33,605; 28.25 % of 50,000 = 14,125; 25 % of 10,000 = 2,500;
                ' ESt 50,230; Soli 2,762.65.
                Assert.Equal(B(50000), Zelle(f, 16, 2))
                Assert.Equal(B(100000), Zelle(f, 17, 2))
                Assert.Equal(B(33605), Zelle(f, 20, 2))
                Assert.Equal(B(14125), Zelle(f, 21, 2))
                Assert.Equal(B(2500), Zelle(f, 22, 2))
                Assert.Equal(B(50230), Zelle(f, 24, 2))
                Assert.Equal(B(2762.65), Zelle(f, 26, 2))
            End Sub)
    End Sub

    <Fact>
    Public Sub Günstigerprüfung_wählt_den_Tarif()
        MitFormular(
            Sub(f)
                ' The capital income after the single Pauschbetrag is 5,801 − 801 = 5,000. Variant
                ' B adds it to Nübrige for zvE 10,000. Column 4 is B less A: 206 − 1,318.75 =
                ' −1,112.75, so B is cheaper.
                f.Nübrige.Value = 5000
                f.Zinsenübrige.Value = 5801
                Rechnen(f)
                ' A: 5,000 at 25 % = 1,250 + Soli 68.75 = 1,318.75. B: zvE 10,000, tariff 206, no Soli.
                Assert.Equal("Günstigerprüfung", Zelle(f, 70, 1))
                Assert.Equal(B(1318.75), Zelle(f, 79, 2))
                Assert.Equal(B(206), Zelle(f, 79, 3))
                Assert.Equal(B(-1112.75), Zelle(f, 79, 4))
                ' Views 1 and 2 show variant B.
                Assert.Equal(B(5000), Zelle(f, 6, 2))
                Assert.Equal(B(10000), Zelle(f, 12, 2))
                Assert.Equal(B(0), Zelle(f, 25, 2))
                Assert.Equal(B(206), Zelle(f, 28, 2))
            End Sub)
    End Sub

    <Fact>
    Public Sub Leeres_Feld_wird_0()
        MitFormular(
            Sub(f)
                ' Clearing a field is expected to count as 0. After the run, Value must read back
                ' as the Double 0, not Nothing.
                f.Jahresüberschuss.Value = Nothing
                f.Hebesatz.Value = Nothing
                Rechnen(f)
                Assert.Equal(0.0, f.Jahresüberschuss.Value)
                Assert.Equal(B(0), Zelle(f, 1, 7))
                Assert.Equal(B(0), Zelle(f, 41, 5))
                Assert.Equal(7, f.TabC.SelectedIndex)
            End Sub)
    End Sub

    <Fact>
    Public Sub Ansichten_1_und_3_zeigen_Zeile_1_und_Ansicht_4_passt_ins_Raster()
        MitFormular(
            Sub(f)
                f.Jahresüberschuss.Value = 200000
                f.Gesgehalt.Value = 60000
                f.GesgehaltA.Value = 30000
                f.Beteiligung.Value = 50
                f.Hebesatz.Value = 400
                Rechnen(f)
                ' View 1 must show row 1 with GSEFirma in the same format as B.
                f.combo5.SelectedIndex = 1
                Assert.True(f.fg.Rows(1).Height > 0)
                Assert.Equal(B(f.GSEFirma.Value), Zelle(f, 1, 2))
                f.combo5.SelectedIndex = 3
                Assert.True(f.fg.Rows(1).Height > 0)
                Assert.Equal(B(200000), Zelle(f, 1, 7))
                ' DoEvents lets the grid lay out view 4 before the test checks that no horizontal
                ' scroll bar is needed.
                f.combo5.SelectedIndex = 4
                Application.DoEvents()
                Assert.False(f.fg.HorizontalScroll.Visible)
            End Sub)
    End Sub

End Class
