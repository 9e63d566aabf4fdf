' Controls how the result grid fg is shown and how the form reacts to edits and menu commands.
' Ergebnisdarstellung picks one of five layouts from combo5 by hiding rows and columns through
' zero heights and widths. The focus handlers store a control's old value on entry. On leaving
' with a different value they set datenänderung and hide fg and combo5 until Ergebnisdarstellung
' shows them again. Smaller routines lock or unlock input fields by choice (Beteiligung, combo10,
' rb3/rb4), compute the GSE share figures through Gewsteuer1, and handle the PDF, Excel, print,
' exit and clipboard commands, with exit reading datenänderung to decide whether to offer saving.
Imports C1.Win.C1FlexGrid

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Shows the result grid in the layout selected in combo5. Row 0's height and column 0's width
    ''' are never touched by any view. On an exception the status text shows fehlertext, and fg and
    ''' combo5 keep their previous visibility because the lines that make them visible are skipped.
    ''' </summary>
    Private Sub Ergebnisdarstellung()
        Try
            Dim i As Integer
            ' Heights reset from row 1 on; each view below then hides the rows it does not show by
            ' setting their height to 0.
            For i = 1 To fg.Rows.Count - 1
                fg.Rows(i).Height = 20
            Next
            ' View 0 leaves rows 30 to 46 and columns 4 and 5 visible.
            If combo5.SelectedIndex = 0 Then
                For i = 1 To 29
                    fg.Rows(i).Height = 0
                Next
                For i = 47 To fg.Rows.Count - 1
                    fg.Rows(i).Height = 0
                Next


                For i = 1 To 3
                    fg.Cols(i).Width = 0
                Next
                fg.Cols(4).Width = 250
                fg.Cols(5).Width = 100
                fg.Cols(6).Width = 0
                fg.Cols(7).Width = 0
                fg.Width = 375
            ElseIf combo5.SelectedIndex = 1 Then

                ' View 1 keeps rows 1 through LetzteZeileAnsicht1 and shows columns 1 and 2.
                For i = (LetzteZeileAnsicht1 + 1) To fg.Rows.Count - 1
                    fg.Rows(i).Height = 0
                Next
                fg.Cols(1).Width = 250
                fg.Cols(2).Width = 100
                fg.Cols(3).Width = 0
                fg.Cols(4).Width = 0
                fg.Cols(5).Width = 0
                fg.Cols(6).Width = 0
                fg.Cols(7).Width = 0
                fg.Width = 375

            ElseIf combo5.SelectedIndex = 2 Then

                ' View 2 hides through LetzteZeileAnsicht1 + 1 and after LetzteZeileAnsicht2, so the
                ' rows from LetzteZeileAnsicht1 + 2 to LetzteZeileAnsicht2 remain.
                For i = 1 To LetzteZeileAnsicht1 + 1
                    fg.Rows(i).Height = 0
                Next

                For i = LetzteZeileAnsicht2 + 1 To fg.Rows.Count - 1
                    fg.Rows(i).Height = 0
                Next
                ' Same column layout as view 1, only the visible row block differs.
                fg.Cols(1).Width = 250
                fg.Cols(2).Width = 100
                fg.Cols(3).Width = 0
                fg.Cols(4).Width = 0
                fg.Cols(5).Width = 0
                fg.Cols(6).Width = 0
                fg.Cols(7).Width = 0
                fg.Width = 375

            ElseIf combo5.SelectedIndex = 3 Then
                ' View 3 keeps rows 1 to 37 and shows columns 6 and 7.
                For i = 38 To fg.Rows.Count - 1
                    fg.Rows(i).Height = 0
                Next


                fg.Cols(1).Width = 0
                fg.Cols(2).Width = 0
                fg.Cols(3).Width = 0
                fg.Cols(4).Width = 0
                fg.Cols(5).Width = 0
                fg.Cols(6).Width = 250
                fg.Cols(7).Width = 100
                fg.Width = 400

                ' The cells of row 26 in columns 6 and 7 are painted yellow while zinsschranke is
                ' nonzero and white otherwise, so the highlight goes away again once the value
                ' returns to 0.
                If zinsschranke <> 0 Then
                    Dim style As CellStyle
                    style = fg.Styles.Add("yellow")
                    style.BackColor = Color.Yellow
                    Dim rng As CellRange = fg.GetCellRange(26, 6, 26, 7)
                    rng.Style = fg.Styles("yellow")
                Else
                    Dim style As CellStyle
                    style = fg.Styles.Add("white")
                    style.BackColor = Color.White
                    Dim rng As CellRange = fg.GetCellRange(26, 6, 26, 7)
                    rng.Style = fg.Styles("white")

                End If

            ElseIf combo5.SelectedIndex = 4 Then
                ' View 4 keeps rows 70 to 79 and four columns, with row 70 centred.
                fg.Rows(70).TextAlign = TextAlignEnum.CenterCenter
                For i = 1 To 69
                    fg.Rows(i).Height = 0
                Next
                For i = 80 To fg.Rows.Count - 1
                    fg.Rows(i).Height = 0
                Next
                fg.Cols(1).Width = 150
                fg.Cols(2).Width = 80
                fg.Cols(3).Width = 80
                fg.Cols(4).Width = 80
                fg.Cols(5).Width = 0
                fg.Cols(6).Width = 0
                fg.Cols(7).Width = 0
                fg.Width = 405

            End If
            ' Reducing the selection to cell 0,0 leaves no data cell highlighted.
            fg.Select(0, 0, 0, 0)

            fg.Visible = True
            combo5.Visible = True


        Catch
            TTs.Text = fehlertext


        End Try
    End Sub

    ''' <summary>
    ''' Changing the view reapplies the layout at once.
    ''' </summary>
    Private Sub combo5_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles combo5.SelectedIndexChanged
        Call Ergebnisdarstellung()
    End Sub

    ''' <summary>
    ''' Decides on leaving a field whether its value changed since TextBox_gotfocus stored wertalt.
    ''' When both texts are filled they are compared as numbers, so two spellings of the same number
    ''' do not count as a change. Otherwise the texts are compared directly, so clearing or filling
    ''' a field counts. A non-numeric text makes CDbl throw, and the empty Catch then records
    ''' nothing.
    ''' </summary>
    Private Sub TextBox_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Hebesatz.Leave, Gewverlustvortrag.Leave, GesKürzung.Leave, Jahresüberschuss.Leave, GesZinsen.Leave, GesMiete.Leave, Gesgehalt.Leave, GewStVz.Leave, GewStab2008.Leave, GewStbis2007.Leave, H1.Leave, Zinsfreibetrag.Leave, H7E.Leave, H6E.Leave, H5E.Leave, H4E.Leave, H3E.Leave, H2E.Leave, H1E.Leave, H7.Leave, H6.Leave, H5.Leave, H4.Leave, H3.Leave, H2.Leave, sonstigeHinzu.Leave, H8E.Leave, K5.Leave, K1E.Leave, K8E.Leave, K7E.Leave, K5E.Leave, K4E.Leave, K3E.Leave, K2E.Leave, K1.Leave, Hebesatzzerlegung.Leave, HS1.Leave, VZ6.Leave, AL6.Leave, VZ5.Leave, VZ4.Leave, VZ3.Leave, VZ2.Leave, VZ1.Leave, AL5.Leave, AL4.Leave, AL3.Leave, AL2.Leave, AL1.Leave, HS5.Leave, HS4.Leave, HS3.Leave, HS2.Leave, Afa.Leave, Zinsaufwand.Leave, Zinsertrag.Leave, Kürzung.Leave, EstVerlustvortrag.Leave, Zinsenübrige.Leave, WKübrigeKSO.Leave, übrigeKSO.Leave, WKDiv.Leave, DivÜbrige.Leave, WKübrigeZinsen.Leave, Progeinkommen.Leave, Beteiligung.Leave, GesZinsenA.Leave, GesMieteA.Leave, GesgehaltA.Leave, ErgBilErgebnisA.Leave, SonderergebnisA.Leave, ErgBilErgebnis.Leave, SonderErgebnis.Leave, GesübrigeA.Leave, Gesübrige.Leave, BetGSE.Leave, HebesatzGSE.Leave, GewKorrektur.Leave, GSEvorGewSt.Leave, nabzBA.Leave, stfrErträge.Leave, Bilanzkorrektur.Leave, Hinzu.Leave, Zinsvortrag.Leave, EBITDA_Vortrag.Leave, LuF.Leave, SArbeit.Leave, Nübrige.Leave, VuVübrige.Leave, sonstigeEinkünfte.Leave, SA.Leave, ThesRücklage.Leave, Nachversteuerungsbetrag.Leave, GSE.Leave, GSEMessbetrag.Leave, antGewSteu.Leave
        Try
            tb = CType(sender, TextBox)


            If wertalt <> "" And tb.Text <> "" Then
                If CDbl(wertalt) <> CDbl(tb.Text) Then
                    datenänderung = True
                    ' Hiding the grid keeps stale results out of view until Ergebnisdarstellung
                    ' shows it again.
                    fg.Visible = False
                    combo5.Visible = False
                End If
            Else
                If wertalt <> tb.Text Then
                    datenänderung = True
                    fg.Visible = False
                    combo5.Visible = False
                End If
            End If
        Catch

        End Try
    End Sub

    Private Sub TextBox_gotfocus(ByVal sender As Object, ByVal e As EventArgs) Handles Hebesatz.GotFocus, Gewverlustvortrag.GotFocus, GesKürzung.GotFocus, Jahresüberschuss.GotFocus, GesZinsen.GotFocus, GesMiete.GotFocus, Gesgehalt.GotFocus, GewStVz.GotFocus, GewStab2008.GotFocus, GewStbis2007.GotFocus, H1.GotFocus, Zinsfreibetrag.GotFocus, H7E.GotFocus, H6E.GotFocus, H5E.GotFocus, H4E.GotFocus, H3E.GotFocus, H2E.GotFocus, H1E.GotFocus, H7.GotFocus, H6.GotFocus, H5.GotFocus, H4.GotFocus, H3.GotFocus, H2.GotFocus, sonstigeHinzu.GotFocus, H8E.GotFocus, K5.GotFocus, K1E.GotFocus, K8E.GotFocus, K7E.GotFocus, K5E.GotFocus, K4E.GotFocus, K3E.GotFocus, K2E.GotFocus, K1.GotFocus, Hebesatzzerlegung.GotFocus, HS1.GotFocus, VZ6.GotFocus, AL6.GotFocus, VZ5.GotFocus, VZ4.GotFocus, VZ3.GotFocus, VZ2.GotFocus, VZ1.GotFocus, AL5.GotFocus, AL4.GotFocus, AL3.GotFocus, AL2.GotFocus, AL1.GotFocus, HS5.GotFocus, HS4.GotFocus, HS3.GotFocus, HS2.GotFocus, Afa.GotFocus, Zinsaufwand.GotFocus, Zinsertrag.GotFocus, Kürzung.GotFocus, EstVerlustvortrag.GotFocus, Zinsenübrige.GotFocus, WKübrigeKSO.GotFocus, übrigeKSO.GotFocus, WKDiv.GotFocus, DivÜbrige.GotFocus, WKübrigeZinsen.GotFocus, Progeinkommen.GotFocus, Beteiligung.GotFocus, GesZinsenA.GotFocus, GesMieteA.GotFocus, GesgehaltA.GotFocus, ErgBilErgebnisA.GotFocus, SonderergebnisA.GotFocus, ErgBilErgebnis.GotFocus, SonderErgebnis.GotFocus, GesübrigeA.GotFocus, Gesübrige.GotFocus, BetGSE.GotFocus, HebesatzGSE.GotFocus, GewKorrektur.GotFocus, GSEvorGewSt.GotFocus, nabzBA.GotFocus, stfrErträge.GotFocus, Bilanzkorrektur.GotFocus, Hinzu.GotFocus, Zinsvortrag.GotFocus, EBITDA_Vortrag.GotFocus, LuF.GotFocus, SArbeit.GotFocus, Nübrige.GotFocus, VuVübrige.GotFocus, sonstigeEinkünfte.GotFocus, SA.GotFocus, ThesRücklage.GotFocus, Nachversteuerungsbetrag.GotFocus, GSE.GotFocus, GSEMessbetrag.GotFocus, antGewSteu.GotFocus
        tb = CType(sender, TextBox)
        ' wertalt is one shared baseline: it holds only the text of the most recently focused
        ' field, which TextBox_Leave compares against.
        wertalt = tb.Text


    End Sub

    Private Sub combo_gotfocus(ByVal sender As Object, ByVal e As EventArgs) Handles combo1.GotFocus, combo3.GotFocus, combo2.GotFocus, combo4.GotFocus, combo6.GotFocus, combo9.GotFocus, combo8.GotFocus, combo7.GotFocus, combo10.GotFocus, Combo11.GotFocus

        tk = CType(sender, ComboBox)
        ' comboindexalt is overwritten by whichever combo gains focus, matching the TextBox pair
        ' above.
        comboindexalt = tk.SelectedIndex


    End Sub

    Private Sub combo_leave(ByVal sender As Object, ByVal e As EventArgs) Handles combo1.Leave, combo3.Leave, combo2.Leave, combo4.Leave, combo6.Leave, combo9.Leave, combo8.Leave, combo7.Leave, combo10.Leave, Combo11.Leave

        tk = CType(sender, ComboBox)
        ' Moving to index 5 never counts as a change, and no change is recorded while
        ' comboindexalt was never assigned. An old index of 0 is a real value and counts.
        If tk.SelectedIndex <> comboindexalt And tk.SelectedIndex <> 5 Then

            If comboindexalt IsNot Nothing Then
                datenänderung = True
                fg.Visible = False
                combo5.Visible = False

            End If
        End If

    End Sub

    ''' <summary>
    ''' At a Beteiligung of exactly 100 the share fields take the company totals and are locked. Any
    ''' other value unlocks them but keeps whatever they last held. An empty Beteiligung is set to 0
    ''' first so that the comparison has a number.
    ''' </summary>
    Private Sub IhrAnteil()
        Try
            If Beteiligung.Text = "" Then
                Beteiligung.Value = 0
            End If


            If Beteiligung.Value = 100 Then
                GesgehaltA.Value = Gesgehalt.Value
                GesMieteA.Value = GesMiete.Value
                GesZinsenA.Value = GesZinsen.Value
                GesübrigeA.Value = Gesübrige.Value
                GesgehaltA.ReadOnly = True
                GesMieteA.ReadOnly = True
                GesZinsenA.ReadOnly = True
                GesübrigeA.ReadOnly = True
                GesgehaltA.Enabled = False
                GesMieteA.Enabled = False
                GesZinsenA.Enabled = False
                GesübrigeA.Enabled = False
            Else
                GesgehaltA.ReadOnly = False
                GesMieteA.ReadOnly = False
                GesZinsenA.ReadOnly = False
                GesübrigeA.ReadOnly = False
                GesgehaltA.Enabled = True
                GesMieteA.Enabled = True
                GesZinsenA.Enabled = True
                GesübrigeA.Enabled = True

            End If
        Catch
            TTs.Text = fehlertext
        End Try
    End Sub

    ''' <summary>
    ''' Computes the share figures. The trade tax for the basis GSEvorGewSt plus GewKorrektur comes
    ''' from Gewsteuer1.Gewsteuer, whose GewSt and Messbetrag are read back after the call. Each
    ''' output is the relevant figure times BetGSE percent. An empty or non-numeric year in combo1
    ''' makes CDbl throw, and the status text then shows fehlertext.
    ''' </summary>
    Private Sub GSEBerechnen()
        Try
            Dim GewSt, GSEBasis, Gewerbeertrag, Messbetrag As Double
            Call leeren()
            GSEBasis = GSEvorGewSt.Value + GewKorrektur.Value
            ' Year comes from combo1. For years before 2008 the trade tax is deducted from the
            ' profit before the share is taken; from 2008 it is not. Example: GSEvorGewSt 100000,
            ' GewSt 14000, BetGSE 25 gives 21500 before 2008 and 25000 from 2008.
            Call Gewsteuer1.Gewsteuer(Val(Str(combo1.Text)), 1, GSEBasis, HebesatzGSE.Value, 2, GewSt, 0, Messbetrag, Gewerbeertrag, 0, 0, 0)
            ' The share itself is based on GSEvorGewSt without GewKorrektur; the correction enters
            ' only through the tax basis.
            If CDbl(combo1.Text) < 2008 Then
                GSE.Value = ((GSEvorGewSt.Value - GewSt) * BetGSE.Value) / 100
            Else
                GSE.Value = (GSEvorGewSt.Value * BetGSE.Value) / 100
            End If
            ' Example: Messbetrag 4000 and BetGSE 25 give GSEMessbetrag 1000, and GewSt 14000
            ' gives antGewSteu 3500.
            GSEMessbetrag.Value = (Messbetrag * BetGSE.Value) / 100
            antGewSteu.Value = (GewSt * BetGSE.Value) / 100
        Catch
            TTs.Text = fehlertext

        End Try


    End Sub


    ''' <summary>
    ''' Chooses which side of the GSE block is typed in. Index 0 makes the four inputs editable and
    ''' locks the three results that GSEBerechnen fills. Index 1 reverses this so the results are
    ''' entered directly. Any other index leaves the fields as they were.
    ''' </summary>
    Private Sub combo10_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles combo10.SelectedIndexChanged

        Select Case combo10.SelectedIndex
            Case 0
                GSEvorGewSt.ReadOnly = False
                GewKorrektur.ReadOnly = False
                HebesatzGSE.ReadOnly = False
                BetGSE.ReadOnly = False
                GSE.ReadOnly = True
                GSEMessbetrag.ReadOnly = True
                antGewSteu.ReadOnly = True
                GSEvorGewSt.Enabled = True
                GewKorrektur.Enabled = True
                HebesatzGSE.Enabled = True
                BetGSE.Enabled = True
                GSE.Enabled = False
                GSEMessbetrag.Enabled = False
                antGewSteu.Enabled = False
            Case 1
                GSEvorGewSt.ReadOnly = True
                GewKorrektur.ReadOnly = True
                HebesatzGSE.ReadOnly = True
                BetGSE.ReadOnly = True
                GSE.ReadOnly = False
                GSEMessbetrag.ReadOnly = False
                antGewSteu.ReadOnly = False
                GSEvorGewSt.Enabled = False
                GewKorrektur.Enabled = False
                HebesatzGSE.Enabled = False
                BetGSE.Enabled = False
                GSE.Enabled = True
                GSEMessbetrag.Enabled = True
                antGewSteu.Enabled = True
        End Select

    End Sub

    ''' <summary>
    ''' Marks rows and columns through UserData before the PDF is created. Z starts at 1 and grows
    ''' only on visible rows, so a row gets "*" when the visible count reaches a multiple of 40. For
    ''' example, the 39th visible row after the fixed rows brings Z to 40, and hidden rows directly
    ''' after it share that count and carry the mark too.
    ''' </summary>
    Private Sub ToolStripPDF_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripPDF.Click
        Try

            Dim Z As Integer
            Z = 1
            TTs.BackColor = System.Drawing.Color.Empty
            fg.Select(0, 0, 0, 0)
            Cursor = Cursors.WaitCursor

            Dim Seitenaufteilung, SZ As Integer
            Seitenaufteilung = 40
            SZ = fg.Cols.Count

            ' Zeilen ab Fixierung durchzählen
            For i As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
                ' Prüfen ob Zeile sichtbar ist 
                If fg.Rows(i).Height > 0 Then Z += 1
                fg.Rows(i).UserData = IIf(Z Mod Seitenaufteilung = 0, "*", Nothing)
            Next

            For i As Integer = fg.Cols.Fixed To fg.Cols.Count - 1
                ' With SZ equal to Cols.Count, i Mod SZ is 0 only for i = 0 in this range, so a
                ' column is marked only when there are no fixed columns.
                fg.Cols(i).UserData = IIf(i Mod SZ = 0, "*", Nothing)
            Next

            ' Druckformatierung runs first because it sets docname, which is handed to the PDF
            ' creator.
            Call Druckformatierung()
            Dim flex2pdf As New FlexPdfCreator(Me.fg, docname, Dateiname, False)
            flex2pdf.Save(0)
            Cursor = Cursors.Default


        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)


        End Try
    End Sub
    ''' <summary>
    ''' Sets the document title and a footer made of Fußtext plus today's date in short date format.
    ''' The PDF, print and Excel commands call it before output.
    ''' </summary>
    Private Sub Druckformatierung()
        Try

            docname = "Personengesellschaften"
            Fußzeile = Fußtext & vbLf & Format(DateTime.Now, "d")

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub


    Private Sub ToolStripExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExcel.Click
        Try
            Call Druckformatierung()
            ' Replaces the footer just set by Druckformatierung with header/footer codes: file
            ' name and text on the left, &D for the date, and page number over page count on the
            ' right.
            Fußzeile = "&L" & Dateiname & vbCr & Fußtext & vbCr & "&D&RSeite: &P/&N"
            Kopfzeile = docname

            Call Excel_Export(fg, Excel_Speicherort, False)
            fg.Select(0, 0, 0, 0)

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Asks only when there are unsaved changes. No ends at once, Cancel returns to the form, and
    ''' Yes saves first and then ends unless speichern set abbruch. End stops the process without
    ''' raising further form events.
    ''' </summary>
    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        Dim Antwort As Object
        If datenänderung = True Then
            Antwort = MsgBox("Nicht gespeicherte Daten gehen beim Beenden des Programms verloren." & vbCr & vbCr & "Möchten Sie Ihre Daten speichern ?", MsgBoxStyle.YesNoCancel, "Beenden")
            If Antwort = MsgBoxResult.Cancel Then Exit Sub
            If Antwort = MsgBoxResult.No Then End
            If Antwort = MsgBoxResult.Yes Then
                Call speichern()
                If abbruch = True Then Exit Sub
                End
            End If
        Else
            End
        End If
    End Sub

    Private Sub HilfeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HilfeToolStripMenuItem.Click
        ' Sends F1 to the focused control so its help opens; True waits until the key has been
        ' processed.
        My.Computer.Keyboard.SendKeys("{F1}", True)
    End Sub

    Private Sub KopierenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KopierenToolStripMenuItem.Click
        ' Home followed by Shift+End selects the whole line of the focused field, so the copy
        ' takes all of its text.
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(C)")
    End Sub

    Private Sub EinfügenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EinfügenToolStripMenuItem.Click
        ' Pasting over the same full selection replaces the field's entire text.
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(V)")
    End Sub


    Private Sub AusschneidenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AusschneidenToolStripMenuItem.Click
        ' Cutting the full selection empties the field and puts its text on the clipboard.
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(X)")
    End Sub

    Private Sub RückgängigToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RückgängigToolStripMenuItem.Click
        ' Moves to the end of the focused field and deletes its last character.
        SendKeys.Send("{end}")
        SendKeys.Send("{Backspace}")
    End Sub

    Private Sub DruckenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DruckenToolStripMenuItem.Click
        Call Druckformatierung()
        Call drucken()

    End Sub


    ''' <summary>
    ''' Handles both buttons because each raises CheckedChanged when the pair toggles. With rb3
    ''' checked Zinsvortrag is enabled; otherwise EBITDA_Vortrag is. The field being disabled is set
    ''' to 0 so it no longer carries a value.
    ''' </summary>
    Private Sub rb_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rb4.CheckedChanged, rb3.CheckedChanged
        Try

            If rb3.Checked Then
                Zinsvortrag.Enabled = True
                EBITDA_Vortrag.Value = 0
                EBITDA_Vortrag.Enabled = False
            Else
                EBITDA_Vortrag.Enabled = True
                Zinsvortrag.Value = 0
                Zinsvortrag.Enabled = False

            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try


    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Buttons 4, 5 and 6 jump to tab pages 3, 4 and 5.
        TabC.SelectedIndex = 3
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        TabC.SelectedIndex = 4
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        TabC.SelectedIndex = 5
    End Sub

End Class
