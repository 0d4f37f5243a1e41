' Stand-in for the Vista_Api command-link button, which can't be had here. It holds only the
' members that the program's forms call, written from those calls.
Imports System.Drawing.Drawing2D

Namespace Vista_Api

    ''' <summary>
    ''' A button drawn as a command link: an arrow glyph, the Text, and the Description under it in
    ''' a smaller font. Its DialogResult closes a modal form as any button's does.
    ''' </summary>
    Public Class CommandLink
        Inherits Button

        Public Enum DisplayStyle
            Arrow
            Vista48
        End Enum

        Private _description As String = ""
        Private _style As DisplayStyle = DisplayStyle.Arrow
        Private hovered As Boolean

        Public Property Description As String
            Get
                Return _description
            End Get
            Set(ByVal value As String)
                _description = value
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Arrow draws a small arrow glyph, Vista48 a large one.
        ''' </summary>
        Public Property Style As DisplayStyle
            Get
                Return _style
            End Get
            Set(ByVal value As DisplayStyle)
                _style = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
            hovered = True
            Invalidate()
            MyBase.OnMouseEnter(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            hovered = False
            Invalidate()
            MyBase.OnMouseLeave(e)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            g.SmoothingMode = SmoothingMode.AntiAlias
            g.Clear(If(hovered, Color.FromArgb(229, 243, 251), BackColor))
            If hovered OrElse Focused Then ControlPaint.DrawBorder(g, ClientRectangle, Color.FromArgb(112, 192, 231), ButtonBorderStyle.Solid)

            Dim glyph As Integer = If(_style = DisplayStyle.Vista48, 24, 12)
            Dim mid As Integer = 10 + glyph \ 2
            Dim arrow As Point() = {New Point(8, mid - glyph \ 6), New Point(8 + glyph \ 2, mid - glyph \ 6), New Point(8 + glyph \ 2, mid - glyph \ 2),
                                    New Point(8 + glyph, mid), New Point(8 + glyph \ 2, mid + glyph \ 2), New Point(8 + glyph \ 2, mid + glyph \ 6),
                                    New Point(8, mid + glyph \ 6)}
            g.FillPolygon(Brushes.ForestGreen, arrow)

            Dim left As Integer = 16 + glyph
            Using title As New Font(Font.FontFamily, Font.Size * 1.3F)
                Dim titleHeight As Integer = TextRenderer.MeasureText(Text, title).Height
                TextRenderer.DrawText(g, Text, title, New Point(left, 8), Color.FromArgb(21, 28, 85))
                TextRenderer.DrawText(g, _description, Font, New Rectangle(left, 10 + titleHeight, Width - left - 6, Height - titleHeight - 12), ForeColor, TextFormatFlags.WordBreak)
            End Using
        End Sub
    End Class

End Namespace
