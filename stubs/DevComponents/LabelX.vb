' Stand-in for the DevComponents DotNetBar suite, which can't be had: LabelX, a plain Label whose
' TextAlignment (a StringAlignment) maps onto TextAlign; BackgroundStyle is storage.
Namespace DevComponents.DotNetBar

    Public Class LabelX
        Inherits Label

        Private _textAlignment As StringAlignment = StringAlignment.Near

        Public ReadOnly Property BackgroundStyle As New BoxStyle

        Public Sub New()
            TextAlign = ContentAlignment.MiddleLeft
        End Sub

        Public Property TextAlignment As StringAlignment
            Get
                Return _textAlignment
            End Get
            Set(value As StringAlignment)
                _textAlignment = value
                Select Case value
                    Case StringAlignment.Far : TextAlign = ContentAlignment.MiddleRight
                    Case StringAlignment.Center : TextAlign = ContentAlignment.MiddleCenter
                    Case Else : TextAlign = ContentAlignment.MiddleLeft
                End Select
            End Set
        End Property
    End Class

End Namespace
