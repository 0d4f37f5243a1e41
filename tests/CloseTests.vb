''' <summary>
''' Checks how document pages of the Notepad form close, one at a time, all at once, or after being
''' duplicated. Each test runs the form through RunNotepad and drives it only by clicking its
''' buttons and menu items. A reply to a dialog is handed to WhenShown before the click that opens
''' it. The ribbon's TabCount reads 2 with one page open and 3 with two, and the tests check against
''' those counts.
''' </summary>
Public Class CloseTests

    ''' <summary>
    ''' Opens a second page holding text and closes it through the given entry point, answering the
    ''' unsaved-changes dialog with the given reply.
    ''' </summary>
    Private Sub CloseChangedPage(ByVal main As Notepad.Notepad, ByVal close As Action, ByVal reply As Action(Of Notepad.frm_dialog))
        ' PerformClick only raises Click on a button that can be selected, so the ribbon page
        ' holding btn_nouveau is shown first.
        main.Ribbon_Options.SelectedTab = main.TabPage2
        main.btn_nouveau.PerformClick()
        ' Giving the new page text makes it count as changed, so closing it asks about unsaved
        ' changes.
        Editor(main).Text = "changed"
        ' The reply is set up before close() runs, because close() is the call that shows the
        ' dialog.
        WhenShown(Sub(dialog) reply(CType(dialog, Notepad.frm_dialog)))
        close()
    End Sub

    <Fact>
    Sub Close_DontSave_RemovesThePage()
        RunNotepad(Sub(main)
                       Dim question As String = Nothing
                       CloseChangedPage(main, AddressOf main.btn_suppronglet.PerformClick,
                                        Sub(dialog)
                                            question = dialog.lbl_task.Text
                                            dialog.CommandLink2.PerformClick()
                                        End Sub)
                       ' The second page opened is titled "New 2", and the question starts with
                       ' that title in quotes.
                       Assert.StartsWith("""New 2"" has changes that are not saved.", question)
                       Assert.Equal(2, main.Ribbon_Tab.TabCount)
                       ' With the changed page gone, the editor shown is the first page's, which
                       ' is still empty.
                       Assert.Equal("", Editor(main).Text)
                   End Sub)
    End Sub

    <Fact>
    Sub Close_Save_WritesTheFileAndRemovesThePage()
        ' The upper-case extension checks that a ".TXT" name is accepted as it was chosen in the
        ' save dialog.
        Dim saved As String = Path.Combine(NewFolder(), "kept.TXT")
        RunNotepad(Sub(main)
                       CloseChangedPage(main, AddressOf main.Item_Close.PerformClick,
                                        Sub(dialog)
                                            ChooseFile(saved)
                                            dialog.CommandLink3.PerformClick()
                                        End Sub)
                       ' The saved file ends with a line break after the text, though the editor
                       ' held none.
                       Assert.Equal("changed" & Environment.NewLine, File.ReadAllText(saved))
                       Assert.Equal(2, main.Ribbon_Tab.TabCount)
                   End Sub)
    End Sub

    <Fact>
    Sub Close_DialogClosedOrSaveCancelled_KeepsThePage()
        RunNotepad(Sub(main)
                       ' Closing the dialog without choosing counts as cancelling, so the page and
                       ' its text stay.
                       CloseChangedPage(main, AddressOf main.btn_suppronglet.PerformClick, Sub(dialog) dialog.Close())
                       Assert.Equal(3, main.Ribbon_Tab.TabCount)
                       Assert.Equal("changed", Editor(main).Text)
                       WhenShown(Sub(dialog)
                                     ' The save dialog opens from inside CommandLink3's click, so
                                     ' its reply is set up within the first reply, just before
                                     ' that click; pressing its CancelButton abandons the save,
                                     ' and the close with it.
                                     WhenShown(Sub(save) CType(save.CancelButton, Button).PerformClick())
                                     CType(dialog, Notepad.frm_dialog).CommandLink3.PerformClick()
                                 End Sub)
                       main.btn_suppronglet.PerformClick()
                       Assert.Equal(3, main.Ribbon_Tab.TabCount)
                       Assert.Equal("changed", Editor(main).Text)
                   End Sub)
    End Sub

    <Fact>
    Sub CloseLastChangedPage_ReplacesItWithANewOne()
        RunNotepad(Sub(main)
                       Editor(main).Text = "changed"
                       WhenShown(Sub(dialog) CType(dialog, Notepad.frm_dialog).CommandLink2.PerformClick())
                       main.Item_Close.PerformClick()
                       Assert.Equal(2, main.Ribbon_Tab.TabCount)
                       ' Closing the only page leaves a fresh empty page in its place.
                       Assert.Equal("New 2", main.Ribbon_Tab.SelectedTab.Text)
                       Assert.Equal("", Editor(main).Text)
                   End Sub)
    End Sub

    <Fact>
    Sub CloseAll_LeavesOneNewPage()
        RunNotepad(Sub(main)
                       main.Item_New.PerformClick()
                       main.Item_New.PerformClick()
                       ' The two added pages hold no text, so no reply is set up; closing them
                       ' asks nothing.
                       main.Item_CloseAll.PerformClick()
                       Assert.Equal(2, main.Ribbon_Tab.TabCount)
                       Assert.Equal("", Editor(main).Text)
                   End Sub)
    End Sub

    <Fact>
    Sub Duplicate_CopiesAnRtfPageIntoANewOne()
        Dim rtf As String = Path.Combine(NewFolder(), "doc.rtf")
        ' In the plain text, "bold words" fills characters 10 to 19, after the 10 characters of
        ' "Plain and ".
        File.WriteAllText(rtf, "{\rtf1\ansi{\fonttbl{\f0 Arial;}}\f0\fs24 Plain and {\b bold words} here.\par Second para.\par}")
        RunNotepad({rtf}, Sub(main)
                              main.Item_Duplicate.PerformClick()
                              Assert.Equal(3, main.Ribbon_Tab.TabCount)
                              ' The copy gets a page of its own, at index 2, and that page is
                              ' selected.
                              Assert.Equal(2, main.Ribbon_Tab.SelectedIndex)
                              ' The paragraphs come out separated by vbLf, and TrimEnd drops the
                              ' break after the last one.
                              Assert.Equal("Plain and bold words here." & vbLf & "Second para.", Editor(main).Text.TrimEnd())
                              ' Selecting characters 10 to 19 checks that the bold run was carried
                              ' into the copy.
                              Editor(main).Select(10, 10)
                              Assert.True(Editor(main).SelectionFont.Bold)
                              Editor(main).Select(0, 5)
                              Assert.False(Editor(main).SelectionFont.Bold)
                          End Sub)
    End Sub

End Class
