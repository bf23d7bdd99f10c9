' Stand-in for the DevComponents DotNetBar suite, which can't be had: ButtonX, a plain Button.
' Colour table, style and the icon-font symbol are storage; TextAlignment maps onto TextAlign.
Namespace DevComponents.DotNetBar

    Public Class ButtonX
        Inherits Button

        Private _textAlignment As eButtonTextAlignment = eButtonTextAlignment.Center

        Public Property ColorTable As eButtonColor
        Public Property Style As eDotNetBarStyle
        Public Property Symbol As String = ""
        Public Property SymbolColor As Color = Color.Empty
        Public Property SymbolSize As Single

        Public Property TextAlignment As eButtonTextAlignment
            Get
                Return _textAlignment
            End Get
            Set(value As eButtonTextAlignment)
                _textAlignment = value
                Select Case value
                    Case eButtonTextAlignment.Left : TextAlign = ContentAlignment.MiddleLeft
                    Case eButtonTextAlignment.Right : TextAlign = ContentAlignment.MiddleRight
                    Case Else : TextAlign = ContentAlignment.MiddleCenter
                End Select
            End Set
        End Property
    End Class

End Namespace
