Imports System.Security.Permissions
Imports C1.Win.C1Input
Imports System.io
Imports C1.C1Excel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents on these Friend fields lets methods of this class attach to the controls' events
    ''' through Handles clauses. If a field is assigned a new control, that wiring moves to the new
    ''' control. Friend access lets any code in the same assembly reach the controls directly.
    ''' </summary>
    Friend WithEvents SonderErgebnis As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents GesübrigeA As C1.Win.C1Input.C1TextBox
    Friend WithEvents Gesübrige As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Bilanzkorrektur As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents stfrErträge As C1.Win.C1Input.C1TextBox
    Friend WithEvents nabzBA As C1.Win.C1Input.C1TextBox
    Friend WithEvents label60 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    ''' <summary>
    ''' combo6 to combo9, combo10 and Combo11 below are all standard WinForms ComboBox fields.
    ''' Visual Basic identifiers are case-insensitive, so combo11 and Combo11 would name the same
    ''' member.
    ''' </summary>
    Friend WithEvents combo6 As System.Windows.Forms.ComboBox
    Friend WithEvents combo9 As System.Windows.Forms.ComboBox
    Friend WithEvents combo8 As System.Windows.Forms.ComboBox
    Friend WithEvents combo7 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Nübrige As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents SA As C1.Win.C1Input.C1TextBox
    Friend WithEvents sonstigeEinkünfte As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents VuVübrige As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Nachversteuerungsbetrag As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ThesRücklage As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents LuF As C1.Win.C1Input.C1TextBox
    Friend WithEvents SArbeit As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    ''' <summary>
    ''' Gewerbebetrieb is a GroupBox container, not an input field, even though it sits among the
    ''' C1TextBox declarations.
    ''' </summary>
    Friend WithEvents Gewerbebetrieb As System.Windows.Forms.GroupBox
    Friend WithEvents antGewSteuFirma As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents GesmessbetragFirma As C1.Win.C1Input.C1TextBox
    Friend WithEvents GSEFirma As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents antGewSteu As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents GSEMessbetrag As C1.Win.C1Input.C1TextBox
    Friend WithEvents GSE As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents BetGSE As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents combo10 As System.Windows.Forms.ComboBox
    Friend WithEvents HebesatzGSE As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents GewKorrektur As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents GSEvorGewSt As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label97 As System.Windows.Forms.Label
    ''' <summary>
    ''' C1PdfDocument1 and C1XLBook1 are components from the C1.C1Pdf and C1.C1Excel libraries.
    ''' C1.C1Excel is imported at the top of this file, but C1.C1Pdf is not, which is why this
    ''' declaration spells out its full namespace.
    ''' </summary>
    Friend WithEvents C1PdfDocument1 As C1.C1Pdf.C1PdfDocument
    ''' <summary>
    ''' ToolStripExcel and ToolStripPDF are ToolStripButton items, so their Click events can be
    ''' handled like those of the other WithEvents fields.
    ''' </summary>
    Friend WithEvents ToolStripExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripPDF As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents EBITDA_Vortrag As C1.Win.C1Input.C1TextBox
    Friend WithEvents Zinsvortrag As C1.Win.C1Input.C1TextBox
    ''' <summary>
    ''' rb3 and rb4 are RadioButtons. WinForms makes radio buttons that share one parent container
    ''' mutually exclusive, so at most one of a pair in the same container is checked.
    ''' </summary>
    Friend WithEvents rb4 As System.Windows.Forms.RadioButton
    Friend WithEvents rb3 As System.Windows.Forms.RadioButton
    Friend WithEvents C1XLBook1 As C1.C1Excel.C1XLBook
    Friend WithEvents Combo11 As System.Windows.Forms.ComboBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button

    ''' <summary>
    ''' At class level, Dim declares Private fields, unlike the Friend control fields above, so only
    ''' this class can use them. Dateiname starts as Nothing, and the Double and Integer fields
    ''' start at 0 until assigned.
    ''' </summary>
    Dim Dateiname As String
    Dim Thesbetrag, Nachbetrag As Double
    Dim LetzteZeileAnsicht1, LetzteZeileAnsicht2 As Integer
    ''' <summary>
    ''' wertalt and comboindexalt are typed Object, so either can hold any value, and both are
    ''' Nothing until assigned. datenänderung starts as False.
    ''' </summary>
    Dim wertalt, comboindexalt As Object
    Dim datenänderung As Boolean
    ''' <summary>
    ''' tb and tk are plain TextBox and ComboBox references without WithEvents, so no Handles clause
    ''' can bind to events through them. Both are Nothing until assigned.
    ''' </summary>
    Dim tb As System.Windows.Forms.TextBox
    Dim tk As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' z is a Private Integer that starts at 0. Because it is a field rather than a local, its
    ''' value persists between calls for as long as the form instance lives.
    ''' </summary>
    Dim z As Integer
    ''' <summary>
    ''' These Double fields keep their values for the lifetime of the form instance and start at
    ''' 0.0. Any method that reads one before another assigns it gets zero.
    ''' </summary>
    Dim zinsschranke As Double
    Dim Nutzbarer_ESt_Verlustvortrag As Double
    Dim Nutzbarer_ESt_Verlustvortrag_Alternativ As Double
    Dim Nettozinsaufwand As Double
    Dim VerrechenbaresEBITDA As Double
    Dim AbziehbareZinsen As Double
    Dim MaxVerlustrücktrag As Double

End Class
