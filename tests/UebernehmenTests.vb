''' <summary>Button3 "übernehmen", a combo change from index 0, and the help file.</summary>
Public Class UebernehmenTests

    <Fact>
    Public Sub Button3_übernimmt_die_Kürzung()
        MitFormular(
            Sub(f)
                f.TabC.SelectedIndex = 4
                ' K1 converted at 1.68 %: 1,680; K2E as entered.
                f.K1.Value = 100000
                f.K2E.Value = 500
                f.Button3.PerformClick()
                Assert.Equal(2180.0, CDbl(f.GesKürzung.Value))
                Assert.Equal(0, f.TabC.SelectedIndex)
            End Sub)
    End Sub

    <Fact>
    Public Sub Comboänderung_von_Index_0_gilt_als_Datenänderung()
        MitFormular(
            Sub(f)
                f.TabC.SelectedIndex = 6
                Application.DoEvents()
                f.combo2.Focus()
                ' combo2 moves from index 0 to 1; leaving it for combo3, then DoEvents, lets the
                ' form register the change.
                f.combo2.SelectedIndex = 1
                f.combo3.Focus()
                Application.DoEvents()
                Assert.True(CBool(Feld(f, "datenänderung")))
            End Sub)
    End Sub

    <Fact>
    Public Sub Build_legt_die_Hilfedatei_neben_das_Programm()
        ' CodeBase is a file URI; LocalPath turns it into a folder path for the check below.
        Dim Programmordner = Path.GetDirectoryName(New Uri(GetType(Form1).Assembly.CodeBase).LocalPath)
        MitFormular(Sub(f) Assert.EndsWith("\Firmensteuern.chm", f.HelpProvider1.HelpNamespace))
        Assert.True(File.Exists(Path.Combine(Programmordner, "Firmensteuern.chm")))
    End Sub

End Class
