''' <summary>
''' Drives the document tabs and the file commands through the program's own buttons, menu items and
''' shortcuts, and reads the results back from the tab control, the status label and the files on
''' disk. Every file dialog is answered by ChooseFile, which is set up before the click that shows
''' the dialog. Each test starts a fresh program with RunNotepad. The rich text round trip uses a
''' second run that opens the saved file from its command line.
''' </summary>
Public Class FileTests

    ''' <summary>
    ''' Holds one paragraph whose second word is bold. In its plain text "plain bold", "bold" runs
    ''' from index 6 to 9, which is why the tests select (6, 4).
    ''' </summary>
    Const BoldRtf As String = "{\rtf1\ansi{\fonttbl{\f0 Arial;}}\f0\fs20 plain \b bold\b0\par}"

    <Fact>
    Sub NewPage_FromButtonMenuAndTabMenu_CountsThePages()
        RunNotepad(Sub(main)
                       main.Ribbon_Options.SelectedTab = main.TabPage2
                       main.btn_nouveau.PerformClick()
                       main.Nshortcut.PerformClick()
                       main.Item_New.PerformClick()
                       ' The program starts with two tabs, so three new pages make five, and the
                       ' newest, at index 4, is selected. The status label counts one fewer than
                       ' TabCount.
                       Assert.Equal(5, main.Ribbon_Tab.TabCount)
                       Assert.Equal(4, main.Ribbon_Tab.SelectedIndex)
                       Assert.Equal("4 tabs opened", main.nbonglets.Text)
                       main.btn_suppronglet.PerformClick()
                       ' Deleting a page takes the count back to four and moves the selection to
                       ' the new last tab, index 3.
                       Assert.Equal(4, main.Ribbon_Tab.TabCount)
                       Assert.Equal(3, main.Ribbon_Tab.SelectedIndex)
                       Assert.Equal("3 tabs opened", main.nbonglets.Text)
                   End Sub)
    End Sub

    <Fact>
    Sub Open_TextAndRichTextIntoNewPages()
        Dim folder As String = NewFolder()
        File.WriteAllText(Path.Combine(folder, "notes.txt"), "some notes, 1+1 café")
        File.WriteAllText(Path.Combine(folder, "letter.rtf"), BoldRtf)
        RunNotepad(Sub(main)
                       main.Ribbon_Options.SelectedTab = main.TabPage2
                       ' The open dialog is modal and PerformClick returns only once it closes, so
                       ' the answer must be queued first.
                       ChooseFile(Path.Combine(folder, "notes.txt"))
                       main.btn_ouvrir.PerformClick()
                       Assert.Equal(3, main.Ribbon_Tab.TabCount)
                       ' The page takes its title from the file name without its extension.
                       Assert.Equal("notes", main.Ribbon_Tab.SelectedTab.Text)
                       Assert.Equal("some notes, 1+1 café", Editor(main).Text)
                       ChooseFile(Path.Combine(folder, "letter.rtf"))
                       main.Oshortcut.PerformClick()
                       Assert.Equal(4, main.Ribbon_Tab.TabCount)
                       Assert.Equal("letter", main.Ribbon_Tab.SelectedTab.Text)
                       Editor(main).Select(6, 4)
                       Assert.True(Editor(main).SelectionFont.Bold)
                   End Sub)
    End Sub

    <Fact>
    Sub Save_AsTextAndAsRichText()
        Dim folder As String = NewFolder()
        RunNotepad(Sub(main)
                       main.Ribbon_Options.SelectedTab = main.TabPage2
                       Editor(main).Text = "plain bold"
                       Editor(main).Select(6, 4)
                       Click(main.btn_gras)
                       ChooseFile(Path.Combine(folder, "saved.txt"))
                       ' Bold is applied before saving, yet the .txt file holds only the
                       ' characters and a trailing newline.
                       main.btn_enregistrer.PerformClick()
                       Assert.Equal("plain bold" & Environment.NewLine, File.ReadAllText(Path.Combine(folder, "saved.txt")))
                       Assert.Equal("saved", main.Ribbon_Tab.SelectedTab.Text)
                       ChooseFile(Path.Combine(folder, "saved.rtf"))
                       main.Sshortcut.PerformClick()
                       Assert.StartsWith("{\rtf", File.ReadAllText(Path.Combine(folder, "saved.rtf")))
                       ChooseFile(Path.Combine(folder, "saved.md"))
                       ' A name ending in .md is also written as plain text, not RTF.
                       main.btn_enregistrer.PerformClick()
                       Assert.Equal("plain bold" & Environment.NewLine, File.ReadAllText(Path.Combine(folder, "saved.md")))
                   End Sub)
        ' A new run opens saved.rtf from its command line, so the bold written by the shortcut
        ' save must come back from disk.
        RunNotepad({Path.Combine(folder, "saved.rtf")},
                   Sub(main)
                       Assert.Equal("plain bold", Editor(main).Text.TrimEnd())
                       Editor(main).Select(6, 4)
                       Assert.True(Editor(main).SelectionFont.Bold)
                   End Sub)
    End Sub

End Class
