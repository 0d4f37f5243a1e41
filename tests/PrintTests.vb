Imports System.Drawing.Printing
Imports System.Threading

Public Class PrintTests

    ''' <summary>
    ''' The folder scanned for the PDF that the print job produces. It is only read here, never
    ''' created.
    ''' </summary>
    ReadOnly PdfFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")

    ''' <summary>
    ''' Runs a command of poppler-utils on a PDF and returns what it printed.
    ''' </summary>
    Private Function Poppler(ByVal command As String, ByVal arguments As String) As String
        Using run As Process = Process.Start(New ProcessStartInfo(command, arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            ' Reading the whole output before WaitForExit keeps the child process from blocking on
            ' a full pipe.
            Dim output As String = run.StandardOutput.ReadToEnd()
            run.WaitForExit()
            Return output
        End Using
    End Function

    <Fact>
    Sub Print_ALongDocumentOnThreePages()
        ' 150 distinct numbered lines, enough for three pages, so the printed text can be compared
        ' line by line and in order.
        Dim lines As String() = Enumerable.Range(1, 150).Select(Function(i) "line" & i & " of the long document").ToArray()
        ' PDFs already present are remembered so that only the new one is taken. A missing folder
        ' counts as none.
        Dim before As String() = If(Directory.Exists(PdfFolder), Directory.GetFiles(PdfFolder, "*.pdf"), {})
        RunNotepad(Sub(main)
                       main.Ribbon_Options.SelectedTab = main.TabPage3
                       Editor(main).Text = String.Join(vbLf, lines)
                       ' The print dialog is modal, so it is accepted from WhenShown, which is set
                       ' up before the click that shows it.
                       WhenShown(Sub(dialog) CType(dialog.AcceptButton, Button).PerformClick())
                       main.btn_imprimer.PerformClick()
                   End Sub)
        ' The PDF printer writes the file a moment after the job ends.
        Dim pdf As String = Nothing, info As String = ""
        ' Polls up to 60 times at 500 ms, about 30 seconds, until pdfinfo prints a "Pages:" line
        ' for a new file.
        For wait As Integer = 1 To 60
            pdf = If(Directory.Exists(PdfFolder), Directory.GetFiles(PdfFolder, "*.pdf").Except(before).FirstOrDefault(), Nothing)
            If pdf IsNot Nothing Then info = Poppler("pdfinfo", """" & pdf & """")
            If info.Contains("Pages:") Then Exit For
            Thread.Sleep(500)
        Next
        Assert.Matches("Pages:\s+3\s", info)
        ' With "-", pdftotext writes to its standard output. Splitting on line feeds and on the
        ' form feeds between pages, and dropping empty pieces, leaves just the 150 lines.
        Dim printed As String() = Poppler("pdftotext", """" & pdf & """ -").Split({vbLf, vbFormFeed}, StringSplitOptions.RemoveEmptyEntries)
        Assert.Equal(lines, printed)
    End Sub

    <Fact>
    Sub Print_AnEmptyDocumentOnOnePage()
        RunNotepad(Sub(main)
                       ' A PreviewPrintController renders pages to images instead of a printer, so
                       ' the page count can be read without any printer or dialog.
                       Dim preview As New PreviewPrintController
                       main.PrintDocument1.PrintController = preview
                       main.PrintDocument1.Print()
                       ' Even with no text, exactly one page is produced.
                       Assert.Single(preview.GetPreviewPageInfo())
                   End Sub)
    End Sub

    <Fact>
    Sub Preview_ShowsTheFirstLineInsideTheMargins()
        Dim first As String = "The first line, much longer than any of the lines after it"
        RunNotepad(Sub(main)
                       ' The document is as long as the three-page one, but only the first page
                       ' image is inspected.
                       Editor(main).Text = first & vbLf & String.Join(vbLf, Enumerable.Range(2, 149).Select(Function(i) "line" & i))
                       Dim preview As New PreviewPrintController
                       main.PrintDocument1.PrintController = preview
                       main.PrintDocument1.Print()
                       Dim page As Bitmap = preview.GetPreviewPageInfo()(0).Image
                       ' A pixel counts as ink when its brightness is below one half.
                       Dim inked = Function(x As Integer, y As Integer) page.GetPixel(x, y).GetBrightness() < 0.5
                       ' Columns holding any ink. The first and last of them give the left and
                       ' right edges of the text.
                       Dim columns = Enumerable.Range(0, page.Width).Where(Function(x) Enumerable.Range(0, page.Height).Any(Function(y) inked(x, y))).ToList()
                       ' Rows with ink in any of those columns, giving the top and bottom of the
                       ' text.
                       Dim rows = Enumerable.Range(0, page.Height).Where(Function(y) columns.Any(Function(x) inked(x, y))).ToList()
                       ' The margins (in hundredths of an inch) where the preview's graphics places them: at its
                       ' resolution, which Mono sets at 96 dots an inch on a page of 100 pixels an inch.
                       Dim settings As PageSettings = main.PrintDocument1.DefaultPageSettings
                       Dim inch As Single
                       Using g As Graphics = Graphics.FromImage(page)
                           inch = g.DpiX / 100
                       End Using
                       ' The text must start at the left margin, with 3 pixels of slack. For
                       ' example, a margin of 100 at 96 dpi puts the first inked column between 96
                       ' and 99.
                       Assert.InRange(columns.First(), settings.Margins.Left * inch, settings.Margins.Left * inch + 3)
                       ' The top edge allows 5 pixels of slack below the top margin.
                       Assert.InRange(rows.First(), settings.Margins.Top * inch, settings.Margins.Top * inch + 5)
                       ' No ink may fall below the bottom margin.
                       Assert.InRange(rows.Last(), settings.Margins.Top * inch, (settings.Bounds.Height - settings.Margins.Bottom) * inch)
                       ' Only the first line is this wide: it is shown whole.
                       Assert.True(columns.Last() - columns.First() > TextRenderer.MeasureText(first, Editor(main).Font).Width * 0.9)
                   End Sub)
    End Sub

    <Fact>
    Sub PageSetupAndPreview_ShowTheirDialogs()
        RunNotepad(Sub(main)
                       main.Ribbon_Options.SelectedTab = main.TabPage3
                       ' Records the dialogs in the order they show.
                       Dim shown As New List(Of Form)
                       WhenShown(Sub(dialog)
                                     shown.Add(dialog)
                                     CType(dialog.AcceptButton, Button).PerformClick()
                                 End Sub)
                       main.btn_miseenpage.PerformClick()
                       ' This is queued only after the page setup click returns, since that dialog
                       ' is modal. The preview is closed rather than accepted.
                       WhenShown(Sub(dialog)
                                     shown.Add(dialog)
                                     dialog.Close()
                                 End Sub)
                       main.btn_aperçu.PerformClick()
                       Assert.Equal("Page Setup", shown(0).Text)
                       ' The preview window must be the form's own PrintPreviewDialog1.
                       Assert.Same(main.PrintPreviewDialog1, shown(1))
                   End Sub)
    End Sub

End Class
