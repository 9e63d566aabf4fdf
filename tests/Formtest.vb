Imports System.Reflection
Imports System.Threading

' The forms share one X display, so the tests run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs a test against Form1 as the program shows it (Form1_Load has run), on a thread of its own
''' with a message loop for the modal dialogs.
''' </summary>
Friend Module Formtest

    Friend Sub MitFormular(Test As Action(Of Form1))
        Dim Fehler As Exception = Nothing
        Dim Ablauf As New Thread(
            Sub()
                Dim f As New Form1()
                Try
                    f.Show()
                    Application.DoEvents()
                    Test(f)
                Catch ex As Exception
                    Fehler = ex
                Finally
                    Feld(f, "datenänderung") = False
                    f.Close()
                    f.Dispose()
                End Try
            End Sub)
        Ablauf.SetApartmentState(ApartmentState.STA)
        Ablauf.Start()
        Ablauf.Join()
        If Fehler IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(Fehler).Throw()
    End Sub

    ''' <summary>A private field of the form, such as datenänderung.</summary>
    Friend Property Feld(f As Form1, Name As String) As Object
        Get
            Return GetType(Form1).GetField(Name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)
        End Get
        Set(Wert As Object)
            GetType(Form1).GetField(Name, BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(f, Wert)
        End Set
    End Property

    ''' <summary>
    ''' Closes the next modal dialog from a timer tick: the print preview is closed, a file dialog or
    ''' message box is confirmed with its accept button, or left with its cancel button. Anzahl
    ''' dialogs that open one after the other are closed so; Name is typed into a file dialog.
    ''' </summary>
    Friend Sub DialogSchließen(Optional Abbrechen As Boolean = False, Optional Anzahl As Integer = 1, Optional Name As String = Nothing)
        Dim Uhr As New System.Windows.Forms.Timer With {.Interval = 300}
        AddHandler Uhr.Tick,
            Sub()
                For Each Dialog As Form In Application.OpenForms
                    If TypeOf Dialog Is Form1 OrElse Not Dialog.Visible Then Continue For
                    Anzahl -= 1
                    If Anzahl = 0 Then Uhr.Dispose()
                    Dim Namenfeld = Dialog.Controls.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                    If Name IsNot Nothing AndAlso Namenfeld IsNot Nothing Then Namenfeld.Text = Name
                    If TypeOf Dialog Is PrintPreviewDialog Then Dialog.Close() Else CType(If(Abbrechen, Dialog.CancelButton, Dialog.AcceptButton), IButtonControl).PerformClick()
                    Exit For
                Next
            End Sub
        Uhr.Start()
    End Sub

End Module
