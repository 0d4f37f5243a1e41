Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

''' <summary>
''' Starts the program as its Sub Main does and drives it from the tests.
''' </summary>
Friend Module Program

    ''' <summary>
    ''' Runs the program on a thread of its own with the given command line, hands its main form to
    ''' the test once the message loop runs, then closes it and rethrows what the test threw.
    ''' </summary>
    Sub RunNotepad(ByVal args As String(), ByVal test As Action(Of Notepad.Notepad))
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim ui As New Thread(
            Sub()
                Dim start As New Windows.Forms.Timer With {.Interval = 50}
                AddHandler start.Tick,
                    Sub()
                        start.Stop()
                        Dim main As Notepad.Notepad = Notepad.My.MyProject.Forms.Notepad
                        Try
                            test(main)
                        Catch ex As Exception
                            failure = ExceptionDispatchInfo.Capture(ex)
                        End Try
                        For Each other As Form In Application.OpenForms.Cast(Of Form).ToList()
                            If other IsNot main Then other.Dispose()
                        Next
                        main.Close()
                    End Sub
                start.Start()
                Notepad.My.MyProject.Application.Run(args)
            End Sub)
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        ui.Join()
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    Sub RunNotepad(ByVal test As Action(Of Notepad.Notepad))
        RunNotepad(New String() {}, test)
    End Sub

    ''' <summary>
    ''' Answers the next window that opens (a modal dialog or a message box) once it shows.
    ''' </summary>
    Sub WhenShown(ByVal reply As Action(Of Form))
        Dim known As List(Of Form) = Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible).ToList()
        Dim poll As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler poll.Tick,
            Sub()
                Dim shown As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Visible AndAlso Not known.Contains(f))
                If shown Is Nothing Then Return
                poll.Stop()
                reply(shown)
            End Sub
        poll.Start()
    End Sub

    ''' <summary>
    ''' Clicks a ribbon item as the mouse does: its Click event, which a PictureBox has no PerformClick for.
    ''' </summary>
    Sub Click(ByVal item As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(item, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Types a path into the next file dialog and accepts it.
    ''' </summary>
    Sub ChooseFile(ByVal fileName As String)
        WhenShown(Sub(dialog)
                      dialog.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = fileName
                      CType(dialog.AcceptButton, Button).PerformClick()
                  End Sub)
    End Sub

    ''' <summary>
    ''' A new empty folder for the files of one test.
    ''' </summary>
    Function NewFolder() As String
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    End Function

    ''' <summary>
    ''' The text of a message box that Mono shows.
    ''' </summary>
    Function MessageText(ByVal box As Form) As String
        Return box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)
    End Function

    ''' <summary>
    ''' The editor of the selected document page.
    ''' </summary>
    Function Editor(ByVal main As Notepad.Notepad) As Notepad.RichTextBoxPrintCtrl
        Return main.Ribbon_Tab.SelectedTab.Controls.OfType(Of Notepad.RichTextBoxPrintCtrl).Single()
    End Function

End Module
