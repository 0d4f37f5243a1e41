Imports Microsoft.Win32
Imports mRibbon

Public Class WindowTests

    <Fact>
    Sub Themes_RecolourTheRibbonsAndStartTheNextRun()
        RunNotepad(Sub(main)
                       main.Ribbon_Options.SelectedTab = main.TabPage3
                       ' Each entry is a theme button, the ColorScheme it sets and the Skin value
                       ' it stores in the registry. Black comes last so that it differs from the
                       ' scheme set after the run.
                       For Each theme In {Tuple.Create(main.btn_bleu, ColorScheme.Blue, "0"), Tuple.Create(main.btn_default, ColorScheme.OfficeSilver, "2"),
                                          Tuple.Create(main.btn_gris, ColorScheme.Black, "1")}
                           ' Theme items are clicked through Click, which raises their Click
                           ' event.
                           Click(theme.Item1)
                           Assert.Equal(theme.Item2, RibbonControl.ColorScheme)
                           Assert.Equal(theme.Item3, Registry.GetValue("HKEY_CURRENT_USER\Software\Notepad 2008", "Skin", Nothing))
                       Next
                   End Sub)
        ' ColorScheme is shared, so it is set to Blue before a second run. That run must come back
        ' as Black from the stored Skin value.
        RibbonControl.ColorScheme = ColorScheme.Blue
        RunNotepad(Sub(main) Assert.Equal(ColorScheme.Black, RibbonControl.ColorScheme))
    End Sub

    <Fact>
    Sub About_FromItsButtonAndItsTab()
        RunNotepad(Sub(main)
                       main.Ribbon_Options.SelectedTab = main.TabPage3
                       ' One About box opens from this button and a second from selecting the
                       ' first ribbon page, so two are open at once.
                       main.RibbonButton1.PerformClick()
                       main.Ribbon_Options.SelectedTab = main.TabPage1
                       Dim boxes As Notepad.AboutBox() = Application.OpenForms.OfType(Of Notepad.AboutBox).ToArray()
                       Assert.Equal(2, boxes.Length)
                       For Each box As Notepad.AboutBox In boxes
                           Assert.True(box.Visible)
                           ' Each box's label shows the program assembly's version.
                           Assert.Equal("Version " & GetType(Notepad.Notepad).Assembly.GetName().Version.ToString(), box.LabelVersion.Text)
                       Next
                   End Sub)
    End Sub

    <Fact>
    Sub LineNumbers_FollowTheEditorsLines()
        RunNotepad(Sub(main)
                       ' Works on a new page, so the editor and line number strip found below are
                       ' the ones on that page.
                       main.btn_nouveau.PerformClick()
                       Dim rtb As RichTextBox = Editor(main)
                       Dim strip As Notepad.LineNumbers_For_RichTextBox = main.Ribbon_Tab.SelectedTab.Controls.OfType(Of Notepad.LineNumbers_For_RichTextBox).Single()
                       rtb.AppendText("one" & vbLf & "two" & vbLf & "three")
                       Assert.Equal({"1", "2", "3"}, strip.VisibleLineNumbers().Select(Function(item) item.Key))
                       ' The strip sits to the left of the editor.
                       Assert.True(strip.Right <= rtb.Left)
                       Dim narrow As Integer = strip.Width
                       rtb.AppendText(String.Concat(Enumerable.Repeat(vbLf & "more", 100)))
                       ' Three lines plus 100 more make 103.
                       Assert.Equal("103", strip.VisibleLineNumbers().Last().Key)
                       rtb.Select(0, 0)
                       rtb.ScrollToCaret()
                       Assert.Equal("001", strip.VisibleLineNumbers().First().Key)
                       Assert.True(strip.Width > narrow)
                   End Sub)
    End Sub

End Class
