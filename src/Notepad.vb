' Runs a tabbed rich-text editor form in which each document is a page of Ribbon_Tab holding a
' RichTextBoxPrintCtrl editor and a line-number strip. Nearly every handler finds the editor by
' scanning the selected page's controls for that type. newtab adds a page, and the add raises
' Ribbon_Tab_ControlAdded, which selects it; open, Item_Duplicate and CloseTab depend on that
' selection before they read SelectedTab. CloseTab stores closedIndex before removing a page, so
' Ribbon_Tab_ControlRemoved can choose the next page and refresh the nbonglets count. Files are
' read and written by extension, printing advances through checkPrint, and the ribbon colour
' scheme is kept in the current user's registry.
Imports mRibbon
Imports System.Resources
Imports Microsoft.Win32
Public Class Notepad

    'Initialisation de la fenetre
    Private nbOnglet As Integer = 0
    ''' <summary>
    ''' Index of the page being closed, written by CloseTab and read by Ribbon_Tab_ControlRemoved.
    ''' </summary>
    Private closedIndex As Integer
    ''' <summary>
    ''' Character offset where the next printed page starts. PrintDocument1_BeginPrint sets it to 0
    ''' and each PrintDocument1_PrintPage call moves it forward.
    ''' </summary>
    Private checkPrint As Integer

    'Creation d'un nouvel onglet
    Private Sub newtab()

        'Changement du langage
        Dim ResM As New Resources.ResourceManager("Notepad.NotepadStrings", GetType(Notepad).Assembly)
        'Autorisation du menu context sur le controle ribbon_tab
        Ribbon_Tab.ContextMenuStrip = ContextMenuStrip1

        'Creation d'un onglet
        Dim Ongletadd As New mRibbon.RibbonTab
        ' The suffix is nbOnglet as it stands before this page is added. The add below raises
        ' Ribbon_Tab_ControlAdded, which increments it. Only that handler changes it, so names
        ' keep rising after pages are closed.
        Ongletadd.Text = ResM.GetString("strNew") & Space(1) & nbOnglet
        Ongletadd.AllowDrop = True

        'Ajout de l'onglet
        Ribbon_Tab.Controls.Add(Ongletadd)

        'Creation d'une nouvelle RichtextBox personnalisée en vue d'imprimer 
        'Border 
        'Menu context version 2 (couper copier coller) 
        'Positionnement dans l'onglet et parametres
        Dim Newtextbox As New RichTextBoxPrintCtrl
        With Newtextbox
            ' Dock Fill below hands the editor's size to the page's layout, so this fixed size
            ' only holds until layout runs.
            .Size = New Size(790, 410)
            .Parent = Ongletadd
            .ScrollBars = RichTextBoxScrollBars.ForcedVertical
            .ShortcutsEnabled = True
            .AllowDrop = True
            .Dock = System.Windows.Forms.DockStyle.Fill
            .BorderStyle = System.Windows.Forms.BorderStyle.None
            .AllowDrop = True
            .ContextMenuStrip = ContextMenuStrip2
        End With
        Newtextbox.CreateControl()

        'Creation d'un nouveau numéro de ligne
        Dim NRichTextBoxLineNumbering_ As New LineNumbers_For_RichTextBox
        ' The strip is tied to this editor through ParentRichTextBox and docked to the left edge
        ' of the same page that holds the editor.
        With NRichTextBoxLineNumbering_
            'Locking of the custom draw procedure enabling "seethrough" mode:
            ._SeeThroughMode_ = False
            .AutoSizing = True
            .BackgroundGradient_AlphaColor = Color.FromArgb(0, 0, 0, 0)
            .BackgroundGradient_BetaColor = Color.LightSteelBlue
            .BackgroundGradient_Direction = Drawing2D.LinearGradientMode.Horizontal
            .BorderLines_Color = Color.SlateGray
            .BorderLines_Style = System.Drawing.Drawing2D.DashStyle.Dot
            .BorderLines_Thickness = 1.0F
            .Dock = DockStyle.Left
            .DockSide = LineNumbers_For_RichTextBox.LineNumberDockSide.Left
            .GridLines_Color = Color.SlateGray
            .GridLines_Style = Drawing2D.DashStyle.Dot
            .GridLines_Thickness = 1
            .LineNrs_Alignment = ContentAlignment.TopRight
            .LineNrs_AntiAlias = True
            .LineNrs_AsHexadecimal = False
            .LineNrs_ClippedByItemRectangle = True
            .LineNrs_LeadingZeroes = True
            .LineNrs_Offset = New Size(0, 0)
            .Location = New Point(0, 0)
            .Margin = New Padding(0)
            .MarginLines_Color = Color.SlateGray
            .MarginLines_Side = LineNumbers_For_RichTextBox.LineNumberDockSide.Right
            .MarginLines_Style = Drawing2D.DashStyle.Dot
            .MarginLines_Thickness = 1.0F
            .Padding = New Padding(0, 0, 2, 0)
            'Enable backgroundgradient
            .Show_BackgroundGradient = True
            'Disable borderlines
            .Show_BorderLines = False
            'Enable gridlines
            .Show_GridLines = True
            'Enable linenumbering
            .Show_LineNrs = True
            'Enable marginline
            .Show_MarginLines = True

            'Parametres pour le positionnement
            .Size = New Size(18, Ongletadd.Height)
            .TabIndex = 2

            .Parent = Ongletadd
            .ParentRichTextBox = Newtextbox

        End With

        'Ajout à l'onglet
        Ongletadd.Controls.Add(NRichTextBoxLineNumbering_)

        'Lien avec les event handler
        AddHandler Newtextbox.DragEnter, AddressOf lstTarget_DragEnter
        ' lstTarget_DragDrop writes into the selected page rather than into the sender. A drop can
        ' only land on a visible editor, which is the one on the selected page.
        AddHandler Newtextbox.DragDrop, AddressOf lstTarget_DragDrop
        ' Each editor reports caret moves to TxtCtrlRtfSelectionChanged, which reads the selected
        ' page's editor, so the ribbon follows the page in front.
        AddHandler Newtextbox.SelectionChanged, AddressOf TxtCtrlRtfSelectionChanged

        ' The ribbon buttons are shared by every page, so font_click is attached to them here
        ' alongside their own Click handlers. It re-reads the selection so the pressed states show
        ' the text's formatting.
        AddHandler btn_gras.Click, AddressOf font_click
        AddHandler btn_italique.Click, AddressOf font_click
        AddHandler btn_souligné.Click, AddressOf font_click
        AddHandler btn_barré.Click, AddressOf font_click
        AddHandler btn_aligngauche.Click, AddressOf font_click
        AddHandler btn_centre.Click, AddressOf font_click
        AddHandler btn_aligndroite.Click, AddressOf font_click
        AddHandler btn_puces.Click, AddressOf font_click

    End Sub

    'Ouverture d'un fichier
    Private Sub open()

        'Changement du langage
        Dim ResM As New ResourceManager("Notepad.NotepadStrings", GetType(Notepad).Assembly)
        'Differents types de fichiers autorisés
        OpenFileDialog1.Filter = ResM.GetString("strOpenFilter")

        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            'Creation de nouvel onglet
            newtab()

            ' newtab has already selected the new page through Ribbon_Tab_ControlAdded, so
            ' SelectedTab in the loop below is that fresh page and its editor receives the file.
            Dim Fichieropen As String = OpenFileDialog1.FileName

            'Ouverture d'un fichier
            For Each RTB As Object In Ribbon_Tab.SelectedTab.Controls
                ' The type test picks the editor and skips the line-number strip on the same page.
                ' RTB is typed Object, so text and rtf are resolved at run time.
                If TypeOf RTB Is RichTextBoxPrintCtrl Then
                    Try

                        'Lire le nom du fichier
                        ' With detection on, a byte-order mark decides the encoding. A file
                        ' without one is decoded as UTF-8, the encoding save() writes.
                        Dim Read As New FileIO.TextFieldParser(Fichieropen, New System.Text.UTF8Encoding, True)

                        ' Using disposes the parser when the block ends, whether it ends normally
                        ' or through an exception.
                        Using Read

                            'Lire le document
                            Dim Fichierread As String = Read.ReadToEnd

                            ' Ouvrir le fichier
                            Dim Openfile As New System.IO.StreamReader(Fichieropen)
                            ' FileInfo is used only for its Extension. It is lower-cased below, so
                            ' ".TXT" and ".txt" reach the same case.
                            Dim Info As New System.IO.FileInfo(Fichieropen)

                            'Ecriture du contenu
                            Select Case LCase(Info.Extension)
                                ' Another extension matches no case. The content is then not
                                ' loaded, but the tab is still renamed below.
                                Case ".txt", ".htm", ".html", ".xhtml"
                                    ' These types are loaded as literal text, so HTML markup shows
                                    ' as its source rather than being rendered.
                                    RTB.text = Fichierread
                                    Openfile.Close()
                                    Read.Close()
                                Case ".rtf"
                                    ' Assigning Rtf parses the content as RTF. Content that is not
                                    ' valid RTF throws, and the Catch below reports it with the
                                    ' file message.
                                    RTB.rtf = Fichierread
                                    Openfile.Close()
                                    Read.Close()
                            End Select
                            Openfile.Close()
                        End Using
                    Catch ex As Exception
                        ' After a failed read the new page stays open, and the rename that follows
                        ' the Try still runs.
                        MsgBox(ResM.GetString("strMsgboxFile"), MsgBoxStyle.Critical)
                    End Try
                    'Changement du nom de l'onglet par le nom du fichier ouvert
                    Ribbon_Tab.SelectedTab.Text = System.IO.Path.GetFileNameWithoutExtension(Fichieropen)
                End If
            Next
        End If
    End Sub

    'Sauvegarde du contenu dans un nouveau fichier ou remplace l'ancien
    Private Sub save()

        'Changement de langage
        Dim ResM As New ResourceManager("Notepad.NotepadStrings", GetType(Notepad).Assembly)

        ' An exception from the dialog, the editor or the write shows the generic error message
        ' and ends the save, and the tab keeps its name.
        Try
            'Recuperation de la Textbox
            For Each RTB As Object In Ribbon_Tab.SelectedTab.Controls
                If TypeOf RTB Is RichTextBoxPrintCtrl Then
                    'Boite de dialogue d'enregistrement de fichier
                    SaveFileDialog1.Filter = ResM.GetString("strSaveFilter")
                    ' DefaultExt adds ".txt" when the typed name has no extension. FileName starts
                    ' as the tab text, so a page called "notes" is offered as "notes".
                    SaveFileDialog1.DefaultExt = "txt"
                    SaveFileDialog1.FileName = Ribbon_Tab.SelectedTab.Text

                    ' Cancelling writes nothing and leaves the tab name unchanged.
                    If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

                        'Récupere le texte
                        Dim Texte As String = RTB.Text
                        ' Both forms are taken before writing. Rtf carries the formatting markup,
                        ' and only the .rtf case writes it.
                        Dim Rtftexte As String = RTB.Rtf

                        'Recupere le chemin d'acces
                        Dim Chemin As String = SaveFileDialog1.FileName

                        'Ecris dans le fichier
                        Dim Writeonfile As New System.IO.StreamWriter(Chemin)
                        ' Constructing the StreamWriter creates or overwrites the file at once,
                        ' before the extension is examined. It writes UTF-8 by default.
                        Dim Info As New System.IO.FileInfo(Chemin)

                        'Reglage pour ecrire correctement selon l'extension du fichier
                        Select Case LCase(Info.Extension)
                            ' Plain text is written for these types and any other, so formatting
                            ' is lost. Only ".rtf" keeps it. WriteLine adds a trailing line break
                            ' to the file.
                            Case ".txt", ".htm", ".html", ".xhtml"
                                With Writeonfile
                                    .WriteLine(Texte)
                                    .Close()
                                End With
                            Case ".rtf"
                                With Writeonfile
                                    .WriteLine(Rtftexte)
                                    .Close()
                                End With
                            Case Else
                                With Writeonfile
                                    .WriteLine(Texte)
                                    .Close()
                                End With
                        End Select
                        'Renomme l'onglet 
                        Ribbon_Tab.SelectedTab.Text = System.IO.Path.GetFileNameWithoutExtension(Chemin)
                    End If
                End If
            Next
        Catch ex As Exception
            MsgBox(ResM.GetString("strMsgboxError"), MsgBoxStyle.Critical)
        End Try
    End Sub

    'Fermer un onglet
    Private Sub CloseTab()

        'Variable pour le choix de la langue
        Dim ResM As New ResourceManager("Notepad.NotepadStrings", GetType(Notepad).Assembly)

        ' The outer Catch is empty, so a failure anywhere in the close ends the method without a
        ' message.
        Try
            'Verifie si etat de sauvegarde du controle text
            For Each RTB As Object In Ribbon_Tab.SelectedTab.Controls

                If TypeOf RTB Is RichTextBoxPrintCtrl Then
                    ' icount is read before any removal. A value of 2 means the fixed nbonglets
                    ' page plus this one document, so a replacement page is added after removal
                    ' and one document always stays open.
                    Dim icount As Integer = Ribbon_Tab.TabCount

                    'si la fenetre n'a pas ete sauvegardee
                    If Not RTB.Text = Nothing Then

                        'pop up indiquant que la fenetre n'est pas enregistrée
                        With frm_dialog
                            ' This prompt appears only when the editor holds text. VB compares a
                            ' string with Nothing as with "", so an empty editor takes the ElseIf
                            ' branch further down and closes without asking. The label shows the
                            ' quoted tab name followed by the two resource strings.
                            .lbl_task.Text = Chr(34) & Ribbon_Tab.SelectedTab.Text & Chr(34) & Space(1) & ResM.GetString("strNonSavedModif") & vbNewLine & ResM.GetString("strWhatDo")
                            ' frm_dialog is used as a default form instance, so its DialogResult
                            ' can still be read after ShowDialog returns. Ignore discards and OK
                            ' saves first. Any other result matches neither branch and keeps the
                            ' page; closing the dialog window, for example, gives Cancel.
                            .ShowDialog()
                        End With

                        'Si on ne sauvegarde pas
                        If frm_dialog.DialogResult = Windows.Forms.DialogResult.Ignore Then
                            ' Must be set before RemoveAt, because Ribbon_Tab_ControlRemoved runs
                            ' during the removal and reads closedIndex to choose the next selection.
                            closedIndex = Ribbon_Tab.SelectedIndex
                            ' RemoveAt raises Ribbon_Tab_ControlRemoved, which updates the count
                            ' label and selects the left neighbour before control returns here.
                            Ribbon_Tab.TabPages.RemoveAt(Ribbon_Tab.SelectedIndex)
                            If icount = 2 Then
                                ' The replacement page is selected by Ribbon_Tab_ControlAdded.
                                ' Removal left TabCount at 1, the add makes it 2, and the label
                                ' shows 1.
                                newtab()
                            End If

                            'Sauvegarde
                        ElseIf frm_dialog.DialogResult = Windows.Forms.DialogResult.OK Then
                            'Essaye de sauvegarder
                            Try
                                'Boite de dialogue d'enregistrement
                                SaveFileDialog1.Filter = ResM.GetString("strSaveFile")
                                SaveFileDialog1.DefaultExt = "txt"
                                ' This repeats save()'s write rules inline, so the close can stop
                                ' when the dialog is cancelled or the write throws.
                                SaveFileDialog1.FileName = Ribbon_Tab.SelectedTab.Text

                                ' If the save dialog is cancelled or the write fails, the page
                                ' stays open.
                                If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                                    Dim Texte As String = RTB.Text
                                    Dim Rtftexte As String = RTB.Rtf

                                    Dim Chemin As String = SaveFileDialog1.FileName

                                    'Ecris dans le fichier
                                    Dim Writeonfile As New System.IO.StreamWriter(Chemin)
                                    Dim Info As New System.IO.FileInfo(Chemin)

                                    'Ecriture sauvegardee
                                    Select Case LCase(Info.Extension)
                                        Case ".txt", ".htm", ".html", ".xhtml"
                                            With Writeonfile
                                                .WriteLine(Texte)
                                                .Close()
                                            End With
                                        Case ".rtf"
                                            With Writeonfile
                                                .WriteLine(Rtftexte)
                                                .Close()
                                            End With
                                        Case Else
                                            With Writeonfile
                                                .WriteLine(Texte)
                                                .Close()
                                            End With
                                    End Select
                                    'Renommage de l'onglet
                                    Ribbon_Tab.SelectedTab.Text = System.IO.Path.GetFileNameWithoutExtension(Chemin)
                                Else
                                    Exit Sub
                                End If

                                'Exception si echec de sauvegarde
                            Catch ex As Exception
                                MsgBox(ResM.GetString("strMsgboxError"), MsgBoxStyle.Critical)
                                Exit Sub
                            End Try
                            'Suppression de l'onglet
                            closedIndex = Ribbon_Tab.SelectedIndex
                            ' Reached only after the file was written, so the content is stored
                            ' before the page is dropped.
                            Ribbon_Tab.TabPages.RemoveAt(Ribbon_Tab.SelectedIndex)

                            '=>Création d'un nouvel onglet si un seul onglet était ouvert
                            If icount = 2 Then
                                newtab()
                            End If
                        End If
                    ElseIf RTB.Text = Nothing Then
                        ' An editor with no text is dropped at once. The same icount check
                        ' replaces the last document with an empty one.
                        closedIndex = Ribbon_Tab.SelectedIndex
                        Ribbon_Tab.TabPages.RemoveAt(Ribbon_Tab.SelectedIndex)
                        If icount = 2 Then
                            newtab()
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    'Chargement sur double clic dans l'explorer
    Private Function OuvrirFichier(ByVal FName As String) As Boolean

        ' Loads FName into the editor of whichever page is selected and creates no page, unlike
        ' open(). The function has no Return, so it yields False, and Notepad_Load ignores the
        ' result.
        Dim ResM As New ResourceManager("Notepad.NotepadStrings", GetType(Notepad).Assembly)

        For Each RTB As Object In Ribbon_Tab.SelectedTab.Controls
            If TypeOf RTB Is RichTextBoxPrintCtrl Then
                Try

                    'Lit le nom du fichier
                    Dim Read As New FileIO.TextFieldParser(FName, New System.Text.UTF8Encoding, True)

                    Using Read

                        'Lire le document
                        Dim Fichierread As String = Read.ReadToEnd

                        ' Ouvrir le fichier
                        Dim Openfile As New System.IO.StreamReader(FName)
                        ' The extension rules are the same as open(). Only the listed types and
                        ' .rtf fill the editor, but the page is renamed after the file in every
                        ' case, even after a read error.
                        Dim Info As New System.IO.FileInfo(FName)

                        'Ecriture du contenu
                        Select Case LCase(Info.Extension)
                            Case ".txt", ".htm", ".html", ".xhtml"
                                RTB.text = Fichierread
                                Openfile.Close()
                                Read.Close()

                            Case ".rtf"
                                RTB.rtf = Fichierread
                                Openfile.Close()
                                Read.Close()

                        End Select
                        Openfile.Close()
                    End Using
                Catch ex As Exception
                    ' A missing or unreadable path passed on the command line ends here with the
                    ' file message.
                    MsgBox(ResM.GetString("strMsgboxFile"), MsgBoxStyle.Critical)
                End Try
                'Change le nom de l'onglet avec le nom du fichier ouvert
                Ribbon_Tab.SelectedTab.Text = System.IO.Path.GetFileNameWithoutExtension(FName)
            End If
        Next
    End Function

    'Comportement au demarrage
    Private Sub Notepad_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' A first page is created before anything else, so the font boxes below have an editor
        ' whose SelectionFont they can read.
        newtab()

        'Changement du choix de la police
        For Each RTB As Object In Ribbon_Tab.SelectedTab.Controls
            If TypeOf RTB Is RichTextBoxPrintCtrl Then
                ' Every installed family is added. DisplayMember "Name" makes each FontFamily item
                ' show, and be matched, by its name.
                For Each Family As FontFamily In Drawing.FontFamily.Families
                    ComboBox1.DisplayMember = "Name"
                    ComboBox1.Items.Add(Family)
                Next

                'Ajout des tailles pour les caracteres
                For i As Integer = 6 To 72 Step 2
                    ' Sizes run 6, 8, 10 and so on up to 72, 34 items in all.
                    ComboBox2.Items.Add(i)
                Next

                'Texte font type
                Dim selectionfontindex, sizeindex As Integer
                ' FindStringExact compares the font name with the items' displayed names. When a
                ' match is found, setting SelectedIndex raises ComboBox1_SelectedValueChanged,
                ' which applies the same family to the selection again.
                selectionfontindex = ComboBox1.FindStringExact(RTB.SelectionFont.Name)
                ComboBox1.SelectedIndex = selectionfontindex

                'Texte font size
                sizeindex = ComboBox2.FindStringExact(RTB.SelectionFont.Size)
                ' The Single size is turned into text for the search. A size of 10 gives "10" and
                ' selects that item. A fractional size such as 8.25 matches nothing, so -1 comes
                ' back and the box stays empty.
                ComboBox2.SelectedIndex = sizeindex

            End If
        Next

        ' The same key path and value name are written by the theme buttons near the end of the
        ' class.
        Dim Theme As String = Registry.GetValue("HKEY_CURRENT_USER\Software\Notepad 2008", "Skin", "")

        'Theme
        Select Case Theme
            ' "0" and "1" are the values written by btn_bleu_Click and btn_gris_Click. Any other
            ' stored value, including the "2" from btn_default_Click or none at all, falls to the
            ' silver scheme.
            Case "0"
                ' ColorScheme is reached through the RibbonControl type, so it is shared by every
                ' ribbon on the form. Each ribbon is then invalidated so it repaints in the new
                ' colours.
                mRibbon.RibbonControl.ColorScheme = mRibbon.ColorScheme.Blue
                Ribbon_Options.Invalidate()
                Ribbon_Tab.Invalidate()
            Case "1"
                mRibbon.RibbonControl.ColorScheme = mRibbon.ColorScheme.Black
                Ribbon_Options.Invalidate()
                Ribbon_Tab.Invalidate()
            Case Else
                mRibbon.RibbonControl.Color = System.Drawing.SystemColors.Control
                mRibbon.RibbonControl.ColorScheme = mRibbon.ColorScheme.OfficeSilver
                Ribbon_Options.Invalidate()
                Ribbon_Tab.Invalidate()
        End Select

        'Lecture a partir de l'explorer
        If My.Application.CommandLineArgs.Count <> 0 Then
            ' CommandLineArgs holds only the arguments, not the program path. Each argument loads
            ' into the same page created above, so when several files are passed the last one read
            ' is what remains.
            For Each FName As String In My.Application.CommandLineArgs
                OuvrirFichier(FName)
            Next
        End If

    End Sub

    'Compte le nombre d'onglets
    Private Sub Ribbon_Tab_ControlRemoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Ribbon_Tab.ControlRemoved

        Dim ResM As New ResourceManager("Notepad.NotepadStrings", GetType(Notepad).Assembly)

        ' Subtracts 2 where Ribbon_Tab_ControlAdded subtracts 1. One is for the fixed nbonglets
        ' page at index 0. The other is for the page being removed, which the tab count still
        ' includes while this event runs. Closing one of two documents gives TabCount 3, so the
        ' label shows 1.
        Dim icount As Integer = Ribbon_Tab.TabCount - 2

        ' A count of 0, which occurs while the only document is being closed, matches neither
        ' branch and leaves the label as it was. CloseTab's newtab then sets it to 1 through
        ' Ribbon_Tab_ControlAdded.
        If icount = 1 Then
            nbonglets.Text = icount & Space(1) & ResM.GetString("strTabOpened")
        ElseIf icount > 1 Then
            nbonglets.Text = icount & Space(1) & ResM.GetString("strTabsOpened")
        End If

        ' closedIndex holds the index of the page just removed. Selecting closedIndex - 1 moves to
        ' its left neighbour. The guard never selects index 0, which is the nbonglets page and not
        ' a document.
        If closedIndex > 1 Then
            ' For example, closing the page at index 3 selects index 2. Closing the page at index
            ' 1 leaves the choice of the next page to the tab control.
            Ribbon_Tab.SelectTab(closedIndex - 1)
        End If

    End Sub

    Private Sub Ribbon_Tab_ControlAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Ribbon_Tab.ControlAdded

        Dim ResM As New ResourceManager("Notepad.NotepadStrings", GetType(Notepad).Assembly)

        ' Page 0 is the fixed nbonglets page, so this counts documents. The page just added sits
        ' at the last index, which equals this count. With one document open, adding another gives
        ' TabCount 3 and icount 2, the plural string, and index 2 selected.
        Dim icount As Integer = Ribbon_Tab.TabCount - 1

        If icount = 1 Then
            nbonglets.Text = icount & Space(1) & ResM.GetString("strTabOpened")
        ElseIf icount > 1 Then
            nbonglets.Text = icount & Space(1) & ResM.GetString("strTabsOpened")
        End If

        ' This runs for every control added to Ribbon_Tab, not only for the pages newtab makes.
        Ribbon_Tab.SelectTab(icount)
        ' Incremented after newtab has already used the value in the page name, so the next page
        ' receives the next number.
        nbOnglet = nbOnglet + 1

    End Sub

    Private Sub TxtCtrlRtfSelectionChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Copies the formatting under the caret onto the ribbon, so each style button shows
        ' pressed when that style applies.
        For Each RTB In Ribbon_Tab.SelectedTab.Controls
            If TypeOf RTB Is RichTextBoxPrintCtrl Then
                ' When a selection spans several fonts, SelectionFont is Nothing and the first
                ' line throws. The empty Catch then leaves every button as it was.
                Try
                    'De facon générale suivant les éléments affichés sur la ribbon
                    btn_gras.IsPressed = RTB.SelectionFont.Bold
                    btn_italique.IsPressed = RTB.SelectionFont.Italic
                    btn_souligné.IsPressed = RTB.SelectionFont.Underline
                    btn_barré.IsPressed = RTB.SelectionFont.Strikeout

                    ' The three comparisons test one value against different alignments, so at
                    ' most one alignment button shows pressed.
                    btn_aligngauche.IsPressed = (RTB.SelectionAlignment = HorizontalAlignment.Left)
                    btn_centre.IsPressed = (RTB.SelectionAlignment = HorizontalAlignment.Center)
                    btn_aligndroite.IsPressed = (RTB.SelectionAlignment = HorizontalAlignment.Right)

                    btn_puces.IsPressed = RTB.SelectionBullet

                Catch ex As Exception

                End Try
            End If
            ' Invalidate runs once for each control on the page and forces the ribbon to redraw
            ' the new pressed states.
            Ribbon_Options.Invalidate()
        Next
    End Sub

    ''' <summary>
    ''' Attached by newtab to the shared style and alignment buttons. It repeats the
    ''' SelectionChanged update so the buttons reflect the selection's formatting after a click.
    ''' </summary>
    Private Sub font_click(ByVal sender As Object, ByVal e As EventArgs)
        For Each RTB In Ribbon_Tab.SelectedTab.Controls
            If TypeOf RTB Is RichTextBoxPrintCtrl Then
                Try
                    'En prenant en compte la sélection de la ribbon
                    btn_gras.IsPressed = RTB.SelectionFont.Bold
                    btn_italique.IsPressed = RTB.SelectionFont.Italic
                    btn_souligné.IsPressed = RTB.SelectionFont.Underline
                    btn_barré.IsPressed = RTB.SelectionFont.Strikeout

                    btn_aligngauche.IsPressed = (RTB.SelectionAlignment = HorizontalAlignment.Left)
                    btn_centre.IsPressed = (RTB.SelectionAlignment = HorizontalAlignment.Center)
                    btn_aligndroite.IsPressed = (RTB.SelectionAlignment = HorizontalAlignment.Right)

                    btn_puces.IsPressed = RTB.SelectionBullet
                Catch ex As Exception

                End Try
            End If
            Ribbon_Options.Invalidate()
        Next
    End Sub

    'Lance une fenetre pour les parametres et informations
    Private Sub Ribbon_Options_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles Ribbon_Options.Selecting
        'Resources
        Dim ResM As New ResourceManager("Notepad.NotepadStrings", GetType(Notepad).Assembly)
        ' Runs as a page of Ribbon_Options is about to be selected. Only the page named "TabPage1"
        ' reacts, opening a new AboutBox each time, and the selection itself is never cancelled.
        If e.TabPage.Name = "TabPage1" Then
            ' Where the operating system's major version is below 6, the box is not opened and the
            ' strFalseFont message is shown instead.
            If Environment.OSVersion.Version.Major >= 6 Then
                Dim Option_Form As New AboutBox
                Option_Form.Show()
                Option_Form.BringToFront()
            Else
                MsgBox(ResM.GetString("strFalseFont"), MsgBoxStyle.OkOnly)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Preview and printing both raise BeginPrint on PrintDocument1, so each run starts from the
    ''' first character.
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        'Initialisation du controle text pour l'impression
        checkPrint = 0
    End Sub

    'Impression
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        For Each RTB In Ribbon_Tab.SelectedTab.Controls
            If TypeOf RTB Is RichTextBoxPrintCtrl Then
                ' Print receives the start offset, the text length as the end and the page's event
                ' arguments, and its return value becomes the next start. For 5000 characters, a
                ' return of 1800 asks for another page, and pages continue until the returned
                ' offset reaches 5000. On an empty editor TextLength is 0, so a single page is
                ' printed.
                Me.checkPrint = RTB.Print(Me.checkPrint, RTB.TextLength, e)
                'Verifie si toutes les pages ont été imprimées
                If Me.checkPrint < RTB.TextLength Then
                    e.HasMorePages = True
                Else
                    e.HasMorePages = False
                End If
            End If
        Next
    End Sub

    'Lance un fichier dans une fenêtre
    Private Sub lstTarget_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        'Permet le drag and drop
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' Only file drops are accepted, and only as a copy. Dragged text and other data are
            ' refused.
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub lstTarget_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)

        Dim ResM As New ResourceManager("Notepad.NotepadStrings", GetType(Notepad).Assembly)

        ' GetData returns an Object, here an array of paths that For Each walks. Every file is
        ' applied to the same selected page, so each text file replaces the previous content,
        ' while images are added at the caret.
        For Each fileName As String In e.Data.GetData(DataFormats.FileDrop)

            ' Unlike open(), the extension is not lower-cased here. ".TXT" or ".RTF" therefore
            ' reach Case Else; only the image list names some upper-case forms.
            Select Case IO.Path.GetExtension(fileName)
                'Si type texte
                Case ".txt", ".htm", ".html", ".xhtml"
                    ' The tab gets the full file name with its extension, and it is renamed before
                    ' the file is read.
                    Ribbon_Tab.SelectedTab.Text = IO.Path.GetFileName(fileName)
                    For Each RTB In Ribbon_Tab.SelectedTab.Controls
                        If TypeOf RTB Is RichTextBoxPrintCtrl Then
                            Dim Openfile As New System.IO.StreamReader(fileName)
                            Dim Read As New FileIO.TextFieldParser(fileName, New System.Text.UTF8Encoding, True)

                            Using Read
                                'Lire le document 
                                Dim Fichierread As String = Read.ReadToEnd
                                RTB.Text = Fichierread
                                'Ferme le fichier
                                Openfile.Close()
                                Read.Close()
                            End Using
                        End If
                    Next
                    'Si type rtf
                Case ".rtf"
                    'Renommage de l'onglet
                    Ribbon_Tab.SelectedTab.Text = IO.Path.GetFileName(fileName)
                    For Each RTB In Ribbon_Tab.SelectedTab.Controls
                        If TypeOf RTB Is RichTextBoxPrintCtrl Then
                            Dim Openfile As New System.IO.StreamReader(fileName)

                            Dim Read As New FileIO.TextFieldParser(fileName, New System.Text.UTF8Encoding, True)

                            Using Read
                                'Lire le document 
                                Dim Fichierread As String = Read.ReadToEnd

                                RTB.rtf = Fichierread
                                'Ferme le fichier
                                Openfile.Close()
                                Read.Close()
                            End Using
                        End If
                    Next
                ' The image goes through the clipboard so the editor's own Paste can embed it.
                ' This replaces whatever the user had on the clipboard.
                Case ".jpg", ".JPG", ".jpeg", ".JPEG", ".png", ".tiff", ".tga", ".gif", ".jhf", ".bmp", ".tif"
                    'Charge le fichier dans le presse papier
                    'Creation d'une image à partir du fichier
                    ' Read from a copy of the bytes, so the file is not held. A picture that can't
                    ' be decoded, such as a .tga, gives the file message.
                    Dim Img As Drawing.Image
                    Try
                        Img = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(fileName)))
                    Catch ex As Exception
                        MsgBox(ResM.GetString("strMsgboxFile"), MsgBoxStyle.Critical)
                        Continue For
                    End Try

                    'Ajout au presse papier
                    Clipboard.SetDataObject(Img)

                    ' Paste is asked for the Bitmap format. CanPaste lets the paste be skipped
                    ' without a message when the editor does not accept it.
                    Dim myFormat As DataFormats.Format = DataFormats.GetFormat(DataFormats.Bitmap)

                    'On colle l'image a partir du presse papier
                    For Each RTB In Ribbon_Tab.SelectedTab.Controls
                        If TypeOf RTB Is RichTextBoxPrintCtrl Then
                            If RTB.CanPaste(myFormat) Then
                                RTB.Paste(myFormat)
                            End If
                        End If
                    Next

                Case Else
                    ' Shown once for each dropped file whose extension matches none of the cases
                    ' above.
                    MsgBox(ResM.GetString("strMsgboxNoType"), MsgBoxStyle.Information)
            End Select
        Next
    End Sub

    'Event pour la ribbon
    Private Sub Copier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Copier.Click

        'copier
        For Each RTB In Ribbon_Tab.SelectedTab.Controls
            If TypeOf RTB Is RichTextBoxPrintCtrl Then
                RTB.Copy()
            End If
        Next
    End Sub

    Private Sub Coller_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Coller.Click

        'coller
        For Each RTB In Ribbon_Tab.SelectedTab.Controls
            If TypeOf RTB Is RichTextBoxPrintCtrl Then
                RTB.Paste()
            End If
        Next
    End Sub

    Private Sub Couper_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Couper.Click

        'couper
        For Each RTB In Ribbon_Tab.SelectedTab.Controls
            If TypeOf RTB Is RichTextBoxPrintCtrl Then
                RTB.Cut()
            End If
        Next
    End Sub

    ''' <summary>
    ''' The ribbon buttons and the menu shortcuts further down call the same newtab, open and save,
    ''' so both routes behave the same.
    ''' </summary>
    Private Sub btn_nouveau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_nouveau.Click
        newtab()
    End Sub

    Private Sub btn_ouvrir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ouvrir.Click
        open()
    End Sub

    Private Sub btn_enregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_enregistrer.Click
        save()
    End Sub

    'Event de la ribbon
    Private Sub RibbonGroup3_OnPopup(ByVal sender As Object) Handles RibbonGroup3.OnPopup
        'Choix de la police par la boite de dialogue pour changer la police
        Dim ResM As New ResourceManager("Notepad.NotepadStrings", GetType(Notepad).Assembly)

        For Each RTB In Ribbon_Tab.SelectedTab.Controls
            If TypeOf RTB Is RichTextBoxPrintCtrl Then
                ' A selection with mixed fonts gives Nothing. The dialog is then given no font, so
                ' it does not open on the text's font.
                If RTB.SelectionFont IsNot Nothing Then
                    FontDialog1.Font = RTB.SelectionFont
                Else
                    FontDialog1.Font = Nothing
                End If
                ' The Apply button appears in the dialog, but only the OK result below changes the
                ' text.
                FontDialog1.ShowApply = True
                If FontDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Try
                        ' Assigning sets the font for the whole selection and replaces any mixed
                        ' formatting. An exception shows the strFalseFont message.
                        RTB.SelectionFont = FontDialog1.Font
                    Catch ex As Exception
                        MsgBox(ResM.GetString("strFalseFont"), MsgBoxStyle.OkOnly)
                    End Try
                End If
            End If

        Next
    End Sub

    'Event de la ribbon
    Private Sub btn_gras_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_gras.Click
        For Each RTB In Ribbon_Tab.SelectedTab.Controls
            If TypeOf RTB Is RichTextBoxPrintCtrl Then
                Try
                    ' Bold is toggled by FontStyle arithmetic, with Regular = 0, Bold = 1, Italic
                    ' = 2, Underline = 4 and Strikeout = 8. A bold italic selection (3) with the
                    ' button pressed gives 3 - 1 = 2, italic only. Italic (2) with the button up
                    ' gives 2 + 1 = 3. With mixed fonts, SelectionFont is Nothing, font.Style
                    ' throws, and the empty Catch leaves the text unchanged.
                    Dim font As System.Drawing.Font = RTB.SelectionFont
                    Dim styles As FontStyle = font.Style
                    If btn_gras.IsPressed Then
                        styles = FontStyle.Regular + styles - FontStyle.Bold
                    Else
                        styles = FontStyle.Regular + styles + FontStyle.Bold
                    End If
                    ' A new Font is built with the same family and size, because a Font's style
                    ' cannot be changed in place.
                    RTB.selectionfont = New Font(font.FontFamily, font.Size, styles)
                Catch ex As Exception
                End Try
            End If
        Next
    End Sub

    Private Sub btn_italique_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_italique.Click
        For Each RTB In Ribbon_Tab.SelectedTab.Controls
            If TypeOf RTB Is RichTextBoxPrintCtrl Then
                Try
                    ' This is the same toggle with Italic = 2. An underlined selection (4) with
                    ' the button up becomes 4 + 2 = 6, italic and underlined.
                    Dim font As System.Drawing.Font = RTB.SelectionFont
                    Dim styles As FontStyle = font.Style
                    If btn_italique.IsPressed Then
                        styles = FontStyle.Regular + styles - FontStyle.Italic
                    Else
                        styles = FontStyle.Regular + styles + FontStyle.Italic
                    End If
                    RTB.selectionfont = New Font(font.FontFamily, font.Size, styles)
                Catch ex As Exception
                End Try
            End If
        Next
    End Sub

    Private Sub btn_souligné_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_souligné.Click
        For Each RTB In Ribbon_Tab.SelectedTab.Controls
            If TypeOf RTB Is RichTextBoxPrintCtrl Then
                Try
                    ' Underline = 4. A bold underlined selection (5) with the button pressed
                    ' becomes 5 - 4 = 1, bold only.
                    Dim font As System.Drawing.Font = RTB.SelectionFont
                    Dim styles As FontStyle = font.Style
                    If btn_souligné.IsPressed Then
                        styles = FontStyle.Regular + styles - FontStyle.Underline
                    Else
                        styles = FontStyle.Regular + styles + FontStyle.Underline
                    End If
                    RTB.selectionfont = New Font(font.FontFamily, font.Size, styles)
                Catch ex As Exception
                End Try
            End If
        Next
    End Sub

    Private Sub btn_barré_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_barré.Click
        For Each RTB In Ribbon_Tab.SelectedTab.Controls
            If TypeOf RTB Is RichTextBoxPrintCtrl Then
                Try
                    ' Strikeout = 8. Regular text (0) with the button up becomes 0 + 8 = 8, struck
                    ' out only.
                    Dim font As System.Drawing.Font = RTB.SelectionFont
                    Dim styles As FontStyle = font.Style
                    If btn_barré.IsPressed Then
                        styles = FontStyle.Regular + styles - FontStyle.Strikeout
                    Else
                        styles = FontStyle.Regular + styles + FontStyle.Strikeout
                    End If
                    RTB.selectionfont = New Font(font.FontFamily, font.Size, styles)
                Catch ex As Exception
                End Try
            End If
        Next
    End Sub

    Private Sub ComboBox1_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedValueChanged
        For Each RTB In Ribbon_Tab.SelectedTab.Controls
            If TypeOf RTB Is RichTextBoxPrintCtrl Then
                ' A selection mixing fonts has no SelectionFont and makes the swallowed exception
                ' skip the change, as the style buttons do.
                Try
                    ' When no item is selected, SelectedItem is Nothing and the Font constructor
                    ' throws. The same empty Catch absorbs that.
                    RTB.SelectionFont = New Font(CType(ComboBox1.SelectedItem, FontFamily), RTB.SelectionFont.Size, CType(RTB.SelectionFont.Style, FontStyle))
                Catch ex As Exception
                End Try
            End If
        Next
    End Sub

    Private Sub ComboBox2_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedValueChanged
        For Each RTB In Ribbon_Tab.SelectedTab.Controls
            If TypeOf RTB Is RichTextBoxPrintCtrl Then
                Try
                    ' The item text, such as "12", is parsed back to a Single, 12.0. It is
                    ' combined with the selection's current family and style.
                    RTB.SelectionFont = New Font(CType(RTB.SelectionFont.FontFamily, FontFamily), Single.Parse(ComboBox2.SelectedItem.ToString), CType(RTB.SelectionFont.Style, FontStyle))
                Catch ex As Exception
                End Try
            End If
        Next
    End Sub

    Private Sub btn_effacer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_effacer.Click
        For Each RTB In Ribbon_Tab.SelectedTab.Controls
            If TypeOf RTB Is RichTextBoxPrintCtrl Then
                ' Clear empties the whole editor, text and formatting, without a prompt. The page
                ' keeps its name.
                RTB.Clear()
            End If
        Next
    End Sub

    Private Sub btn_aligngauche_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_aligngauche.Click
        For Each RTB In Ribbon_Tab.SelectedTab.Controls
            If TypeOf RTB Is RichTextBoxPrintCtrl Then
                RTB.SelectionAlignment = HorizontalAlignment.Left
            End If
        Next
    End Sub

    Private Sub btn_centre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_centre.Click
        For Each RTB In Ribbon_Tab.SelectedTab.Controls
            If TypeOf RTB Is RichTextBoxPrintCtrl Then
                RTB.SelectionAlignment = HorizontalAlignment.Center
            End If
        Next
    End Sub

    Private Sub btn_aligndroite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_aligndroite.Click
        For Each RTB In Ribbon_Tab.SelectedTab.Controls
            If TypeOf RTB Is RichTextBoxPrintCtrl Then
                RTB.SelectionAlignment = HorizontalAlignment.Right
            End If
        Next
    End Sub

    Private Sub btn_puces_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_puces.Click

        ' The button's own pressed state decides the toggle. When it is up, bullets are turned on
        ' with a BulletIndent of 10 pixels; when it is pressed, they are turned off. The selection
        ' handlers later set the state again from SelectionBullet.
        If btn_puces.IsPressed = False Then
            btn_puces.IsPressed = True
            For Each RTB In Ribbon_Tab.SelectedTab.Controls
                If TypeOf RTB Is RichTextBoxPrintCtrl Then
                    RTB.BulletIndent = 10
                    RTB.SelectionBullet = True
                End If
            Next
        ElseIf btn_puces.IsPressed = True Then
            For Each RTB In Ribbon_Tab.SelectedTab.Controls
                If TypeOf RTB Is RichTextBoxPrintCtrl Then
                    btn_puces.IsPressed = False
                    RTB.SelectionBullet = False
                End If
            Next
        End If
    End Sub

    Private Sub btn_suppronglet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_suppronglet.Click
        CloseTab()
    End Sub

    Private Sub Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Annuler.Click
        For Each RTB In Ribbon_Tab.SelectedTab.Controls
            If TypeOf RTB Is RichTextBoxPrintCtrl Then
                ' Undo and Redo use the history of this page's editor, so each page keeps its own.
                RTB.Undo()
            End If
        Next
    End Sub

    Private Sub Suivant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Suivant.Click
        For Each RTB In Ribbon_Tab.SelectedTab.Controls
            If TypeOf RTB Is RichTextBoxPrintCtrl Then
                RTB.Redo()
            End If
        Next
    End Sub

    'Creation d'une nouvelle fenetre pour rechercher
    Private Sub btn_recherche_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_recherche.Click

        ' Each click opens a new, separate find window. Page 1 of its RibbonControl1 is selected
        ' here, and page 2 in btn_remplace_Click.
        Dim f As New frm_findandreplace
        f.Show()
        'Changement d'onglet pour la recherche
        f.RibbonControl1.SelectTab(1)
        f.BringToFront()

    End Sub

    Private Sub btn_remplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_remplace.Click

        Dim f As New frm_findandreplace
        f.Show()
        'Changement d'onglet pour la recherche
        f.RibbonControl1.SelectTab(2)
        f.BringToFront()
    End Sub

    Private Sub btn_miseenpage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_miseenpage.Click

        'Page setup pour le parametrage d'impression
        PageSetupDialog1.Document = PrintDocument1
        ' Binding the dialog to PrintDocument1 stores the chosen paper and margins in that
        ' document's default page settings, which preview and printing then use.
        PageSetupDialog1.ShowDialog()

    End Sub

    Private Sub btn_aperçu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_aperçu.Click

        'Apercu avant impression
        PrintPreviewDialog1.Document = PrintDocument1
        ' Preview runs the same BeginPrint and PrintPage handlers as printing, against the
        ' selected page's editor.
        PrintPreviewDialog1.ShowDialog()
    End Sub

    Private Sub btn_imprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_imprimer.Click
        'Impression
        PrintDialog1.Document = PrintDocument1
        ' Printing starts only on OK. The printer chosen in the dialog is kept in PrintDocument1's
        ' printer settings.
        If PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            PrintDocument1.Print()
        End If
    End Sub

    Private Sub btn_bleu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_bleu.Click
        'Choix du theme
        mRibbon.RibbonControl.ColorScheme = mRibbon.ColorScheme.Blue
        Ribbon_Options.Invalidate()
        Ribbon_Tab.Invalidate()

        'Enregistrement dans la base de registre
        Dim Key As Microsoft.Win32.RegistryKey
        ' CreateSubKey opens the key under the current user, creating it on first use, and returns
        ' it writable so the value can be set.
        Key = Registry.CurrentUser.CreateSubKey("Software\Notepad 2008")
        With Key
            .SetValue("Skin", "0")
            .Close()
        End With
    End Sub
    Private Sub btn_gris_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_gris.Click
        'Choix du theme
        mRibbon.RibbonControl.ColorScheme = mRibbon.ColorScheme.Black
        Ribbon_Options.Invalidate()
        Ribbon_Tab.Invalidate()

        'Enregistrement dans la base de registre
        Dim Key As Microsoft.Win32.RegistryKey
        Key = Registry.CurrentUser.CreateSubKey("Software\Notepad 2008")
        With Key
            .SetValue("Skin", "1")
            .Close()
        End With
    End Sub

    Private Sub btn_default_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_default.Click
        'Choix du theme
        mRibbon.RibbonControl.Color = System.Drawing.SystemColors.Control
        mRibbon.RibbonControl.ColorScheme = mRibbon.ColorScheme.OfficeSilver
        Ribbon_Options.Invalidate()
        Ribbon_Tab.Invalidate()

        'Enregistrement dans la base de registre
        Dim Key As Microsoft.Win32.RegistryKey
        Key = Registry.CurrentUser.CreateSubKey("Software\Notepad 2008")
        With Key
            .SetValue("Skin", "2")
            .Close()
        End With
    End Sub

    'Evènements pour parametres de la ribbon
    Private Sub btn_Parametres_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    'Evènements pour les menus
    Private Sub Nshortcut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Nshortcut.Click
        newtab()
    End Sub

    Private Sub Oshortcut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Oshortcut.Click
        open()
    End Sub

    Private Sub Sshortcut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sshortcut.Click
        save()
    End Sub

    Private Sub Fshortcut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Fshortcut.Click
        ' Unlike the ribbon search buttons, the two shortcuts leave the find window on whatever
        ' page it opens with.
        Dim f As New frm_findandreplace
        f.Show()
        f.BringToFront()

    End Sub

    Private Sub Hshortcut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Hshortcut.Click
        Dim f As New frm_findandreplace
        f.Show()
        f.BringToFront()
    End Sub

    Private Sub Pshortcut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pshortcut.Click
        'Impression
        PrintDialog1.Document = PrintDocument1
        If PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            PrintDocument1.Print()
        End If
    End Sub

    'Event pour le menu context du Tab
    Private Sub Item_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item_New.Click
        newtab()
    End Sub

    Private Sub Item_Duplicate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item_Duplicate.Click
        ' Duplicates through the clipboard, which replaces what the clipboard held. The whole
        ' formatted text is copied, newtab adds and selects a new page, and the second loop pastes
        ' into that page's editor.
        For Each RTB In Ribbon_Tab.SelectedTab.Controls
            If TypeOf RTB Is RichTextBoxPrintCtrl Then
                RTB.SelectAll()
                RTB.Copy()
                RTB.DeselectAll()
            End If
        Next
        newtab()
        For Each RTB In Ribbon_Tab.SelectedTab.Controls
            If TypeOf RTB Is RichTextBoxPrintCtrl Then
                RTB.Paste()
            End If
        Next
    End Sub

    Private Sub Item_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item_Close.Click
        CloseTab()
    End Sub

    Private Sub Item_CloseAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item_CloseAll.Click
        ' CloseTab works on whichever page is selected when it is called. Each pass closes the
        ' page selected at that moment, with the same save prompt for pages that hold text.
        For Each Tab As TabPage In Ribbon_Tab.TabPages
            CloseTab()
        Next
    End Sub

    'Event pour le menu context de la RichtextBox
    Private Sub Item_Cut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item_Cut.Click
        For Each RTB In Ribbon_Tab.SelectedTab.Controls
            If TypeOf RTB Is RichTextBoxPrintCtrl Then
                RTB.Cut()
            End If
        Next
    End Sub

    Private Sub Item_Copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item_Copy.Click
        For Each RTB In Ribbon_Tab.SelectedTab.Controls
            If TypeOf RTB Is RichTextBoxPrintCtrl Then
                RTB.Copy()
            End If
        Next
    End Sub

    Private Sub Item_Paste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item_Paste.Click
        For Each RTB In Ribbon_Tab.SelectedTab.Controls
            If TypeOf RTB Is RichTextBoxPrintCtrl Then
                RTB.Paste()
            End If
        Next
    End Sub

    Private Sub Item_UpperCase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item_UpperCase.Click
        For Each RTB In Ribbon_Tab.SelectedTab.Controls
            If TypeOf RTB Is RichTextBoxPrintCtrl Then
                ' The selected text is replaced by an upper-cased copy, using the current
                ' culture's casing. With nothing selected, an empty string replaces itself and
                ' nothing changes.
                RTB.SelectedText = RTB.SelectedText.ToUpper
            End If
        Next
    End Sub

    Private Sub Item_LowerCase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item_LowerCase.Click
        For Each RTB In Ribbon_Tab.SelectedTab.Controls
            If TypeOf RTB Is RichTextBoxPrintCtrl Then
                RTB.SelectedText = RTB.SelectedText.ToLower
            End If
        Next
    End Sub

    Private Sub RibbonButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonButton1.Click
        ' AboutBox here is the default form instance, so repeated clicks show one shared window.
        ' Ribbon_Options_Selecting instead creates a new one each time.
        AboutBox.Show()
    End Sub

End Class
