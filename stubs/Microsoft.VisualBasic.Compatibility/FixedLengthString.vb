' Stand-in for the VB6 compatibility library (Microsoft.VisualBasic.Compatibility), which is not to
' be had here. It holds only what Form1 calls: a fixed-length buffer that Form1 hands to MCI.
Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Class FixedLengthString

        Private ReadOnly MaxChars As Integer
        Private Chars As String

        Public Sub New(ByVal MaxChars As Integer)
            Me.MaxChars = MaxChars
            Value = ""
        End Sub

        ''' <summary>
        ''' Always MaxChars characters: a shorter value is padded with spaces, a longer one cut.
        ''' </summary>
        Public Property Value() As String
            Get
                Return Chars
            End Get
            Set(ByVal NewValue As String)
                If NewValue Is Nothing Then NewValue = ""
                If NewValue.Length > MaxChars Then
                    Chars = NewValue.Substring(0, MaxChars)
                Else
                    Chars = NewValue.PadRight(MaxChars)
                End If
            End Set
        End Property

    End Class

End Namespace
