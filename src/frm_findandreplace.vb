' Find-and-replace dialog that acts on the rich text boxes of the tab selected in Notepad's
' Ribbon_Tab. Each handler walks that tab's controls, works on every RichTextBoxPrintCtrl among
' them, and hands focus back to Notepad. Searches use InStr, and its 1-based result is shifted to
' the box's 0-based Select. Matching is case-sensitive only when the case box is checked. Two sets
' of controls drive the same logic: txt_recherche with chk_casse, and txt_Find with chk_Case. Find
' next and Replace resume from the box's current selection, and Replace swaps whatever is
' selected, so both build on what an earlier search left selected.
Imports System.Resources

Public Class frm_findandreplace

    ''' <summary>
    ''' Finds the first match from the start of the text, whatever the caret position.
    ''' </summary>
    Private Sub btn_rechercher_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_rechercher.Click
        ' Strings come from the NotepadStrings resources in this form's own assembly, so the
        ' message follows the current UI culture.
        Dim resourcemanager1 As New ResourceManager("Notepad.NotepadStrings", GetType(frm_findandreplace).Assembly)
        ' Text compares without regard to case, and Binary compares exact character codes.
        Dim cas As CompareMethod = CompareMethod.Text
        If chk_casse.Checked = True Then cas = CompareMethod.Binary
        Dim pos As Integer
        ' ctl is an Object, so its Text, Select and ScrollToCaret calls bind at run time. A
        ' missing match in one box leaves the handler before any later box is searched.
        For Each ctl In Notepad.Ribbon_Tab.SelectedTab.Controls
            If TypeOf (ctl) Is RichTextBoxPrintCtrl Then
                pos = InStr(1, ctl.text, txt_recherche.Text, cas)
                If pos = 0 Then
                    ' The message is str, then the search text, then strNotFound, under the
                    ' strNoMatches caption.
                    MessageBox.Show(resourcemanager1.GetString("str") & txt_recherche.Text & resourcemanager1.GetString("strNotFound"), resourcemanager1.GetString("strNoMatches"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                ' InStr counts from 1 and Select counts from 0, so a match reported at 1 selects
                ' from 0 for the length of the search text.
                ctl.Select((pos - 1), txt_recherche.Text.Length)
                ctl.ScrollToCaret()
                Notepad.Focus()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Finds the next match after the current selection. It does not wrap round: past the last
    ''' match it reports no match.
    ''' </summary>
    Private Sub btn_suivant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_suivant.Click
        Dim pos As Integer
        For Each ctl In Notepad.Ribbon_Tab.SelectedTab.Controls
            If TypeOf (ctl) Is RichTextBoxPrintCtrl Then
                ' +1 turns the 0-based SelectionStart into a 1-based InStr start, and +1 more
                ' steps past the current match. A selection at 4 resumes the search at 0-based 5,
                ' and a caret with no selection searches from where it stands.
                pos = ctl.SelectionStart + IIf(ctl.SelectionLength = 0, 1, 2)
                Dim resourcemanager1 As New ResourceManager("Notepad.NotepadStrings", GetType(frm_findandreplace).Assembly)
                Dim cas As CompareMethod = CompareMethod.Text
                If chk_casse.Checked = True Then cas = CompareMethod.Binary
                pos = InStr(pos, ctl.text, txt_recherche.Text, cas)
                If pos = 0 Then
                    MessageBox.Show(resourcemanager1.GetString("str") & txt_recherche.Text & resourcemanager1.GetString("strNotFound"), resourcemanager1.GetString("strNoMatches"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                ctl.Select((pos - 1), txt_recherche.Text.Length)
                ctl.ScrollToCaret()
                Notepad.Focus()
            End If
        Next
    End Sub


    ''' <summary>
    ''' Swaps the selected text, if any, for txt_remplace and then selects the next match after the
    ''' caret.
    ''' </summary>
    Private Sub btn_remplacer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_remplacer.Click
        Dim pos As Integer
        For Each ctl In Notepad.Ribbon_Tab.SelectedTab.Controls
            If TypeOf (ctl) Is RichTextBoxPrintCtrl Then
                ' With nothing selected, nothing is replaced and the handler only searches onward.
                If ctl.SelectedText.Length <> 0 Then
                    ctl.SelectedText = txt_remplace.Text
                End If
                ' The caret now stands after the new text, or where it was, so the search resumes
                ' there: +1 turns the 0-based SelectionStart into a 1-based InStr start.
                pos = ctl.SelectionStart + 1
                Dim resourcemanager1 As New ResourceManager("Notepad.NotepadStrings", GetType(frm_findandreplace).Assembly)
                Dim cas As CompareMethod = CompareMethod.Text
                If chk_casse.Checked = True Then cas = CompareMethod.Binary
                pos = InStr(pos, ctl.text, txt_recherche.Text, cas)
                If pos = 0 Then
                    MessageBox.Show(resourcemanager1.GetString("str") & txt_recherche.Text & resourcemanager1.GetString("strNotFound"), resourcemanager1.GetString("strNoMatches"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                ctl.Select((pos - 1), txt_recherche.Text.Length)
                ctl.ScrollToCaret()
                Notepad.Focus()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Replaces every occurrence in each box of the tab and shows no message, whether or not
    ''' anything matched.
    ''' </summary>
    Private Sub btn_ttremplacer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ttremplacer.Click
        For Each ctl In Notepad.Ribbon_Tab.SelectedTab.Controls
            If TypeOf (ctl) Is RichTextBoxPrintCtrl Then
                Dim intPositionDebut, intLongueur As Integer
                ' Each replacement moves the selection, so it is saved here and restored afterwards.
                intPositionDebut = ctl.SelectionStart
                intLongueur = ctl.SelectionLength
                ' Replaces in the text only, never in the rich-text markup, comparing as chk_casse
                ' says. Both strings are trimmed first.
                Dim cas As CompareMethod = CompareMethod.Text
                If chk_casse.Checked = True Then cas = CompareMethod.Binary
                Dim recherche As String = Trim(txt_recherche.Text)
                Dim remplace As String = Trim(txt_remplace.Text)
                Dim pos As Integer = InStr(1, ctl.Text, recherche, cas)
                ' InStr with an empty search string returns its start position, so without the
                ' empty check the loop would never end.
                Do While pos > 0 And recherche <> ""
                    ctl.Select(pos - 1, recherche.Length)
                    ctl.SelectedText = remplace
                    ' The search resumes just after the inserted text, so the replacement itself
                    ' is not searched again. With text aXa, a and bb: the match at 1 gives bbXa,
                    ' then the search from 3 finds 4 and gives bbXbb, and the search from 6 lies
                    ' past the end and returns 0.
                    pos = InStr(pos + remplace.Length, ctl.Text, recherche, cas)
                Loop
                ctl.SelectionStart = intPositionDebut
                ctl.SelectionLength = intLongueur
                Notepad.Focus()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same first-match search as btn_rechercher_Click, driven by txt_Find and chk_Case.
    ''' </summary>
    Private Sub btn_recherche_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_recherche.Click
        Dim pos As Integer
        For Each ctl In Notepad.Ribbon_Tab.SelectedTab.Controls
            If TypeOf (ctl) Is RichTextBoxPrintCtrl Then
                Dim resourcemanager1 As New ResourceManager("Notepad.NotepadStrings", GetType(frm_findandreplace).Assembly)
                Dim cas As CompareMethod = CompareMethod.Text
                If chk_Case.Checked = True Then cas = CompareMethod.Binary
                pos = InStr(1, ctl.text, txt_Find.Text, cas)
                If pos = 0 Then
                    MessageBox.Show(resourcemanager1.GetString("str") & txt_Find.Text & resourcemanager1.GetString("strNotFound"), resourcemanager1.GetString("strNoMatches"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                ctl.Select((pos - 1), txt_Find.Text.Length)
                ctl.ScrollToCaret()
                Notepad.Focus()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same next-match search as btn_suivant_Click, driven by txt_Find and chk_Case.
    ''' </summary>
    Private Sub btn_Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Next.Click
        Dim pos As Integer
        For Each ctl In Notepad.Ribbon_Tab.SelectedTab.Controls
            If TypeOf (ctl) Is RichTextBoxPrintCtrl Then
                ' With 3 characters selected at 10, the search resumes at 1-based 12, one past the
                ' match's first character. That means a match overlapping the current one, such as
                ' aa inside aaa, is still found.
                pos = ctl.SelectionStart + IIf(ctl.SelectionLength = 0, 1, 2)
                Dim resourcemanager1 As New ResourceManager("Notepad.NotepadStrings", GetType(frm_findandreplace).Assembly)
                Dim cas As CompareMethod = CompareMethod.Text
                If chk_Case.Checked = True Then cas = CompareMethod.Binary
                pos = InStr(pos, ctl.text, txt_Find.Text, cas)
                If pos = 0 Then
                    MessageBox.Show(resourcemanager1.GetString("str") & txt_Find.Text & resourcemanager1.GetString("strNotFound"), resourcemanager1.GetString("strNoMatches"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                ctl.Select((pos - 1), txt_Find.Text.Length)
                ctl.ScrollToCaret()
                Notepad.Focus()
            End If
        Next
    End Sub
End Class
