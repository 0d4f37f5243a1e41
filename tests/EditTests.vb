Imports System.Reflection

Public Class EditTests

    ''' <summary>
    ''' Drops files on the editor as the mouse does: DragEnter, then DragDrop.
    ''' </summary>
    Private Function Drop(ByVal main As Notepad.Notepad, ByVal ParamArray files As String()) As DragDropEffects
        ' The files go in under FileDrop as an array of paths, the form a drop from the shell
        ' carries.
        Dim data As New DataObject(DataFormats.FileDrop, files)
        ' Copy is offered as the allowed effect and the effect starts as None, so only the
        ' editor's DragEnter handler can accept the drop.
        Dim e As New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.None)
        ' OnDragEnter and OnDragDrop are protected members of Control, so reflection is the only
        ' way to call them on the editor from outside.
        Dim raise = Sub(name As String) GetType(Control).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Editor(main), {e})
        raise("OnDragEnter")
        ' DragDrop follows only when DragEnter accepted the drop with Copy, as with a real drop;
        ' the returned effect tells the caller which way it went.
        If e.Effect = DragDropEffects.Copy Then raise("OnDragDrop")
        Return e.Effect
    End Function

    <Fact>
    Sub Drop_TextPictureAndUnsupportedFile()
        Dim folder As String = NewFolder()
        File.WriteAllText(Path.Combine(folder, "dropped.txt"), "from a drop")
        Using picture As New Bitmap(8, 8)
            picture.Save(Path.Combine(folder, "picture.png"), Imaging.ImageFormat.Png)
        End Using
        File.WriteAllText(Path.Combine(folder, "archive.zip"), "")
        RunNotepad(Sub(main)
                       Assert.Equal(DragDropEffects.Copy, Drop(main, Path.Combine(folder, "dropped.txt")))
                       Assert.Equal("from a drop", Editor(main).Text)
                       ' A dropped text file is loaded into the current page, and the page takes
                       ' the file's name as its title.
                       Assert.Equal("dropped.txt", main.Ribbon_Tab.SelectedTab.Text)
                       ' Mono's clipboard holds no pictures, so the picture is loaded but not pasted.
                       Drop(main, Path.Combine(folder, "picture.png"))
                       Assert.Equal("from a drop", Editor(main).Text)
                       Dim message As String = Nothing
                       ' The message box that turns the archive away is answered here, before the
                       ' drop that shows it.
                       WhenShown(Sub(box)
                                     message = MessageText(box)
                                     box.Close()
                                 End Sub)
                       Drop(main, Path.Combine(folder, "archive.zip"))
                       Assert.Equal("This type of file cannot be opened here.", message)
                   End Sub)
    End Sub

    <Fact>
    Sub Clipboard_CutCopyPasteUndoRedo()
        RunNotepad(Sub(main)
                       ' Showing TabPage2 lets the edit buttons on it be clicked.
                       main.Ribbon_Options.SelectedTab = main.TabPage2
                       Dim rtb As RichTextBox = Editor(main)
                       ' Mono pastes the copied rich text with a closing line break; the words are compared.
                       Dim words = Function() rtb.Text.Replace(vbLf, "")
                       rtb.Text = "one two"
                       rtb.Select(0, 4)
                       ' With "one two" and "one " selected, Cut leaves "two"; Undo brings back
                       ' "one two" and Redo leaves "two" again.
                       Click(main.Couper)
                       Assert.Equal("two", words())
                       Click(main.Annuler)
                       Assert.Equal("one two", words())
                       Click(main.Suivant)
                       Assert.Equal("two", words())
                       rtb.Select(3, 0)
                       ' Pasting "one " at the caret after "two" gives "twoone ".
                       main.Coller.PerformClick()
                       Assert.Equal("twoone ", words())
                       rtb.Select(0, 3)
                       Click(main.Copier)
                       rtb.Select(rtb.TextLength, 0)
                       ' "two" is copied and pasted at the end, so "twoone " becomes "twoone two".
                       main.Item_Paste.PerformClick()
                       Assert.Equal("twoone two", words())
                       rtb.Select(0, 3)
                       ' Cutting the first three characters, "two", leaves "one two", and copying
                       ' the first three then puts "one" on the clipboard.
                       main.Item_Cut.PerformClick()
                       Assert.Equal("one two", words())
                       rtb.Select(0, 3)
                       main.Item_Copy.PerformClick()
                       Assert.Equal("one", Clipboard.GetText())
                   End Sub)
    End Sub

    <Fact>
    Sub Case_UpperAndLowerOfTheSelection()
        RunNotepad(Sub(main)
                       Dim rtb As RichTextBox = Editor(main)
                       rtb.Text = "Mixed Case"
                       rtb.Select(0, 5)
                       ' Characters 0 to 4 are "Mixed", so only that word is upper-cased.
                       main.Item_UpperCase.PerformClick()
                       Assert.Equal("MIXED Case", rtb.Text)
                       rtb.SelectAll()
                       main.Item_LowerCase.PerformClick()
                       Assert.Equal("mixed case", rtb.Text)
                   End Sub)
    End Sub

End Class
