''' <summary>
''' Checks the state of a freshly started program, and checks that a file named on its command line
''' opens into the editor. The arguments go through RunNotepad to the application's Run, one run per
''' file.
''' </summary>
Public Class StartTests

    <Fact>
    Sub Start_ShowsBothRibbonsAndOneDocumentPage()
        RunNotepad(Sub(main)
                       Assert.Equal(3, main.Ribbon_Options.TabCount)
                       ' There are two tabs while the label reports one, so the count shown is one
                       ' less than TabCount.
                       Assert.Equal(2, main.Ribbon_Tab.TabCount)
                       Dim page As TabPage = main.Ribbon_Tab.SelectedTab
                       Assert.Single(page.Controls.OfType(Of Notepad.RichTextBoxPrintCtrl))
                       Assert.Single(page.Controls.OfType(Of Notepad.LineNumbers_For_RichTextBox))
                       Assert.Equal("1 tab opened", main.nbonglets.Text)
                       Assert.NotEmpty(main.ComboBox1.Items)
                       Assert.Equal(34, main.ComboBox2.Items.Count)
                   End Sub)
    End Sub

    <Fact>
    Sub Start_OpensTheFilesOfTheCommandLine()
        Dim folder As String = NewFolder()
        Dim txt As String = Path.Combine(folder, "notes.txt")
        Dim rtf As String = Path.Combine(folder, "letter.rtf")
        File.WriteAllText(txt, "first line" & vbLf & "second line")
        File.WriteAllText(rtf, "{\rtf1\ansi{\fonttbl{\f0 Arial;}}\f0\fs20 plain \b bold\b0\par}")
        RunNotepad({txt}, Sub(main)
                              ' The line feed written to the file comes back unchanged in the
                              ' editor's text.
                              Assert.Equal("first line" & vbLf & "second line", Editor(main).Text)
                              Assert.Equal("notes", main.Ribbon_Tab.SelectedTab.Text)
                          End Sub)
        RunNotepad({rtf}, Sub(main)
                              Dim rtb As RichTextBox = Editor(main)
                              ' TrimEnd drops the end of the paragraph, and "bold" at (6, 4) must
                              ' still be bold after loading.
                              Assert.Equal("plain bold", rtb.Text.TrimEnd())
                              rtb.Select(6, 4)
                              Assert.True(rtb.SelectionFont.Bold)
                              Assert.Equal("letter", main.Ribbon_Tab.SelectedTab.Text)
                          End Sub)
    End Sub

End Class
