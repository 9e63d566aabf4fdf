''' <summary>
''' The program-wide values that the form reads: folders, titles, print and export texts, and the
''' registration state that Versionscheck sets.
''' </summary>
Public Module Allgemein
    Public appdatapath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Personengesellschaften"
    Public Programmname As String = " * steuerprogramm.example"
    Public fehlertext As String = "Bei der Verarbeitung ist ein Fehler aufgetreten. Bitte prüfen Sie Ihre Eingaben."
    Public docname As String = "Personengesellschaften"
    Public Kopfzeile As String = ""
    Public Fußzeile As String = ""
    Public Fußtext As String = "Personengesellschaften" & Programmname
    Public Excel_Speicherort As String = appdatapath & "\Personengesellschaften.xls"
    Public Vollversion As Boolean = False
    ' Reg(1) to Reg(3): Name, Vorname and Schlüssel of the registration.
    Public Reg(3) As String
End Module
