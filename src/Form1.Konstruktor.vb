Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set True by speichern or speichernunter when saving is cancelled or fails, so the closing
    ''' handler keeps the window open.
    ''' </summary>
    Private abbruch As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
