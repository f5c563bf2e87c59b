<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.lbl_Consigne = New System.Windows.Forms.Label()
        Me.Grille = New System.Windows.Forms.DataGridView()
        Me.Icone = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Nom = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bt_Ajouter = New System.Windows.Forms.Button()
        Me.bt_Descendre = New System.Windows.Forms.Button()
        Me.lbl_slash = New System.Windows.Forms.Label()
        Me.bt_Monter = New System.Windows.Forms.Button()
        Me.bt_OK = New System.Windows.Forms.Button()
        Me.bt_Annuler = New System.Windows.Forms.Button()
        Me.Logo = New System.Windows.Forms.PictureBox()
        Me.bt_Modifier = New System.Windows.Forms.Button()
        Me.bt_Supprimer = New System.Windows.Forms.Button()
        Me.bt_Parametres = New System.Windows.Forms.Button()
        Me.bt_Apercu = New System.Windows.Forms.Button()
        Me.Options = New System.Windows.Forms.LinkLabel()
        Me.Charger_scr = New System.Windows.Forms.OpenFileDialog()
        Me.Info_version = New System.Windows.Forms.ToolTip(Me.components)
        Me.Ordre = New System.Windows.Forms.ComboBox()
        Me.Info_ordre = New System.Windows.Forms.PictureBox()
        Me.lbl_Lancement = New System.Windows.Forms.Label()
        Me.Descriptions = New System.Windows.Forms.ToolTip(Me.components)
        Me.Menu_Grille = New System.Windows.Forms.ContextMenu()
        Me.Menu_Ajouter = New System.Windows.Forms.MenuItem()
        Me.Menu_Modifier = New System.Windows.Forms.MenuItem()
        Me.Menu_Supprimer = New System.Windows.Forms.MenuItem()
        Me.Separateur1 = New System.Windows.Forms.MenuItem()
        Me.Menu_Top = New System.Windows.Forms.MenuItem()
        Me.Menu_Monter = New System.Windows.Forms.MenuItem()
        Me.Menu_Descendre = New System.Windows.Forms.MenuItem()
        Me.Menu_Bottom = New System.Windows.Forms.MenuItem()
        Me.Separateur2 = New System.Windows.Forms.MenuItem()
        Me.Menu_Apercu = New System.Windows.Forms.MenuItem()
        Me.Menu_Parametres = New System.Windows.Forms.MenuItem()
        CType(Me.Grille, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Logo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Info_ordre, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_Consigne
        '
        Me.lbl_Consigne.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_Consigne.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_Consigne.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lbl_Consigne.Location = New System.Drawing.Point(0, 0)
        Me.lbl_Consigne.Name = "lbl_Consigne"
        Me.lbl_Consigne.Size = New System.Drawing.Size(496, 33)
        Me.lbl_Consigne.TabIndex = 0
        Me.lbl_Consigne.Text = "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Sélectionnez ici les écrans de veille que vous voulez lancer lorsque l'ordinateur e" & _
            "st inactif :"
        Me.lbl_Consigne.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Grille
        '
        Me.Grille.AllowDrop = True
        Me.Grille.AllowUserToAddRows = False
        Me.Grille.AllowUserToDeleteRows = False
        Me.Grille.AllowUserToResizeColumns = False
        Me.Grille.AllowUserToResizeRows = False
        Me.Grille.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Grille.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grille.ColumnHeadersVisible = False
        Me.Grille.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Icone, Me.Nom})
        Me.Grille.Location = New System.Drawing.Point(12, 40)
        Me.Grille.MultiSelect = False
        Me.Grille.Name = "Grille"
        Me.Grille.ReadOnly = True
        Me.Grille.RowHeadersVisible = False
        Me.Grille.RowTemplate.Height = 19
        Me.Grille.RowTemplate.ReadOnly = True
        Me.Grille.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Grille.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Grille.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grille.Size = New System.Drawing.Size(472, 197)
        Me.Grille.TabIndex = 1
        '
        'Icone
        '
        Me.Icone.Frozen = True
        Me.Icone.HeaderText = ""
        Me.Icone.Name = "Icone"
        Me.Icone.ReadOnly = True
        Me.Icone.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Icone.Width = 19
        '
        'Nom
        '
        Me.Nom.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Nom.HeaderText = "Nom"
        Me.Nom.Name = "Nom"
        Me.Nom.ReadOnly = True
        '
        'bt_Ajouter
        '
        Me.bt_Ajouter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bt_Ajouter.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bt_Ajouter.Location = New System.Drawing.Point(12, 250)
        Me.bt_Ajouter.Name = "bt_Ajouter"
        Me.bt_Ajouter.Size = New System.Drawing.Size(80, 24)
        Me.bt_Ajouter.TabIndex = 2
        Me.bt_Ajouter.Text = "Ajouter..."
        Me.bt_Ajouter.UseVisualStyleBackColor = True
        '
        'bt_Descendre
        '
        Me.bt_Descendre.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_Descendre.Enabled = False
        Me.bt_Descendre.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bt_Descendre.Location = New System.Drawing.Point(404, 250)
        Me.bt_Descendre.Name = "bt_Descendre"
        Me.bt_Descendre.Size = New System.Drawing.Size(80, 24)
        Me.bt_Descendre.TabIndex = 7
        Me.bt_Descendre.Text = "▼ Descendre"
        Me.bt_Descendre.UseVisualStyleBackColor = True
        '
        'lbl_slash
        '
        Me.lbl_slash.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_slash.AutoSize = True
        Me.lbl_slash.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lbl_slash.Location = New System.Drawing.Point(386, 256)
        Me.lbl_slash.Name = "lbl_slash"
        Me.lbl_slash.Size = New System.Drawing.Size(12, 13)
        Me.lbl_slash.TabIndex = 6
        Me.lbl_slash.Text = "/"
        Me.lbl_slash.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'bt_Monter
        '
        Me.bt_Monter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_Monter.Enabled = False
        Me.bt_Monter.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bt_Monter.Location = New System.Drawing.Point(300, 250)
        Me.bt_Monter.Name = "bt_Monter"
        Me.bt_Monter.Size = New System.Drawing.Size(80, 24)
        Me.bt_Monter.TabIndex = 5
        Me.bt_Monter.Text = "▲ Monter"
        Me.bt_Monter.UseVisualStyleBackColor = True
        '
        'bt_OK
        '
        Me.bt_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_OK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bt_OK.Location = New System.Drawing.Point(278, 338)
        Me.bt_OK.Name = "bt_OK"
        Me.bt_OK.Size = New System.Drawing.Size(100, 32)
        Me.bt_OK.TabIndex = 10
        Me.bt_OK.Text = "OK"
        Me.bt_OK.UseVisualStyleBackColor = True
        '
        'bt_Annuler
        '
        Me.bt_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bt_Annuler.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bt_Annuler.Location = New System.Drawing.Point(384, 338)
        Me.bt_Annuler.Name = "bt_Annuler"
        Me.bt_Annuler.Size = New System.Drawing.Size(100, 32)
        Me.bt_Annuler.TabIndex = 11
        Me.bt_Annuler.Text = "Annuler"
        Me.bt_Annuler.UseVisualStyleBackColor = True
        '
        'Logo
        '
        Me.Logo.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Logo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Logo.Image = CType(resources.GetObject("Logo.Image"), System.Drawing.Image)
        Me.Logo.Location = New System.Drawing.Point(154, 287)
        Me.Logo.Name = "Logo"
        Me.Logo.Size = New System.Drawing.Size(82, 82)
        Me.Logo.TabIndex = 4
        Me.Logo.TabStop = False
        Me.Info_version.SetToolTip(Me.Logo, "Retrouvez-moi sur deviantART :" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "http://artist.example/")
        '
        'bt_Modifier
        '
        Me.bt_Modifier.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bt_Modifier.Enabled = False
        Me.bt_Modifier.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bt_Modifier.Location = New System.Drawing.Point(98, 250)
        Me.bt_Modifier.Name = "bt_Modifier"
        Me.bt_Modifier.Size = New System.Drawing.Size(80, 24)
        Me.bt_Modifier.TabIndex = 3
        Me.bt_Modifier.Text = "Modifier"
        Me.bt_Modifier.UseVisualStyleBackColor = True
        '
        'bt_Supprimer
        '
        Me.bt_Supprimer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bt_Supprimer.Enabled = False
        Me.bt_Supprimer.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bt_Supprimer.Location = New System.Drawing.Point(184, 250)
        Me.bt_Supprimer.Name = "bt_Supprimer"
        Me.bt_Supprimer.Size = New System.Drawing.Size(80, 24)
        Me.bt_Supprimer.TabIndex = 4
        Me.bt_Supprimer.Text = "Supprimer"
        Me.bt_Supprimer.UseVisualStyleBackColor = True
        '
        'bt_Parametres
        '
        Me.bt_Parametres.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bt_Parametres.Enabled = False
        Me.bt_Parametres.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bt_Parametres.Location = New System.Drawing.Point(12, 337)
        Me.bt_Parametres.Name = "bt_Parametres"
        Me.bt_Parametres.Size = New System.Drawing.Size(100, 32)
        Me.bt_Parametres.TabIndex = 9
        Me.bt_Parametres.Text = "Paramètres..."
        Me.bt_Parametres.UseVisualStyleBackColor = True
        '
        'bt_Apercu
        '
        Me.bt_Apercu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bt_Apercu.Enabled = False
        Me.bt_Apercu.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bt_Apercu.Location = New System.Drawing.Point(12, 299)
        Me.bt_Apercu.Name = "bt_Apercu"
        Me.bt_Apercu.Size = New System.Drawing.Size(100, 32)
        Me.bt_Apercu.TabIndex = 8
        Me.bt_Apercu.Text = "Aperçu"
        Me.bt_Apercu.UseVisualStyleBackColor = True
        '
        'Options
        '
        Me.Options.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Options.AutoSize = True
        Me.Options.Location = New System.Drawing.Point(441, 316)
        Me.Options.Name = "Options"
        Me.Options.Size = New System.Drawing.Size(43, 13)
        Me.Options.TabIndex = 12
        Me.Options.TabStop = True
        Me.Options.Text = "Options"
        '
        'Charger_scr
        '
        Me.Charger_scr.DefaultExt = "scr"
        Me.Charger_scr.Filter = "Écrans de veille|*.scr"
        Me.Charger_scr.Multiselect = True
        Me.Charger_scr.RestoreDirectory = True
        Me.Charger_scr.Title = "Ajouter un écran de veille"
        '
        'Ordre
        '
        Me.Ordre.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Ordre.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Ordre.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Ordre.FormattingEnabled = True
        Me.Ordre.Items.AddRange(New Object() {"Séquence", "Aléatoire (filtré)", "Aléatoire"})
        Me.Ordre.Location = New System.Drawing.Point(351, 287)
        Me.Ordre.Name = "Ordre"
        Me.Ordre.Size = New System.Drawing.Size(106, 21)
        Me.Ordre.TabIndex = 13
        '
        'Info_ordre
        '
        Me.Info_ordre.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Info_ordre.Cursor = System.Windows.Forms.Cursors.Help
        Me.Info_ordre.Location = New System.Drawing.Point(463, 287)
        Me.Info_ordre.Name = "Info_ordre"
        Me.Info_ordre.Size = New System.Drawing.Size(21, 21)
        Me.Info_ordre.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.Info_ordre.TabIndex = 14
        Me.Info_ordre.TabStop = False
        '
        'lbl_Lancement
        '
        Me.lbl_Lancement.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Lancement.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lbl_Lancement.Location = New System.Drawing.Point(242, 290)
        Me.lbl_Lancement.Name = "lbl_Lancement"
        Me.lbl_Lancement.Size = New System.Drawing.Size(103, 13)
        Me.lbl_Lancement.TabIndex = 15
        Me.lbl_Lancement.Text = "Ordre de lancement :"
        Me.lbl_Lancement.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Menu_Grille
        '
        Me.Menu_Grille.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menu_Ajouter, Me.Menu_Modifier, Me.Menu_Supprimer, Me.Separateur1, Me.Menu_Top, Me.Menu_Monter, Me.Menu_Descendre, Me.Menu_Bottom, Me.Separateur2, Me.Menu_Apercu, Me.Menu_Parametres})
        '
        'Menu_Ajouter
        '
        Me.Menu_Ajouter.Index = 0
        Me.Menu_Ajouter.Text = "Ajouter..."
        '
        'Menu_Modifier
        '
        Me.Menu_Modifier.Index = 1
        Me.Menu_Modifier.Text = "Modifier"
        '
        'Menu_Supprimer
        '
        Me.Menu_Supprimer.Index = 2
        Me.Menu_Supprimer.Text = "Supprimer"
        '
        'Separateur1
        '
        Me.Separateur1.Index = 3
        Me.Separateur1.Text = "-"
        '
        'Menu_Top
        '
        Me.Menu_Top.Index = 4
        Me.Menu_Top.Text = "Première position"
        '
        'Menu_Monter
        '
        Me.Menu_Monter.Index = 5
        Me.Menu_Monter.Text = "Monter"
        '
        'Menu_Descendre
        '
        Me.Menu_Descendre.Index = 6
        Me.Menu_Descendre.Text = "Descendre"
        '
        'Menu_Bottom
        '
        Me.Menu_Bottom.Index = 7
        Me.Menu_Bottom.Text = "Dernière position"
        '
        'Separateur2
        '
        Me.Separateur2.Index = 8
        Me.Separateur2.Text = "-"
        '
        'Menu_Apercu
        '
        Me.Menu_Apercu.Index = 9
        Me.Menu_Apercu.Text = "Aperçu"
        '
        'Menu_Parametres
        '
        Me.Menu_Parametres.Index = 10
        Me.Menu_Parametres.Text = "Paramètres..."
        '
        'Main
        '
        Me.AcceptButton = Me.bt_OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.bt_Annuler
        Me.ClientSize = New System.Drawing.Size(496, 382)
        Me.Controls.Add(Me.lbl_Lancement)
        Me.Controls.Add(Me.Info_ordre)
        Me.Controls.Add(Me.Ordre)
        Me.Controls.Add(Me.Options)
        Me.Controls.Add(Me.Logo)
        Me.Controls.Add(Me.lbl_slash)
        Me.Controls.Add(Me.bt_Monter)
        Me.Controls.Add(Me.bt_Descendre)
        Me.Controls.Add(Me.bt_Apercu)
        Me.Controls.Add(Me.bt_Parametres)
        Me.Controls.Add(Me.bt_Annuler)
        Me.Controls.Add(Me.bt_OK)
        Me.Controls.Add(Me.bt_Supprimer)
        Me.Controls.Add(Me.bt_Modifier)
        Me.Controls.Add(Me.bt_Ajouter)
        Me.Controls.Add(Me.Grille)
        Me.Controls.Add(Me.lbl_Consigne)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(483, 243)
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Random Screensaver"
        CType(Me.Grille, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Logo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Info_ordre, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_Consigne As System.Windows.Forms.Label
    Friend WithEvents Grille As System.Windows.Forms.DataGridView
    Friend WithEvents bt_Ajouter As System.Windows.Forms.Button
    Friend WithEvents bt_Descendre As System.Windows.Forms.Button
    Friend WithEvents lbl_slash As System.Windows.Forms.Label
    Friend WithEvents bt_Monter As System.Windows.Forms.Button
    Friend WithEvents bt_OK As System.Windows.Forms.Button
    Friend WithEvents bt_Annuler As System.Windows.Forms.Button
    Friend WithEvents Logo As System.Windows.Forms.PictureBox
    Friend WithEvents bt_Modifier As System.Windows.Forms.Button
    Friend WithEvents bt_Supprimer As System.Windows.Forms.Button
    Friend WithEvents bt_Parametres As System.Windows.Forms.Button
    Friend WithEvents bt_Apercu As System.Windows.Forms.Button
    Friend WithEvents Icone As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Nom As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Options As System.Windows.Forms.LinkLabel
    Friend WithEvents Charger_scr As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Info_version As System.Windows.Forms.ToolTip
    Friend WithEvents Ordre As System.Windows.Forms.ComboBox
    Friend WithEvents Info_ordre As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_Lancement As System.Windows.Forms.Label
    Friend WithEvents Descriptions As System.Windows.Forms.ToolTip
    Friend WithEvents Menu_Grille As System.Windows.Forms.ContextMenu
    Friend WithEvents Menu_Ajouter As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Modifier As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Supprimer As System.Windows.Forms.MenuItem
    Friend WithEvents Separateur1 As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Top As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Monter As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Descendre As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Bottom As System.Windows.Forms.MenuItem
    Friend WithEvents Separateur2 As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Apercu As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_Parametres As System.Windows.Forms.MenuItem

End Class
