' On load, fills two command links' descriptions with save and not-save text from the
' Notepad.NotepadStrings resources.
Imports System.Resources

Public Class frm_dialog

    Private Sub frm_dialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Lookups without a culture argument use the current UI culture, so the descriptions
        ' follow the user's language.
        Dim Resources As ResourceManager = New ResourceManager("Notepad.NotepadStrings", GetType(frm_dialog).Assembly)

        CommandLink3.Description = Resources.GetString("strSaveDescription")
        CommandLink2.Description = Resources.GetString("strNotSaveDescription")
    End Sub
End Class
