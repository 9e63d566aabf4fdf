Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private abbruch As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on explicit disposal, never when called from the
        ' finalizer.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base cleanup runs on both paths, after the components.
        MyBase.Dispose(disposing)
    End Sub
End Class
