''' <summary>
''' Checks the find and replace window on known strings, asserting where the editor's selection
''' lands after each button. The main form's buttons open the window on its find page or its replace
''' page. FindWindow then picks the single open instance, which holds because each test runs in a
''' fresh program. Message boxes are answered by WhenShown, which is set up before the click that
''' shows them.
''' </summary>
Public Class FindTests

    Private Function FindWindow() As Notepad.frm_findandreplace
        ' Single throws when no find window or several are open, so a test can never drive the
        ' wrong one.
        Return Application.OpenForms.OfType(Of Notepad.frm_findandreplace).Single()
    End Function

    <Fact>
    Sub Find_NextMatchCaseAndNotFound()
        RunNotepad(Sub(main)
                       main.Ribbon_Options.SelectedTab = main.TabPage2
                       Dim rtb As RichTextBox = Editor(main)
                       rtb.Text = "Alpha beta alpha BETA"
                       main.btn_recherche.PerformClick()
                       Dim find As Notepad.frm_findandreplace = FindWindow()
                       Assert.Same(find.TabPage2, find.RibbonControl1.SelectedTab)
                       find.txt_Find.Text = "alpha"
                       find.btn_recherche.PerformClick()
                       ' In "Alpha beta alpha BETA" the first hit is "Alpha" at 0, so the search
                       ' ignores case until Match case is checked. Next then finds "alpha" at 11.
                       Assert.Equal({0, 5}, {rtb.SelectionStart, rtb.SelectionLength})
                       find.btn_Next.PerformClick()
                       Assert.Equal({11, 5}, {rtb.SelectionStart, rtb.SelectionLength})
                       find.txt_Find.Text = "BETA"
                       find.chk_Case.Checked = True
                       find.btn_recherche.PerformClick()
                       ' With case on, "beta" at 6 is passed over and "BETA" at 17 is found.
                       Assert.Equal(17, rtb.SelectionStart)
                       Dim caption As String = Nothing, message As String = Nothing
                       ' The box is modal, so its caption and text are read, and the box is
                       ' closed, from the timer that WhenShown starts.
                       WhenShown(Sub(box)
                                     caption = box.Text
                                     message = MessageText(box)
                                     box.Close()
                                 End Sub)
                       find.btn_Next.PerformClick()
                       Assert.Equal("No matches", caption)
                       Assert.Equal("Cannot find ""BETA"".", message)
                   End Sub)
    End Sub

    <Fact>
    Sub Replace_FindNextReplaceAndReplaceAll()
        RunNotepad(Sub(main)
                       main.Ribbon_Options.SelectedTab = main.TabPage2
                       Dim rtb As RichTextBox = Editor(main)
                       rtb.Text = "cat and cat and cat"
                       main.btn_remplace.PerformClick()
                       Dim find As Notepad.frm_findandreplace = FindWindow()
                       Assert.Same(find.TabPage3, find.RibbonControl1.SelectedTab)
                       find.txt_recherche.Text = "cat"
                       find.txt_remplace.Text = "dog"
                       find.btn_rechercher.PerformClick()
                       ' "cat" occurs at 0, 8 and 16.
                       Assert.Equal({0, 3}, {rtb.SelectionStart, rtb.SelectionLength})
                       find.btn_suivant.PerformClick()
                       Assert.Equal(8, rtb.SelectionStart)
                       ' Replacing the match selected at 8 also moves the selection on to the next
                       ' one, at 16.
                       find.btn_remplacer.PerformClick()
                       Assert.Equal("cat and dog and cat", rtb.Text)
                       Assert.Equal(16, rtb.SelectionStart)
                       find.btn_ttremplacer.PerformClick()
                       Assert.Equal("dog and dog and dog", rtb.Text.TrimEnd())
                       rtb.Text = "par and Par"
                       find.txt_recherche.Text = "par"
                       ' The case check box is on the find page only, and here both "par" and
                       ' "Par" become "dog".
                       find.btn_ttremplacer.PerformClick()
                       Assert.Equal("dog and dog", rtb.Text.TrimEnd())
                   End Sub)
    End Sub

    <Fact>
    Sub Shortcuts_OpenTheFindWindow()
        RunNotepad(Sub(main)
                       main.Fshortcut.PerformClick()
                       main.Hshortcut.PerformClick()
                       ' Each shortcut opens its own window rather than reusing an open one.
                       Assert.Equal(2, Application.OpenForms.OfType(Of Notepad.frm_findandreplace).Count())
                   End Sub)
    End Sub

End Class
