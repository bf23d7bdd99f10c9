' Stand-in for the FarPoint spread grid (FarPoint.Win.Spread), which can't be had: the small
' types the designer files only set (enums, renderers, skins, styles, cell types, scroll-bar
' settings) and the placeholder GrapeCity namespaces. Everything here is plain storage, except
' CheckBoxCellType, which FpSpread draws as a check box the user can tick.

Namespace FarPoint.Win

    Public Enum VisualStyles
        Auto
    End Enum

End Namespace

Namespace FarPoint.Win.Spread.Model

    Public Enum ReferenceStyle
        A1
        R1C1
    End Enum

End Namespace

Namespace FarPoint.Win.Spread

    Public Enum NonEmptyItemFlag
        Data
    End Enum

    Public Enum CellHorizontalAlignment
        General
        Left
        Center
        Right
    End Enum

    Public Enum CellVerticalAlignment
        General
        Center
    End Enum

    Public Enum DefaultSpreadSkins
        Office2007
        Office2016White
    End Enum

    ''' <summary>The list of scroll-bar buttons, kept as the designer's text.</summary>
    Public Class FpScrollBarButtonCollection
        Public Sub New(buttons As String)
            Me.Text = buttons
        End Sub
        Public ReadOnly Property Text As String
    End Class

    Public MustInherit Class FocusIndicatorRendererBase
    End Class

    Public Class FlatFocusIndicatorRenderer
        Inherits FocusIndicatorRendererBase
    End Class

    Public Class EnhancedFocusIndicatorRenderer
        Inherits FocusIndicatorRendererBase
    End Class

    Public MustInherit Class ScrollBarRendererBase
        Public Property BackColor As Color = Color.Empty
    End Class

    Public Class FlatScrollBarRenderer
        Inherits ScrollBarRendererBase
    End Class

    Public Class EnhancedScrollBarRenderer
        Inherits ScrollBarRendererBase
    End Class

    ''' <summary>Settings of FpSpread.HorizontalScrollBar / VerticalScrollBar (storage only).</summary>
    Public Class SpreadScrollBarSettings
        Public Property Buttons As FpScrollBarButtonCollection
        Public Property Name As String = ""
        Public Property Renderer As ScrollBarRendererBase
        Public Property TabIndex As Integer
    End Class

    ''' <summary>A style slot of a sheet (DefaultStyle, SheetCornerStyle ...), storage only.</summary>
    Public Class SheetStyle
        Public Property HorizontalAlignment As CellHorizontalAlignment
        Public Property VerticalAlignment As CellVerticalAlignment
        Public Property NoteIndicatorColor As Color = Color.Red
        Public Property Parent As String = ""
        Public Property BackColor As Color = Color.Empty
        Public Property ForeColor As Color = Color.Empty
        Public Property Renderer As Global.FarPoint.Win.Spread.CellType.BaseCellType
        Public Property VisualStyles As Global.FarPoint.Win.VisualStyles
    End Class

End Namespace

Namespace FarPoint.Win.Spread.CellType

    ''' <summary>Common base of the cell types and renderers assigned to columns and styles.</summary>
    Public MustInherit Class BaseCellType
    End Class

    Public Class TextCellType
        Inherits BaseCellType
        Public Property [ReadOnly] As Boolean
    End Class

    Public Class CheckBoxCellType
        Inherits BaseCellType
        Public ReadOnly Property Picture As New CheckBoxPictures
    End Class

    ''' <summary>The images of a check-box cell (stored, not drawn).</summary>
    Public Class CheckBoxPictures
        Public Property [False] As Image
        Public Property FalseDisabled As Image
        Public Property FalsePressed As Image
        Public Property [True] As Image
        Public Property TrueDisabled As Image
        Public Property TruePressed As Image
    End Class

    Public Class EnhancedRowHeaderRenderer
        Inherits BaseCellType
        Public Property BackColor As Color = SystemColors.Control
        Public Property Font As Font
        Public Property ForeColor As Color = SystemColors.ControlText
        Public Property Name As String = ""
        Public Property PictureZoomEffect As Boolean
        Public Property RightToLeft As System.Windows.Forms.RightToLeft
        Public Property TextRotationAngle As Double
        Public Property ZoomFactor As Single = 1.0!
    End Class

End Namespace

Namespace GrapeCity.Spreadsheet
    ''' <summary>Placeholder so the imported namespace exists; nothing from it is used.</summary>
    Public NotInheritable Class SpreadsheetNamespacePlaceholder
    End Class
End Namespace

Namespace GrapeCity.Spreadsheet.Data
    ''' <summary>Placeholder so the imported namespace exists; nothing from it is used.</summary>
    Public NotInheritable Class SpreadsheetDataNamespacePlaceholder
    End Class
End Namespace
