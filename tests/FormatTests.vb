''' <summary>
''' Checks the font and paragraph commands of the ribbon against the editor's selection and against
''' the pressed state of the buttons. Style and alignment items are clicked with Click, which raises
''' their Click event by reflection. The font lists are driven by setting their selected item. The
''' dialog launcher is driven by PerformClick, with WhenShown answering the modal dialog it opens.
''' </summary>
Public Class FormatTests

    <Fact>
    Sub Styles_OnAndOffAgain()
        RunNotepad(Sub(main)
                       Dim rtb As RichTextBox = Editor(main)
                       rtb.Text = "plain word"
                       ' Each pair is a style button and the one FontStyle it should set. "word"
                       ' at (6, 4) is reselected on every pass, so each style is tried alone.
                       For Each pair In {Tuple.Create(main.btn_gras, FontStyle.Bold), Tuple.Create(main.btn_italique, FontStyle.Italic),
                                         Tuple.Create(main.btn_souligné, FontStyle.Underline), Tuple.Create(main.btn_barré, FontStyle.Strikeout)}
                           rtb.Select(6, 4)
                           Click(pair.Item1)
                           Assert.Equal(pair.Item2, rtb.SelectionFont.Style)
                           Assert.True(pair.Item1.IsPressed)
                           ' A second click must clear the style again and leave Regular, so the
                           ' next pass starts from a plain word.
                           Click(pair.Item1)
                           Assert.Equal(FontStyle.Regular, rtb.SelectionFont.Style)
                           Assert.False(pair.Item1.IsPressed)
                       Next
                   End Sub)
    End Sub

    <Fact>
    Sub Buttons_FollowTheCaret()
        RunNotepad(Sub(main)
                       Dim rtb As RichTextBox = Editor(main)
                       rtb.Rtf = "{\rtf1\ansi{\fonttbl{\f0 Arial;}}\f0\fs20 plain \b\i bold\b0\i0\par}"
                       ' Index 8 lies inside "bold" (6 to 9) and index 2 inside "plain", so the
                       ' pressed states must follow the font at the caret with nothing clicked.
                       rtb.Select(8, 0)
                       Assert.True(main.btn_gras.IsPressed)
                       Assert.True(main.btn_italique.IsPressed)
                       rtb.Select(2, 0)
                       Assert.False(main.btn_gras.IsPressed)
                       Assert.False(main.btn_italique.IsPressed)
                   End Sub)
    End Sub

    <Fact>
    Sub FontFamilyAndSize_FromTheLists()
        RunNotepad(Sub(main)
                       Dim rtb As RichTextBox = Editor(main)
                       rtb.Text = "some text"
                       rtb.SelectAll()
                       ' Takes the last family that offers a regular style, so a Font in that
                       ' family can be built at the regular style.
                       Dim family As FontFamily = main.ComboBox1.Items.Cast(Of FontFamily).Last(Function(f) f.IsStyleAvailable(FontStyle.Regular))
                       main.ComboBox1.SelectedItem = family
                       Assert.Equal(family.Name, rtb.SelectionFont.FontFamily.Name)
                       ' The size list holds Integers, so 20 is selected as an Integer. Changing
                       ' the size must keep the family chosen just before.
                       main.ComboBox2.SelectedItem = 20
                       Assert.Equal(20.0F, rtb.SelectionFont.Size)
                       Assert.Equal(family.Name, rtb.SelectionFont.FontFamily.Name)
                   End Sub)
    End Sub

    <Fact>
    Sub FontDialog_FromTheFontGroupsLauncher()
        RunNotepad(Sub(main)
                       main.Ribbon_Options.SelectedTab = main.TabPage2
                       Dim rtb As RichTextBox = Editor(main)
                       rtb.Text = "some text"
                       rtb.SelectAll()
                       Dim title As String = Nothing
                       ' The font dialog is modal, so it is accepted unchanged through its
                       ' AcceptButton from the WhenShown timer.
                       WhenShown(Sub(dialog)
                                     title = dialog.Text
                                     CType(dialog.AcceptButton, Button).PerformClick()
                                 End Sub)
                       ' The group's launcher is found by its control name.
                       CType(main.RibbonGroup3.Controls("Launcher"), Button).PerformClick()
                       Assert.Equal("Font", title)
                       ' Accepting applies FontDialog1.Font to the whole selection.
                       Assert.Equal(main.FontDialog1.Font, rtb.SelectionFont)
                   End Sub)
    End Sub

    <Fact>
    Sub Paragraph_AlignmentAndClear()
        RunNotepad(Sub(main)
                       main.Ribbon_Options.SelectedTab = main.TabPage2
                       Dim rtb As RichTextBox = Editor(main)
                       rtb.Text = "a paragraph"
                       ' The clicks run center, right, then left, so the loop ends on left.
                       For Each pair In {Tuple.Create(main.btn_centre, HorizontalAlignment.Center), Tuple.Create(main.btn_aligndroite, HorizontalAlignment.Right),
                                         Tuple.Create(main.btn_aligngauche, HorizontalAlignment.Left)}
                           Click(pair.Item1)
                           Assert.Equal(pair.Item2, rtb.SelectionAlignment)
                           Assert.True(pair.Item1.IsPressed)
                       Next
                       ' Only the last alignment clicked stays pressed.
                       Assert.False(main.btn_centre.IsPressed)
                       main.btn_effacer.PerformClick()
                       Assert.Equal("", rtb.Text)
                   End Sub)
    End Sub

End Class
