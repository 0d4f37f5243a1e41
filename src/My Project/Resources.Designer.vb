Imports System.Resources

Namespace My.Resources

    'The project's pictures, read from My Project/Resources.resx (embedded as Notepad.Resources).
    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module Resources

        Friend ReadOnly Property ResourceManager As New ResourceManager("Notepad.Resources", GetType(Resources).Assembly)

        Friend ReadOnly Property Vista As Bitmap = CType(ResourceManager.GetObject("Vista"), Bitmap)
        Friend ReadOnly Property ouvrir As Bitmap = CType(ResourceManager.GetObject("ouvrir"), Bitmap)
        Friend ReadOnly Property enregistrer As Bitmap = CType(ResourceManager.GetObject("enregistrer"), Bitmap)
        Friend ReadOnly Property nouveau As Bitmap = CType(ResourceManager.GetObject("nouveau"), Bitmap)
        Friend ReadOnly Property puces As Bitmap = CType(ResourceManager.GetObject("puces"), Bitmap)
        Friend ReadOnly Property left As Bitmap = CType(ResourceManager.GetObject("left"), Bitmap)
        Friend ReadOnly Property centre As Bitmap = CType(ResourceManager.GetObject("centre"), Bitmap)
        Friend ReadOnly Property suivant As Bitmap = CType(ResourceManager.GetObject("suivant"), Bitmap)
        Friend ReadOnly Property right As Bitmap = CType(ResourceManager.GetObject("right"), Bitmap)
        Friend ReadOnly Property precedent As Bitmap = CType(ResourceManager.GetObject("precedent"), Bitmap)
        Friend ReadOnly Property remplacer As Bitmap = CType(ResourceManager.GetObject("remplacer"), Bitmap)
        Friend ReadOnly Property rechercher As Bitmap = CType(ResourceManager.GetObject("rechercher"), Bitmap)
        Friend ReadOnly Property cut As Bitmap = CType(ResourceManager.GetObject("cut"), Bitmap)
        Friend ReadOnly Property copy As Bitmap = CType(ResourceManager.GetObject("copy"), Bitmap)
        Friend ReadOnly Property coller As Bitmap = CType(ResourceManager.GetObject("coller"), Bitmap)
        Friend ReadOnly Property couper As Bitmap = CType(ResourceManager.GetObject("couper"), Bitmap)
        Friend ReadOnly Property barré As Bitmap = CType(ResourceManager.GetObject("barré"), Bitmap)
        Friend ReadOnly Property effacer As Bitmap = CType(ResourceManager.GetObject("effacer"), Bitmap)
        Friend ReadOnly Property underlne As Bitmap = CType(ResourceManager.GetObject("underlne"), Bitmap)
        Friend ReadOnly Property italic As Bitmap = CType(ResourceManager.GetObject("italic"), Bitmap)
        Friend ReadOnly Property bold As Bitmap = CType(ResourceManager.GetObject("bold"), Bitmap)
        Friend ReadOnly Property imprimer As Bitmap = CType(ResourceManager.GetObject("imprimer"), Bitmap)
        Friend ReadOnly Property aperçu As Bitmap = CType(ResourceManager.GetObject("aperçu"), Bitmap)
        Friend ReadOnly Property miseenpage As Bitmap = CType(ResourceManager.GetObject("miseenpage"), Bitmap)
        Friend ReadOnly Property Colordefault As Bitmap = CType(ResourceManager.GetObject("Colordefault"), Bitmap)
        Friend ReadOnly Property Colorblack As Bitmap = CType(ResourceManager.GetObject("Colorblack"), Bitmap)
        Friend ReadOnly Property Colorblue As Bitmap = CType(ResourceManager.GetObject("Colorblue"), Bitmap)
        Friend ReadOnly Property supprimer As Bitmap = CType(ResourceManager.GetObject("supprimer"), Bitmap)

    End Module

End Namespace
