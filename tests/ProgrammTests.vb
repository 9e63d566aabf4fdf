''' <summary>
''' The program's jobs through Form1 as the program joins them: start, Neu, save and open,
''' closing, Bearbeiten, Zerlegung, Hinzurechnung, the other businesses' trade tax, print preview
''' and the exports. Bearbeiten needs a window manager: SendKeys reaches the focused field only there.
''' </summary>
Public Class ProgrammTests

    ''' <summary>
    ''' Builds a path in the temp folder from a new GUID in "N" form (32 hex digits, no dashes), so
    ''' no two tests and no two runs share a file; with an empty Endung the path is used as a folder
    ''' instead.
    ''' </summary>
    Private Shared Function Temporär(Endung As String) As String
        Return Path.Combine(Path.GetTempPath(), "Personengesellschaften-" & Guid.NewGuid().ToString("N") & Endung)
    End Function

    <Fact>
    Public Sub Start_zeigt_acht_Register_Titel_und_Testversion()
        MitFormular(
            Sub(f)
                Dim Register = f.TabC.TabPages.Cast(Of TabPage)().Select(Function(t) t.Text).ToArray()
                ' The eight tab texts in their index order; later tests rely on this order: index
                ' 3 is § 8, index 4 is § 9, index 5 is Zerlegung, index 6 is Einkommensteuer and
                ' index 7 is Ergebnis.
                Assert.Equal({"Grunddaten", "Steuerkorrektur", "Zinsschranke", "§ 8 GewStG", "§ 9 GewStG", "Zerlegung", "Einkommensteuer", "Ergebnis"}, Register)
                Assert.Equal("Personengesellschaften * steuerprogramm.example", f.Text)
                Assert.Equal("Testversion", f.ToolStripStatusLabel1.Text)
                Assert.Equal("2016", f.combo1.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Neu_setzt_die_Eingaben_zurück()
        MitFormular(
            Sub(f)
                f.combo1.SelectedIndex = 3
                f.Jahresüberschuss.Value = 5000
                f.BetGSE.Value = 40
                f.ToolStripButtonNeu.PerformClick()
                ' Neu puts combo1 back on index 12, the same entry that shows "2016" at start.
                Assert.Equal(12, f.combo1.SelectedIndex)
                Assert.Equal(0.0, CDbl(f.Jahresüberschuss.Value))
                Assert.Equal(100.0, CDbl(f.BetGSE.Value))
                Assert.Equal(1, f.combo6.SelectedIndex)
            End Sub)
    End Sub

    <Fact>
    Public Sub Speichern_unter_und_Öffnen_geben_die_Eingaben_zurück()
        Dim Datei = Temporär(".GWB")
        MitFormular(
            Sub(f)
                f.combo1.SelectedIndex = 5
                f.Jahresüberschuss.Value = 123456.5
                f.Hebesatz.Value = 410
                f.combo2.SelectedIndex = 1
                f.SaveFileDialog1.FileName = Datei
                ' The timer is armed before the click because the click does not return until its
                ' modal dialog closes; the tick, run by this thread's message loop, accepts the
                ' save dialog with the preset FileName.
                DialogSchließen()
                f.SpeichernUnterToolStripMenuItem.PerformClick()
                Assert.True(File.Exists(Datei))
                Assert.False(CBool(Feld(f, "datenänderung")))

                ' Neu first, so the values checked after opening can only have come from the file.
                f.ToolStripButtonNeu.PerformClick()
                f.OpenFileDialog1.FileName = Datei
                DialogSchließen()
                f.ÖffnenToolStripMenuItem.PerformClick()
                Assert.Equal(5, f.combo1.SelectedIndex)
                Assert.Equal(123456.5, CDbl(f.Jahresüberschuss.Value))
                Assert.Equal(410.0, CDbl(f.Hebesatz.Value))
                Assert.Equal(1, f.combo2.SelectedIndex)
                Assert.EndsWith(Datei, f.Text)
            End Sub)
        File.Delete(Datei)
    End Sub

    <Fact>
    Public Sub Schließen_fragt_nach_dem_Speichern()
        Dim Datei = Temporär(".GWB")
        MitFormular(
            Sub(f)
                Feld(f, "datenänderung") = True
                ' Cancel on the question about saving must keep the form open.
                DialogSchließen(Abbrechen:=True)
                f.Close()
                Assert.True(f.Visible)
                ' A write that fails keeps the window open: to a known file, and after the save dialog.
                Dim Unschreibbar = Path.Combine(Path.GetTempPath(), New String("x"c, 300) & ".GWB")
                ' Dateiname is the form's private field for the known file; this path has a
                ' 300-character file name.
                Feld(f, "Dateiname") = Unschreibbar
                DialogSchließen()
                f.Close()
                Assert.True(f.Visible)
                ' A save that goes through lets the next close go ahead again.
                Feld(f, "Dateiname") = Datei
                f.ToolStripButtonSpeichern.PerformClick()
                ' With no known file the next close has to go through the save dialog: two
                ' dialogs, the question and then the file dialog, into whose name box the same
                ' long name is typed.
                Feld(f, "Dateiname") = ""
                Feld(f, "datenänderung") = True
                DialogSchließen(Anzahl:=2, Name:=Unschreibbar)
                f.Close()
                Assert.True(f.Visible)
                File.Delete(Datei)
                ' With a known, writable file, accepting the question saves and closes. The file
                ' was deleted just before, so its existing again shows that this close wrote it.
                Feld(f, "Dateiname") = Datei
                DialogSchließen()
                f.Close()
                Assert.True(File.Exists(Datei))
                Assert.False(f.Visible)
            End Sub)
        File.Delete(Datei)
    End Sub

    <Fact>
    Public Sub Änderung_der_Land_und_Forstwirtschaft_wird_bemerkt_und_blendet_das_Ergebnis_aus()
        MitFormular(
            Sub(f)
                ' The form is activated first so that the Focus calls below really move the focus.
                f.Activate()
                f.Berechnen.PerformClick()
                ' LuF is on tab 6 (Einkommensteuer). The result grid fg is then checked on tab 7
                ' (Ergebnis) after Berechnen has run.
                f.TabC.SelectedIndex = 6
                Application.DoEvents()
                f.LuF.Focus()
                f.LuF.Text = "15000"
                ' Moving the focus away from LuF, with DoEvents, lets the form handle the edit
                ' before the flag is read.
                f.SA.Focus()
                Application.DoEvents()
                Assert.True(CBool(Feld(f, "datenänderung")))
                f.TabC.SelectedIndex = 7
                Application.DoEvents()
                Assert.False(f.fg.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub Änderung_der_Beteiligung_weiterer_Gewerbebetriebe_wird_am_eigenen_alten_Wert_gemessen()
        MitFormular(
            Sub(f)
                f.Activate()
                f.TabC.SelectedIndex = 6
                Application.DoEvents()
                f.LuF.Focus()
                f.BetGSE.Focus()
                ' BetGSE is given the text of the field focused just before it. The flag can then
                ' only be set if the new text is compared with BetGSE's own earlier value.
                f.BetGSE.Text = f.LuF.Text
                f.SA.Focus()
                Application.DoEvents()
                Assert.True(CBool(Feld(f, "datenänderung")))
            End Sub)
    End Sub

    ''' <summary>
    ''' About 400 ms in all, 20 sleeps of 20 ms with DoEvents in between, so clipboard and SendKeys
    ''' messages are handled on this thread before the next check.
    ''' </summary>
    Private Shared Sub Warten()
        For i = 1 To 20
            Threading.Thread.Sleep(20)
            Application.DoEvents()
        Next
    End Sub

    <Fact>
    Public Sub Bearbeiten_kopiert_und_fügt_ein_und_Enter_geht_zum_nächsten_Feld()
        MitFormular(
            Sub(f)
                f.Activate()
                f.Jahresüberschuss.Text = "12345"
                f.Jahresüberschuss.Focus()
                f.KopierenToolStripMenuItem.PerformClick()
                Warten()
                f.nabzBA.Focus()
                f.EinfügenToolStripMenuItem.PerformClick()
                Warten()
                Assert.Equal("12345", f.nabzBA.Text)
                ' SendKeys goes to whichever control has the focus, here nabzBA; after Enter the
                ' focus must have moved on.
                SendKeys.Send("{ENTER}")
                Warten()
                Assert.False(f.nabzBA.Focused)
            End Sub)
    End Sub

    <Fact>
    Public Sub Zerlegung_rundet_die_Arbeitslöhne_und_Button1_übernimmt_den_Hebesatz()
        MitFormular(
            Sub(f)
                f.TabC.SelectedIndex = 5
                ' Wages are cut to full thousands: 30,500 becomes 30,000 and 10,999 becomes
                ' 10,000. The shares are then 30,000 / 40,000 = 75 % and 25 %.
                f.AL1.Value = 30500
                f.HS1.Value = 400
                f.AL2.Value = 10999
                f.HS2.Value = 300
                ' Under 1,000 after rounding: drops out of the split.
                f.AL3.Value = 999
                f.HS3.Value = 500
                ' Moving the focus from AL1 to AL2, then DoEvents, lets the form process the
                ' entries before the asserts.
                f.AL1.Focus()
                f.AL2.Focus()
                Application.DoEvents()
                Assert.Equal(30000.0, CDbl(f.AL1.Value))
                Assert.Equal(75.0, CDbl(f.Proz1.Value))
                Assert.Equal(0.0, CDbl(f.Proz3.Value))
                ' Button1 takes over the weighted rate 400 × 75 % + 300 × 25 % = 375 and returns
                ' to tab 0.
                f.Button1.PerformClick()
                Assert.Equal(375.0, CDbl(f.Hebesatz.Value))
                Assert.Equal(0, f.TabC.SelectedIndex)
            End Sub)
    End Sub

    <Fact>
    Public Sub Hinzurechnung_über_dem_Freibetrag_und_Button2()
        MitFormular(
            Sub(f)
                f.TabC.SelectedIndex = 3
                ' 2016: 180,000 in full, less 100,000 Freibetrag, a quarter of 80,000; plus H8E.
                f.H1.Value = 180000
                f.H8E.Value = 1000
                ' Button2 writes both results to the Grunddaten fields and goes back to tab 0.
                f.Button2.PerformClick()
                Assert.Equal(20000.0, CDbl(f.HinzuI.Value))
                Assert.Equal(21000.0, CDbl(f.Hinzu.Value))
                Assert.Equal(0, f.TabC.SelectedIndex)
            End Sub)
    End Sub

    <Fact>
    Public Sub GSEBerechnen_vor_und_ab_2008()
        MitFormular(
            Sub(f)
                f.GSEvorGewSt.Value = 100000
                f.HebesatzGSE.Value = 400
                f.BetGSE.Value = 25
                ' 2007: the tax is its own expense: Ertrag 91,420 -> 91,400, less 24,500 = 66,900;
                ' Staffel 1,200 on 48,000 + 5 % of 18,900 = 2,145; tax 8,580.
                f.combo1.SelectedIndex = 3
                ' GSE is 25 % of 100,000 less the tax 8,580 (2,145 × 400 %), that is 25 % of
                ' 91,420. The Messbetrag is 25 % of 2,145 and the share of the tax 25 % of 8,580.
                Assert.Equal(22855.0, CDbl(f.GSE.Value))
                Assert.Equal(536.25, CDbl(f.GSEMessbetrag.Value))
                Assert.Equal(2145.0, CDbl(f.antGewSteu.Value))
                ' 2016: 75,500 * 3.5 % = 2,642.50, tax 10,570; the share of the profit before tax.
                f.combo1.SelectedIndex = 12
                Assert.Equal(25000.0, CDbl(f.GSE.Value))
                Assert.Equal(2642.5, CDbl(f.antGewSteu.Value))
            End Sub)
    End Sub

    <Fact>
    Public Sub Drucken_zeigt_die_Seiten_in_der_Vorschau()
        MitFormular(
            Sub(f)
                ' The cell gives the grid something to print; every page the preview renders
                ' raises PrintPage once.
                f.fg(30, 4) = "Gewerbesteuer"
                Dim Seiten = 0
                AddHandler f.fg.PrintParameters.PrintDocument.PrintPage, Sub(s, e) Seiten += 1
                DialogSchließen()
                f.ToolStripButtonDrucken.PerformClick()
                Assert.True(Seiten > 0)
                Assert.Equal("Personengesellschaften", f.fg.PrintParameters.PrintDocument.DocumentName)
            End Sub)
    End Sub

    <Fact>
    Public Sub PDF_und_Excel_schreiben_das_Ergebnis()
        Dim Ordner = Temporär("")
        Directory.CreateDirectory(Ordner)
        ' appdatapath is shared state read by the PDF export, so it is restored after the form's
        ' thread has ended.
        Dim Vorher = appdatapath
        MitFormular(
            Sub(f)
                f.fg(30, 4) = "Gewerbesteuer"
                f.fg(30, 5) = Format(1234.5, "#,##0.00")
                appdatapath = Ordner
                Excel_Speicherort = Path.Combine(Ordner, "Ergebnis.xls")
                f.ToolStripPDF.PerformClick()
                f.ToolStripExcel.PerformClick()
            End Sub)
        appdatapath = Vorher
        Dim Pdf = File.ReadAllBytes(Path.Combine(Ordner, "Personengesellschaften.pdf"))
        Assert.Equal("%PDF", Text.Encoding.ASCII.GetString(Pdf, 0, 4))
        Using Datei = File.OpenRead(Path.Combine(Ordner, "Ergebnis.xls"))
            Dim Blatt = New NPOI.HSSF.UserModel.HSSFWorkbook(Datei).GetSheetAt(0)
            Dim Zeile = Enumerable.Range(0, Blatt.LastRowNum + 1).Select(Function(i) Blatt.GetRow(i)).First(Function(r) r IsNot Nothing AndAlso r.Cells.Any(Function(c) c.ToString() = "Gewerbesteuer"))
            ' The formatted text must reach the sheet as the number 1234.5, not as a string.
            Assert.Contains(Zeile.Cells, Function(c) c.CellType = NPOI.SS.UserModel.CellType.Numeric AndAlso c.NumericCellValue = 1234.5)
            ' The three header parts are joined, so the name may stand in any one of them while
            ' the others are empty.
            Assert.Equal("Personengesellschaften", Blatt.Header.Center & Blatt.Header.Left & Blatt.Header.Right)
        End Using
        Directory.Delete(Ordner, True)
    End Sub

End Class
