<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f_Options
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
        Me.Box_Affichage = New System.Windows.Forms.GroupBox
        Me.ca_Icones = New System.Windows.Forms.CheckBox
        Me.ca_Autosize = New System.Windows.Forms.CheckBox
        Me.ca_Confirmation = New System.Windows.Forms.CheckBox
        Me.bt_Annuler = New System.Windows.Forms.Button
        Me.bt_OK = New System.Windows.Forms.Button
        Me.Box_Description = New System.Windows.Forms.GroupBox
        Me.lbl_Description = New System.Windows.Forms.Label
        Me.Box_Affichage.SuspendLayout()
        Me.Box_Description.SuspendLayout()
        Me.SuspendLayout()
        '
        'Box_Affichage
        '
        Me.Box_Affichage.Controls.Add(Me.ca_Icones)
        Me.Box_Affichage.Controls.Add(Me.ca_Autosize)
        Me.Box_Affichage.Controls.Add(Me.ca_Confirmation)
        Me.Box_Affichage.Location = New System.Drawing.Point(12, 12)
        Me.Box_Affichage.Name = "Box_Affichage"
        Me.Box_Affichage.Size = New System.Drawing.Size(330, 107)
        Me.Box_Affichage.TabIndex = 2
        Me.Box_Affichage.TabStop = False
        Me.Box_Affichage.Text = "Options d'affichage"
        '
        'ca_Icones
        '
        Me.ca_Icones.AutoSize = True
        Me.ca_Icones.Checked = True
        Me.ca_Icones.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ca_Icones.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ca_Icones.Location = New System.Drawing.Point(12, 49)
        Me.ca_Icones.Name = "ca_Icones"
        Me.ca_Icones.Size = New System.Drawing.Size(215, 18)
        Me.ca_Icones.TabIndex = 1
        Me.ca_Icones.Text = "Afficher les icônes des écrans de veille"
        Me.ca_Icones.UseVisualStyleBackColor = True
        '
        'ca_Autosize
        '
        Me.ca_Autosize.AutoSize = True
        Me.ca_Autosize.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ca_Autosize.Location = New System.Drawing.Point(12, 73)
        Me.ca_Autosize.Name = "ca_Autosize"
        Me.ca_Autosize.Size = New System.Drawing.Size(277, 18)
        Me.ca_Autosize.TabIndex = 0
        Me.ca_Autosize.Text = "Adapter la taille de la fenêtre à la longueur de la liste"
        Me.ca_Autosize.UseVisualStyleBackColor = True
        '
        'ca_Confirmation
        '
        Me.ca_Confirmation.AutoSize = True
        Me.ca_Confirmation.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ca_Confirmation.Location = New System.Drawing.Point(12, 25)
        Me.ca_Confirmation.Name = "ca_Confirmation"
        Me.ca_Confirmation.Size = New System.Drawing.Size(315, 18)
        Me.ca_Confirmation.TabIndex = 0
        Me.ca_Confirmation.Text = "Afficher une demande de confirmation lors de la suppression"
        Me.ca_Confirmation.UseVisualStyleBackColor = True
        '
        'bt_Annuler
        '
        Me.bt_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bt_Annuler.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bt_Annuler.Location = New System.Drawing.Point(262, 244)
        Me.bt_Annuler.Name = "bt_Annuler"
        Me.bt_Annuler.Size = New System.Drawing.Size(80, 26)
        Me.bt_Annuler.TabIndex = 4
        Me.bt_Annuler.Text = "Annuler"
        Me.bt_Annuler.UseVisualStyleBackColor = True
        '
        'bt_OK
        '
        Me.bt_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bt_OK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bt_OK.Location = New System.Drawing.Point(176, 244)
        Me.bt_OK.Name = "bt_OK"
        Me.bt_OK.Size = New System.Drawing.Size(80, 26)
        Me.bt_OK.TabIndex = 3
        Me.bt_OK.Text = "OK"
        Me.bt_OK.UseVisualStyleBackColor = True
        '
        'Box_Description
        '
        Me.Box_Description.Controls.Add(Me.lbl_Description)
        Me.Box_Description.Location = New System.Drawing.Point(12, 131)
        Me.Box_Description.Name = "Box_Description"
        Me.Box_Description.Size = New System.Drawing.Size(330, 96)
        Me.Box_Description.TabIndex = 1
        Me.Box_Description.TabStop = False
        Me.Box_Description.Text = "Description"
        '
        'lbl_Description
        '
        Me.lbl_Description.Location = New System.Drawing.Point(6, 25)
        Me.lbl_Description.Name = "lbl_Description"
        Me.lbl_Description.Size = New System.Drawing.Size(318, 68)
        Me.lbl_Description.TabIndex = 0
        Me.lbl_Description.Text = "Déplacez le curseur sur un élément pour obtenir sa description."
        '
        'f_Options
        '
        Me.AcceptButton = Me.bt_OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.bt_Annuler
        Me.ClientSize = New System.Drawing.Size(354, 282)
        Me.Controls.Add(Me.bt_OK)
        Me.Controls.Add(Me.bt_Annuler)
        Me.Controls.Add(Me.Box_Affichage)
        Me.Controls.Add(Me.Box_Description)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "f_Options"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options"
        Me.Box_Affichage.ResumeLayout(False)
        Me.Box_Affichage.PerformLayout()
        Me.Box_Description.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Box_Affichage As System.Windows.Forms.GroupBox
    Friend WithEvents ca_Icones As System.Windows.Forms.CheckBox
    Friend WithEvents ca_Confirmation As System.Windows.Forms.CheckBox
    Friend WithEvents bt_Annuler As System.Windows.Forms.Button
    Friend WithEvents bt_OK As System.Windows.Forms.Button
    Friend WithEvents Box_Description As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Description As System.Windows.Forms.Label
    Friend WithEvents ca_Autosize As System.Windows.Forms.CheckBox
End Class
