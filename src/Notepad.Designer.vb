<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Notepad
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Notepad))
        Me.Ribbon_Options = New mRibbon.RibbonControl()
        Me.TabPage1 = New mRibbon.RibbonTab()
        Me.TabPage2 = New mRibbon.RibbonTab()
        Me.RibbonGroup1 = New mRibbon.RibbonGroup()
        Me.btn_ouvrir = New mRibbon.RibbonButton()
        Me.btn_enregistrer = New mRibbon.RibbonButton()
        Me.btn_nouveau = New mRibbon.RibbonButton()
        Me.RibbonGroup5 = New mRibbon.RibbonGroup()
        Me.btn_suppronglet = New mRibbon.RibbonButton()
        Me.btn_puces = New mRibbon.RibbonItem()
        Me.btn_aligngauche = New mRibbon.RibbonItem()
        Me.btn_centre = New mRibbon.RibbonItem()
        Me.Suivant = New mRibbon.RibbonItem()
        Me.btn_aligndroite = New mRibbon.RibbonItem()
        Me.Annuler = New mRibbon.RibbonItem()
        Me.RibbonGroup7 = New mRibbon.RibbonGroup()
        Me.btn_remplace = New mRibbon.RibbonButton()
        Me.btn_recherche = New mRibbon.RibbonButton()
        Me.RibbonGroup8 = New mRibbon.RibbonGroup()
        Me.Couper = New mRibbon.RibbonItem()
        Me.Copier = New mRibbon.RibbonItem()
        Me.Coller = New mRibbon.RibbonButton()
        Me.RibbonGroup3 = New mRibbon.RibbonGroup()
        Me.btn_barré = New mRibbon.RibbonItem()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.btn_effacer = New mRibbon.RibbonButton()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.btn_souligné = New mRibbon.RibbonItem()
        Me.btn_italique = New mRibbon.RibbonItem()
        Me.btn_gras = New mRibbon.RibbonItem()
        Me.TabPage3 = New mRibbon.RibbonTab()
        Me.RibbonGroup4 = New mRibbon.RibbonGroup()
        Me.btn_imprimer = New mRibbon.RibbonButton()
        Me.btn_aperçu = New mRibbon.RibbonButton()
        Me.btn_miseenpage = New mRibbon.RibbonButton()
        Me.RibbonGroup2 = New mRibbon.RibbonGroup()
        Me.btn_default = New mRibbon.RibbonItem()
        Me.btn_gris = New mRibbon.RibbonItem()
        Me.btn_bleu = New mRibbon.RibbonItem()
        Me.Ribbon_Tab = New mRibbon.RibbonControl()
        Me.nbonglets = New mRibbon.RibbonTab()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.Nshortcut = New System.Windows.Forms.ToolStripMenuItem()
        Me.Oshortcut = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sshortcut = New System.Windows.Forms.ToolStripMenuItem()
        Me.Fshortcut = New System.Windows.Forms.ToolStripMenuItem()
        Me.Hshortcut = New System.Windows.Forms.ToolStripMenuItem()
        Me.Pshortcut = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Item_New = New System.Windows.Forms.ToolStripMenuItem()
        Me.Item_Duplicate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Item_Close = New System.Windows.Forms.ToolStripMenuItem()
        Me.Item_CloseAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Item_Cut = New System.Windows.Forms.ToolStripMenuItem()
        Me.Item_Copy = New System.Windows.Forms.ToolStripMenuItem()
        Me.Item_Paste = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Item_UpperCase = New System.Windows.Forms.ToolStripMenuItem()
        Me.Item_LowerCase = New System.Windows.Forms.ToolStripMenuItem()
        Me.RibbonGroup6 = New mRibbon.RibbonGroup()
        Me.RibbonButton1 = New mRibbon.RibbonButton()
        Me.Ribbon_Options.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.RibbonGroup1.SuspendLayout()
        Me.RibbonGroup5.SuspendLayout()
        CType(Me.btn_puces, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_aligngauche, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_centre, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Suivant, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_aligndroite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Annuler, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RibbonGroup7.SuspendLayout()
        Me.RibbonGroup8.SuspendLayout()
        CType(Me.Couper, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Copier, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RibbonGroup3.SuspendLayout()
        CType(Me.btn_barré, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_souligné, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_italique, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_gras, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.RibbonGroup4.SuspendLayout()
        Me.RibbonGroup2.SuspendLayout()
        CType(Me.btn_default, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_gris, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_bleu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Ribbon_Tab.SuspendLayout()
        Me.nbonglets.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.RibbonGroup6.SuspendLayout()
        Me.SuspendLayout()
        '
        'Ribbon_Options
        '
        Me.Ribbon_Options.Controls.Add(Me.TabPage1)
        Me.Ribbon_Options.Controls.Add(Me.TabPage2)
        Me.Ribbon_Options.Controls.Add(Me.TabPage3)
        resources.ApplyResources(Me.Ribbon_Options, "Ribbon_Options")
        Me.Ribbon_Options.Name = "Ribbon_Options"
        Me.Ribbon_Options.SelectedIndex = 0
        '
        'TabPage1
        '
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.RibbonGroup1)
        Me.TabPage2.Controls.Add(Me.RibbonGroup5)
        Me.TabPage2.Controls.Add(Me.RibbonGroup7)
        Me.TabPage2.Controls.Add(Me.RibbonGroup8)
        Me.TabPage2.Controls.Add(Me.RibbonGroup3)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'RibbonGroup1
        '
        Me.RibbonGroup1.Controls.Add(Me.btn_suppronglet)
        Me.RibbonGroup1.Controls.Add(Me.btn_ouvrir)
        Me.RibbonGroup1.Controls.Add(Me.btn_enregistrer)
        Me.RibbonGroup1.Controls.Add(Me.btn_nouveau)
        resources.ApplyResources(Me.RibbonGroup1, "RibbonGroup1")
        Me.RibbonGroup1.Name = "RibbonGroup1"
        Me.RibbonGroup1.TabStop = False
        '
        'btn_ouvrir
        '
        Me.btn_ouvrir.Image = My.Resources.Resources.ouvrir
        resources.ApplyResources(Me.btn_ouvrir, "btn_ouvrir")
        Me.btn_ouvrir.IsFlat = True
        Me.btn_ouvrir.IsPressed = False
        Me.btn_ouvrir.Name = "btn_ouvrir"
        Me.ToolTip1.SetToolTip(Me.btn_ouvrir, resources.GetString("btn_ouvrir.ToolTip"))
        '
        'btn_enregistrer
        '
        Me.btn_enregistrer.Image = My.Resources.Resources.enregistrer
        resources.ApplyResources(Me.btn_enregistrer, "btn_enregistrer")
        Me.btn_enregistrer.IsFlat = True
        Me.btn_enregistrer.IsPressed = False
        Me.btn_enregistrer.Name = "btn_enregistrer"
        Me.ToolTip1.SetToolTip(Me.btn_enregistrer, resources.GetString("btn_enregistrer.ToolTip"))
        '
        'btn_nouveau
        '
        Me.btn_nouveau.Image = My.Resources.Resources.nouveau
        resources.ApplyResources(Me.btn_nouveau, "btn_nouveau")
        Me.btn_nouveau.IsFlat = True
        Me.btn_nouveau.IsPressed = False
        Me.btn_nouveau.Name = "btn_nouveau"
        Me.ToolTip1.SetToolTip(Me.btn_nouveau, resources.GetString("btn_nouveau.ToolTip"))
        '
        'RibbonGroup5
        '
        Me.RibbonGroup5.Controls.Add(Me.btn_puces)
        Me.RibbonGroup5.Controls.Add(Me.btn_aligngauche)
        Me.RibbonGroup5.Controls.Add(Me.btn_centre)
        Me.RibbonGroup5.Controls.Add(Me.Suivant)
        Me.RibbonGroup5.Controls.Add(Me.btn_aligndroite)
        Me.RibbonGroup5.Controls.Add(Me.Annuler)
        resources.ApplyResources(Me.RibbonGroup5, "RibbonGroup5")
        Me.RibbonGroup5.Name = "RibbonGroup5"
        Me.RibbonGroup5.TabStop = False
        '
        'btn_suppronglet
        '
        resources.ApplyResources(Me.btn_suppronglet, "btn_suppronglet")
        Me.btn_suppronglet.IsFlat = True
        Me.btn_suppronglet.IsPressed = False
        Me.btn_suppronglet.Name = "btn_suppronglet"
        Me.ToolTip1.SetToolTip(Me.btn_suppronglet, resources.GetString("btn_suppronglet.ToolTip"))
        '
        'btn_puces
        '
        Me.btn_puces.Image = My.Resources.Resources.puces
        Me.btn_puces.IsPressed = False
        resources.ApplyResources(Me.btn_puces, "btn_puces")
        Me.btn_puces.Name = "btn_puces"
        Me.btn_puces.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btn_puces, resources.GetString("btn_puces.ToolTip"))
        '
        'btn_aligngauche
        '
        Me.btn_aligngauche.Image = My.Resources.Resources.left
        Me.btn_aligngauche.IsPressed = False
        resources.ApplyResources(Me.btn_aligngauche, "btn_aligngauche")
        Me.btn_aligngauche.Name = "btn_aligngauche"
        Me.btn_aligngauche.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btn_aligngauche, resources.GetString("btn_aligngauche.ToolTip"))
        '
        'btn_centre
        '
        Me.btn_centre.Image = My.Resources.Resources.centre
        Me.btn_centre.IsPressed = False
        resources.ApplyResources(Me.btn_centre, "btn_centre")
        Me.btn_centre.Name = "btn_centre"
        Me.btn_centre.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btn_centre, resources.GetString("btn_centre.ToolTip"))
        '
        'Suivant
        '
        Me.Suivant.Image = My.Resources.Resources.suivant
        Me.Suivant.IsPressed = False
        resources.ApplyResources(Me.Suivant, "Suivant")
        Me.Suivant.Name = "Suivant"
        Me.Suivant.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Suivant, resources.GetString("Suivant.ToolTip"))
        '
        'btn_aligndroite
        '
        Me.btn_aligndroite.Image = My.Resources.Resources.right
        Me.btn_aligndroite.IsPressed = False
        resources.ApplyResources(Me.btn_aligndroite, "btn_aligndroite")
        Me.btn_aligndroite.Name = "btn_aligndroite"
        Me.btn_aligndroite.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btn_aligndroite, resources.GetString("btn_aligndroite.ToolTip"))
        '
        'Annuler
        '
        Me.Annuler.BackColor = System.Drawing.Color.Transparent
        Me.Annuler.Image = My.Resources.Resources.precedent
        Me.Annuler.IsPressed = False
        resources.ApplyResources(Me.Annuler, "Annuler")
        Me.Annuler.Name = "Annuler"
        Me.Annuler.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Annuler, resources.GetString("Annuler.ToolTip"))
        '
        'RibbonGroup7
        '
        Me.RibbonGroup7.Controls.Add(Me.btn_remplace)
        Me.RibbonGroup7.Controls.Add(Me.btn_recherche)
        resources.ApplyResources(Me.RibbonGroup7, "RibbonGroup7")
        Me.RibbonGroup7.Name = "RibbonGroup7"
        Me.RibbonGroup7.TabStop = False
        '
        'btn_remplace
        '
        Me.btn_remplace.Image = My.Resources.Resources.remplacer
        resources.ApplyResources(Me.btn_remplace, "btn_remplace")
        Me.btn_remplace.IsFlat = True
        Me.btn_remplace.IsPressed = False
        Me.btn_remplace.Name = "btn_remplace"
        Me.ToolTip1.SetToolTip(Me.btn_remplace, resources.GetString("btn_remplace.ToolTip"))
        '
        'btn_recherche
        '
        Me.btn_recherche.Image = My.Resources.Resources.rechercher
        resources.ApplyResources(Me.btn_recherche, "btn_recherche")
        Me.btn_recherche.IsFlat = True
        Me.btn_recherche.IsPressed = False
        Me.btn_recherche.Name = "btn_recherche"
        Me.ToolTip1.SetToolTip(Me.btn_recherche, resources.GetString("btn_recherche.ToolTip"))
        '
        'RibbonGroup8
        '
        Me.RibbonGroup8.Controls.Add(Me.Couper)
        Me.RibbonGroup8.Controls.Add(Me.Copier)
        Me.RibbonGroup8.Controls.Add(Me.Coller)
        resources.ApplyResources(Me.RibbonGroup8, "RibbonGroup8")
        Me.RibbonGroup8.Name = "RibbonGroup8"
        Me.RibbonGroup8.TabStop = False
        '
        'Couper
        '
        Me.Couper.Image = My.Resources.Resources.cut
        Me.Couper.IsPressed = False
        resources.ApplyResources(Me.Couper, "Couper")
        Me.Couper.Name = "Couper"
        Me.Couper.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Couper, resources.GetString("Couper.ToolTip"))
        '
        'Copier
        '
        Me.Copier.Image = My.Resources.Resources.copy
        Me.Copier.IsPressed = False
        resources.ApplyResources(Me.Copier, "Copier")
        Me.Copier.Name = "Copier"
        Me.Copier.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Copier, resources.GetString("Copier.ToolTip"))
        '
        'Coller
        '
        resources.ApplyResources(Me.Coller, "Coller")
        Me.Coller.Image = My.Resources.Resources.coller
        Me.Coller.IsFlat = True
        Me.Coller.IsPressed = False
        Me.Coller.Name = "Coller"
        Me.ToolTip1.SetToolTip(Me.Coller, resources.GetString("Coller.ToolTip"))
        '
        'RibbonGroup3
        '
        Me.RibbonGroup3.Controls.Add(Me.btn_barré)
        Me.RibbonGroup3.Controls.Add(Me.ComboBox2)
        Me.RibbonGroup3.Controls.Add(Me.btn_effacer)
        Me.RibbonGroup3.Controls.Add(Me.ComboBox1)
        Me.RibbonGroup3.Controls.Add(Me.btn_souligné)
        Me.RibbonGroup3.Controls.Add(Me.btn_italique)
        Me.RibbonGroup3.Controls.Add(Me.btn_gras)
        resources.ApplyResources(Me.RibbonGroup3, "RibbonGroup3")
        Me.RibbonGroup3.Name = "RibbonGroup3"
        Me.RibbonGroup3.TabStop = False
        '
        'btn_barré
        '
        Me.btn_barré.Image = My.Resources.Resources.barré
        Me.btn_barré.IsPressed = False
        resources.ApplyResources(Me.btn_barré, "btn_barré")
        Me.btn_barré.Name = "btn_barré"
        Me.btn_barré.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btn_barré, resources.GetString("btn_barré.ToolTip"))
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox2, "ComboBox2")
        Me.ComboBox2.Name = "ComboBox2"
        '
        'btn_effacer
        '
        Me.btn_effacer.Image = My.Resources.Resources.effacer
        resources.ApplyResources(Me.btn_effacer, "btn_effacer")
        Me.btn_effacer.IsFlat = True
        Me.btn_effacer.IsPressed = False
        Me.btn_effacer.Name = "btn_effacer"
        Me.ToolTip1.SetToolTip(Me.btn_effacer, resources.GetString("btn_effacer.ToolTip"))
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.DropDownWidth = 170
        Me.ComboBox1.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox1, "ComboBox1")
        Me.ComboBox1.Name = "ComboBox1"
        '
        'btn_souligné
        '
        Me.btn_souligné.Image = My.Resources.Resources.underlne
        Me.btn_souligné.IsPressed = False
        resources.ApplyResources(Me.btn_souligné, "btn_souligné")
        Me.btn_souligné.Name = "btn_souligné"
        Me.btn_souligné.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btn_souligné, resources.GetString("btn_souligné.ToolTip"))
        '
        'btn_italique
        '
        Me.btn_italique.Image = My.Resources.Resources.italic
        Me.btn_italique.IsPressed = False
        resources.ApplyResources(Me.btn_italique, "btn_italique")
        Me.btn_italique.Name = "btn_italique"
        Me.btn_italique.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btn_italique, resources.GetString("btn_italique.ToolTip"))
        '
        'btn_gras
        '
        Me.btn_gras.Image = My.Resources.Resources.bold
        Me.btn_gras.IsPressed = False
        resources.ApplyResources(Me.btn_gras, "btn_gras")
        Me.btn_gras.Name = "btn_gras"
        Me.btn_gras.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btn_gras, resources.GetString("btn_gras.ToolTip"))
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.RibbonGroup6)
        Me.TabPage3.Controls.Add(Me.RibbonGroup4)
        Me.TabPage3.Controls.Add(Me.RibbonGroup2)
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'RibbonGroup4
        '
        Me.RibbonGroup4.Controls.Add(Me.btn_imprimer)
        Me.RibbonGroup4.Controls.Add(Me.btn_aperçu)
        Me.RibbonGroup4.Controls.Add(Me.btn_miseenpage)
        resources.ApplyResources(Me.RibbonGroup4, "RibbonGroup4")
        Me.RibbonGroup4.Name = "RibbonGroup4"
        Me.RibbonGroup4.TabStop = False
        '
        'btn_imprimer
        '
        Me.btn_imprimer.Image = My.Resources.Resources.imprimer
        resources.ApplyResources(Me.btn_imprimer, "btn_imprimer")
        Me.btn_imprimer.IsFlat = True
        Me.btn_imprimer.IsPressed = False
        Me.btn_imprimer.Name = "btn_imprimer"
        Me.ToolTip1.SetToolTip(Me.btn_imprimer, resources.GetString("btn_imprimer.ToolTip"))
        '
        'btn_aperçu
        '
        Me.btn_aperçu.Image = My.Resources.Resources.aperçu
        resources.ApplyResources(Me.btn_aperçu, "btn_aperçu")
        Me.btn_aperçu.IsFlat = True
        Me.btn_aperçu.IsPressed = False
        Me.btn_aperçu.Name = "btn_aperçu"
        Me.ToolTip1.SetToolTip(Me.btn_aperçu, resources.GetString("btn_aperçu.ToolTip"))
        '
        'btn_miseenpage
        '
        Me.btn_miseenpage.Image = My.Resources.Resources.miseenpage
        resources.ApplyResources(Me.btn_miseenpage, "btn_miseenpage")
        Me.btn_miseenpage.IsFlat = True
        Me.btn_miseenpage.IsPressed = False
        Me.btn_miseenpage.Name = "btn_miseenpage"
        Me.ToolTip1.SetToolTip(Me.btn_miseenpage, resources.GetString("btn_miseenpage.ToolTip"))
        '
        'RibbonGroup2
        '
        Me.RibbonGroup2.Controls.Add(Me.btn_default)
        Me.RibbonGroup2.Controls.Add(Me.btn_gris)
        Me.RibbonGroup2.Controls.Add(Me.btn_bleu)
        resources.ApplyResources(Me.RibbonGroup2, "RibbonGroup2")
        Me.RibbonGroup2.Name = "RibbonGroup2"
        Me.RibbonGroup2.TabStop = False
        '
        'btn_default
        '
        resources.ApplyResources(Me.btn_default, "btn_default")
        Me.btn_default.Image = My.Resources.Resources.Colordefault
        Me.btn_default.IsPressed = False
        Me.btn_default.Name = "btn_default"
        Me.btn_default.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btn_default, resources.GetString("btn_default.ToolTip"))
        '
        'btn_gris
        '
        resources.ApplyResources(Me.btn_gris, "btn_gris")
        Me.btn_gris.Image = My.Resources.Resources.Colorblack
        Me.btn_gris.IsPressed = False
        Me.btn_gris.Name = "btn_gris"
        Me.btn_gris.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btn_gris, resources.GetString("btn_gris.ToolTip"))
        '
        'btn_bleu
        '
        resources.ApplyResources(Me.btn_bleu, "btn_bleu")
        Me.btn_bleu.ErrorImage = Nothing
        Me.btn_bleu.Image = My.Resources.Resources.Colorblue
        Me.btn_bleu.IsPressed = False
        Me.btn_bleu.Name = "btn_bleu"
        Me.btn_bleu.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btn_bleu, resources.GetString("btn_bleu.ToolTip"))
        '
        'Ribbon_Tab
        '
        Me.Ribbon_Tab.AllowDrop = True
        Me.Ribbon_Tab.Controls.Add(Me.nbonglets)
        resources.ApplyResources(Me.Ribbon_Tab, "Ribbon_Tab")
        Me.Ribbon_Tab.Name = "Ribbon_Tab"
        Me.Ribbon_Tab.SelectedIndex = 0
        '
        'nbonglets
        '
        Me.nbonglets.AllowDrop = True
        Me.nbonglets.Controls.Add(Me.MenuStrip1)
        resources.ApplyResources(Me.nbonglets, "nbonglets")
        Me.nbonglets.Name = "nbonglets"
        Me.nbonglets.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Nshortcut, Me.Oshortcut, Me.Sshortcut, Me.Fshortcut, Me.Hshortcut, Me.Pshortcut})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'Nshortcut
        '
        Me.Nshortcut.Name = "Nshortcut"
        resources.ApplyResources(Me.Nshortcut, "Nshortcut")
        '
        'Oshortcut
        '
        Me.Oshortcut.Name = "Oshortcut"
        resources.ApplyResources(Me.Oshortcut, "Oshortcut")
        '
        'Sshortcut
        '
        Me.Sshortcut.Name = "Sshortcut"
        resources.ApplyResources(Me.Sshortcut, "Sshortcut")
        '
        'Fshortcut
        '
        Me.Fshortcut.Name = "Fshortcut"
        resources.ApplyResources(Me.Fshortcut, "Fshortcut")
        '
        'Hshortcut
        '
        Me.Hshortcut.Name = "Hshortcut"
        resources.ApplyResources(Me.Hshortcut, "Hshortcut")
        '
        'Pshortcut
        '
        Me.Pshortcut.Name = "Pshortcut"
        resources.ApplyResources(Me.Pshortcut, "Pshortcut")
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'PrintPreviewDialog1
        '
        resources.ApplyResources(Me.PrintPreviewDialog1, "PrintPreviewDialog1")
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Item_New, Me.Item_Duplicate, Me.ToolStripSeparator1, Me.Item_Close, Me.Item_CloseAll})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.ShowCheckMargin = True
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        '
        'Item_New
        '
        Me.Item_New.Image = My.Resources.Resources.nouveau
        resources.ApplyResources(Me.Item_New, "Item_New")
        Me.Item_New.Name = "Item_New"
        '
        'Item_Duplicate
        '
        Me.Item_Duplicate.Name = "Item_Duplicate"
        resources.ApplyResources(Me.Item_Duplicate, "Item_Duplicate")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'Item_Close
        '
        Me.Item_Close.Image = My.Resources.Resources.effacer
        resources.ApplyResources(Me.Item_Close, "Item_Close")
        Me.Item_Close.Name = "Item_Close"
        '
        'Item_CloseAll
        '
        Me.Item_CloseAll.Image = My.Resources.Resources.supprimer
        resources.ApplyResources(Me.Item_CloseAll, "Item_CloseAll")
        Me.Item_CloseAll.Name = "Item_CloseAll"
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Item_Cut, Me.Item_Copy, Me.Item_Paste, Me.ToolStripSeparator2, Me.Item_UpperCase, Me.Item_LowerCase})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        resources.ApplyResources(Me.ContextMenuStrip2, "ContextMenuStrip2")
        '
        'Item_Cut
        '
        Me.Item_Cut.Image = My.Resources.Resources.couper
        resources.ApplyResources(Me.Item_Cut, "Item_Cut")
        Me.Item_Cut.Name = "Item_Cut"
        '
        'Item_Copy
        '
        Me.Item_Copy.Image = My.Resources.Resources.copy
        resources.ApplyResources(Me.Item_Copy, "Item_Copy")
        Me.Item_Copy.Name = "Item_Copy"
        '
        'Item_Paste
        '
        Me.Item_Paste.Image = My.Resources.Resources.coller
        resources.ApplyResources(Me.Item_Paste, "Item_Paste")
        Me.Item_Paste.Name = "Item_Paste"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'Item_UpperCase
        '
        Me.Item_UpperCase.Name = "Item_UpperCase"
        resources.ApplyResources(Me.Item_UpperCase, "Item_UpperCase")
        '
        'Item_LowerCase
        '
        Me.Item_LowerCase.Name = "Item_LowerCase"
        resources.ApplyResources(Me.Item_LowerCase, "Item_LowerCase")
        '
        'RibbonGroup6
        '
        Me.RibbonGroup6.Controls.Add(Me.RibbonButton1)
        resources.ApplyResources(Me.RibbonGroup6, "RibbonGroup6")
        Me.RibbonGroup6.Name = "RibbonGroup6"
        Me.RibbonGroup6.TabStop = False
        '
        'RibbonButton1
        '
        resources.ApplyResources(Me.RibbonButton1, "RibbonButton1")
        Me.RibbonButton1.IsFlat = True
        Me.RibbonButton1.IsPressed = False
        Me.RibbonButton1.Name = "RibbonButton1"
        Me.ToolTip1.SetToolTip(Me.RibbonButton1, resources.GetString("RibbonButton1.ToolTip"))
        '
        'Notepad
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Ribbon_Tab)
        Me.Controls.Add(Me.Ribbon_Options)
        Me.Name = "Notepad"
        Me.Ribbon_Options.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.RibbonGroup1.ResumeLayout(False)
        Me.RibbonGroup5.ResumeLayout(False)
        CType(Me.btn_puces, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_aligngauche, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_centre, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Suivant, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_aligndroite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Annuler, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RibbonGroup7.ResumeLayout(False)
        Me.RibbonGroup8.ResumeLayout(False)
        CType(Me.Couper, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Copier, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RibbonGroup3.ResumeLayout(False)
        CType(Me.btn_barré, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_souligné, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_italique, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_gras, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.RibbonGroup4.ResumeLayout(False)
        Me.RibbonGroup2.ResumeLayout(False)
        CType(Me.btn_default, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_gris, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_bleu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Ribbon_Tab.ResumeLayout(False)
        Me.nbonglets.ResumeLayout(False)
        Me.nbonglets.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.RibbonGroup6.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Ribbon_Options As mRibbon.RibbonControl
    Friend WithEvents TabPage1 As mRibbon.RibbonTab
    Friend WithEvents TabPage2 As mRibbon.RibbonTab
    Friend WithEvents RibbonGroup7 As mRibbon.RibbonGroup
    Friend WithEvents btn_remplace As mRibbon.RibbonButton
    Friend WithEvents btn_recherche As mRibbon.RibbonButton
    Friend WithEvents RibbonGroup8 As mRibbon.RibbonGroup
    Friend WithEvents Couper As mRibbon.RibbonItem
    Friend WithEvents Copier As mRibbon.RibbonItem
    Friend WithEvents Coller As mRibbon.RibbonButton
    Friend WithEvents RibbonGroup3 As mRibbon.RibbonGroup
    Friend WithEvents Ribbon_Tab As mRibbon.RibbonControl
    Friend WithEvents nbonglets As mRibbon.RibbonTab
    Friend WithEvents TabPage3 As mRibbon.RibbonTab
    Friend WithEvents RibbonGroup2 As mRibbon.RibbonGroup
    Friend WithEvents btn_gris As mRibbon.RibbonItem
    Friend WithEvents btn_bleu As mRibbon.RibbonItem
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents RibbonGroup4 As mRibbon.RibbonGroup
    Friend WithEvents btn_imprimer As mRibbon.RibbonButton
    Friend WithEvents btn_aperçu As mRibbon.RibbonButton
    Friend WithEvents btn_miseenpage As mRibbon.RibbonButton
    Friend WithEvents btn_aligndroite As mRibbon.RibbonItem
    Friend WithEvents btn_centre As mRibbon.RibbonItem
    Friend WithEvents btn_aligngauche As mRibbon.RibbonItem
    Friend WithEvents btn_souligné As mRibbon.RibbonItem
    Friend WithEvents btn_italique As mRibbon.RibbonItem
    Friend WithEvents btn_gras As mRibbon.RibbonItem
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents RibbonGroup5 As mRibbon.RibbonGroup
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents btn_puces As mRibbon.RibbonItem
    Friend WithEvents btn_suppronglet As mRibbon.RibbonButton
    Friend WithEvents RibbonGroup1 As mRibbon.RibbonGroup
    Friend WithEvents btn_ouvrir As mRibbon.RibbonButton
    Friend WithEvents btn_enregistrer As mRibbon.RibbonButton
    Friend WithEvents btn_effacer As mRibbon.RibbonButton
    Friend WithEvents btn_nouveau As mRibbon.RibbonButton
    Friend WithEvents Suivant As mRibbon.RibbonItem
    Friend WithEvents Annuler As mRibbon.RibbonItem
    Friend WithEvents btn_default As mRibbon.RibbonItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btn_barré As mRibbon.RibbonItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents Nshortcut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Oshortcut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sshortcut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Fshortcut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Hshortcut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Pshortcut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Item_New As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Item_Duplicate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Item_Close As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Item_CloseAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Item_Cut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Item_Copy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Item_Paste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Item_UpperCase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Item_LowerCase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RibbonGroup6 As mRibbon.RibbonGroup
    Friend WithEvents RibbonButton1 As mRibbon.RibbonButton

End Class
