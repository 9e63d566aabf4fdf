Imports System.Security.Permissions
Imports C1.Win.C1Input
Imports System.io
Imports C1.Win.C1Excel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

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
    ''' These are components, not controls. WithEvents lets their events be handled through Handles
    ''' clauses in the same way as the controls above.
    ''' </summary>
    Friend WithEvents C1PdfDocument1 As C1.C1Pdf.C1PdfDocument
    Friend WithEvents ToolStripExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripPDF As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents EBITDA_Vortrag As C1.Win.C1Input.C1TextBox
    Friend WithEvents Zinsvortrag As C1.Win.C1Input.C1TextBox
    Friend WithEvents rb4 As System.Windows.Forms.RadioButton
    Friend WithEvents rb3 As System.Windows.Forms.RadioButton
    Friend WithEvents C1XLBook1 As C1.C1Excel.C1XLBook
    ''' <summary>
    ''' Combo11 differs from combo1 to combo10 only in case. Because names are case-insensitive, a
    ''' field called combo11 would collide with it.
    ''' </summary>
    Friend WithEvents Combo11 As System.Windows.Forms.ComboBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button

    ''' <summary>
    ''' This is Nothing, not an empty string, until it is assigned. String members called on it
    ''' before then throw.
    ''' </summary>
    Dim Dateiname As String
    ''' <summary>
    ''' One As clause types every name in its list, so Thesbetrag and Nachbetrag are both Double.
    ''' The same holds for the Integer and Object lists below. Both start at 0 on each new form
    ''' instance.
    ''' </summary>
    Dim Thesbetrag, Nachbetrag As Double
    ''' <summary>
    ''' These start at 0, which is also a valid list or grid index. A value that was never assigned
    ''' therefore cannot be told apart from the first entry by its value alone.
    ''' </summary>
    Dim LetzteZeileAnsicht1, LetzteZeileAnsicht2 As Integer
    ''' <summary>
    ''' Typed As Object so each can hold a value of any type. Both are Nothing until the first
    ''' assignment.
    ''' </summary>
    Dim wertalt, comboindexalt As Object
    ''' <summary>
    ''' Being a class-level Dim, this field is private to one form instance and starts False. It
    ''' keeps its value from one event handler to the next until code resets it.
    ''' </summary>
    Dim datenänderung As Boolean
    ''' <summary>
    ''' Both tb and tk are Nothing until assigned. Reading a member through either one while it is
    ''' unset throws.
    ''' </summary>
    Dim tb As System.Windows.Forms.TextBox
    Dim tk As System.Windows.Forms.ComboBox
    Dim z As Integer
    ''' <summary>
    ''' All Double fields from here down start at 0 for each new instance. Any calculation that
    ''' reads one before it is assigned works with 0, not with a carried value.
    ''' </summary>
    Dim zinsschranke As Double
    Dim Nutzbarer_ESt_Verlustvortrag As Double
    Dim Nutzbarer_ESt_Verlustvortrag_Alternativ As Double
    Dim Nettozinsaufwand As Double
    Dim VerrechenbaresEBITDA As Double
    Dim AbziehbareZinsen As Double
    Dim MaxVerlustrücktrag As Double

End Class
