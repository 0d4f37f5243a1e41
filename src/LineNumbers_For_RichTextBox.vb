Imports System.Drawing.Drawing2D

''' <summary>
''' A strip docked beside a RichTextBox that numbers the lines visible in it, as the editor lays
''' them out. It repaints as the editor's text, scroll position and size change.
''' </summary>
Public Class LineNumbers_For_RichTextBox
    Inherits Control

    Public Enum LineNumberDockSide
        None
        Left
        Right
    End Enum

    Private WithEvents zParent As RichTextBox
    Private zDockSide As LineNumberDockSide = LineNumberDockSide.Left

    ''' <summary>
    ''' When True the strip has no background of its own and shows the editor's colour.
    ''' </summary>
    Public Property _SeeThroughMode_ As Boolean
    ''' <summary>
    ''' When True the width follows the widest number.
    ''' </summary>
    Public Property AutoSizing As Boolean
    Public Property Show_BackgroundGradient As Boolean
    Public Property BackgroundGradient_AlphaColor As Color = Color.Transparent
    Public Property BackgroundGradient_BetaColor As Color = Color.LightSteelBlue
    Public Property BackgroundGradient_Direction As LinearGradientMode = LinearGradientMode.Horizontal
    Public Property Show_BorderLines As Boolean
    Public Property BorderLines_Color As Color = Color.SlateGray
    Public Property BorderLines_Style As DashStyle = DashStyle.Solid
    Public Property BorderLines_Thickness As Single = 1.0F
    ''' <summary>
    ''' A line under each numbered line.
    ''' </summary>
    Public Property Show_GridLines As Boolean
    Public Property GridLines_Color As Color = Color.SlateGray
    Public Property GridLines_Style As DashStyle = DashStyle.Solid
    Public Property GridLines_Thickness As Single = 1.0F
    ''' <summary>
    ''' A line along the side that MarginLines_Side names, normally the side towards the text.
    ''' </summary>
    Public Property Show_MarginLines As Boolean
    Public Property MarginLines_Color As Color = Color.SlateGray
    Public Property MarginLines_Side As LineNumberDockSide = LineNumberDockSide.Right
    Public Property MarginLines_Style As DashStyle = DashStyle.Solid
    Public Property MarginLines_Thickness As Single = 1.0F
    Public Property Show_LineNrs As Boolean = True
    Public Property LineNrs_Alignment As ContentAlignment = ContentAlignment.TopRight
    Public Property LineNrs_AntiAlias As Boolean = True
    Public Property LineNrs_AsHexadecimal As Boolean
    ''' <summary>
    ''' When True a number is cut at the edges of its line's rectangle.
    ''' </summary>
    Public Property LineNrs_ClippedByItemRectangle As Boolean = True
    ''' <summary>
    ''' When True the numbers are padded with zeroes to the digits of the highest number.
    ''' </summary>
    Public Property LineNrs_LeadingZeroes As Boolean
    Public Property LineNrs_Offset As Size

    Public Sub New()
        SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
    End Sub

    Public Property ParentRichTextBox As RichTextBox
        Get
            Return zParent
        End Get
        Set(ByVal value As RichTextBox)
            zParent = value
            Update_Strip()
        End Set
    End Property

    ''' <summary>
    ''' The side of the editor that the strip is docked on.
    ''' </summary>
    Public Property DockSide As LineNumberDockSide
        Get
            Return zDockSide
        End Get
        Set(ByVal value As LineNumberDockSide)
            zDockSide = value
            If value = LineNumberDockSide.Left Then Dock = DockStyle.Left
            If value = LineNumberDockSide.Right Then Dock = DockStyle.Right
        End Set
    End Property

    Private Sub zParent_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles zParent.TextChanged, zParent.VScroll, zParent.Resize, zParent.FontChanged, zParent.Move
        Update_Strip()
    End Sub

    ''' <summary>
    ''' Widens or narrows the strip to the widest number when AutoSizing, and repaints it.
    ''' </summary>
    Private Sub Update_Strip()
        If zParent Is Nothing Then Return
        If AutoSizing Then
            Dim count As Integer = LineCount()
            Dim widest As String = Format_LineNr(count, count)
            Width = TextRenderer.MeasureText(widest, Font).Width + Padding.Horizontal + LineNrs_Offset.Width + 4
        End If
        Invalidate()
    End Sub

    Private Function LineCount() As Integer
        Return zParent.GetLineFromCharIndex(zParent.TextLength) + 1
    End Function

    Private Function Format_LineNr(ByVal number As Integer, ByVal highest As Integer) As String
        Dim numberFormat As String = If(LineNrs_AsHexadecimal, "X", "D")
        If LineNrs_LeadingZeroes Then numberFormat &= highest.ToString(numberFormat).Length
        Return number.ToString(numberFormat)
    End Function

    ''' <summary>
    ''' The numbers of the editor's lines that are in view, each with its line's rectangle in the
    ''' strip's coordinates.
    ''' </summary>
    Friend Function VisibleLineNumbers() As List(Of KeyValuePair(Of String, Rectangle))
        Dim items As New List(Of KeyValuePair(Of String, Rectangle))
        If zParent Is Nothing Then Return items
        Dim count As Integer = LineCount()
        Dim shift As Integer = zParent.Top - Me.Top + LineNrs_Offset.Height
        Dim line As Integer = zParent.GetLineFromCharIndex(zParent.GetCharIndexFromPosition(New Point(0, 0)))
        Dim top As Integer = LineTop(line, 0)
        Do While line < count AndAlso top + shift < Height
            Dim bottom As Integer = LineTop(line + 1, top)
            If line + 1 >= count OrElse bottom <= top Then bottom = top + zParent.Font.Height
            items.Add(New KeyValuePair(Of String, Rectangle)(Format_LineNr(line + 1, count), New Rectangle(Padding.Left + LineNrs_Offset.Width, top + shift, Width - Padding.Horizontal, bottom - top)))
            line += 1
            top = bottom
        Loop
        Return items
    End Function

    ''' <summary>
    ''' The top of a line in the editor, or the given value where the line holds no character.
    ''' </summary>
    Private Function LineTop(ByVal line As Integer, ByVal fallback As Integer) As Integer
        Dim index As Integer = zParent.GetFirstCharIndexFromLine(line)
        If index < 0 OrElse index >= zParent.TextLength Then Return fallback
        Return zParent.GetPositionFromCharIndex(index).Y
    End Function

    Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
        If _SeeThroughMode_ AndAlso zParent IsNot Nothing Then
            e.Graphics.Clear(zParent.BackColor)
            Return
        End If
        MyBase.OnPaintBackground(e)
        If Show_BackgroundGradient AndAlso Width > 0 AndAlso Height > 0 Then
            Using gradient As New LinearGradientBrush(ClientRectangle, BackgroundGradient_AlphaColor, BackgroundGradient_BetaColor, BackgroundGradient_Direction)
                e.Graphics.FillRectangle(gradient, ClientRectangle)
            End Using
        End If
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim g As Graphics = e.Graphics
        Dim items As List(Of KeyValuePair(Of String, Rectangle)) = VisibleLineNumbers()
        If Show_GridLines Then
            Using pen As New Pen(GridLines_Color, GridLines_Thickness) With {.DashStyle = GridLines_Style}
                For Each item As KeyValuePair(Of String, Rectangle) In items
                    g.DrawLine(pen, 0, item.Value.Bottom - 1, Width, item.Value.Bottom - 1)
                Next
            End Using
        End If
        If Show_MarginLines AndAlso MarginLines_Side <> LineNumberDockSide.None Then
            Dim x As Integer = If(MarginLines_Side = LineNumberDockSide.Left, 0, Width - 1)
            Using pen As New Pen(MarginLines_Color, MarginLines_Thickness) With {.DashStyle = MarginLines_Style}
                g.DrawLine(pen, x, 0, x, Height)
            End Using
        End If
        If Show_BorderLines Then
            Using pen As New Pen(BorderLines_Color, BorderLines_Thickness) With {.DashStyle = BorderLines_Style}
                g.DrawRectangle(pen, 0, 0, Width - 1, Height - 1)
            End Using
        End If
        If Show_LineNrs Then
            g.TextRenderingHint = If(LineNrs_AntiAlias, Drawing.Text.TextRenderingHint.AntiAlias, Drawing.Text.TextRenderingHint.SingleBitPerPixelGridFit)
            Dim align As ContentAlignment = LineNrs_Alignment
            Using format As New StringFormat, brush As New SolidBrush(ForeColor)
                If (align And (ContentAlignment.TopCenter Or ContentAlignment.MiddleCenter Or ContentAlignment.BottomCenter)) <> 0 Then format.Alignment = StringAlignment.Center
                If (align And (ContentAlignment.TopRight Or ContentAlignment.MiddleRight Or ContentAlignment.BottomRight)) <> 0 Then format.Alignment = StringAlignment.Far
                If align >= ContentAlignment.MiddleLeft Then format.LineAlignment = StringAlignment.Center
                If align >= ContentAlignment.BottomLeft Then format.LineAlignment = StringAlignment.Far
                If Not LineNrs_ClippedByItemRectangle Then format.FormatFlags = StringFormatFlags.NoClip
                For Each item As KeyValuePair(Of String, Rectangle) In items
                    g.DrawString(item.Key, Font, brush, item.Value, format)
                Next
            End Using
        End If
        MyBase.OnPaint(e)
    End Sub

End Class
