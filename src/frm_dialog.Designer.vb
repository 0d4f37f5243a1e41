<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_dialog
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_dialog))
        Me.CommandLink2 = New Vista_Api.CommandLink
        Me.CommandLink3 = New Vista_Api.CommandLink
        Me.lbl_task = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'CommandLink2
        '
        Me.CommandLink2.BackColor = System.Drawing.SystemColors.Window
        Me.CommandLink2.Description = ""
        Me.CommandLink2.DialogResult = System.Windows.Forms.DialogResult.Ignore
        resources.ApplyResources(Me.CommandLink2, "CommandLink2")
        Me.CommandLink2.Name = "CommandLink2"
        Me.CommandLink2.TabStop = False
        Me.CommandLink2.UseVisualStyleBackColor = False
        '
        'CommandLink3
        '
        Me.CommandLink3.BackColor = System.Drawing.Color.White
        Me.CommandLink3.Description = ""
        Me.CommandLink3.DialogResult = System.Windows.Forms.DialogResult.OK
        resources.ApplyResources(Me.CommandLink3, "CommandLink3")
        Me.CommandLink3.Name = "CommandLink3"
        Me.CommandLink3.Style = Vista_Api.CommandLink.DisplayStyle.Vista48
        Me.CommandLink3.TabStop = False
        Me.CommandLink3.UseVisualStyleBackColor = True
        '
        'lbl_task
        '
        Me.lbl_task.AutoEllipsis = True
        Me.lbl_task.BackColor = System.Drawing.Color.Transparent
        Me.lbl_task.ForeColor = System.Drawing.Color.White
        Me.lbl_task.Image = My.Resources.Resources.Vista
        resources.ApplyResources(Me.lbl_task, "lbl_task")
        Me.lbl_task.Name = "lbl_task"
        '
        'frm_dialog
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.Controls.Add(Me.CommandLink3)
        Me.Controls.Add(Me.CommandLink2)
        Me.Controls.Add(Me.lbl_task)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_dialog"
        Me.ShowInTaskbar = False
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbl_task As System.Windows.Forms.Label
    Friend WithEvents CommandLink2 As Vista_Api.CommandLink
    Friend WithEvents CommandLink3 As Vista_Api.CommandLink
End Class
