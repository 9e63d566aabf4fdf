' Restores a saved calculation from a comma-separated .GWB grid file into the form's input
' controls. The open routine loads the file into the grid EG, then reads column 2 row by row, with
' each row index tied to one fixed control, so a file is only read correctly if its rows follow
' this exact layout. After filling the controls it puts the file name in the caption and status
' text, calls radioauswahl, hides fg and combo5 and resets datenänderung to False. Any exception
' shows fehlertext in the status text instead.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' One Try covers the whole load, so an exception at any row stops the remaining assignments:
    ''' controls already set keep the new values and later ones keep their old values.
    ''' </summary>
    Private Sub öffnen()
        Try
            OpenFileDialog1.Filter = "(*.GWB)|*.GWB"
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The file goes into EG first and every control is filled from EG afterwards; cell
                ' text is converted implicitly when assigned to each control's Value.
                EG.LoadGrid(OpenFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed)
                ' Dateiname is set before any row is read, so if a later row throws, the caption
                ' and Dateiname already name the new file while the controls are only partly
                ' loaded.
                Dateiname = OpenFileDialog1.FileName
                Me.Text = "Personengesellschaften" & Programmname & "     " & Dateiname
                TTs.Text = Dateiname

                ' The first tab is selected before the controls are filled.
                TabC.SelectedIndex = 0
                ' Combo rows are converted with CByte and have no empty check, unlike the numeric
                ' rows: an empty or non-numeric cell, or a value above 255, throws and ends the
                ' load in the outer Catch; "3" selects the fourth entry.
                combo1.SelectedIndex = CByte(EG.Item(1, 2))
                ' Numeric rows are applied only when the cell is not empty; an empty cell leaves
                ' the control's current value, so a value from a previously opened file can
                ' remain.
                If EG.Item(2, 2) <> "" Then Jahresüberschuss.Value = EG.Item(2, 2)
                If EG.Item(3, 2) <> "" Then Gesgehalt.Value = EG.Item(3, 2)
                If EG.Item(4, 2) <> "" Then GesMiete.Value = EG.Item(4, 2)
                If EG.Item(5, 2) <> "" Then GesZinsen.Value = EG.Item(5, 2)
                If EG.Item(6, 2) <> "" Then nabzBA.Value = EG.Item(6, 2)
                If EG.Item(7, 2) <> "" Then stfrErträge.Value = EG.Item(7, 2)
                If EG.Item(8, 2) <> "" Then Bilanzkorrektur.Value = EG.Item(8, 2)
                If EG.Item(9, 2) <> "" Then Hinzu.Value = EG.Item(9, 2)
                If EG.Item(10, 2) <> "" Then GesKürzung.Value = EG.Item(10, 2)
                If EG.Item(11, 2) <> "" Then Gewverlustvortrag.Value = EG.Item(11, 2)
                If EG.Item(12, 2) <> "" Then Hebesatz.Value = EG.Item(12, 2)
                If EG.Item(13, 2) <> "" Then Beteiligung.Value = EG.Item(13, 2)

                If EG.Item(14, 2) <> "" Then GesgehaltA.Value = EG.Item(14, 2)
                If EG.Item(15, 2) <> "" Then GesMieteA.Value = EG.Item(15, 2)
                If EG.Item(16, 2) <> "" Then GesZinsenA.Value = EG.Item(16, 2)
                If EG.Item(17, 2) <> "" Then Gesübrige.Value = EG.Item(17, 2)
                If EG.Item(18, 2) <> "" Then GesübrigeA.Value = EG.Item(18, 2)
                If EG.Item(19, 2) <> "" Then SonderErgebnis.Value = EG.Item(19, 2)
                If EG.Item(20, 2) <> "" Then SonderergebnisA.Value = EG.Item(20, 2)
                If EG.Item(21, 2) <> "" Then ErgBilErgebnis.Value = EG.Item(21, 2)
                If EG.Item(22, 2) <> "" Then ErgBilErgebnisA.Value = EG.Item(22, 2)
                If EG.Item(23, 2) <> "" Then GewStVz.Value = EG.Item(23, 2)


                ' Row 24 is not read, but it still takes its place in the file, so the rows after
                ' it keep their indices.
                If EG.Item(25, 2) <> "" Then GewStbis2007.Value = EG.Item(25, 2)
                If EG.Item(26, 2) <> "" Then GewStab2008.Value = EG.Item(26, 2)
                If EG.Item(27, 2) <> "" Then Zinsertrag.Value = EG.Item(27, 2)
                If EG.Item(28, 2) <> "" Then Zinsaufwand.Value = EG.Item(28, 2)
                If EG.Item(29, 2) <> "" Then Afa.Value = EG.Item(29, 2)

                If EG.Item(30, 2) <> "" Then H1.Value = EG.Item(30, 2)
                If EG.Item(31, 2) <> "" Then H2.Value = EG.Item(31, 2)
                If EG.Item(32, 2) <> "" Then H3.Value = EG.Item(32, 2)
                If EG.Item(33, 2) <> "" Then H4.Value = EG.Item(33, 2)
                If EG.Item(34, 2) <> "" Then H5.Value = EG.Item(34, 2)
                If EG.Item(35, 2) <> "" Then H6.Value = EG.Item(35, 2)
                If EG.Item(36, 2) <> "" Then H7.Value = EG.Item(36, 2)
                If EG.Item(37, 2) <> "" Then H8E.Value = EG.Item(37, 2)
                If EG.Item(38, 2) <> "" Then sonstigeHinzu.Value = EG.Item(38, 2)

                If EG.Item(39, 2) <> "" Then K1.Value = EG.Item(39, 2)
                If EG.Item(40, 2) <> "" Then K1E.Value = EG.Item(40, 2)
                If EG.Item(41, 2) <> "" Then K2E.Value = EG.Item(41, 2)
                If EG.Item(42, 2) <> "" Then K3E.Value = EG.Item(42, 2)
                If EG.Item(43, 2) <> "" Then K4E.Value = EG.Item(43, 2)
                If EG.Item(44, 2) <> "" Then K5.Value = EG.Item(44, 2)
                If EG.Item(45, 2) <> "" Then K5E.Value = EG.Item(45, 2)

                If EG.Item(46, 2) <> "" Then K7E.Value = EG.Item(46, 2)
                If EG.Item(47, 2) <> "" Then K8E.Value = EG.Item(47, 2)

                If EG.Item(48, 2) <> "" Then HS1.Value = EG.Item(48, 2)
                If EG.Item(49, 2) <> "" Then HS2.Value = EG.Item(49, 2)
                If EG.Item(50, 2) <> "" Then HS3.Value = EG.Item(50, 2)
                If EG.Item(51, 2) <> "" Then HS4.Value = EG.Item(51, 2)
                If EG.Item(52, 2) <> "" Then HS5.Value = EG.Item(52, 2)

                If EG.Item(53, 2) <> "" Then AL1.Value = EG.Item(53, 2)
                If EG.Item(54, 2) <> "" Then AL2.Value = EG.Item(54, 2)
                If EG.Item(55, 2) <> "" Then AL3.Value = EG.Item(55, 2)
                If EG.Item(56, 2) <> "" Then AL4.Value = EG.Item(56, 2)
                If EG.Item(57, 2) <> "" Then AL5.Value = EG.Item(57, 2)

                If EG.Item(58, 2) <> "" Then VZ1.Value = EG.Item(58, 2)
                If EG.Item(59, 2) <> "" Then VZ2.Value = EG.Item(59, 2)
                If EG.Item(60, 2) <> "" Then VZ3.Value = EG.Item(60, 2)
                If EG.Item(61, 2) <> "" Then VZ4.Value = EG.Item(61, 2)
                If EG.Item(62, 2) <> "" Then VZ5.Value = EG.Item(62, 2)

                If EG.Item(63, 2) <> "" Then GSE.Value = EG.Item(63, 2)
                If EG.Item(64, 2) <> "" Then GSEMessbetrag.Value = EG.Item(64, 2)
                If EG.Item(65, 2) <> "" Then SArbeit.Value = EG.Item(65, 2)

                If EG.Item(66, 2) <> "" Then LuF.Value = EG.Item(66, 2)
                If EG.Item(67, 2) <> "" Then ThesRücklage.Value = EG.Item(67, 2)
                If EG.Item(68, 2) <> "" Then Nachversteuerungsbetrag.Value = EG.Item(68, 2)
                'Tarifermäßigung

                If EG.Item(70, 2) <> "" Then DivÜbrige.Value = EG.Item(70, 2)
                If EG.Item(71, 2) <> "" Then WKDiv.Value = EG.Item(71, 2)
                'Steuerermäßigung

                If EG.Item(72, 2) <> "" Then übrigeKSO.Value = EG.Item(72, 2)
                If EG.Item(73, 2) <> "" Then WKübrigeKSO.Value = EG.Item(73, 2)
                'Einkünfte§34AO

                'Übernahme
                If EG.Item(75, 2) <> "" Then VuVübrige.Value = EG.Item(75, 2)
                If EG.Item(76, 2) <> "" Then sonstigeEinkünfte.Value = EG.Item(76, 2)
                'Übernahmegewinnverrechnung
                If EG.Item(77, 2) <> "" Then SA.Value = EG.Item(77, 2)
                'Sozialabgeltung
                combo2.SelectedIndex = CByte(EG.Item(78, 2))
                'Thesaurierungsbegünstigung

                combo3.SelectedIndex = CByte(EG.Item(79, 2))
                'thes.Gewinn für RL

                If EG.Item(80, 2) <> "" Then EstVerlustvortrag.Value = EG.Item(80, 2)

                ' Rows 81 and 82 are not read here.
                If EG.Item(83, 2) <> "" Then Nübrige.Value = EG.Item(83, 2)
                If EG.Item(84, 2) <> "" Then antGewSteu.Value = EG.Item(84, 2)
                'Anrechnung GewSt.
                combo4.SelectedIndex = CByte(EG.Item(85, 2))
                'Zinsen
                If EG.Item(86, 2) <> "" Then Zinsenübrige.Value = EG.Item(86, 2)
                If EG.Item(87, 2) <> "" Then WKübrigeZinsen.Value = EG.Item(87, 2)
                If EG.Item(88, 2) <> "" Then Progeinkommen.Value = EG.Item(88, 2)
                ' Like combo1, these five selections are read from rows 89 to 93 without an empty
                ' check, so any invalid cell aborts the rest of the load.
                combo6.SelectedIndex = CByte(EG.Item(89, 2))
                combo7.SelectedIndex = CByte(EG.Item(90, 2))
                combo8.SelectedIndex = CByte(EG.Item(91, 2))
                combo9.SelectedIndex = CByte(EG.Item(92, 2))
                combo10.SelectedIndex = CByte(EG.Item(93, 2))

                If EG.Item(94, 2) <> "" Then GSEvorGewSt.Value = EG.Item(94, 2)
                If EG.Item(95, 2) <> "" Then GewKorrektur.Value = EG.Item(95, 2)
                If EG.Item(96, 2) <> "" Then HebesatzGSE.Value = EG.Item(96, 2)
                If EG.Item(97, 2) <> "" Then BetGSE.Value = EG.Item(97, 2)

                ' Rows 98 and 99 work as flags: any non-empty text checks rb3 or rb4, while an
                ' empty cell leaves the radio button as it was instead of unchecking it.
                If EG.Item(98, 2) <> "" Then rb3.Checked = True
                If EG.Item(99, 2) <> "" Then rb4.Checked = True

                If EG.Item(100, 2) <> "" Then Zinsvortrag.Value = EG.Item(100, 2)
                If EG.Item(101, 2) <> "" Then EBITDA_Vortrag.Value = EG.Item(101, 2)

                Try
                    ' Combo11 has its own empty Catch, so a missing or invalid row 102 (for
                    ' example in a file with fewer rows) is ignored and the load still reaches
                    ' radioauswahl and the final steps.
                    Combo11.SelectedIndex = CByte(EG.Item(102, 2))
                Catch
                End Try


                ' radioauswahl runs only after every value and radio button is set, so it works on
                ' the loaded state.
                radioauswahl()
                fg.Visible = False
                combo5.Visible = False
                ' Reset after all assignments, so the flag is False once the loaded values are in
                ' place.
                datenänderung = False
            End If
        Catch
            ' The error text replaces the file name shown in TTs, but the caption and Dateiname
            ' keep whatever was set before the failure.
            TTs.Text = fehlertext
        End Try
    End Sub

End Class
