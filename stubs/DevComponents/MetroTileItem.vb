' Stand-in for the DevComponents DotNetBar suite, which can't be had: MetroTileItem. The program
' creates three but never shows them, so it is a Component holding what the designer sets.
Namespace DevComponents.DotNetBar.Metro

    Public Class MetroTileItem
        Inherits System.ComponentModel.Component

        Public Property Name As String = ""
        Public Property TitleText As String = ""
        Public Property Symbol As String = ""
        Public Property SymbolColor As Color = Color.Empty
        Public Property SymbolSize As Single
        Public Property TileColor As eMetroTileColor
        Public Property TileSize As Size
        Public ReadOnly Property TileStyle As New DevComponents.DotNetBar.BoxStyle
        Public Property ImageTextAlignment As ContentAlignment = ContentAlignment.MiddleCenter
        Public Property TitleTextAlignment As ContentAlignment = ContentAlignment.BottomLeft
    End Class

End Namespace
