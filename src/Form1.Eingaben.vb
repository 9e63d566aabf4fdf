' Manages the form's inputs. neu puts every input back to its start value, and Eingabedaten copies
' the current inputs into column 2 of EG, one fixed row per field. A year change in combo1
' relabels, enables or locks fields and then calls GSEBerechnen. A click on a tab runs that tab's
' routine, and printing runs Druckformatierung and then drucken. Most handlers catch every
' exception and show fehlertext in TTs; drucken shows a message box instead.
Option Explicit On
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Imports C1.C1Pdf
Imports Microsoft.VisualBasic
Imports System.Math
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs only when rb3 or rb4 is clicked, not when Checked is set in code. Any switch of the
    ''' option counts as a data change, so datenänderung is set and fg and combo5 are hidden.
    ''' </summary>
    Private Sub radiobutton_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb3.Click, rb4.Click

        radioauswahl()
        datenänderung = True
        fg.Visible = False
        combo5.Visible = False


    End Sub



    ''' <summary>
    ''' Resets every input to its start value. Setting rb3.Checked in code does not raise Click, so
    ''' radiobutton_click does not run here and datenänderung stays False after the reset.
    ''' </summary>
    Private Sub neu()
        GroupBox1.Focus()

        Me.Text = "Personengesellschaften" + Programmname
        datenänderung = False
        Dateiname = ""
        Try
            OpenFileDialog1.FileName = ""
            ' Setting SelectedIndex raises SelectedIndexChanged when the index actually changes.
            ' Combo1_SelectedIndexChanged then runs here, may check rb4 and calls GSEBerechnen
            ' while the later inputs still hold their old values. If combo1 is already at index
            ' 12, nothing is raised.
            combo1.SelectedIndex = 12
            Jahresüberschuss.Value = 0
            Gesgehalt.Value = 0
            GesMiete.Value = 0
            GesZinsen.Value = 0
            nabzBA.Value = 0
            stfrErträge.Value = 0
            Bilanzkorrektur.Value = 0
            Hinzu.Value = 0
            GesKürzung.Value = 0
            Gewverlustvortrag.Value = 0
            Hebesatz.Value = 0
            GewStVz.Value = 0
            GewStbis2007.Value = 0
            GewStab2008.Value = 0
            Zinsertrag.Value = 0
            Zinsaufwand.Value = 0
            Afa.Value = 0
            H1.Value = 0
            H2.Value = 0
            H3.Value = 0
            H4.Value = 0
            H5.Value = 0
            H6.Value = 0
            H7.Value = 0
            H8E.Value = 0
            sonstigeHinzu.Value = 0
            K1.Value = 0
            K1E.Value = 0
            K2E.Value = 0
            K3E.Value = 0
            K4E.Value = 0
            K5.Value = 0
            K5E.Value = 0
            K7E.Value = 0
            K8E.Value = 0
            HS1.Value = 0
            HS2.Value = 0
            HS3.Value = 0
            HS4.Value = 0
            HS5.Value = 0
            AL1.Value = 0
            AL2.Value = 0
            AL3.Value = 0
            AL4.Value = 0
            AL5.Value = 0
            VZ1.Value = 0
            VZ2.Value = 0
            VZ3.Value = 0
            VZ4.Value = 0
            VZ5.Value = 0
            GSE.Value = 0
            GSEMessbetrag.Value = 0
            SArbeit.Value = 0
            LuF.Value = 0
            ThesRücklage.Value = 0
            Nachversteuerungsbetrag.Value = 0
            DivÜbrige.Value = 0
            WKDiv.Value = 0
            übrigeKSO.Value = 0
            WKübrigeKSO.Value = 0
            VuVübrige.Value = 0
            sonstigeEinkünfte.Value = 0
            SA.Value = 0
            combo2.SelectedIndex = 0
            combo3.SelectedIndex = 0
            EstVerlustvortrag.Value = 0
            Nübrige.Value = 0
            combo4.SelectedIndex = 0
            HinzuII.Value = 0
            Proz1.Value = 0
            Proz2.Value = 0
            Proz3.Value = 0
            Proz4.Value = 0
            Proz5.Value = 0
            Proz6.Value = 0
            AL6.Value = 0
            VZ6.Value = 0
            Hebesatzzerlegung.Value = 0
            K5E.Value = 0
            KorrSteuern.Value = 0
            antGewSteu.Value = 0
            Zinsenübrige.Value = 0
            WKübrigeZinsen.Value = 0
            Progeinkommen.Value = 0
            Beteiligung.Value = 0
            GesgehaltA.Value = 0
            GesMieteA.Value = 0
            GesZinsenA.Value = 0
            Gesübrige.Value = 0
            GesübrigeA.Value = 0
            SonderErgebnis.Value = 0
            SonderergebnisA.Value = 0
            ErgBilErgebnis.Value = 0
            ErgBilErgebnisA.Value = 0
            GSEFirma.Value = 0
            GSEMessbetrag.Value = 0
            GesmessbetragFirma.Value = 0
            antGewSteuFirma.Value = 0
            ' combo6 to combo9 start at index 1, while combo10 and Combo11 start at 0.
            ' Eingabedaten stores these indexes in rows 89 to 93 and 102.
            combo6.SelectedIndex = 1
            combo7.SelectedIndex = 1
            combo8.SelectedIndex = 1
            combo9.SelectedIndex = 1
            combo10.SelectedIndex = 0
            Combo11.SelectedIndex = 0
            GSEvorGewSt.Value = 0
            GewKorrektur.Value = 0
            HebesatzGSE.Value = 0
            ' BetGSE is the only numeric input reset to 100 rather than 0.
            BetGSE.Value = 100
            Zinsvortrag.Value = 0
            EBITDA_Vortrag.Value = 0

            ' This comes after combo1, so an rb4 selection made by the year handler does not
            ' survive the reset. The next line calls radioauswahl itself in place of
            ' radiobutton_click.
            rb3.Checked = True

            radioauswahl()
            TTs.Text = ""

            fg.Visible = False
            combo5.Visible = False

            ' Setting SelectedIndex in code does not raise TabC.Click, so tabc_click runs no tab
            ' routine for this switch.
            TabC.SelectedIndex = 0

        Catch
            ' An exception skips every later reset, including the tab switch. TTs then holds
            ' fehlertext; on success it stays empty.
            TTs.Text = fehlertext
        End Try
        ' These lines repeat outside the Try so that fg and combo5 end hidden even when a reset
        ' above threw first.
        fg.Visible = False
        combo5.Visible = False


    End Sub

    
    ''' <summary>
    ''' Combo boxes are stored by SelectedIndex, not text, so row 1 holds 12 after neu. Rows 24, 69,
    ''' 74, 81 and 82 are not written. Proz1–Proz6, AL6, VZ6, Hebesatzzerlegung, KorrSteuern,
    ''' GSEFirma, GesmessbetragFirma and antGewSteuFirma are reset by neu but not copied.
    ''' </summary>
    Private Sub Eingabedaten()
        Try
            EG(1, 2) = combo1.SelectedIndex
            EG(2, 2) = Jahresüberschuss.Value
            EG(3, 2) = Gesgehalt.Value
            EG(4, 2) = GesMiete.Value
            EG(5, 2) = GesZinsen.Value
            EG(6, 2) = nabzBA.Value
            EG(7, 2) = stfrErträge.Value
            EG(8, 2) = Bilanzkorrektur.Value
            EG(9, 2) = Hinzu.Value
            EG(10, 2) = GesKürzung.Value
            EG(11, 2) = Gewverlustvortrag.Value
            EG(12, 2) = Hebesatz.Value
            EG(13, 2) = Beteiligung.Value
            EG(14, 2) = GesgehaltA.Value
            EG(15, 2) = GesMieteA.Value
            EG(16, 2) = GesZinsenA.Value
            EG(17, 2) = Gesübrige.Value
            EG(18, 2) = GesübrigeA.Value
            EG(19, 2) = SonderErgebnis.Value
            EG(20, 2) = SonderergebnisA.Value
            EG(21, 2) = ErgBilErgebnis.Value
            EG(22, 2) = ErgBilErgebnisA.Value
            EG(23, 2) = GewStVz.Value
            EG(25, 2) = GewStbis2007.Value
            EG(26, 2) = GewStab2008.Value
            EG(27, 2) = Zinsertrag.Value
            EG(28, 2) = Zinsaufwand.Value
            EG(29, 2) = Afa.Value
            EG(30, 2) = H1.Value
            EG(31, 2) = H2.Value
            EG(32, 2) = H3.Value
            EG(33, 2) = H4.Value
            EG(34, 2) = H5.Value
            EG(35, 2) = H6.Value
            EG(36, 2) = H7.Value
            EG(37, 2) = H8E.Value
            EG(38, 2) = sonstigeHinzu.Value
            EG(39, 2) = K1.Value
            EG(40, 2) = K1E.Value
            EG(41, 2) = K2E.Value
            EG(42, 2) = K3E.Value
            EG(43, 2) = K4E.Value
            EG(44, 2) = K5.Value
            EG(45, 2) = K5E.Value
            EG(46, 2) = K7E.Value
            EG(47, 2) = K8E.Value
            EG(48, 2) = HS1.Value
            EG(49, 2) = HS2.Value
            EG(50, 2) = HS3.Value
            EG(51, 2) = HS4.Value
            EG(52, 2) = HS5.Value
            EG(53, 2) = AL1.Value
            EG(54, 2) = AL2.Value
            EG(55, 2) = AL3.Value
            EG(56, 2) = AL4.Value
            EG(57, 2) = AL5.Value
            EG(58, 2) = VZ1.Value
            EG(59, 2) = VZ2.Value
            EG(60, 2) = VZ3.Value
            EG(61, 2) = VZ4.Value
            EG(62, 2) = VZ5.Value
            EG(63, 2) = GSE.Value
            EG(64, 2) = GSEMessbetrag.Value
            EG(65, 2) = SArbeit.Value
            EG(66, 2) = LuF.Value
            EG(67, 2) = ThesRücklage.Value
            EG(68, 2) = Nachversteuerungsbetrag.Value
            EG(70, 2) = DivÜbrige.Value
            EG(71, 2) = WKDiv.Value
            EG(72, 2) = übrigeKSO.Value
            EG(73, 2) = WKübrigeKSO.Value
            EG(75, 2) = VuVübrige.Value
            EG(76, 2) = sonstigeEinkünfte.Value
            EG(77, 2) = SA.Value
            EG(78, 2) = combo2.SelectedIndex
            EG(79, 2) = combo3.SelectedIndex
            EG(80, 2) = EstVerlustvortrag.Value
            EG(83, 2) = Nübrige.Value
            EG(84, 2) = antGewSteu.Value
            EG(85, 2) = combo4.SelectedIndex
            EG(86, 2) = Zinsenübrige.Value
            EG(87, 2) = WKübrigeZinsen.Value
            EG(88, 2) = Progeinkommen.Value
            EG(89, 2) = combo6.SelectedIndex
            EG(90, 2) = combo7.SelectedIndex
            EG(91, 2) = combo8.SelectedIndex
            EG(92, 2) = combo9.SelectedIndex
            EG(93, 2) = combo10.SelectedIndex
            EG(94, 2) = GSEvorGewSt.Value
            EG(95, 2) = GewKorrektur.Value
            EG(96, 2) = HebesatzGSE.Value
            EG(97, 2) = BetGSE.Value

            ' If rb3 is checked, row 98 gets "1" and row 99 is cleared; otherwise the two swap.
            ' Either way, exactly one of the two rows holds "1".
            If rb3.Checked = True Then
                EG(98, 2) = "1"
                EG(99, 2) = ""
            Else
                EG(98, 2) = ""
                EG(99, 2) = "1"
            End If
            EG(100, 2) = Zinsvortrag.Value
            EG(101, 2) = EBITDA_Vortrag.Value
            EG(102, 2) = Combo11.SelectedIndex

        Catch
            ' A failure stops copying at that row, and later rows keep what they held before.
            TTs.Text = fehlertext
        End Try
    End Sub

    Private Sub ToolStripButtonDrucken_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonDrucken.Click
        Druckformatierung()
        drucken()
    End Sub
    Private Sub drucken()
        Try
            ' pd and frm come from fg's PrintParameters, so the settings made on them here apply
            ' to the PrintGrid call at the end.
            Dim pd As Printing.PrintDocument = fg.PrintParameters.PrintDocument

            Dim frm As Form = fg.PrintParameters.PrintPreviewDialog
            frm.Text = "Personengesellschaften"
            frm.StartPosition = FormStartPosition.Manual
            frm.WindowState = FormWindowState.Maximized
            ' show the preview

            fg.Select(0, 0, 0, 0)
            fg.PrintParameters.HeaderFont = New Font("Tahoma", 12, FontStyle.Bold)

            Dim set1 As Printing.PageSettings
            ' prepare page layout  

            set1 = pd.DefaultPageSettings
            ' PageSettings is a reference type, so changing set1 changes pd.DefaultPageSettings
            ' itself. Margins are in hundredths of an inch: 50 gives a half-inch left margin and
            ' 180 a 1.8-inch bottom margin.
            set1.Margins.Left = 50
            set1.Margins.Bottom = 180
            set1.Landscape = False


            ' kreieren der Header/Footer
            Kopfzeile = docname
            ' PrintGrid method 
            fg.PrintGrid(Kopfzeile, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)

        Catch ex As Exception
            ' Unlike the other handlers here, a printing failure is shown in a message box with
            ' the exception text.
            MsgBox("Fehler: " & ex.Message)

        End Try


    End Sub

    ''' <summary>
    ''' The year is re-read through Val(Str(combo1.Text)) for each of three independent checks. For
    ''' 2007: Fak1 and Fak5 show 50 %, H2, H6, H7, ThesRücklage, Nachversteuerungsbetrag and
    ''' GroupBox14 are locked, and both radio buttons are disabled. For 2009: Fak5 shows 20 % and
    ''' Fak6 65 %, the fields are unlocked, and both radio buttons are enabled.
    ''' </summary>
    Private Sub Combo1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo1.SelectedIndexChanged
        Try

            If Val(Str(combo1.Text)) < 2008 Then
                Label53.Text = "Dauerschuldzinsen"
                Label52.Enabled = False
                Label50.Enabled = False
                Label43.Enabled = False
                Fak1.Text = "50 %"
                Fak2.Text = "0 %"
                Fak3.Text = "100 %"
                Fak4.Text = "100 %"
                Fak5.Text = "50 %"
                Fak6.Text = "0 %"
                Fak7.Text = "0 %"

                ' Locking only disables the fields and makes them read-only. Their values stay,
                ' and Eingabedaten still copies them.
                H2.Enabled = False
                H6.Enabled = False
                H7.Enabled = False

                H2.ReadOnly = True
                H6.ReadOnly = True
                H7.ReadOnly = True
                Label37.Visible = False
                Label48.Visible = False

                Label10.Enabled = False
                ThesRücklage.ReadOnly = True
                ThesRücklage.Enabled = False
                Label9.Enabled = False
                Nachversteuerungsbetrag.ReadOnly = True
                Nachversteuerungsbetrag.Enabled = False
                GroupBox14.Enabled = False

            Else
                Label53.Text = "Zinsaufwand"
                Label52.Enabled = True
                Label50.Enabled = True
                Label43.Enabled = True
                Fak1.Text = "100 %"
                Fak2.Text = "100 %"
                Fak3.Text = "100 %"
                Fak4.Text = "100 %"
                Fak5.Text = "20 %"
                ' Fak6 shows 65 % for 2008 and 2009 and 50 % from 2010 on.
                If Val(Str(combo1.Text)) >= 2010 Then
                    Fak6.Text = "50 %"
                Else
                    Fak6.Text = "65 %"
                End If
                Fak7.Text = "25 %"

                H2.Enabled = True
                H6.Enabled = True
                H7.Enabled = True

                H2.ReadOnly = False
                H6.ReadOnly = False
                H7.ReadOnly = False

                Label37.Visible = True
                Label48.Visible = True

                Label10.Enabled = True
                ThesRücklage.Enabled = True
                ThesRücklage.ReadOnly = False
                Label9.Enabled = True
                Nachversteuerungsbetrag.ReadOnly = False
                Nachversteuerungsbetrag.Enabled = True
                GroupBox14.Enabled = True


            End If
            ' This cut is one year later than the first, so 2008 gets unlocked fields but keeps
            ' the plain label texts.
            If Val(Str(combo1.Text)) < 2009 Then
                Label88.Text = "übrige Zinseinnahmen"
                Label20.Text = "(übrige) Einnahmen Kapitalvermögen"
            Else
                Label88.Text = "übrige Zinseinnahmen (Abgeltungssteuer)"
                Label20.Text = "(übrige) Einnahmen Kapitalvermögen (Tarifbesteuerung)"
            End If
            ' For 2008 only rb4 can be chosen, and it is checked. Setting Checked here does not
            ' raise Click, so radiobutton_click and radioauswahl do not run for this switch.
            If Val(Str(combo1.Text)) = 2008 Then
                rb3.Enabled = False
                rb4.Enabled = True
                rb4.Checked = True
            ElseIf Val(Str(combo1.Text)) > 2008 Then
                ' After 2008 both options are enabled, and whichever is checked stays checked.
                rb3.Enabled = True
                rb4.Enabled = True
            ElseIf Val(Str(combo1.Text)) <= 2008 Then
                rb3.Enabled = False
                rb4.Enabled = False
                ' Neither can be chosen before 2008; rb3 is checked, as neu does, so rb4 from 2008
                ' is not kept.
                rb3.Checked = True
                ' Only years before 2008 reach this branch. These two inputs are zeroed, so
                ' Eingabedaten stores 0 in rows 100 and 101 for those years.
                Zinsvortrag.Value = 0
                EBITDA_Vortrag.Value = 0
            End If

            ' Runs after every year change that gets this far, with the new labels and enabled
            ' states already in place.
            GSEBerechnen()

        Catch
            TTs.Text = fehlertext
        End Try
    End Sub

    ''' <summary>
    ''' Dispatches on the clicked tab: 1 runs Steuerkorrektur, 3 Hinzurechnen, 4 Kürzen, 5 zerlegung
    ''' and 6 Einkünfteübernehmen. Tabs 0 and 2, and any other index, run nothing.
    ''' </summary>
    Private Sub tabc_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabC.Click
        Try
            If TabC.SelectedIndex = 1 Then
                Steuerkorrektur()
            Else
                If TabC.SelectedIndex = 3 Then
                    Hinzurechnen()

                Else
                    If TabC.SelectedIndex = 4 Then
                        Kürzen()

                    Else
                        If TabC.SelectedIndex = 5 Then
                            zerlegung()

                        Else
                            If TabC.SelectedIndex = 6 Then
                                Einkünfteübernehmen()
                            End If
                        End If
                    End If
                End If
            End If
        Catch
            ' A failure inside the chosen routine is caught here and only reported in TTs.
            TTs.Text = fehlertext
        End Try
    End Sub

End Class
