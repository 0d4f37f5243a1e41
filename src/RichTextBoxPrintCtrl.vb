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
        ' graphics draws text larger than it measures it in its default unit, but not in points.
        Dim margins As New RectangleF(e.MarginBounds.X * 0.72F, e.MarginBounds.Y * 0.72F, e.MarginBounds.Width * 0.72F, e.MarginBounds.Height * 0.72F)
        e.Graphics.PageUnit = GraphicsUnit.Point
        Using format As New StringFormat(StringFormatFlags.LineLimit)
            format.Trimming = StringTrimming.Word
            e.Graphics.MeasureString(rest, Me.Font, margins.Size, format, fitted, lines)
            e.Graphics.DrawString(rest.Substring(0, fitted), Me.Font, Brushes.Black, margins, format)
        End Using
        Return charFrom + fitted
    End Function

End Class
