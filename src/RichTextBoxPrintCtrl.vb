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
        Using format As New StringFormat(StringFormatFlags.LineLimit)
            format.Trimming = StringTrimming.Word
            e.Graphics.MeasureString(rest, Me.Font, e.MarginBounds.Size, format, fitted, lines)
            e.Graphics.DrawString(rest.Substring(0, fitted), Me.Font, Brushes.Black, e.MarginBounds, format)
        End Using
        Return charFrom + fitted
    End Function

End Class
