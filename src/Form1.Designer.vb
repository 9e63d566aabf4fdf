Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents HilfeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents EinfügenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KopierenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AusschneidenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
  Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
  Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
  Friend WithEvents TTs As System.Windows.Forms.ToolStripStatusLabel
  Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
  Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents ToolStripButtonNeu As System.Windows.Forms.ToolStripButton
  Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
  Friend WithEvents ToolStripButtonSpeichern As System.Windows.Forms.ToolStripButton
  Friend WithEvents Berechnen As System.Windows.Forms.ToolStripButton
  Friend WithEvents ToolStripButtonDrucken As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents DruckenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SpeichernUnterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RückgängigToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BearbeitenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents BeendenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents NeuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ÖffnenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents SpeichernToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
  Friend WithEvents TabC As System.Windows.Forms.TabControl
  Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
  Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
  Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
  Friend WithEvents Hebesatz As C1.Win.C1Input.C1TextBox
  Friend WithEvents Label7 As System.Windows.Forms.Label
  Friend WithEvents Gewverlustvortrag As C1.Win.C1Input.C1TextBox
  Friend WithEvents GesKürzung As C1.Win.C1Input.C1TextBox
  Friend WithEvents Hinzu As C1.Win.C1Input.C1TextBox
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents Label6 As System.Windows.Forms.Label
  Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
  Friend WithEvents Jahresüberschuss As C1.Win.C1Input.C1TextBox
  Friend WithEvents label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents combo1 As System.Windows.Forms.ComboBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
  Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
  Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
  Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
  Friend WithEvents GesZinsen As C1.Win.C1Input.C1TextBox
  Friend WithEvents GesMiete As C1.Win.C1Input.C1TextBox
  Friend WithEvents Gesgehalt As C1.Win.C1Input.C1TextBox
  Friend WithEvents Label28 As System.Windows.Forms.Label
  Friend WithEvents Label27 As System.Windows.Forms.Label
  Friend WithEvents Label26 As System.Windows.Forms.Label
  Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
  Friend WithEvents Label34 As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New MenuStrip()
        Me.ToolStripMenuItem1 = New ToolStripMenuItem()
        Me.NeuToolStripMenuItem = New ToolStripMenuItem()
        Me.ÖffnenToolStripMenuItem = New ToolStripMenuItem()
        Me.SpeichernToolStripMenuItem = New ToolStripMenuItem()
        Me.SpeichernUnterToolStripMenuItem = New ToolStripMenuItem()
        Me.ToolStripSeparator1 = New ToolStripSeparator()
        Me.DruckenToolStripMenuItem = New ToolStripMenuItem()
        Me.ToolStripSeparator2 = New ToolStripSeparator()
        Me.BeendenToolStripMenuItem = New ToolStripMenuItem()
        Me.BearbeitenToolStripMenuItem = New ToolStripMenuItem()
        Me.RückgängigToolStripMenuItem = New ToolStripMenuItem()
        Me.AusschneidenToolStripMenuItem = New ToolStripMenuItem()
        Me.KopierenToolStripMenuItem = New ToolStripMenuItem()
        Me.EinfügenToolStripMenuItem = New ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New ToolStripMenuItem()
        Me.HilfeToolStripMenuItem = New ToolStripMenuItem()
        Me.ToolStrip1 = New ToolStrip()
        Me.ToolStripButtonNeu = New ToolStripButton()
        Me.ToolStripButtonSpeichern = New ToolStripButton()
        Me.ToolStripSeparator3 = New ToolStripSeparator()
        Me.Berechnen = New ToolStripButton()
        Me.ToolStripButtonDrucken = New ToolStripButton()
        Me.ToolStripPDF = New ToolStripButton()
        Me.ToolStripExcel = New ToolStripButton()
        Me.StatusStrip1 = New StatusStrip()
        Me.TTs = New ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New ToolStripStatusLabel()
        Me.TabC = New TabControl()
        Me.TabPage1 = New TabPage()
        Me.TabPage2 = New TabPage()
        Me.TabPage4 = New TabPage()
        Me.TabPage6 = New TabPage()
        Me.TabPage7 = New TabPage()
        Me.TabPage8 = New TabPage()
        Me.TabPage5 = New TabPage()
        Me.TABCinhalt = New TabPage()
        Me.GroupBox1 = New GroupBox()
        Me.GroupBox3 = New GroupBox()
        Me.Label5 = New Label()
        Me.combo1 = New ComboBox()
        Me.label3 = New Label()
        Me.Jahresüberschuss = New C1.Win.C1Input.C1TextBox()
        Me.Label4 = New Label()
        Me.nabzBA = New C1.Win.C1Input.C1TextBox()
        Me.label60 = New Label()
        Me.stfrErträge = New C1.Win.C1Input.C1TextBox()
        Me.Label33 = New Label()
        Me.Bilanzkorrektur = New C1.Win.C1Input.C1TextBox()
        Me.GroupBox11 = New GroupBox()
        Me.Label46 = New Label()
        Me.Label47 = New Label()
        Me.Label81 = New Label()
        Me.Label26 = New Label()
        Me.Gesgehalt = New C1.Win.C1Input.C1TextBox()
        Me.GesgehaltA = New C1.Win.C1Input.C1TextBox()
        Me.combo6 = New ComboBox()
        Me.Label27 = New Label()
        Me.GesMiete = New C1.Win.C1Input.C1TextBox()
        Me.GesMieteA = New C1.Win.C1Input.C1TextBox()
        Me.combo7 = New ComboBox()
        Me.Label28 = New Label()
        Me.GesZinsen = New C1.Win.C1Input.C1TextBox()
        Me.GesZinsenA = New C1.Win.C1Input.C1TextBox()
        Me.combo8 = New ComboBox()
        Me.Label44 = New Label()
        Me.Gesübrige = New C1.Win.C1Input.C1TextBox()
        Me.GesübrigeA = New C1.Win.C1Input.C1TextBox()
        Me.combo9 = New ComboBox()
        Me.GroupBox5 = New GroupBox()
        Me.Label16 = New Label()
        Me.Label11 = New Label()
        Me.Label23 = New Label()
        Me.SonderErgebnis = New C1.Win.C1Input.C1TextBox()
        Me.SonderergebnisA = New C1.Win.C1Input.C1TextBox()
        Me.Label19 = New Label()
        Me.ErgBilErgebnis = New C1.Win.C1Input.C1TextBox()
        Me.ErgBilErgebnisA = New C1.Win.C1Input.C1TextBox()
        Me.GroupBox12 = New GroupBox()
        Me.Label34 = New Label()
        Me.Beteiligung = New C1.Win.C1Input.C1TextBox()
        Me.Label8 = New Label()
        Me.GroupBox4 = New GroupBox()
        Me.Label1 = New Label()
        Me.Hinzu = New C1.Win.C1Input.C1TextBox()
        Me.Button4 = New Button()
        Me.Label2 = New Label()
        Me.GesKürzung = New C1.Win.C1Input.C1TextBox()
        Me.Button5 = New Button()
        Me.Label6 = New Label()
        Me.Gewverlustvortrag = New C1.Win.C1Input.C1TextBox()
        Me.Label7 = New Label()
        Me.Hebesatz = New C1.Win.C1Input.C1TextBox()
        Me.Button6 = New Button()
        Me.GroupBox2 = New GroupBox()
        Me.Label85 = New Label()
        Me.Label45 = New Label()
        Me.GewStVz = New C1.Win.C1Input.C1TextBox()
        Me.Label36 = New Label()
        Me.GewStbis2007 = New C1.Win.C1Input.C1TextBox()
        Me.Label35 = New Label()
        Me.GewStab2008 = New C1.Win.C1Input.C1TextBox()
        Me.Label84 = New Label()
        Me.KorrSteuern = New C1.Win.C1Input.C1TextBox()
        Me.GroupBox14 = New GroupBox()
        Me.Label29 = New Label()
        Me.Zinsertrag = New C1.Win.C1Input.C1TextBox()
        Me.Label30 = New Label()
        Me.Zinsaufwand = New C1.Win.C1Input.C1TextBox()
        Me.Label31 = New Label()
        Me.Afa = New C1.Win.C1Input.C1TextBox()
        Me.GroupBox8 = New GroupBox()
        Me.rb3 = New RadioButton()
        Me.Zinsvortrag = New C1.Win.C1Input.C1TextBox()
        Me.rb4 = New RadioButton()
        Me.EBITDA_Vortrag = New C1.Win.C1Input.C1TextBox()
        Me.Label42 = New Label()
        Me.Label53 = New Label()
        Me.H1 = New C1.Win.C1Input.C1TextBox()
        Me.Label52 = New Label()
        Me.H2 = New C1.Win.C1Input.C1TextBox()
        Me.Label51 = New Label()
        Me.H3 = New C1.Win.C1Input.C1TextBox()
        Me.Label54 = New Label()
        Me.H4 = New C1.Win.C1Input.C1TextBox()
        Me.Label55 = New Label()
        Me.H5 = New C1.Win.C1Input.C1TextBox()
        Me.Label50 = New Label()
        Me.H6 = New C1.Win.C1Input.C1TextBox()
        Me.Label43 = New Label()
        Me.H7 = New C1.Win.C1Input.C1TextBox()
        Me.Fak1 = New Label()
        Me.Fak2 = New Label()
        Me.Fak3 = New Label()
        Me.Fak4 = New Label()
        Me.Fak5 = New Label()
        Me.Fak6 = New Label()
        Me.Fak7 = New Label()
        Me.H1E = New C1.Win.C1Input.C1TextBox()
        Me.H2E = New C1.Win.C1Input.C1TextBox()
        Me.H3E = New C1.Win.C1Input.C1TextBox()
        Me.H4E = New C1.Win.C1Input.C1TextBox()
        Me.H5E = New C1.Win.C1Input.C1TextBox()
        Me.H6E = New C1.Win.C1Input.C1TextBox()
        Me.H7E = New C1.Win.C1Input.C1TextBox()
        Me.Label38 = New Label()
        Me.Label37 = New Label()
        Me.Label48 = New Label()
        Me.Label49 = New Label()
        Me.Label57 = New Label()
        Me.Label58 = New Label()
        Me.Label56 = New Label()
        Me.H8E = New C1.Win.C1Input.C1TextBox()
        Me.sonstigeHinzu = New C1.Win.C1Input.C1TextBox()
        Me.SummeH1 = New C1.Win.C1Input.C1TextBox()
        Me.Zinsfreibetrag = New C1.Win.C1Input.C1TextBox()
        Me.Zwi1 = New C1.Win.C1Input.C1TextBox()
        Me.HinzuI = New C1.Win.C1Input.C1TextBox()
        Me.HinzuII = New C1.Win.C1Input.C1TextBox()
        Me.Button2 = New Button()
        Me.Label61 = New Label()
        Me.Label62 = New Label()
        Me.Label63 = New Label()
        Me.K1 = New C1.Win.C1Input.C1TextBox()
        Me.Label65 = New Label()
        Me.K2E = New C1.Win.C1Input.C1TextBox()
        Me.Label66 = New Label()
        Me.K3E = New C1.Win.C1Input.C1TextBox()
        Me.Label67 = New Label()
        Me.K4E = New C1.Win.C1Input.C1TextBox()
        Me.Label68 = New Label()
        Me.K5 = New C1.Win.C1Input.C1TextBox()
        Me.Label69 = New Label()
        Me.K7E = New C1.Win.C1Input.C1TextBox()
        Me.Label70 = New Label()
        Me.K8E = New C1.Win.C1Input.C1TextBox()
        Me.Label64 = New Label()
        Me.K1E = New C1.Win.C1Input.C1TextBox()
        Me.K5E = New C1.Win.C1Input.C1TextBox()
        Me.Label71 = New Label()
        Me.Kürzung = New C1.Win.C1Input.C1TextBox()
        Me.Button3 = New Button()
        Me.GroupBox13 = New GroupBox()
        Me.Label32 = New Label()
        Me.Label59 = New Label()
        Me.Label72 = New Label()
        Me.Label73 = New Label()
        Me.Label74 = New Label()
        Me.HS1 = New C1.Win.C1Input.C1TextBox()
        Me.AL1 = New C1.Win.C1Input.C1TextBox()
        Me.VZ1 = New C1.Win.C1Input.C1TextBox()
        Me.Label75 = New Label()
        Me.HS2 = New C1.Win.C1Input.C1TextBox()
        Me.AL2 = New C1.Win.C1Input.C1TextBox()
        Me.VZ2 = New C1.Win.C1Input.C1TextBox()
        Me.Label76 = New Label()
        Me.HS3 = New C1.Win.C1Input.C1TextBox()
        Me.AL3 = New C1.Win.C1Input.C1TextBox()
        Me.VZ3 = New C1.Win.C1Input.C1TextBox()
        Me.Label77 = New Label()
        Me.HS4 = New C1.Win.C1Input.C1TextBox()
        Me.AL4 = New C1.Win.C1Input.C1TextBox()
        Me.VZ4 = New C1.Win.C1Input.C1TextBox()
        Me.Label78 = New Label()
        Me.HS5 = New C1.Win.C1Input.C1TextBox()
        Me.AL5 = New C1.Win.C1Input.C1TextBox()
        Me.VZ5 = New C1.Win.C1Input.C1TextBox()
        Me.Proz1 = New C1.Win.C1Input.C1TextBox()
        Me.Proz2 = New C1.Win.C1Input.C1TextBox()
        Me.Proz3 = New C1.Win.C1Input.C1TextBox()
        Me.Proz4 = New C1.Win.C1Input.C1TextBox()
        Me.Proz5 = New C1.Win.C1Input.C1TextBox()
        Me.Label79 = New Label()
        Me.AL6 = New C1.Win.C1Input.C1TextBox()
        Me.Proz6 = New C1.Win.C1Input.C1TextBox()
        Me.VZ6 = New C1.Win.C1Input.C1TextBox()
        Me.Label80 = New Label()
        Me.Hebesatzzerlegung = New C1.Win.C1Input.C1TextBox()
        Me.Button1 = New Button()
        Me.Gewerbebetrieb = New GroupBox()
        Me.Label91 = New Label()
        Me.GSEFirma = New C1.Win.C1Input.C1TextBox()
        Me.Label92 = New Label()
        Me.GesmessbetragFirma = New C1.Win.C1Input.C1TextBox()
        Me.Label82 = New Label()
        Me.antGewSteuFirma = New C1.Win.C1Input.C1TextBox()
        Me.GroupBox6 = New GroupBox()
        Me.Label98 = New Label()
        Me.combo10 = New ComboBox()
        Me.Label97 = New Label()
        Me.GSEvorGewSt = New C1.Win.C1Input.C1TextBox()
        Me.Label96 = New Label()
        Me.GewKorrektur = New C1.Win.C1Input.C1TextBox()
        Me.Label95 = New Label()
        Me.HebesatzGSE = New C1.Win.C1Input.C1TextBox()
        Me.Label93 = New Label()
        Me.BetGSE = New C1.Win.C1Input.C1TextBox()
        Me.Label94 = New Label()
        Me.Label13 = New Label()
        Me.GSE = New C1.Win.C1Input.C1TextBox()
        Me.Label14 = New Label()
        Me.GSEMessbetrag = New C1.Win.C1Input.C1TextBox()
        Me.Label86 = New Label()
        Me.antGewSteu = New C1.Win.C1Input.C1TextBox()
        Me.GroupBox10 = New GroupBox()
        Me.Label39 = New Label()
        Me.combo2 = New ComboBox()
        Me.Label41 = New Label()
        Me.combo3 = New ComboBox()
        Me.Label87 = New Label()
        Me.combo4 = New ComboBox()
        Me.Combo11 = New ComboBox()
        Me.EstVerlustvortrag = New C1.Win.C1Input.C1TextBox()
        Me.GroupBox7 = New GroupBox()
        Me.Label15 = New Label()
        Me.LuF = New C1.Win.C1Input.C1TextBox()
        Me.Label12 = New Label()
        Me.SArbeit = New C1.Win.C1Input.C1TextBox()
        Me.Label83 = New Label()
        Me.Nübrige = New C1.Win.C1Input.C1TextBox()
        Me.Label22 = New Label()
        Me.VuVübrige = New C1.Win.C1Input.C1TextBox()
        Me.Label24 = New Label()
        Me.sonstigeEinkünfte = New C1.Win.C1Input.C1TextBox()
        Me.Label25 = New Label()
        Me.SA = New C1.Win.C1Input.C1TextBox()
        Me.Label90 = New Label()
        Me.Progeinkommen = New C1.Win.C1Input.C1TextBox()
        Me.Label10 = New Label()
        Me.ThesRücklage = New C1.Win.C1Input.C1TextBox()
        Me.Label9 = New Label()
        Me.Nachversteuerungsbetrag = New C1.Win.C1Input.C1TextBox()
        Me.GroupBox9 = New GroupBox()
        Me.Label88 = New Label()
        Me.Zinsenübrige = New C1.Win.C1Input.C1TextBox()
        Me.Label89 = New Label()
        Me.WKübrigeZinsen = New C1.Win.C1Input.C1TextBox()
        Me.Label17 = New Label()
        Me.DivÜbrige = New C1.Win.C1Input.C1TextBox()
        Me.Label18 = New Label()
        Me.WKDiv = New C1.Win.C1Input.C1TextBox()
        Me.Label20 = New Label()
        Me.übrigeKSO = New C1.Win.C1Input.C1TextBox()
        Me.Label21 = New Label()
        Me.WKübrigeKSO = New C1.Win.C1Input.C1TextBox()
        Me.GroupBox15 = New GroupBox()
        Me.combo5 = New ComboBox()
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.EG = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.ToolTip1 = New ToolTip(Me.components)
        Me.HelpProvider1 = New HelpProvider()
        Me.PrintDialog1 = New PrintDialog()
        Me.SaveFileDialog1 = New SaveFileDialog()
        Me.OpenFileDialog1 = New OpenFileDialog()
        Me.C1PdfDocument1 = New C1.C1Pdf.C1PdfDocument()
        Me.C1XLBook1 = New C1.C1Excel.C1XLBook()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.TabC.SuspendLayout()
        Me.SuspendLayout()
        Me.MenuStrip1.Items.AddRange(New ToolStripItem() {Me.ToolStripMenuItem1, Me.BearbeitenToolStripMenuItem, Me.ToolStripMenuItem2})
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New ToolStripItem() {Me.NeuToolStripMenuItem, Me.ÖffnenToolStripMenuItem, Me.SpeichernToolStripMenuItem, Me.SpeichernUnterToolStripMenuItem, Me.ToolStripSeparator1, Me.DruckenToolStripMenuItem, Me.ToolStripSeparator2, Me.BeendenToolStripMenuItem})
        Me.ToolStripMenuItem1.Text = "&Datei"
        Me.NeuToolStripMenuItem.Text = "Neu"
        Me.ÖffnenToolStripMenuItem.Text = "Öffnen ..."
        Me.SpeichernToolStripMenuItem.Text = "Speichern"
        Me.SpeichernUnterToolStripMenuItem.Text = "Speichern unter ..."
        Me.DruckenToolStripMenuItem.Text = "Drucken ..."
        Me.BeendenToolStripMenuItem.Text = "Beenden"
        Me.BearbeitenToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {Me.RückgängigToolStripMenuItem, Me.AusschneidenToolStripMenuItem, Me.KopierenToolStripMenuItem, Me.EinfügenToolStripMenuItem})
        Me.BearbeitenToolStripMenuItem.Text = "&Bearbeiten"
        Me.RückgängigToolStripMenuItem.Text = "Rückgängig"
        Me.AusschneidenToolStripMenuItem.Text = "Ausschneiden"
        Me.KopierenToolStripMenuItem.Text = "Kopieren"
        Me.EinfügenToolStripMenuItem.Text = "Einfügen"
        Me.ToolStripMenuItem2.DropDownItems.AddRange(New ToolStripItem() {Me.HilfeToolStripMenuItem})
        Me.ToolStripMenuItem2.Text = "&?"
        Me.HilfeToolStripMenuItem.Text = "Hilfe"
        Me.ToolStrip1.Items.AddRange(New ToolStripItem() {Me.ToolStripButtonNeu, Me.ToolStripButtonSpeichern, Me.ToolStripSeparator3, Me.Berechnen, Me.ToolStripButtonDrucken, Me.ToolStripPDF, Me.ToolStripExcel})
        Me.ToolStripButtonNeu.Text = "Neu"
        Me.ToolStripButtonSpeichern.Text = "Speichern"
        Me.Berechnen.Text = "Berechnen"
        Me.ToolStripButtonDrucken.Text = "Drucken"
        Me.ToolStripPDF.Text = "PDF"
        Me.ToolStripExcel.Text = "Excel"
        Me.StatusStrip1.Items.AddRange(New ToolStripItem() {Me.TTs, Me.ToolStripStatusLabel1})
        Me.TTs.Spring = True
        Me.TTs.TextAlign = ContentAlignment.MiddleLeft
        Me.TabC.Controls.Add(Me.TabPage1)
        Me.TabC.Controls.Add(Me.TabPage2)
        Me.TabC.Controls.Add(Me.TabPage4)
        Me.TabC.Controls.Add(Me.TabPage6)
        Me.TabC.Controls.Add(Me.TabPage7)
        Me.TabC.Controls.Add(Me.TabPage8)
        Me.TabC.Controls.Add(Me.TabPage5)
        Me.TabC.Controls.Add(Me.TABCinhalt)
        Me.TabC.Dock = DockStyle.Fill
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Text = "Grunddaten"
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.GroupBox11)
        Me.GroupBox1.Controls.Add(Me.GroupBox5)
        Me.GroupBox1.Controls.Add(Me.GroupBox12)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Dock = DockStyle.Fill
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.combo1)
        Me.GroupBox3.Controls.Add(Me.label3)
        Me.GroupBox3.Controls.Add(Me.Jahresüberschuss)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.nabzBA)
        Me.GroupBox3.Controls.Add(Me.label60)
        Me.GroupBox3.Controls.Add(Me.stfrErträge)
        Me.GroupBox3.Controls.Add(Me.Label33)
        Me.GroupBox3.Controls.Add(Me.Bilanzkorrektur)
        Me.GroupBox3.Location = New Point(8, 8)
        Me.GroupBox3.Size = New Size(420, 160)
        Me.GroupBox3.Text = "Gesellschaft"
        Me.Label5.AutoSize = True
        Me.Label5.Location = New Point(10, 25)
        Me.Label5.Text = "Veranlagungsjahr"
        Me.combo1.DropDownStyle = ComboBoxStyle.DropDownList
        Me.combo1.Items.AddRange(New Object() {"2004", "2005", "2006", "2007", "2008", "2009", "2010", "2011", "2012", "2013", "2014", "2015", "2016"})
        Me.combo1.Location = New Point(290, 21)
        Me.label3.AutoSize = True
        Me.label3.Location = New Point(10, 51)
        Me.label3.Text = "Jahresüberschuss"
        Me.Jahresüberschuss.Location = New Point(290, 48)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New Point(10, 77)
        Me.Label4.Text = "nicht abzugsfähige Betriebsausgaben"
        Me.nabzBA.Location = New Point(290, 74)
        Me.label60.AutoSize = True
        Me.label60.Location = New Point(10, 103)
        Me.label60.Text = "steuerfreie Erträge"
        Me.stfrErträge.Location = New Point(290, 100)
        Me.Label33.AutoSize = True
        Me.Label33.Location = New Point(10, 129)
        Me.Label33.Text = "Bilanzkorrektur"
        Me.Bilanzkorrektur.Location = New Point(290, 126)
        Me.GroupBox11.Controls.Add(Me.Label46)
        Me.GroupBox11.Controls.Add(Me.Label47)
        Me.GroupBox11.Controls.Add(Me.Label81)
        Me.GroupBox11.Controls.Add(Me.Label26)
        Me.GroupBox11.Controls.Add(Me.Gesgehalt)
        Me.GroupBox11.Controls.Add(Me.GesgehaltA)
        Me.GroupBox11.Controls.Add(Me.combo6)
        Me.GroupBox11.Controls.Add(Me.Label27)
        Me.GroupBox11.Controls.Add(Me.GesMiete)
        Me.GroupBox11.Controls.Add(Me.GesMieteA)
        Me.GroupBox11.Controls.Add(Me.combo7)
        Me.GroupBox11.Controls.Add(Me.Label28)
        Me.GroupBox11.Controls.Add(Me.GesZinsen)
        Me.GroupBox11.Controls.Add(Me.GesZinsenA)
        Me.GroupBox11.Controls.Add(Me.combo8)
        Me.GroupBox11.Controls.Add(Me.Label44)
        Me.GroupBox11.Controls.Add(Me.Gesübrige)
        Me.GroupBox11.Controls.Add(Me.GesübrigeA)
        Me.GroupBox11.Controls.Add(Me.combo9)
        Me.GroupBox11.Location = New Point(436, 8)
        Me.GroupBox11.Size = New Size(532, 160)
        Me.GroupBox11.Text = "Vergütungen an die Gesellschafter (§ 15 Abs. 1 Nr. 2 EStG)"
        Me.Label46.Location = New Point(185, 20)
        Me.Label46.Text = "gesamt"
        Me.Label47.Location = New Point(295, 20)
        Me.Label47.Text = "Ihr Anteil"
        Me.Label81.AutoSize = True
        Me.Label81.Location = New Point(405, 20)
        Me.Label81.Text = "als Aufwand gebucht"
        Me.Label26.Location = New Point(10, 43)
        Me.Label26.Text = "Gehälter"
        Me.Gesgehalt.Location = New Point(185, 40)
        Me.GesgehaltA.Location = New Point(295, 40)
        Me.combo6.DropDownStyle = ComboBoxStyle.DropDownList
        Me.combo6.Items.AddRange(New Object() {"nein", "ja"})
        Me.combo6.Location = New Point(405, 39)
        Me.Label27.AutoSize = True
        Me.Label27.Location = New Point(10, 69)
        Me.Label27.Text = "Miet- und Pachtzahlungen"
        Me.GesMiete.Location = New Point(185, 66)
        Me.GesMieteA.Location = New Point(295, 66)
        Me.combo7.DropDownStyle = ComboBoxStyle.DropDownList
        Me.combo7.Items.AddRange(New Object() {"nein", "ja"})
        Me.combo7.Location = New Point(405, 65)
        Me.Label28.AutoSize = True
        Me.Label28.Location = New Point(10, 95)
        Me.Label28.Text = "Darlehenszinsen"
        Me.GesZinsen.Location = New Point(185, 92)
        Me.GesZinsenA.Location = New Point(295, 92)
        Me.combo8.DropDownStyle = ComboBoxStyle.DropDownList
        Me.combo8.Items.AddRange(New Object() {"nein", "ja"})
        Me.combo8.Location = New Point(405, 91)
        Me.Label44.AutoSize = True
        Me.Label44.Location = New Point(10, 121)
        Me.Label44.Text = "übrige Vergütungen"
        Me.Gesübrige.Location = New Point(185, 118)
        Me.GesübrigeA.Location = New Point(295, 118)
        Me.combo9.DropDownStyle = ComboBoxStyle.DropDownList
        Me.combo9.Items.AddRange(New Object() {"nein", "ja"})
        Me.combo9.Location = New Point(405, 117)
        Me.GroupBox5.Controls.Add(Me.Label16)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Controls.Add(Me.Label23)
        Me.GroupBox5.Controls.Add(Me.SonderErgebnis)
        Me.GroupBox5.Controls.Add(Me.SonderergebnisA)
        Me.GroupBox5.Controls.Add(Me.Label19)
        Me.GroupBox5.Controls.Add(Me.ErgBilErgebnis)
        Me.GroupBox5.Controls.Add(Me.ErgBilErgebnisA)
        Me.GroupBox5.Location = New Point(8, 176)
        Me.GroupBox5.Size = New Size(420, 100)
        Me.GroupBox5.Text = "Sonderbetriebs- und Ergänzungsbilanzen"
        Me.Label16.Location = New Point(180, 20)
        Me.Label16.Text = "gesamt"
        Me.Label11.Location = New Point(290, 20)
        Me.Label11.Text = "Ihr Anteil"
        Me.Label23.AutoSize = True
        Me.Label23.Location = New Point(10, 43)
        Me.Label23.Text = "Sonderbetriebsergebnis"
        Me.SonderErgebnis.Location = New Point(180, 40)
        Me.SonderergebnisA.Location = New Point(290, 40)
        Me.Label19.AutoSize = True
        Me.Label19.Location = New Point(10, 69)
        Me.Label19.Text = "Ergänzungsbilanzen"
        Me.ErgBilErgebnis.Location = New Point(180, 66)
        Me.ErgBilErgebnisA.Location = New Point(290, 66)
        Me.GroupBox12.Controls.Add(Me.Label34)
        Me.GroupBox12.Controls.Add(Me.Beteiligung)
        Me.GroupBox12.Controls.Add(Me.Label8)
        Me.GroupBox12.Location = New Point(8, 284)
        Me.GroupBox12.Size = New Size(420, 72)
        Me.GroupBox12.Text = "Gesellschafter"
        Me.Label34.AutoSize = True
        Me.Label34.Location = New Point(10, 25)
        Me.Label34.Text = "Ihre Beteiligung in %"
        Me.Beteiligung.Location = New Point(290, 22)
        Me.Label8.AutoSize = True
        Me.Label8.Location = New Point(10, 46)
        Me.Label8.Text = "(am Gewinn und Vermögen der Gesellschaft)"
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.Hinzu)
        Me.GroupBox4.Controls.Add(Me.Button4)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.GesKürzung)
        Me.GroupBox4.Controls.Add(Me.Button5)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.Gewverlustvortrag)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.Hebesatz)
        Me.GroupBox4.Controls.Add(Me.Button6)
        Me.GroupBox4.Location = New Point(436, 176)
        Me.GroupBox4.Size = New Size(532, 132)
        Me.GroupBox4.Text = "Gewerbesteuer"
        Me.Label1.AutoSize = True
        Me.Label1.Location = New Point(10, 25)
        Me.Label1.Text = "Hinzurechnungen § 8 GewStG"
        Me.Hinzu.Location = New Point(240, 22)
        Me.Button4.Location = New Point(350, 20)
        Me.Button4.Text = "§ 8"
        Me.Label2.AutoSize = True
        Me.Label2.Location = New Point(10, 51)
        Me.Label2.Text = "Kürzungen § 9 GewStG"
        Me.GesKürzung.Location = New Point(240, 48)
        Me.Button5.Location = New Point(350, 46)
        Me.Button5.Text = "§ 9"
        Me.Label6.AutoSize = True
        Me.Label6.Location = New Point(10, 77)
        Me.Label6.Text = "Gewerbeverlustvortrag"
        Me.Gewverlustvortrag.Location = New Point(240, 74)
        Me.Label7.Location = New Point(10, 103)
        Me.Label7.Text = "Hebesatz in %"
        Me.Hebesatz.Location = New Point(240, 100)
        Me.Button6.Location = New Point(350, 98)
        Me.Button6.Text = "Zerlegung"
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Text = "Steuerkorrektur"
        Me.GroupBox2.Controls.Add(Me.Label85)
        Me.GroupBox2.Controls.Add(Me.Label45)
        Me.GroupBox2.Controls.Add(Me.GewStVz)
        Me.GroupBox2.Controls.Add(Me.Label36)
        Me.GroupBox2.Controls.Add(Me.GewStbis2007)
        Me.GroupBox2.Controls.Add(Me.Label35)
        Me.GroupBox2.Controls.Add(Me.GewStab2008)
        Me.GroupBox2.Controls.Add(Me.Label84)
        Me.GroupBox2.Controls.Add(Me.KorrSteuern)
        Me.GroupBox2.Location = New Point(8, 8)
        Me.GroupBox2.Size = New Size(540, 165)
        Me.GroupBox2.Text = "Gewerbesteuer als Aufwand gebucht"
        Me.Label85.Location = New Point(420, 20)
        Me.Label85.Text = "Betrag"
        Me.Label45.AutoSize = True
        Me.Label45.Location = New Point(10, 43)
        Me.Label45.Text = "Gewerbesteuer-Vorauszahlungen für das Veranlagungsjahr"
        Me.GewStVz.Location = New Point(420, 40)
        Me.Label36.AutoSize = True
        Me.Label36.Location = New Point(10, 69)
        Me.Label36.Text = "Gewerbesteuer für Vorjahre bis 2007"
        Me.GewStbis2007.Location = New Point(420, 66)
        Me.Label35.AutoSize = True
        Me.Label35.Location = New Point(10, 95)
        Me.Label35.Text = "Gewerbesteuer für Vorjahre ab 2008"
        Me.GewStab2008.Location = New Point(420, 92)
        Me.Label84.AutoSize = True
        Me.Label84.Location = New Point(10, 133)
        Me.Label84.Text = "nicht abzugsfähige Gewerbesteuer (Korrektur)"
        Me.KorrSteuern.Location = New Point(420, 130)
        Me.KorrSteuern.ReadOnly = True
        Me.TabPage4.Controls.Add(Me.GroupBox14)
        Me.TabPage4.Controls.Add(Me.GroupBox8)
        Me.TabPage4.Text = "Zinsschranke"
        Me.GroupBox14.Controls.Add(Me.Label29)
        Me.GroupBox14.Controls.Add(Me.Zinsertrag)
        Me.GroupBox14.Controls.Add(Me.Label30)
        Me.GroupBox14.Controls.Add(Me.Zinsaufwand)
        Me.GroupBox14.Controls.Add(Me.Label31)
        Me.GroupBox14.Controls.Add(Me.Afa)
        Me.GroupBox14.Location = New Point(8, 8)
        Me.GroupBox14.Size = New Size(420, 110)
        Me.GroupBox14.Text = "Zinsschranke (§ 4h EStG)"
        Me.Label29.Location = New Point(10, 25)
        Me.Label29.Text = "Zinserträge"
        Me.Zinsertrag.Location = New Point(290, 22)
        Me.Label30.AutoSize = True
        Me.Label30.Location = New Point(10, 51)
        Me.Label30.Text = "Zinsaufwendungen"
        Me.Zinsaufwand.Location = New Point(290, 48)
        Me.Label31.AutoSize = True
        Me.Label31.Location = New Point(10, 77)
        Me.Label31.Text = "Abschreibungen"
        Me.Afa.Location = New Point(290, 74)
        Me.GroupBox8.Controls.Add(Me.rb3)
        Me.GroupBox8.Controls.Add(Me.Zinsvortrag)
        Me.GroupBox8.Controls.Add(Me.rb4)
        Me.GroupBox8.Controls.Add(Me.EBITDA_Vortrag)
        Me.GroupBox8.Location = New Point(8, 126)
        Me.GroupBox8.Size = New Size(420, 85)
        Me.GroupBox8.Text = "Vortrag aus Vorjahren"
        Me.rb3.Location = New Point(10, 21)
        Me.rb3.Text = "Zinsvortrag"
        Me.Zinsvortrag.Location = New Point(290, 22)
        Me.rb4.AutoSize = True
        Me.rb4.Location = New Point(10, 51)
        Me.rb4.Text = "EBITDA-Vortrag"
        Me.EBITDA_Vortrag.Location = New Point(290, 50)
        Me.TabPage6.Controls.Add(Me.Label42)
        Me.TabPage6.Controls.Add(Me.Label53)
        Me.TabPage6.Controls.Add(Me.H1)
        Me.TabPage6.Controls.Add(Me.Label52)
        Me.TabPage6.Controls.Add(Me.H2)
        Me.TabPage6.Controls.Add(Me.Label51)
        Me.TabPage6.Controls.Add(Me.H3)
        Me.TabPage6.Controls.Add(Me.Label54)
        Me.TabPage6.Controls.Add(Me.H4)
        Me.TabPage6.Controls.Add(Me.Label55)
        Me.TabPage6.Controls.Add(Me.H5)
        Me.TabPage6.Controls.Add(Me.Label50)
        Me.TabPage6.Controls.Add(Me.H6)
        Me.TabPage6.Controls.Add(Me.Label43)
        Me.TabPage6.Controls.Add(Me.H7)
        Me.TabPage6.Controls.Add(Me.Fak1)
        Me.TabPage6.Controls.Add(Me.Fak2)
        Me.TabPage6.Controls.Add(Me.Fak3)
        Me.TabPage6.Controls.Add(Me.Fak4)
        Me.TabPage6.Controls.Add(Me.Fak5)
        Me.TabPage6.Controls.Add(Me.Fak6)
        Me.TabPage6.Controls.Add(Me.Fak7)
        Me.TabPage6.Controls.Add(Me.H1E)
        Me.TabPage6.Controls.Add(Me.H2E)
        Me.TabPage6.Controls.Add(Me.H3E)
        Me.TabPage6.Controls.Add(Me.H4E)
        Me.TabPage6.Controls.Add(Me.H5E)
        Me.TabPage6.Controls.Add(Me.H6E)
        Me.TabPage6.Controls.Add(Me.H7E)
        Me.TabPage6.Controls.Add(Me.Label38)
        Me.TabPage6.Controls.Add(Me.Label37)
        Me.TabPage6.Controls.Add(Me.Label48)
        Me.TabPage6.Controls.Add(Me.Label49)
        Me.TabPage6.Controls.Add(Me.Label57)
        Me.TabPage6.Controls.Add(Me.Label58)
        Me.TabPage6.Controls.Add(Me.Label56)
        Me.TabPage6.Controls.Add(Me.H8E)
        Me.TabPage6.Controls.Add(Me.sonstigeHinzu)
        Me.TabPage6.Controls.Add(Me.SummeH1)
        Me.TabPage6.Controls.Add(Me.Zinsfreibetrag)
        Me.TabPage6.Controls.Add(Me.Zwi1)
        Me.TabPage6.Controls.Add(Me.HinzuI)
        Me.TabPage6.Controls.Add(Me.HinzuII)
        Me.TabPage6.Controls.Add(Me.Button2)
        Me.TabPage6.Text = "§ 8 GewStG"
        Me.Label42.Location = New Point(600, 12)
        Me.Label42.Text = "Hinzurechnung"
        Me.Label53.Location = New Point(10, 37)
        Me.Label53.Text = "Zinsaufwand"
        Me.H1.Location = New Point(380, 34)
        Me.Label52.AutoSize = True
        Me.Label52.Location = New Point(10, 63)
        Me.Label52.Text = "übrige Entgelte für Schulden (z. B. Skonti)"
        Me.H2.Location = New Point(380, 60)
        Me.Label51.AutoSize = True
        Me.Label51.Location = New Point(10, 89)
        Me.Label51.Text = "Renten und dauernde Lasten"
        Me.H3.Location = New Point(380, 86)
        Me.Label54.AutoSize = True
        Me.Label54.Location = New Point(10, 115)
        Me.Label54.Text = "Gewinnanteile stiller Gesellschafter"
        Me.H4.Location = New Point(380, 112)
        Me.Label55.AutoSize = True
        Me.Label55.Location = New Point(10, 141)
        Me.Label55.Text = "Miet- und Pachtzinsen bewegliche Wirtschaftsgüter"
        Me.H5.Location = New Point(380, 138)
        Me.Label50.AutoSize = True
        Me.Label50.Location = New Point(10, 167)
        Me.Label50.Text = "Miet- und Pachtzinsen unbewegliche Wirtschaftsgüter"
        Me.H6.Location = New Point(380, 164)
        Me.Label43.AutoSize = True
        Me.Label43.Location = New Point(10, 193)
        Me.Label43.Text = "Aufwendungen für die Überlassung von Rechten"
        Me.H7.Location = New Point(380, 190)
        Me.Fak1.Location = New Point(490, 37)
        Me.Fak1.Text = "100 %"
        Me.Fak2.Location = New Point(490, 63)
        Me.Fak2.Text = "100 %"
        Me.Fak3.Location = New Point(490, 89)
        Me.Fak3.Text = "100 %"
        Me.Fak4.Location = New Point(490, 115)
        Me.Fak4.Text = "100 %"
        Me.Fak5.Location = New Point(490, 141)
        Me.Fak5.Text = "100 %"
        Me.Fak6.Location = New Point(490, 167)
        Me.Fak6.Text = "100 %"
        Me.Fak7.Location = New Point(490, 193)
        Me.Fak7.Text = "100 %"
        Me.H1E.Location = New Point(600, 34)
        Me.H1E.ReadOnly = True
        Me.H2E.Location = New Point(600, 60)
        Me.H2E.ReadOnly = True
        Me.H3E.Location = New Point(600, 86)
        Me.H3E.ReadOnly = True
        Me.H4E.Location = New Point(600, 112)
        Me.H4E.ReadOnly = True
        Me.H5E.Location = New Point(600, 138)
        Me.H5E.ReadOnly = True
        Me.H6E.Location = New Point(600, 164)
        Me.H6E.ReadOnly = True
        Me.H7E.Location = New Point(600, 190)
        Me.H7E.ReadOnly = True
        Me.Label38.Location = New Point(10, 227)
        Me.Label38.Text = "Summe"
        Me.Label37.AutoSize = True
        Me.Label37.Location = New Point(10, 253)
        Me.Label37.Text = "abzüglich Freibetrag"
        Me.Label48.AutoSize = True
        Me.Label48.Location = New Point(10, 279)
        Me.Label48.Text = "verbleibender Betrag"
        Me.Label49.AutoSize = True
        Me.Label49.Location = New Point(10, 305)
        Me.Label49.Text = "Hinzurechnungen § 8 Nr. 1 GewStG"
        Me.Label57.AutoSize = True
        Me.Label57.Location = New Point(10, 339)
        Me.Label57.Text = "Verlustanteile an Personengesellschaften (§ 8 Nr. 8)"
        Me.Label58.AutoSize = True
        Me.Label58.Location = New Point(10, 365)
        Me.Label58.Text = "sonstige Hinzurechnungen"
        Me.Label56.AutoSize = True
        Me.Label56.Location = New Point(10, 399)
        Me.Label56.Text = "Hinzurechnungen insgesamt"
        Me.H8E.Location = New Point(600, 336)
        Me.sonstigeHinzu.Location = New Point(600, 362)
        Me.SummeH1.Location = New Point(600, 224)
        Me.SummeH1.ReadOnly = True
        Me.Zinsfreibetrag.Location = New Point(600, 250)
        Me.Zinsfreibetrag.ReadOnly = True
        Me.Zwi1.Location = New Point(600, 276)
        Me.Zwi1.ReadOnly = True
        Me.HinzuI.Location = New Point(600, 302)
        Me.HinzuI.ReadOnly = True
        Me.HinzuII.Location = New Point(600, 396)
        Me.HinzuII.ReadOnly = True
        Me.Button2.Location = New Point(710, 394)
        Me.Button2.Size = New Size(90, 23)
        Me.Button2.Text = "übernehmen"
        Me.TabPage7.Controls.Add(Me.Label61)
        Me.TabPage7.Controls.Add(Me.Label62)
        Me.TabPage7.Controls.Add(Me.Label63)
        Me.TabPage7.Controls.Add(Me.K1)
        Me.TabPage7.Controls.Add(Me.Label65)
        Me.TabPage7.Controls.Add(Me.K2E)
        Me.TabPage7.Controls.Add(Me.Label66)
        Me.TabPage7.Controls.Add(Me.K3E)
        Me.TabPage7.Controls.Add(Me.Label67)
        Me.TabPage7.Controls.Add(Me.K4E)
        Me.TabPage7.Controls.Add(Me.Label68)
        Me.TabPage7.Controls.Add(Me.K5)
        Me.TabPage7.Controls.Add(Me.Label69)
        Me.TabPage7.Controls.Add(Me.K7E)
        Me.TabPage7.Controls.Add(Me.Label70)
        Me.TabPage7.Controls.Add(Me.K8E)
        Me.TabPage7.Controls.Add(Me.Label64)
        Me.TabPage7.Controls.Add(Me.K1E)
        Me.TabPage7.Controls.Add(Me.K5E)
        Me.TabPage7.Controls.Add(Me.Label71)
        Me.TabPage7.Controls.Add(Me.Kürzung)
        Me.TabPage7.Controls.Add(Me.Button3)
        Me.TabPage7.Text = "§ 9 GewStG"
        Me.Label61.Location = New Point(380, 12)
        Me.Label61.Text = "Betrag"
        Me.Label62.Location = New Point(600, 12)
        Me.Label62.Text = "Kürzung"
        Me.Label63.AutoSize = True
        Me.Label63.Location = New Point(10, 37)
        Me.Label63.Text = "Grundbesitz: Einheitswert (§ 9 Nr. 1)"
        Me.K1.Location = New Point(380, 34)
        Me.Label65.AutoSize = True
        Me.Label65.Location = New Point(10, 63)
        Me.Label65.Text = "Gewinnanteile an Personengesellschaften (§ 9 Nr. 2)"
        Me.K2E.Location = New Point(600, 60)
        Me.Label66.AutoSize = True
        Me.Label66.Location = New Point(10, 89)
        Me.Label66.Text = "Gewinnanteile an Kapitalgesellschaften (§ 9 Nr. 2a)"
        Me.K3E.Location = New Point(600, 86)
        Me.Label67.AutoSize = True
        Me.Label67.Location = New Point(10, 115)
        Me.Label67.Text = "Gewinne ausländischer Betriebsstätten (§ 9 Nr. 3)"
        Me.K4E.Location = New Point(600, 112)
        Me.Label68.AutoSize = True
        Me.Label68.Location = New Point(10, 141)
        Me.Label68.Text = "Miet- und Pachtzinsen (§ 9 Nr. 4, bis 2007)"
        Me.K5.Location = New Point(380, 138)
        Me.Label69.AutoSize = True
        Me.Label69.Location = New Point(10, 167)
        Me.Label69.Text = "ausländische Tochtergesellschaften (§ 9 Nr. 7)"
        Me.K7E.Location = New Point(600, 164)
        Me.Label70.AutoSize = True
        Me.Label70.Location = New Point(10, 193)
        Me.Label70.Text = "Spenden (§ 9 Nr. 5)"
        Me.K8E.Location = New Point(600, 190)
        Me.Label64.Location = New Point(490, 37)
        Me.Label64.Text = "x 1,68 %"
        Me.K1E.Location = New Point(600, 34)
        Me.K1E.ReadOnly = True
        Me.K5E.Location = New Point(600, 138)
        Me.K5E.ReadOnly = True
        Me.Label71.AutoSize = True
        Me.Label71.Location = New Point(10, 227)
        Me.Label71.Text = "Kürzungen insgesamt"
        Me.Kürzung.Location = New Point(600, 224)
        Me.Kürzung.ReadOnly = True
        Me.Button3.Location = New Point(710, 222)
        Me.Button3.Size = New Size(90, 23)
        Me.Button3.Text = "übernehmen"
        Me.TabPage8.Controls.Add(Me.GroupBox13)
        Me.TabPage8.Text = "Zerlegung"
        Me.GroupBox13.Controls.Add(Me.Label32)
        Me.GroupBox13.Controls.Add(Me.Label59)
        Me.GroupBox13.Controls.Add(Me.Label72)
        Me.GroupBox13.Controls.Add(Me.Label73)
        Me.GroupBox13.Controls.Add(Me.Label74)
        Me.GroupBox13.Controls.Add(Me.HS1)
        Me.GroupBox13.Controls.Add(Me.AL1)
        Me.GroupBox13.Controls.Add(Me.VZ1)
        Me.GroupBox13.Controls.Add(Me.Label75)
        Me.GroupBox13.Controls.Add(Me.HS2)
        Me.GroupBox13.Controls.Add(Me.AL2)
        Me.GroupBox13.Controls.Add(Me.VZ2)
        Me.GroupBox13.Controls.Add(Me.Label76)
        Me.GroupBox13.Controls.Add(Me.HS3)
        Me.GroupBox13.Controls.Add(Me.AL3)
        Me.GroupBox13.Controls.Add(Me.VZ3)
        Me.GroupBox13.Controls.Add(Me.Label77)
        Me.GroupBox13.Controls.Add(Me.HS4)
        Me.GroupBox13.Controls.Add(Me.AL4)
        Me.GroupBox13.Controls.Add(Me.VZ4)
        Me.GroupBox13.Controls.Add(Me.Label78)
        Me.GroupBox13.Controls.Add(Me.HS5)
        Me.GroupBox13.Controls.Add(Me.AL5)
        Me.GroupBox13.Controls.Add(Me.VZ5)
        Me.GroupBox13.Controls.Add(Me.Proz1)
        Me.GroupBox13.Controls.Add(Me.Proz2)
        Me.GroupBox13.Controls.Add(Me.Proz3)
        Me.GroupBox13.Controls.Add(Me.Proz4)
        Me.GroupBox13.Controls.Add(Me.Proz5)
        Me.GroupBox13.Controls.Add(Me.Label79)
        Me.GroupBox13.Controls.Add(Me.AL6)
        Me.GroupBox13.Controls.Add(Me.Proz6)
        Me.GroupBox13.Controls.Add(Me.VZ6)
        Me.GroupBox13.Controls.Add(Me.Label80)
        Me.GroupBox13.Controls.Add(Me.Hebesatzzerlegung)
        Me.GroupBox13.Controls.Add(Me.Button1)
        Me.GroupBox13.Location = New Point(8, 8)
        Me.GroupBox13.Size = New Size(580, 250)
        Me.GroupBox13.Text = "Zerlegung des Gewerbesteuermessbetrags"
        Me.Label32.Location = New Point(130, 20)
        Me.Label32.Text = "Hebesatz in %"
        Me.Label59.Location = New Point(240, 20)
        Me.Label59.Text = "Arbeitslöhne"
        Me.Label72.Location = New Point(350, 20)
        Me.Label72.Text = "Anteil in %"
        Me.Label73.AutoSize = True
        Me.Label73.Location = New Point(460, 20)
        Me.Label73.Text = "Vorauszahlungen"
        Me.Label74.Location = New Point(10, 43)
        Me.Label74.Text = "Gemeinde 1"
        Me.HS1.Location = New Point(130, 40)
        Me.AL1.Location = New Point(240, 40)
        Me.VZ1.Location = New Point(460, 40)
        Me.Label75.Location = New Point(10, 69)
        Me.Label75.Text = "Gemeinde 2"
        Me.HS2.Location = New Point(130, 66)
        Me.AL2.Location = New Point(240, 66)
        Me.VZ2.Location = New Point(460, 66)
        Me.Label76.Location = New Point(10, 95)
        Me.Label76.Text = "Gemeinde 3"
        Me.HS3.Location = New Point(130, 92)
        Me.AL3.Location = New Point(240, 92)
        Me.VZ3.Location = New Point(460, 92)
        Me.Label77.Location = New Point(10, 121)
        Me.Label77.Text = "Gemeinde 4"
        Me.HS4.Location = New Point(130, 118)
        Me.AL4.Location = New Point(240, 118)
        Me.VZ4.Location = New Point(460, 118)
        Me.Label78.Location = New Point(10, 147)
        Me.Label78.Text = "Gemeinde 5"
        Me.HS5.Location = New Point(130, 144)
        Me.AL5.Location = New Point(240, 144)
        Me.VZ5.Location = New Point(460, 144)
        Me.Proz1.Location = New Point(350, 40)
        Me.Proz1.ReadOnly = True
        Me.Proz2.Location = New Point(350, 66)
        Me.Proz2.ReadOnly = True
        Me.Proz3.Location = New Point(350, 92)
        Me.Proz3.ReadOnly = True
        Me.Proz4.Location = New Point(350, 118)
        Me.Proz4.ReadOnly = True
        Me.Proz5.Location = New Point(350, 144)
        Me.Proz5.ReadOnly = True
        Me.Label79.Location = New Point(10, 179)
        Me.Label79.Text = "Summe"
        Me.AL6.Location = New Point(240, 176)
        Me.AL6.ReadOnly = True
        Me.Proz6.Location = New Point(350, 176)
        Me.Proz6.ReadOnly = True
        Me.VZ6.Location = New Point(460, 176)
        Me.VZ6.ReadOnly = True
        Me.Label80.AutoSize = True
        Me.Label80.Location = New Point(10, 215)
        Me.Label80.Text = "Hebesatz nach Zerlegung"
        Me.Hebesatzzerlegung.Location = New Point(240, 212)
        Me.Hebesatzzerlegung.ReadOnly = True
        Me.Button1.Location = New Point(350, 210)
        Me.Button1.Size = New Size(90, 23)
        Me.Button1.Text = "übernehmen"
        Me.TabPage5.Controls.Add(Me.Gewerbebetrieb)
        Me.TabPage5.Controls.Add(Me.GroupBox6)
        Me.TabPage5.Controls.Add(Me.GroupBox10)
        Me.TabPage5.Controls.Add(Me.GroupBox7)
        Me.TabPage5.Controls.Add(Me.GroupBox9)
        Me.TabPage5.Text = "Einkommensteuer"
        Me.Gewerbebetrieb.Controls.Add(Me.Label91)
        Me.Gewerbebetrieb.Controls.Add(Me.GSEFirma)
        Me.Gewerbebetrieb.Controls.Add(Me.Label92)
        Me.Gewerbebetrieb.Controls.Add(Me.GesmessbetragFirma)
        Me.Gewerbebetrieb.Controls.Add(Me.Label82)
        Me.Gewerbebetrieb.Controls.Add(Me.antGewSteuFirma)
        Me.Gewerbebetrieb.Location = New Point(8, 6)
        Me.Gewerbebetrieb.Size = New Size(470, 100)
        Me.Gewerbebetrieb.Text = "Gewerbebetrieb aus dieser Gesellschaft"
        Me.Label91.AutoSize = True
        Me.Label91.Location = New Point(10, 23)
        Me.Label91.Text = "Ihre Einkünfte"
        Me.GSEFirma.Location = New Point(360, 20)
        Me.GSEFirma.ReadOnly = True
        Me.Label92.AutoSize = True
        Me.Label92.Location = New Point(10, 49)
        Me.Label92.Text = "Ihr Anteil am Messbetrag"
        Me.GesmessbetragFirma.Location = New Point(360, 46)
        Me.GesmessbetragFirma.ReadOnly = True
        Me.Label82.AutoSize = True
        Me.Label82.Location = New Point(10, 75)
        Me.Label82.Text = "Ihr Anteil an der Gewerbesteuer"
        Me.antGewSteuFirma.Location = New Point(360, 72)
        Me.antGewSteuFirma.ReadOnly = True
        Me.GroupBox6.Controls.Add(Me.Label98)
        Me.GroupBox6.Controls.Add(Me.combo10)
        Me.GroupBox6.Controls.Add(Me.Label97)
        Me.GroupBox6.Controls.Add(Me.GSEvorGewSt)
        Me.GroupBox6.Controls.Add(Me.Label96)
        Me.GroupBox6.Controls.Add(Me.GewKorrektur)
        Me.GroupBox6.Controls.Add(Me.Label95)
        Me.GroupBox6.Controls.Add(Me.HebesatzGSE)
        Me.GroupBox6.Controls.Add(Me.Label93)
        Me.GroupBox6.Controls.Add(Me.BetGSE)
        Me.GroupBox6.Controls.Add(Me.Label94)
        Me.GroupBox6.Controls.Add(Me.Label13)
        Me.GroupBox6.Controls.Add(Me.GSE)
        Me.GroupBox6.Controls.Add(Me.Label14)
        Me.GroupBox6.Controls.Add(Me.GSEMessbetrag)
        Me.GroupBox6.Controls.Add(Me.Label86)
        Me.GroupBox6.Controls.Add(Me.antGewSteu)
        Me.GroupBox6.Location = New Point(8, 112)
        Me.GroupBox6.Size = New Size(470, 258)
        Me.GroupBox6.Text = "weitere Gewerbebetriebe"
        Me.Label98.Location = New Point(10, 23)
        Me.Label98.Text = "Eingabe"
        Me.combo10.DropDownStyle = ComboBoxStyle.DropDownList
        Me.combo10.Items.AddRange(New Object() {"Einkünfte berechnen", "Einkünfte eingeben"})
        Me.combo10.Location = New Point(280, 19)
        Me.combo10.Size = New Size(180, 21)
        Me.Label97.AutoSize = True
        Me.Label97.Location = New Point(10, 51)
        Me.Label97.Text = "Gewinn vor Gewerbesteuer"
        Me.GSEvorGewSt.Location = New Point(360, 48)
        Me.Label96.AutoSize = True
        Me.Label96.Location = New Point(10, 77)
        Me.Label96.Text = "Hinzurechnungen/Kürzungen"
        Me.GewKorrektur.Location = New Point(360, 74)
        Me.Label95.Location = New Point(10, 103)
        Me.Label95.Text = "Hebesatz"
        Me.HebesatzGSE.Location = New Point(360, 100)
        Me.Label93.AutoSize = True
        Me.Label93.Location = New Point(10, 129)
        Me.Label93.Text = "Beteiligung in %"
        Me.BetGSE.Location = New Point(360, 126)
        Me.Label94.Location = New Point(360, 156)
        Me.Label94.Text = "Ihr Anteil"
        Me.Label13.Location = New Point(10, 177)
        Me.Label13.Text = "Einkünfte"
        Me.GSE.Location = New Point(360, 174)
        Me.Label14.AutoSize = True
        Me.Label14.Location = New Point(10, 203)
        Me.Label14.Text = "anteiliger Messbetrag"
        Me.GSEMessbetrag.Location = New Point(360, 200)
        Me.Label86.AutoSize = True
        Me.Label86.Location = New Point(10, 229)
        Me.Label86.Text = "anteilige Gewerbesteuer"
        Me.antGewSteu.Location = New Point(360, 226)
        Me.GroupBox10.Controls.Add(Me.Label39)
        Me.GroupBox10.Controls.Add(Me.combo2)
        Me.GroupBox10.Controls.Add(Me.Label41)
        Me.GroupBox10.Controls.Add(Me.combo3)
        Me.GroupBox10.Controls.Add(Me.Label87)
        Me.GroupBox10.Controls.Add(Me.combo4)
        Me.GroupBox10.Controls.Add(Me.Combo11)
        Me.GroupBox10.Controls.Add(Me.EstVerlustvortrag)
        Me.GroupBox10.Location = New Point(8, 376)
        Me.GroupBox10.Size = New Size(470, 130)
        Me.GroupBox10.Text = "Veranlagung"
        Me.Label39.Location = New Point(10, 23)
        Me.Label39.Text = "Tarif"
        Me.combo2.DropDownStyle = ComboBoxStyle.DropDownList
        Me.combo2.Items.AddRange(New Object() {"Grundtabelle", "Splittingtabelle"})
        Me.combo2.Location = New Point(280, 19)
        Me.combo2.Size = New Size(180, 21)
        Me.Label41.Location = New Point(10, 49)
        Me.Label41.Text = "Kirchensteuer"
        Me.combo3.DropDownStyle = ComboBoxStyle.DropDownList
        Me.combo3.Items.AddRange(New Object() {"keine Kirchensteuer", "Kirchensteuer 8 %", "Kirchensteuer 9 %"})
        Me.combo3.Location = New Point(280, 45)
        Me.combo3.Size = New Size(180, 21)
        Me.Label87.AutoSize = True
        Me.Label87.Location = New Point(10, 75)
        Me.Label87.Text = "Kirchensteuer-Kappung"
        Me.combo4.DropDownStyle = ComboBoxStyle.DropDownList
        Me.combo4.Items.AddRange(New Object() {"keine Kappung", "Kappung 2,75 %", "Kappung 3 %", "Kappung 3,5 %", "Kappung 4 %"})
        Me.combo4.Location = New Point(280, 71)
        Me.combo4.Size = New Size(180, 21)
        Me.Combo11.DropDownStyle = ComboBoxStyle.DropDownList
        Me.Combo11.Items.AddRange(New Object() {"Verlustvortrag", "Verlustrücktrag"})
        Me.Combo11.Location = New Point(10, 97)
        Me.EstVerlustvortrag.Location = New Point(360, 98)
        Me.GroupBox7.Controls.Add(Me.Label15)
        Me.GroupBox7.Controls.Add(Me.LuF)
        Me.GroupBox7.Controls.Add(Me.Label12)
        Me.GroupBox7.Controls.Add(Me.SArbeit)
        Me.GroupBox7.Controls.Add(Me.Label83)
        Me.GroupBox7.Controls.Add(Me.Nübrige)
        Me.GroupBox7.Controls.Add(Me.Label22)
        Me.GroupBox7.Controls.Add(Me.VuVübrige)
        Me.GroupBox7.Controls.Add(Me.Label24)
        Me.GroupBox7.Controls.Add(Me.sonstigeEinkünfte)
        Me.GroupBox7.Controls.Add(Me.Label25)
        Me.GroupBox7.Controls.Add(Me.SA)
        Me.GroupBox7.Controls.Add(Me.Label90)
        Me.GroupBox7.Controls.Add(Me.Progeinkommen)
        Me.GroupBox7.Controls.Add(Me.Label10)
        Me.GroupBox7.Controls.Add(Me.ThesRücklage)
        Me.GroupBox7.Controls.Add(Me.Label9)
        Me.GroupBox7.Controls.Add(Me.Nachversteuerungsbetrag)
        Me.GroupBox7.Location = New Point(486, 6)
        Me.GroupBox7.Size = New Size(484, 258)
        Me.GroupBox7.Text = "weitere Einkünfte"
        Me.Label15.AutoSize = True
        Me.Label15.Location = New Point(10, 23)
        Me.Label15.Text = "Land- und Forstwirtschaft"
        Me.LuF.Location = New Point(370, 20)
        Me.Label12.AutoSize = True
        Me.Label12.Location = New Point(10, 49)
        Me.Label12.Text = "selbständige Arbeit"
        Me.SArbeit.Location = New Point(370, 46)
        Me.Label83.AutoSize = True
        Me.Label83.Location = New Point(10, 75)
        Me.Label83.Text = "nichtselbständige Arbeit"
        Me.Nübrige.Location = New Point(370, 72)
        Me.Label22.AutoSize = True
        Me.Label22.Location = New Point(10, 101)
        Me.Label22.Text = "Vermietung und Verpachtung"
        Me.VuVübrige.Location = New Point(370, 98)
        Me.Label24.AutoSize = True
        Me.Label24.Location = New Point(10, 127)
        Me.Label24.Text = "sonstige Einkünfte"
        Me.sonstigeEinkünfte.Location = New Point(370, 124)
        Me.Label25.AutoSize = True
        Me.Label25.Location = New Point(10, 153)
        Me.Label25.Text = "Sonderausgaben"
        Me.SA.Location = New Point(370, 150)
        Me.Label90.AutoSize = True
        Me.Label90.Location = New Point(10, 179)
        Me.Label90.Text = "Einkünfte unter Progressionsvorbehalt"
        Me.Progeinkommen.Location = New Point(370, 176)
        Me.Label10.AutoSize = True
        Me.Label10.Location = New Point(10, 205)
        Me.Label10.Text = "nicht entnommener Gewinn, § 34a EStG"
        Me.ThesRücklage.Location = New Point(370, 202)
        Me.Label9.AutoSize = True
        Me.Label9.Location = New Point(10, 231)
        Me.Label9.Text = "Nachversteuerungsbetrag, § 34a EStG"
        Me.Nachversteuerungsbetrag.Location = New Point(370, 228)
        Me.GroupBox9.Controls.Add(Me.Label88)
        Me.GroupBox9.Controls.Add(Me.Zinsenübrige)
        Me.GroupBox9.Controls.Add(Me.Label89)
        Me.GroupBox9.Controls.Add(Me.WKübrigeZinsen)
        Me.GroupBox9.Controls.Add(Me.Label17)
        Me.GroupBox9.Controls.Add(Me.DivÜbrige)
        Me.GroupBox9.Controls.Add(Me.Label18)
        Me.GroupBox9.Controls.Add(Me.WKDiv)
        Me.GroupBox9.Controls.Add(Me.Label20)
        Me.GroupBox9.Controls.Add(Me.übrigeKSO)
        Me.GroupBox9.Controls.Add(Me.Label21)
        Me.GroupBox9.Controls.Add(Me.WKübrigeKSO)
        Me.GroupBox9.Location = New Point(486, 270)
        Me.GroupBox9.Size = New Size(484, 180)
        Me.GroupBox9.Text = "Kapitalvermögen"
        Me.Label88.AutoSize = True
        Me.Label88.Location = New Point(10, 23)
        Me.Label88.Text = "übrige Zinseinnahmen (Abgeltungssteuer)"
        Me.Zinsenübrige.Location = New Point(370, 20)
        Me.Label89.AutoSize = True
        Me.Label89.Location = New Point(10, 49)
        Me.Label89.Text = "Werbungskosten zu den Zinseinnahmen"
        Me.WKübrigeZinsen.Location = New Point(370, 46)
        Me.Label17.Location = New Point(10, 75)
        Me.Label17.Text = "Dividenden"
        Me.DivÜbrige.Location = New Point(370, 72)
        Me.Label18.AutoSize = True
        Me.Label18.Location = New Point(10, 101)
        Me.Label18.Text = "Werbungskosten zu den Dividenden"
        Me.WKDiv.Location = New Point(370, 98)
        Me.Label20.AutoSize = True
        Me.Label20.Location = New Point(10, 127)
        Me.Label20.Text = "(übrige) Einnahmen Kapitalvermögen (Tarifbesteuerung)"
        Me.übrigeKSO.Location = New Point(370, 124)
        Me.Label21.AutoSize = True
        Me.Label21.Location = New Point(10, 153)
        Me.Label21.Text = "Werbungskosten zu den übrigen Einnahmen"
        Me.WKübrigeKSO.Location = New Point(370, 150)
        Me.TABCinhalt.Controls.Add(Me.GroupBox15)
        Me.TABCinhalt.Controls.Add(Me.EG)
        Me.TABCinhalt.Text = "Ergebnis"
        Me.GroupBox15.Controls.Add(Me.combo5)
        Me.GroupBox15.Controls.Add(Me.fg)
        Me.GroupBox15.Location = New Point(8, 6)
        Me.GroupBox15.Size = New Size(960, 560)
        Me.GroupBox15.Text = "Ergebnis"
        Me.combo5.DropDownStyle = ComboBoxStyle.DropDownList
        Me.combo5.Items.AddRange(New Object() {"Gewerbesteuer", "Einkünfte und Einkommen", "Einkommensteuer", "Gewinnermittlung und Zinsschranke", "Günstigerprüfung"})
        Me.combo5.Location = New Point(12, 20)
        Me.combo5.Size = New Size(300, 21)
        Me.fg.Location = New Point(12, 50)
        Me.fg.Size = New Size(420, 500)
        Me.fg.Rows.Count = 80
        Me.fg.Cols.Count = 8
        Me.fg.Rows.Fixed = 1
        Me.fg.Cols.Fixed = 1
        Me.fg.Cols(0).Width = 14
        Me.EG.Rows.Count = 103
        Me.EG.Cols.Count = 3
        Me.EG.Visible = False
        Me.ClientSize = New Size(992, 686)
        Me.Controls.Add(Me.TabC)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.HelpProvider1.SetHelpNavigator(Me, HelpNavigator.TableOfContents)
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TabC.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
