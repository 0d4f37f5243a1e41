Imports System.Drawing.Printing

''' <summary>
''' The editor of every document page: a RichTextBox that can print its text page by page.
''' </summary>
Public Class RichTextBoxPrintCtrl
    Inherits RichTextBox

    ''' <summary>
    ''' Draws the text from charFrom towards charTo inside the page's margins, in the editor's font,
    ''' breaking lines at words, and returns the index of the first character that did not fit
    ''' (charTo when all of it did).
    ''' </summary>
    Public Function Print(ByVal charFrom As Integer, ByVal charTo As Integer, ByVal e As PrintPageEventArgs) As Integer
        Dim rest As String = Me.Text.Substring(charFrom, charTo - charFrom)
        Dim fitted, lines As Integer
        ' Measures and draws in points (the margins are in hundredths of an inch): Mono's printer
        ' graphics takes its default unit for points, so the margins would land too far out.
        Dim margins As New RectangleF(e.MarginBounds.X * 0.72F, e.MarginBounds.Y * 0.72F, e.MarginBounds.Width * 0.72F, e.MarginBounds.Height * 0.72F)
        e.Graphics.PageUnit = GraphicsUnit.Point
        ' Lays out at the origin moved to the margins: in the preview, Mono places text laid out at a
        ' position in points as if it were in pixels, but clips it in points. The printer keeps its
        ' graphics from page to page, so the move is set whole each time.
        e.Graphics.Transform = New Drawing2D.Matrix(1, 0, 0, 1, margins.X, margins.Y)
        Using format As New StringFormat(StringFormatFlags.LineLimit)
            format.Trimming = StringTrimming.Word
            e.Graphics.MeasureString(rest, Me.Font, margins.Size, format, fitted, lines)
            e.Graphics.DrawString(rest.Substring(0, fitted), Me.Font, Brushes.Black, New RectangleF(PointF.Empty, margins.Size), format)
        End Using
        Return charFrom + fitted
    End Function

    ''' <summary>
    ''' Selects the whole text. On Mono, once Rtf has been set, the base SelectAll leaves
    ''' SelectedRtf empty, so Copy (as Duplicate uses it) would carry nothing; Select does not.
    ''' </summary>
    Public Shadows Sub SelectAll()
        Me.Select(0, Me.TextLength)
    End Sub

End Class
