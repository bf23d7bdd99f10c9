' Stand-in for the DevComponents DotNetBar suite, which can't be had: the style objects behind
' PanelEx.Style, TabControlPanel.Style and the various *Style/BackgroundStyle/Border properties.
' The designers only set them; PanelStyle is also used to paint PanelEx and TabControlPanel.
Imports System.Drawing.Drawing2D

Namespace DevComponents.DotNetBar

    ''' <summary>A colour given either directly (Color) or as a part of the colour scheme.</summary>
    Public Class StyleColor
        Public Property Color As Color = Color.Empty
        Public Property ColorSchemePart As eColorSchemePart = eColorSchemePart.None

        ''' <summary>The colour to paint with: Color if set, else the scheme part's colour, else fallback.</summary>
        Public Function Resolve(fallback As Color) As Color
            If Not Color.IsEmpty Then Return Color
            Dim c As Color = SchemeColor(ColorSchemePart)
            Return If(c.IsEmpty, fallback, c)
        End Function

        ''' <summary>A fixed light-blue scheme standing in for the suite's colour tables.</summary>
        Friend Shared Function SchemeColor(part As eColorSchemePart) As Color
            Select Case part
                Case eColorSchemePart.BarBackground, eColorSchemePart.PanelBackground : Return Color.FromArgb(227, 239, 255)
                Case eColorSchemePart.BarBackground2, eColorSchemePart.PanelBackground2 : Return Color.FromArgb(175, 210, 255)
                Case eColorSchemePart.BarDockedBorder, eColorSchemePart.PanelBorder : Return Color.FromArgb(101, 147, 207)
                Case eColorSchemePart.PanelText : Return Color.FromArgb(21, 66, 139)
                Case eColorSchemePart.ItemText : Return Color.Black
                Case Else : Return Color.Empty
            End Select
        End Function
    End Class

    ''' <summary>Style of PanelEx and TabControlPanel: gradient background, border, caption font.</summary>
    Public Class PanelStyle
        Public ReadOnly Property BackColor1 As New StyleColor
        Public ReadOnly Property BackColor2 As New StyleColor
        Public ReadOnly Property BorderColor As New StyleColor
        Public ReadOnly Property ForeColor As New StyleColor
        Public Property Border As eBorderType = eBorderType.None
        Public Property BorderSide As eBorderSide = eBorderSide.All
        Public Property Font As Font
        Public Property GradientAngle As Integer
        Public Property MarginLeft As Integer
        Public Property Alignment As StringAlignment = StringAlignment.Near

        ''' <summary>Paints background, border and (if given) text of a panel using this style.</summary>
        Friend Sub Paint(g As Graphics, r As Rectangle, owner As Control, text As String)
            If r.Width <= 0 OrElse r.Height <= 0 Then Return
            Dim c1 As Color = BackColor1.Resolve(owner.BackColor)
            Dim c2 As Color = BackColor2.Resolve(c1)
            If c1.A > 0 OrElse c2.A > 0 Then
                Using b As New LinearGradientBrush(r, c1, c2, CSng(GradientAngle))
                    g.FillRectangle(b, r)
                End Using
            End If
            If Border = eBorderType.SingleLine Then
                Using p As New Pen(BorderColor.Resolve(SystemColors.ControlDark))
                    Dim l = r.Left, t = r.Top, ri = r.Right - 1, bo = r.Bottom - 1
                    If (BorderSide And eBorderSide.Left) <> 0 Then g.DrawLine(p, l, t, l, bo)
                    If (BorderSide And eBorderSide.Right) <> 0 Then g.DrawLine(p, ri, t, ri, bo)
                    If (BorderSide And eBorderSide.Top) <> 0 Then g.DrawLine(p, l, t, ri, t)
                    If (BorderSide And eBorderSide.Bottom) <> 0 Then g.DrawLine(p, l, bo, ri, bo)
                End Using
            End If
            If Not String.IsNullOrEmpty(text) Then
                Dim tr As New Rectangle(r.Left + MarginLeft + 2, r.Top, r.Width - MarginLeft - 4, r.Height)
                Using sf As New StringFormat With {.Alignment = Alignment, .LineAlignment = StringAlignment.Center},
                      b As New SolidBrush(ForeColor.Resolve(owner.ForeColor))
                    g.DrawString(text, If(Font, owner.Font), b, tr, sf)
                End Using
            End If
        End Sub
    End Class

    ''' <summary>Box style of the smaller controls (borders, corners, scheme parts): plain storage.</summary>
    Public Class BoxStyle
        Public Property [Class] As String = ""
        Public Property CornerType As eCornerType
        Public Property CornerDiameter As Integer
        Public Property BackColorSchemePart As eColorSchemePart
        Public Property BackColor2SchemePart As eColorSchemePart
        Public Property BackColorGradientAngle As Integer
        Public Property BorderTop As eStyleBorderType
        Public Property BorderBottom As eStyleBorderType
        Public Property BorderLeft As eStyleBorderType
        Public Property BorderRight As eStyleBorderType
        Public Property BorderTopWidth As Integer
        Public Property BorderBottomWidth As Integer
        Public Property BorderLeftWidth As Integer
        Public Property BorderRightWidth As Integer
        Public Property BorderColorSchemePart As eColorSchemePart
        Public Property BorderTopColorSchemePart As eColorSchemePart
        Public Property TextColorSchemePart As eColorSchemePart
        Public Property TextLineAlignment As eStyleTextAlignment
    End Class

End Namespace
