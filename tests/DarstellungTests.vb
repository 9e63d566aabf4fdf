''' <summary>
''' The views of combo5, the Bearbeiten menu and closing with the save question, through Form1 on a
''' display with a window manager (SendKeys reaches the focused field only there).
''' </summary>
Public Class DarstellungTests

    <Fact>
    Public Sub Ansichten_1_und_3_zeigen_Zeile_1_und_Ansicht_4_passt_ins_Raster()
        MitFormular(
            Sub(f)
                f.Jahresüberschuss.Value = 200000
                f.Gesgehalt.Value = 60000
                f.GesgehaltA.Value = 30000
                f.Beteiligung.Value = 50
                f.Hebesatz.Value = 400
                f.Berechnen.PerformClick()
                f.combo5.SelectedIndex = 1
                Assert.True(f.fg.Rows(1).Height > 0)
                Assert.Equal(Format(f.GSEFirma.Value, "#,##0.00"), CStr(f.fg(1, 2)))
                f.combo5.SelectedIndex = 3
                Assert.True(f.fg.Rows(1).Height > 0)
                Assert.Equal(Format(200000, "#,##0.00"), CStr(f.fg(1, 7)))
                f.combo5.SelectedIndex = 4
                Application.DoEvents()
                Assert.False(f.fg.HorizontalScroll.Visible)
            End Sub)
    End Sub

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
                SendKeys.Send("{ENTER}")
                Warten()
                Assert.False(f.nabzBA.Focused)
            End Sub)
    End Sub

    <Fact>
    Public Sub Schließen_fragt_nach_dem_Speichern()
        Dim Datei = Path.Combine(Path.GetTempPath(), "Personengesellschaften-" & Guid.NewGuid().ToString("N") & ".GWB")
        MitFormular(
            Sub(f)
                Feld(f, "datenänderung") = True
                DialogSchließen(Abbrechen:=True)
                f.Close()
                Assert.True(f.Visible)
                Feld(f, "Dateiname") = Datei
                DialogSchließen()
                f.Close()
                Assert.True(File.Exists(Datei))
                Assert.False(f.Visible)
            End Sub)
        File.Delete(Datei)
    End Sub

End Class
