<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_findandreplace
    Inherits System.Windows.Forms.Form

    'Form remplace Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_findandreplace))
        Me.Label1 = New System.Windows.Forms.Label
        Me.txt_recherche = New System.Windows.Forms.TextBox
        Me.txt_remplace = New System.Windows.Forms.TextBox
        Me.chk_casse = New System.Windows.Forms.CheckBox
        Me.btn_rechercher = New mRibbon.RibbonButton
        Me.btn_suivant = New mRibbon.RibbonButton
        Me.btn_remplacer = New mRibbon.RibbonButton
        Me.btn_ttremplacer = New mRibbon.RibbonButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.RibbonControl1 = New mRibbon.RibbonControl
        Me.TabPage1 = New mRibbon.RibbonTab
        Me.TabPage2 = New mRibbon.RibbonTab
        Me.btn_Next = New mRibbon.RibbonButton
        Me.btn_recherche = New mRibbon.RibbonButton
        Me.chk_Case = New System.Windows.Forms.CheckBox
        Me.txt_Find = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TabPage3 = New mRibbon.RibbonTab
        Me.RibbonControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txt_recherche
        '
        resources.ApplyResources(Me.txt_recherche, "txt_recherche")
        Me.txt_recherche.Name = "txt_recherche"
        '
        'txt_remplace
        '
        resources.ApplyResources(Me.txt_remplace, "txt_remplace")
        Me.txt_remplace.Name = "txt_remplace"
        '
        'chk_casse
        '
        resources.ApplyResources(Me.chk_casse, "chk_casse")
        Me.chk_casse.Name = "chk_casse"
        Me.chk_casse.UseVisualStyleBackColor = True
        '
        'btn_rechercher
        '
        Me.btn_rechercher.IsFlat = True
        Me.btn_rechercher.IsPressed = False
        resources.ApplyResources(Me.btn_rechercher, "btn_rechercher")
        Me.btn_rechercher.Name = "btn_rechercher"
        '
        'btn_suivant
        '
        Me.btn_suivant.IsFlat = True
        Me.btn_suivant.IsPressed = False
        resources.ApplyResources(Me.btn_suivant, "btn_suivant")
        Me.btn_suivant.Name = "btn_suivant"
        '
        'btn_remplacer
        '
        Me.btn_remplacer.IsFlat = True
        Me.btn_remplacer.IsPressed = False
        resources.ApplyResources(Me.btn_remplacer, "btn_remplacer")
        Me.btn_remplacer.Name = "btn_remplacer"
        '
        'btn_ttremplacer
        '
        Me.btn_ttremplacer.IsFlat = True
        Me.btn_ttremplacer.IsPressed = False
        resources.ApplyResources(Me.btn_ttremplacer, "btn_ttremplacer")
        Me.btn_ttremplacer.Name = "btn_ttremplacer"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'RibbonControl1
        '
        Me.RibbonControl1.Controls.Add(Me.TabPage1)
        Me.RibbonControl1.Controls.Add(Me.TabPage2)
        Me.RibbonControl1.Controls.Add(Me.TabPage3)
        resources.ApplyResources(Me.RibbonControl1, "RibbonControl1")
        Me.RibbonControl1.Name = "RibbonControl1"
        Me.RibbonControl1.SelectedIndex = 0
        '
        'TabPage1
        '
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.btn_Next)
        Me.TabPage2.Controls.Add(Me.btn_recherche)
        Me.TabPage2.Controls.Add(Me.chk_Case)
        Me.TabPage2.Controls.Add(Me.txt_Find)
        Me.TabPage2.Controls.Add(Me.Label3)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'btn_Next
        '
        resources.ApplyResources(Me.btn_Next, "btn_Next")
        Me.btn_Next.IsFlat = True
        Me.btn_Next.IsPressed = False
        Me.btn_Next.Name = "btn_Next"
        '
        'btn_recherche
        '
        resources.ApplyResources(Me.btn_recherche, "btn_recherche")
        Me.btn_recherche.IsFlat = True
        Me.btn_recherche.IsPressed = False
        Me.btn_recherche.Name = "btn_recherche"
        '
        'chk_Case
        '
        resources.ApplyResources(Me.chk_Case, "chk_Case")
        Me.chk_Case.Name = "chk_Case"
        Me.chk_Case.UseVisualStyleBackColor = True
        '
        'txt_Find
        '
        resources.ApplyResources(Me.txt_Find, "txt_Find")
        Me.txt_Find.Name = "txt_Find"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.txt_remplace)
        Me.TabPage3.Controls.Add(Me.btn_rechercher)
        Me.TabPage3.Controls.Add(Me.btn_suivant)
        Me.TabPage3.Controls.Add(Me.Label1)
        Me.TabPage3.Controls.Add(Me.btn_ttremplacer)
        Me.TabPage3.Controls.Add(Me.Label2)
        Me.TabPage3.Controls.Add(Me.btn_remplacer)
        Me.TabPage3.Controls.Add(Me.txt_recherche)
        Me.TabPage3.Controls.Add(Me.chk_casse)
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'frm_findandreplace
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.RibbonControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_findandreplace"
        Me.TopMost = True
        Me.RibbonControl1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_recherche As System.Windows.Forms.TextBox
    Friend WithEvents txt_remplace As System.Windows.Forms.TextBox
    Friend WithEvents chk_casse As System.Windows.Forms.CheckBox
    Friend WithEvents btn_rechercher As mRibbon.RibbonButton
    Friend WithEvents btn_suivant As mRibbon.RibbonButton
    Friend WithEvents btn_remplacer As mRibbon.RibbonButton
    Friend WithEvents btn_ttremplacer As mRibbon.RibbonButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents RibbonControl1 As mRibbon.RibbonControl
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_Find As System.Windows.Forms.TextBox
    Friend WithEvents chk_Case As System.Windows.Forms.CheckBox
    Friend WithEvents btn_recherche As mRibbon.RibbonButton
    Friend WithEvents btn_Next As mRibbon.RibbonButton
    Friend WithEvents TabPage1 As mRibbon.RibbonTab
    Friend WithEvents TabPage2 As mRibbon.RibbonTab
    Friend WithEvents TabPage3 As mRibbon.RibbonTab
End Class
