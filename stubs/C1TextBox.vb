' Stand-in for the commercial control suite's input text box; no package registry serves that suite.
' Only the members this program uses are provided.
Namespace C1.Win.C1Input

    Public Class C1TextBox
        Inherits System.Windows.Forms.TextBox

        ' Nothing for an empty box, the Double the text holds, otherwise the text itself.
        Public Property Value As Object
            Get
                If String.IsNullOrWhiteSpace(Text) Then Return Nothing
                Dim d As Double
                If ParseNumber(Text, d) Then Return d
                Return Text
            End Get
            Set(v As Object)
                If v Is Nothing OrElse TypeOf v Is DBNull Then
                    Text = ""
                    Return
                End If
                Dim d As Double
                Select Case Type.GetTypeCode(v.GetType())
                    Case TypeCode.SByte To TypeCode.Decimal
                        Text = Format(Convert.ToDouble(v), "#,##0.##")
                    Case TypeCode.String
                        If ParseNumber(CStr(v), d) Then Text = Format(d, "#,##0.##") Else Text = CStr(v)
                    Case Else
                        Text = Convert.ToString(v)
                End Select
            End Set
        End Property

        Private Shared Function ParseNumber(s As String, ByRef d As Double) As Boolean
            Return Double.TryParse(s, Globalization.NumberStyles.Number, Globalization.CultureInfo.CurrentCulture, d)
        End Function

    End Class

End Namespace
