' Starts the main window and saves its input grid to a file. On load it makes sure the folder at
' appdatapath exists, sets the window up, attaches help tooltips to the input controls and sets
' the help file, then calls neu and shows the licence status. Saving goes through speichern, which
' writes straight to Dateiname when one is set and otherwise hands over to speichernunter. Both
' save routines call Eingabedaten before EG is written as comma-separated text. They share the
' flags datenänderung and abbruch with the closing handler: a successful save clears
' datenänderung, and abbruch tells the closing handler whether the save just attempted went
' through.
Imports System.Drawing
Imports System.IO
Imports C1.Win.C1Input
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports C1.C1Pdf
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every step runs inside one Try, so an exception skips all later steps, including neu and the
    ''' licence status. The form still opens, and the message appears in TTs.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If File.Exists(appdatapath) = True Then
            Else
                ' The folder at appdatapath is created here. DirectoryInfo.Create leaves a folder
                ' that already exists as it is.
                Dim Ordner As New DirectoryInfo(appdatapath)
                Ordner.Create()
            End If
            Me.Text = "Personengesellschaften * steuerprogramm.example"
            ' With KeyPreview on, Form1_Keydown sees key presses before the focused control does.
            ' That is what lets Enter work like Tab anywhere on the form.
            Me.KeyPreview = True
            Me.Location = New Point(0, 0)

            '*************Tooltips*****************
            ToolTip1.SetToolTip(GroupBox15, "Autor:" & Chr(13) & "Dipl.-Kfm. Steuerberater Max Mustermann" & Chr(13) & "www.steuerprogramm.example")
            ' Chr(13) inside a tooltip text starts a new line in the balloon. Each call attaches a
            ' fixed help text to one control; nothing here reads or changes input values.
            ToolTip1.SetToolTip(nabzBA, "Nicht abzugsfähige Betriebsausgaben ohne Ertragsteueraufwand." & Chr(13) & "Die nicht abzugsfähigen Betriebsausgaben wegen der Beachtung der Zinschranke" & Chr(13) & "werden gesondert ermittelt.")
            ToolTip1.SetToolTip(Gesgehalt, "Nachrichtlich: Die Gesellschaftergehälter in der Gesellschaft. Sie gelten als Einkünfte aus Gewerbebetrieb." & Chr(13) & "Sofern sie als Aufwand gebucht worden sind, werden sie dem Gewinn wieder hinzugerechnet.")
            ToolTip1.SetToolTip(GesMiete, "Nachrichtlich: Der Miet- Pachtaufwand an die Gesellschafter für die Überlassung von Wirtschaftsgütern." & Chr(13) & "Sie gelten als Einkünfte aus Gewerbebetrieb. Sofern sie als Aufwand gebucht worden sind," & Chr(13) & "werden sie dem Gewinn wieder hinzugerechnet.")
            ToolTip1.SetToolTip(GesZinsen, "Nachrichtlich: Der Aufwand für Darlehen, die durch die Gesellschafter gewährt worden sind." & "Sie gelten als Einkünfte aus Gewerbebetrieb." & Chr(13) & "Sofern sie als Aufwand gebucht worden sind, werden sie dem Gewinn wieder hinzugerechnet.")
            ToolTip1.SetToolTip(Gesübrige, "Nachrichtlich: Übrige Vergütungen an die Gesellschafter i.S. von § 15 (1) Nr. 2 EStG." & Chr(13) & "Sie gelten als Einkünfe aus Gewerbebetrieb." & Chr(13) & "Sofern sie als Aufwand gebucht worden sind, werden sie dem Gewinn wieder hinzugerechnet.")
            ToolTip1.SetToolTip(SonderErgebnis, "Geben Sie die Gesamtsumme des Sonderbetriebsergebnisses aus dieser Gesellschaft ein - also Ausgaben (./.) oder Einnahmen (+)," & Chr(13) & "die den Gesellschaftern im Zusammenhang mit ihrem Mitunternehmeranteil entstanden sind.")

            ' The trailing underscores continue one statement over several source lines, so the
            ' whole text is one argument.
            ToolTip1.SetToolTip(ErgBilErgebnis, "Geben Sie dier Gesamtsumme des Ergebnisses aus allen Ergänzungsbilanzen für diese Gesellschaft ein." & Chr(13) & _
                                "Diese können zum Beispiel daraus resultieren, daß ein weiterer Gesellschafter" & Chr(13) & _
                                "in die Gesellschaft aufgenommen worden ist." & Chr(13) & _
                                "Aufwand : ./." & Chr(13) & _
                                "Ertrag: +")
            ToolTip1.SetToolTip(SonderergebnisA, "Geben Sie Ihren Anteil am Sonderbetriebsergebnis ein. Die Angabe wird benötigt für die" & Chr(13) & "Ermittlung Ihres Anteils bei den Einkünften aus Gewerbebetrieb dieser Firma." & Chr(13) & "Aufwand: ./." & Chr(13) & "Ertrag: +")
            ToolTip1.SetToolTip(ErgBilErgebnisA, "Geben Sie Ihren Anteil am Gesamtbetrag ein. Die Angabe wird benötigt für die" & Chr(13) & "Ermittlung Ihres Anteils bei den Einkünften aus Gewerbebetrieb dieser Firma." & Chr(13) & "Aufwand: ./." & Chr(13) & "Ertrag: +")

            ' The Hinzu, GesKürzung and Hebesatz texts point to other registers where the value
            ' can be worked out and carried over into these fields.
            ToolTip1.SetToolTip(Hinzu, "Die Hinzurechnungen zum Gewerbeertrag können auch im Register '§8 GewStG' ermittelt" & Chr(13) & _
                                "und von dort in dieses Feld übertragen werden.")
            ToolTip1.SetToolTip(GesKürzung, "Die Kürzungen vom Gewerbeertrag können auch im Register '§9 GewStG' ermittelt" & Chr(13) & _
                                "und von dort in dieses Feld übertragen werden.")
            ToolTip1.SetToolTip(Hebesatz, "Der Hebesatz kann im Fall einer Zerlegung im Register 'Zerlegung' ermittelt" & Chr(13) & _
                                "und von dort in dieses Feld übertagen werden.")
            ToolTip1.SetToolTip(GewStbis2007, "Der Gewerbesteueraufwand aus Vorjahren bis 2007 mindert das Einkommen." & Chr(13) & _
                                "Der Gewerbesteueraufwand, der Jahre ab 2008 betrifft, führt zu keiner Einkommensminderung.")
            ToolTip1.SetToolTip(GewStab2008, "Der Gewerbesteueraufwand aus Vorjahren bis 2007 mindert das Einkommen." & Chr(13) & _
                                "Der Gewerbesteueraufwand, der Jahre ab 2008 betrifft, führt zu keiner Einkommensminderung.")

            ToolTip1.SetToolTip(GroupBox14, "Angaben sind nur dann erforderlich, wenn die Bestimmungen bezüglich der Zinsschranke in der Gesellschaft zu beachten sind.")
            ToolTip1.SetToolTip(GroupBox13, "Geben Sie für jede Gemeinde, in der Ihr Betrieb eine Betriebsstätte unterhält," & Chr(13) & _
                                "den jeweiligen Gewerbesteuerhebesatz der Gemeinde, die Summe aller Arbeitslöhne in der Betriebsstätte," _
                                & Chr(13) & "sowie die an die Gemeinde geleisteten Gewerbesteuervorauszahlungen für das Veranlagungsjahr an." & Chr(13) & _
                                "Daraus wird ein gewichteter Hebesatz für die Berechnung der Gewerbesteuer ermittelt." & Chr(13) & _
                                "Durch Drücken des Buttons 'übernehmen' wird der ermittelte Hebesatz in das Register 'Grunddaten'" & Chr(13) & _
                                "übertragen und der Berechnung zugrunde gelegt.")
            ToolTip1.SetToolTip(GSE, "Ihre anteiligen Einkünfte aus allen weiteren Gewerbebetrieben (Einzelunternehmen u. Personengesellschaften)")
            ' Here the parts are joined with + rather than &. Because every part is a String or a
            ' Chr result, + concatenates them just the same.
            ToolTip1.SetToolTip(GSEMessbetrag, "Ihr anteiliger Gewerbesteuermessbetrag aus allen weiteren Gewerbebetrieben (Einzelunternehmen u. Personengesellschaften)." + Chr(13) + _
                "Der Gewerbesteuermessbetrag wird mit dem Faktor 1,8 (bis 2007) bzw. 3,8 (ab 2008) auf die Einkommensteuer angerechnet.")
            ToolTip1.SetToolTip(antGewSteu, "Ihre anteilige Gewerbesteuer aus allen weiteren Einzelunternehmen u. Personengesellschaften." + Chr(13) + _
                                "Es kann maximal die Gewerbesteuer auf die Einkommensteuer angerechnet werden.")
            ToolTip1.SetToolTip(ThesRücklage, "Ab 2008 kann für nicht entnommene Gewinneinkünfte (unter weiteren Voraussetzungen)" + Chr(13) + _
                                "die Anwendung eines ermäßigten Steuersatzes von 28,25 % zuzüglich Solidaritätszuschlag u. ggf. Kirchensteuer" + Chr(13) + _
                                "beantragt werden. Der allgemeine Einkommensteuertarif kommt für diesen Teil der Gewinneinkünfte nicht zur Anwendung." + Chr(13) + _
                                "In späteren Jahren findet eine Nachversteuerung des bisher ermäßigt besteuerten Betrages statt.")
            ToolTip1.SetToolTip(Nachversteuerungsbetrag, "Einzugeben ist der Betrag, der der Nachversteuerung mit 25% zuzüglich Solidaritätszuschlag unterworfen wird." + Chr(13) + _
                                "Der Nachversteuerungspflichtige Betrag wird aus dem begünstigten Thesaurierungsbetrag abgeleitet:" + Chr(13) + Chr(13) + _
                                "Auf den Thesaurierungsbetrag wurden 28,25% Einkommensteuer zuzüglich Solidaritätszuschlag entrichtet." + Chr(13) + _
                                "Diese Steuer wird vom ursprünglichen Thesaurierungsbetrag abgezogen und ergibt den nachversteuerungspflichtigen Betrag." + Chr(13) + _
                                "Der nachsteuerungspflichtige Betrag wird zum Ende eines Veranlagungsjahres für jeden" + Chr(13) + _
                                "Betrieb oder Mitunternehmeranteil des Steuerpflichtigen gesondert festgestellt.")
            ToolTip1.SetToolTip(übrigeKSO, "Übrige Kapitalerträge, für die die Abgeltungssteuer nicht gilt," & Chr(13) & _
                                "sondern der Einkommensteuertarif anzuwenden ist.")
            ToolTip1.SetToolTip(WKübrigeKSO, "Werbungskosten zu den übrigen Kapitalerträgen, für die die Abgeltungssteuer nicht gilt," & Chr(13) & _
                                "sondern der normale Einkommensteuertarif anzuwenden ist.")
            ToolTip1.SetToolTip(Zinsenübrige, "übrige Zinsen, die bis 2007 zu 100% tariflich zu versteuern sind und" & Chr(13) & _
                                "ab 2008 der Abgeltungssteuer unterliegen.")
            ToolTip1.SetToolTip(WKübrigeZinsen, "Werbungskosten zu den übrigen Zinsen, die bis 2007 zu 100% tariflich zu versteuern sind und" & Chr(13) & _
                                "ab 2008 die Abgeltungssteuer gilt. Somit sind ab 2008 keine Werbungskosten abzugsfähig.")
            ToolTip1.SetToolTip(GewStVz, "Vorauszahlungen an Gewerbesteuer für das Veranlagungsjahr - haben als gebuchter Aufwand den Jahresüberschuss verringert.")
            ToolTip1.SetToolTip(combo4, "Die Kirchensteuer wird begrenzt auf einen maximalen Prozentsatz bezogen auf das zu versteuernde Einkommen.")
            ToolTip1.SetToolTip(Progeinkommen, _
                        "Arbeitslosengeld etc. : Die steuerfreien Beträge führen zu einer Erhöhung des Steuersatzes für das übrige zu versteuernde Einkommen." & Chr(13) & _
                        "Negative steuerfreie Einkünfte unter Progressionsvorbehalt mindern den Steuersatz für das übrige steuerpflichtige Einkommen.")

            ' The four combo tooltips are identical texts, one for each of combo6 to combo9.
            ToolTip1.SetToolTip(GroupBox5, "Geben Sie die Sonderbetriebsausgaben bzw. den Aufwand aus Ergänzungsbilanzen ein.")
            ToolTip1.SetToolTip(combo6, "Erfolgswirksame Verbuchung 'Ja': Der Gewinn wird gem. § 15(1) S. 2 EStG um den gebuchten Aufwand erhöht." & Chr(13) & _
                        "Erfolgswirksame Verbuchung 'Nein': Der Gewinn wird nicht korrigiert.")
            ToolTip1.SetToolTip(combo7, "Erfolgswirksame Verbuchung 'Ja': Der Gewinn wird gem. § 15(1) S. 2 EStG um den gebuchten Aufwand erhöht." & Chr(13) & _
                        "Erfolgswirksame Verbuchung 'Nein': Der Gewinn wird nicht korrigiert.")
            ToolTip1.SetToolTip(combo8, "Erfolgswirksame Verbuchung 'Ja': Der Gewinn wird gem. § 15(1) S. 2 EStG um den gebuchten Aufwand erhöht." & Chr(13) & _
                        "Erfolgswirksame Verbuchung 'Nein': Der Gewinn wird nicht korrigiert.")
            ToolTip1.SetToolTip(combo9, "Erfolgswirksame Verbuchung 'Ja': Der Gewinn wird gem. § 15(1) S. 2 EStG um den gebuchten Aufwand erhöht." & Chr(13) & _
                        "Erfolgswirksame Verbuchung 'Nein': Der Gewinn wird nicht korrigiert.")
            ToolTip1.SetToolTip(GesgehaltA, "Geben Sie Ihren Anteil am Gesamtbetrag ein. Die Angabe wird benötigt für die" & Chr(13) & "Ermittlung Ihres Anteils bei den Einkünften aus Gewerbebetrieb dieser Firma.")
            ToolTip1.SetToolTip(GesMieteA, "Geben Sie Ihren Anteil am Gesamtbetrag ein. Die Angabe wird benötigt für die" & Chr(13) & "Ermittlung Ihres Anteils bei den Einkünften aus Gewerbebetrieb dieser Firma.")
            ToolTip1.SetToolTip(GesZinsenA, "Geben Sie Ihren Anteil am Gesamtbetrag ein. Die Angabe wird benötigt für die" & Chr(13) & "Ermittlung Ihres Anteils bei den Einkünften aus Gewerbebetrieb dieser Firma.")
            ToolTip1.SetToolTip(GesübrigeA, "Geben Sie Ihren Anteil am Gesamtbetrag ein. Die Angabe wird benötigt für die" & Chr(13) & "Ermittlung Ihres Anteils bei den Einkünften aus Gewerbebetrieb dieser Firma.")

            ToolTip1.SetToolTip(DivÜbrige, "Die Dividenden unterliegen bis 2008 dem Halbeinkünfteverfahren." & Chr(13) & _
                        "Ab 2009 werden 100% der Einkünfte mit dem Abgeltungssteuersatz von 25% besteuert." & Chr(13) & _
                        "Sofern der persönliche Einkommensteuersatz niedriger als 25% sein sollte," & Chr(13) & _
                        "erfolgt die Versteuerung mit dem niedrigeren persönlichen Einkommensteuersatz." & Chr(13) & _
                        "Das Programm berechnet automatisch die günstigere Alternative.")
            ToolTip1.SetToolTip(WKDiv, "Bis einschließlich 2008 werden 50% der Werbungskosten aufgrund des Halbeinkünfteverfahrens berücksichtigt." & Chr(13) & _
                    "Ab 2009 gilt die Abgeltungssteuer mit Option zur Tarifbesteuerung, sofern diese günstiger ist." & Chr(13) & _
                    "In beiden Fällen scheidet der Werbungskostenabzug aus." & Chr(13) & _
                    "Das Programm berücksichtigt die Werbungskosten in diesem Fall nicht.")
            ToolTip1.SetToolTip(combo10, "Optional:" & Chr(13) & _
                "Sofern Sie 'Einkünfte berechnen' eingeben, ist die Direkteingabe der Einkünfte, Gewerbesteuer, anteiliger Messbetrag gesperrt." & Chr(13) & _
                "Die Werte werden berechnet und übernommen.")
            ' Each pair of fields and radio buttons, Zinsvortrag with rb3 and EBITDA_Vortrag with
            ' rb4, gets the same text, so the help reads the same whichever of the two the mouse
            ' is over.
            ToolTip1.SetToolTip(Zinsvortrag, "Die wegen der Zinsschranke in Vorjahren nicht abzugsfähigen Schuldzinsen")
            ToolTip1.SetToolTip(rb3, "Die wegen der Zinsschranke in Vorjahren nicht abzugsfähigen Schuldzinsen")
            ToolTip1.SetToolTip(EBITDA_Vortrag, "30% des steuerlichen EBITDA aus Vorjahren abzüglich der Nettozinsaufwendungen aus Vorjahren")
            ToolTip1.SetToolTip(rb4, "30% des steuerlichen EBITDA aus Vorjahren abzüglich der Nettozinsaufwendungen aus Vorjahren")
            ToolTip1.SetToolTip(Combo11, "Verlustvortrag: Geben Sie den Verlustvortrag aus dem vorangegangenen Kalenderjahr ein." & Chr(13) & _
                "Verlustrücktrag: Geben Sie den negativen Gesamtbetrag der Einkünfte aus dem Folgejahr ein." & Chr(13) & Chr(13) & _
                "Das Programm berücksichtigt automatisch die Begrenzung der Verrechnung von Verlustvor- bzw. Verlustrückträgen.")
            ToolTip1.SetToolTip(EstVerlustvortrag, "Verlustvortrag: Geben Sie den Verlustvortrag aus dem vorangegangenen Kalenderjahr ein." & Chr(13) & _
                "Verlustrücktrag: Geben Sie den negativen Gesamtbetrag der Einkünfte aus dem Folgejahr ein." & Chr(13) & Chr(13) & _
                "Das Programm berücksichtigt automatisch die Begrenzung der Verrechnung von Verlustvor- bzw. Verlustrückträgen.")

            ' The help file is looked for in the folder the program runs from, not in appdatapath.
            HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\Firmensteuern.chm"
            '*************Tooltips*****************

            Me.Location = New Point(0, 0)
            ' fg is made read-only here, before neu runs.
            fg.AllowEditing = False

            ' neu runs after all tooltips are attached, and the licence status is decided only
            ' after it.
            neu()
            Versionscheck.Vollversionscheck()
            ' The status label depends on Vollversion as it stands after Vollversionscheck. In the
            ' registered case Reg(1) and Reg(2) are joined with one space after the fixed prefix.
            If Vollversion = False Then
                ToolStripStatusLabel1.Text = "Testversion"
            Else
                ToolStripStatusLabel1.Text = "Registriert für " + Reg(1) + " " + Reg(2)
            End If
        Catch ex As Exception
            ' Only the message of the exception is shown; the load does not retry.
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Asks about saving only when datenänderung is set. Cancel keeps the window open. No ends the
    ''' program at once through End, so nothing else in the closing sequence runs. Yes saves first
    ''' and keeps the window open if the save dialog was cancelled or the write failed.
    ''' </summary>
    Private Sub Form1_formclosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' antwort is an untyped Object, so the MsgBox result is compared with the MsgBoxResult
        ' values at run time.
        Dim antwort
        If datenänderung = True Then
            antwort = MsgBox("Nicht gespeicherte Daten gehen beim Beenden des Programms verloren." & Chr(13) & Chr(13) & "Möchten Sie Ihre Daten speichern ?", MsgBoxStyle.YesNoCancel, "Beenden")
            If antwort = MsgBoxResult.Cancel Then
                e.Cancel = True
            ElseIf antwort = MsgBoxResult.No Then
                End
            ElseIf antwort = MsgBoxResult.Yes Then
                speichern()
                ' abbruch is set on every path through speichern and speichernunter: success,
                ' cancelled dialog and exception alike. The value read here therefore belongs to
                ' this save and never to an earlier one.
                If abbruch = True Then e.Cancel = True
            End If
        End If
    End Sub

    Private Sub Form1_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter moves focus to the next control in tab order, as Tab would. Setting e.Handled
        ' keeps the Enter key from also reaching the focused control.
        If e.KeyCode = Keys.Enter Then
            Me.ProcessTabKey(True)
            e.Handled = True
        End If
    End Sub

    Private Sub ÖffnenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÖffnenToolStripMenuItem.Click
        öffnen()
    End Sub

    Private Sub ToolStripButtonSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSpeichern.Click
        ' The toolbar button moves focus to EG before saving, unlike the menu item, which calls
        ' speichern directly.
        EG.Focus()
        speichern()
    End Sub

    Private Sub ToolStripButtonNeu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonNeu.Click
        neu()
    End Sub

    ''' <summary>
    ''' Writes to the current file and asks for a name only when none is set yet.
    ''' </summary>
    Private Sub SpeichernToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernToolStripMenuItem.Click
        speichern()
    End Sub

    Private Sub SpeichernUnterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem.Click
        speichernunter()
    End Sub

    ''' <summary>
    ''' Always asks for a file name. On success the chosen file becomes the current one and the data
    ''' count as saved. If the user cancels or the write fails, only abbruch is set.
    ''' </summary>
    Private Sub speichernunter()
        Try
            ' Eingabedaten runs before the dialog opens, so it runs even when the user then
            ' cancels.
            Eingabedaten()

            ' The filter lists only *.GWB files in the dialog.
            SaveFileDialog1.Filter = "(*.GWB)|*.GWB"


            If (SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then

                ' SaveGrid writes EG's cells as comma-separated text, using the text each cell
                ' displays rather than its raw value.
                EG.SaveGrid(SaveFileDialog1.FileName, FileFormatEnum.TextComma, FileFlags.AsDisplayed)

                ' Dateiname changes only after the write has succeeded, so a failed write leaves
                ' the earlier file as the current one.
                Dateiname = SaveFileDialog1.FileName

                ' This title differs from the one set at load. It shows Programmname and the full
                ' path of the file just saved.
                Me.Text = "Personengesellschaften" & Programmname & "     " & Dateiname
                TTs.Text = Dateiname
                ' Clearing datenänderung means a later close no longer asks about saving, until
                ' something sets the flag again.
                datenänderung = False
                abbruch = False

            Else : abbruch = True
            End If
        Catch : TTs.Text = fehlertext
            ' A failed write counts as not saved, so the closing handler keeps the window open.
            abbruch = True
        End Try
    End Sub

    Private Sub NeuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NeuToolStripMenuItem.Click
        neu()
    End Sub
    ''' <summary>
    ''' Saves to the current file without showing a dialog. When no file name is known yet it falls
    ''' back to speichernunter, which asks for one. Either way abbruch ends up True or False, so
    ''' callers can tell whether the data were written.
    ''' </summary>
    Private Sub speichern()
        Try
            ' An empty Dateiname means the data have never been saved or opened from a file, so
            ' there is nothing to overwrite.
            If Dateiname <> "" Then
                Eingabedaten()
                ' The dialog is not shown here; its FileName only carries Dateiname into the
                ' SaveGrid call.
                SaveFileDialog1.FileName = Dateiname

                EG.SaveGrid(SaveFileDialog1.FileName, FileFormatEnum.TextComma, FileFlags.AsDisplayed)
                ' As in speichernunter: the data count as saved and the window may close.
                datenänderung = False
                abbruch = False

            Else
                ' Clearing the dialog's FileName makes the Save-As dialog open without a proposed
                ' name, instead of one left over from an earlier use.
                SaveFileDialog1.FileName = ""

                ' speichernunter catches its own errors and sets abbruch itself, so nothing from
                ' this branch reaches the Catch below.
                speichernunter()

            End If
        Catch : TTs.Text = fehlertext
            ' Like speichernunter, a failed write leaves datenänderung untouched, so the data
            ' still count as changed.
            abbruch = True
        End Try
    End Sub

End Class
