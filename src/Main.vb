Imports Microsoft.Win32

''' <summary>
''' Settings form for the screensaver list, also used as the launcher for /s and /p. All state sits
''' in the registry key at Chemin_registre: values Chemin0..CheminN hold the paths in list order,
''' Actuel holds the next index for sequence mode, numeric names mark entries already shown in
''' filtered random mode, and Aleatoire, Icones, Confirmation, Autosize and Agrandir hold the
''' options.
''' </summary>
Public Class Main

    ''' <summary>
    ''' Previous form size, initialised to match the designer size. Main_SizeChanged resizes the
    ''' grid by the difference from these values and then updates them.
    ''' </summary>
    Private Largeur As Integer = 512
    Private Hauteur As Integer = 420
    Private PosX As Integer
    Private PosY As Integer
    Private Chemin_registre As String = "Software\Kestrel\Random Screensaver"
    Private Titre_chargement_ajout As String = "Ajouter un écran de veille"
    Private titre_chargement_modif As String = "Modifier l'écran de veille"
    Private texte_aide As String = ""
    Private confirmation_suppression As String = "Confirmez-vous la suppression de l'écran de veille de la liste ?"
    Private des_Sequence As String = "Séquence :" & vbCr & "Lance les écrans de veilles dans l'ordre affiché dans la liste."
    Private des_Alea_sequentiel As String = "Aléatoire (filtré) :" & vbCr & "Lance les écrans de veille dans un ordre aléatoire, tout en conservant la fréquence d'apparition de chacun d'entre eux." & vbCr & "Similaire à la fonction ""Lecture aléatoire"" du Lecteur Windows Media."
    Private des_Aleatoire As String = "Aléatoire :" & vbCr & "Lance un écran de veille choisi au hasard à chaque démarrage de Random Screensaver."
    Private Erreur_abyme As String = "Vous ne pouvez pas ajouter Random Screensaver lui-même à la liste ! Le fichier sera ignoré."
    Private Erreur_vide As String = "Il n'y a aucun écran de veille dans la liste de Random Screensaver !" & vbCr & "Veuillez ajouter au moins un écran de veille dans la fenêtre de configuration de Random Screensaver avant de l'utiliser."

#Region "Déclarations et imports"
    'Décompression d'icônes depuis une DLL ou un exécutable avec l'API Windows
    Public Declare Auto Function ExtractIconEx Lib "shell32.dll" (ByVal szFileName As String, ByVal nIconIndex As Integer, ByVal phiconLarge() As IntPtr, ByVal phiconSmall() As IntPtr, ByVal nIcons As Integer) As Integer
    Public Declare Function DestroyIcon Lib "user32.dll" (ByVal hIcon As IntPtr) As Integer
#End Region

#Region "Méthodes"
    ''' <summary>
    ''' Returns a copy of the first icon in the file, or Nothing if it has none. Passing hIconShared
    ''' as the large or the small slot means hIconShared(0) always holds the size that was asked
    ''' for.
    ''' </summary>
    Public Function ExtractIconFromExe(ByVal f As String, ByVal large As Boolean) As System.Drawing.Icon
        'http://www.developpez.net/forums/f145/dotnet/general-dotnet/vb-net/api-windows/icones-integrees-a-exe/

        Dim hIconEx() As IntPtr = {IntPtr.Zero}
        Dim hIconShared() As IntPtr = {IntPtr.Zero}
        Dim icoCount As Integer = 0

        Try
            If large Then
                icoCount = ExtractIconEx(f, 0, hIconShared, hIconEx, 1)
            Else
                icoCount = ExtractIconEx(f, 0, hIconEx, hIconShared, 1)
            End If
            If icoCount > 0 AndAlso Not hIconShared(0).Equals(IntPtr.Zero) Then
                Dim tmpIco As System.Drawing.Icon = System.Drawing.Icon.FromHandle(hIconShared(0))
                ' Icon.FromHandle does not own the handle, so a clone is returned before the
                ' Finally block destroys every extracted handle, including the unused size.
                Return CType(tmpIco.Clone(), System.Drawing.Icon)
            End If
            Return Nothing
        Catch ex As Exception
            Throw New ApplicationException("Could not extract icon", ex)
        Finally
            For Each h As IntPtr In hIconShared
                If Not h.Equals(IntPtr.Zero) Then
                    DestroyIcon(h)
                End If
            Next

            For Each h As IntPtr In hIconEx
                If Not h.Equals(IntPtr.Zero) Then
                    DestroyIcon(h)
                End If
            Next
        End Try
    End Function

    ''' <summary>
    ''' Returns Nothing when icons are turned off, when running with /s, when the file is missing or
    ''' when it has no icon. Callers store Nothing in the icon cell.
    ''' </summary>
    Private Function definir_image(ByVal fichier As String, ByVal grande_taille As Boolean) As Bitmap
        Dim icone As Icon
        Dim bmicone As Bitmap
        Dim charger_icone As Boolean = True

        If My.Application.CommandLineArgs.Count > 0 Then
            ' Like with no wildcard is an exact match here, so only "/s" in any case disables icon
            ' loading.
            If My.Application.CommandLineArgs(0).ToLower Like "/s" Then charger_icone = False
        End If

        If My.Settings.Icones And charger_icone Then
            icone = Nothing
            bmicone = Nothing

            If IO.File.Exists(fichier) Then
                icone = ExtractIconFromExe(fichier, grande_taille)
                If icone IsNot Nothing Then
                    bmicone = icone.ToBitmap
                    icone.Dispose()
                End If
            End If

            Return bmicone
        Else
            Return Nothing
        End If
    End Function

    Private Sub Desactiver_Boutons()
        Me.bt_Modifier.Enabled = False
        Me.bt_Supprimer.Enabled = False
        Me.bt_Apercu.Enabled = False
        Me.bt_Parametres.Enabled = False
        Me.bt_Monter.Enabled = False
        Me.bt_Descendre.Enabled = False
        Me.lbl_slash.Enabled = False
    End Sub

    Private Sub Redimensionnement_auto()
        Dim delta_y As Integer

        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        If Me.WindowState = FormWindowState.Maximized Then Me.WindowState = FormWindowState.Normal

        Me.Width = 512 - SystemInformation.FrameBorderSize.Width

        If Me.Grille.Rows.Count <= 0 Then
            Me.Height = Me.MinimumSize.Height
        Else
            ' The form grows by one row height (19 px) per row after the first, and is capped at
            ' 90% of the working area height. For example, with a minimum height of 243 and 5 rows
            ' the height is 243 + 4*19 = 319.
            If MinimumSize.Height + Grille.RowTemplate.Height * (Grille.Rows.Count - 1) > My.Computer.Screen.WorkingArea.Height * 9 / 10 Then
                Me.Height = My.Computer.Screen.WorkingArea.Height * 9 / 10
            Else
                Me.Height = MinimumSize.Height + Grille.RowTemplate.Height * (Grille.Rows.Count - 1)
            End If
        End If

        'Recentrage sur l'écran sans toucher à la position x vu que la fenêtre a une largeur fixe
        delta_y = Me.Location.Y + Me.Height - My.Computer.Screen.WorkingArea.Height
        ' This moves the form up only when its bottom edge runs past the working area. For
        ' example, Y=700, Height=400 and a working area of 1000 give delta 100 and a new Y of
        ' Ceiling(600/2) = 300.
        If delta_y > 0 Then Me.SetDesktopLocation(Me.Location.X, Math.Ceiling((Me.Location.Y - delta_y) / 2))
    End Sub

    ''' <summary>
    ''' Launches one entry of the grid according to the mode in My.Settings.Aleatoire. The grid must
    ''' hold at least one row, and the registry key must already exist, which Main_Load ensures.
    ''' </summary>
    Private Sub Mode_Apercu()
        Dim Cle_Regedit As String
        Dim Registre_preview As Microsoft.Win32.RegistryKey
        Dim Autre_cle As String
        Dim nombre_entrees_rnd As Integer
        Dim ProgrammeALancer As Integer
        Dim rnd As System.Random
        Dim essai_rnd As Boolean

        'Préfixe du Registre
        Cle_Regedit = "HKEY_CURRENT_USER\" & Chemin_registre

        'Lancement (ou pas) du preview ici en fonction du mode choisi
        Select Case My.Settings.Aleatoire
            Case 0 'Si scénario séquentiel = lancer selon l'ordre de la liste :
                'D'abord, lecture de la position actuelle dans le Registre
                ProgrammeALancer = My.Computer.Registry.GetValue(Cle_Regedit, "Actuel", 0)
                ' Actuel can point past the end after the list has shrunk. Any out-of-range value
                ' restarts at the first entry.
                If ProgrammeALancer < 0 Or ProgrammeALancer >= Grille.Rows.Count Then ProgrammeALancer = 0

                'Lancement du preview au bon chemin actuel
                Process.Start(Grille.Rows.Item(ProgrammeALancer).Cells(1).Value.ToString)
                'Incrémentation de la position actuelle pour une utilisation lors du lancement suivant
                If ProgrammeALancer >= Grille.Rows.Count - 1 Then
                    ProgrammeALancer = 0
                Else
                    ProgrammeALancer += 1
                End If
                My.Computer.Registry.SetValue(Cle_Regedit, "Actuel", ProgrammeALancer)
            ' Each index shown is stored as a value whose name and data are that index. Only
            ' entries not yet marked are drawn, until every entry has been shown once.
            Case 1 'S'il est aléatoire filtré : choix d'un programme dans la liste de manière aléatoire :
                rnd = New System.Random
                essai_rnd = False
                nombre_entrees_rnd = 0

                'Renumérotation des entrées en sautant éventuellement un numéro pour éviter le lancement d'un programme qui est censé déjà avoir été lancé
                Registre_preview = My.Computer.Registry.CurrentUser.OpenSubKey(Chemin_registre, True)

                'Décompte du nombre d'entrées RND ayant été déjà tentées
                For Each Autre_cle In Registre_preview.GetValueNames
                    ' A mark is a name that is a number (0, 1, ... 10, 11).
                    If IsNumeric(Autre_cle) Then nombre_entrees_rnd += 1
                Next

                ' After a full cycle all the marks are deleted, so every entry becomes available
                ' again.
                If nombre_entrees_rnd >= Grille.Rows.Count Then
                    'Tous les programmes ont déjà été lancés, donc on efface tous les résultats de RND...
                    nombre_entrees_rnd = 0
                    For Each Autre_cle In Registre_preview.GetValueNames
                        If IsNumeric(Autre_cle) Then Registre_preview.DeleteValue(Autre_cle)
                    Next
                End If

                'Choix du programme à lancer
                Do
                    'Choix du premier programme à essayer dans la liste :
                    essai_rnd = True
                    ' Next(0, n) returns 0..n-1. The loop ends because after the reset above
                    ' fewer indices are marked than there are rows.
                    ProgrammeALancer = rnd.Next(0, Grille.Rows.Count)
                    For Each Autre_cle In Registre_preview.GetValueNames
                        If IsNumeric(Autre_cle) Then
                            If CType(Autre_cle, Integer) = ProgrammeALancer Then
                                essai_rnd = False
                            End If
                        End If
                    Next
                Loop While Not essai_rnd

                Registre_preview.SetValue(ProgrammeALancer.ToString, ProgrammeALancer.ToString)
                Registre_preview.Close()

                'Lancement de l'écran de veille de manière aléatoire
                Process.Start(Grille.Rows.Item(ProgrammeALancer).Cells(1).Value.ToString)
            Case 2 'Si c'est un scénario aléatoire : Lancement d'un preview au chemin choisi au hasard :
                'Tirage au hasard du programme à lancer
                rnd = New System.Random
                ProgrammeALancer = rnd.Next(0, Grille.Rows.Count)

                'Lancement de l'écran de veille
                Process.Start(Grille.Rows.Item(ProgrammeALancer).Cells(1).Value.ToString)
        End Select
    End Sub

    ''' <summary>
    ''' With UseShellExecute set to False, WorkingDirectory is used as given, and here it is the
    ''' folder of the program. Programme must contain a directory separator, or Remove(-1) throws.
    ''' </summary>
    Private Function Infos_processus(ByVal Programme As String, ByVal Parametres As String) As ProcessStartInfo
        Dim Infos As ProcessStartInfo

        Infos = New ProcessStartInfo(Programme, Parametres)
        Infos.UseShellExecute = False

        'Indiquer le bon dossier de travail
        Infos.WorkingDirectory = Programme.Remove(Programme.LastIndexOf(IO.Path.DirectorySeparatorChar))

        Return Infos
    End Function

    ''' <summary>
    ''' Opens a document or an address with the desktop's program. Mono never hands
    ''' Process.Start(document) on to xdg-open, so on Unix xdg-open is started with it directly.
    ''' </summary>
    Private Sub Ouvrir(ByVal Document As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            Process.Start("xdg-open", """" & Document & """")
        Else
            Process.Start(Document)
        End If
    End Sub

#End Region

    Private Sub Main_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click, lbl_Consigne.Click, lbl_slash.Click
        Grille.ClearSelection()
    End Sub

    Private Sub Main_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Cle_Registre_software As RegistryKey
        Dim Cle_Registre_springs As RegistryKey
        Dim Cle_Registre_RS As RegistryKey
        Dim key As String

        'Création de la clé contenant les données de RS dans le registre si elle n'existe pas
        Cle_Registre_software = My.Computer.Registry.CurrentUser.OpenSubKey("Software", True)
        ' CreateSubKey opens the key if it already exists, so this chain only fills in what is
        ' missing before the read below.
        Cle_Registre_springs = Cle_Registre_software.CreateSubKey("Kestrel", RegistryKeyPermissionCheck.ReadWriteSubTree)
        Cle_Registre_springs.CreateSubKey("Random Screensaver", RegistryKeyPermissionCheck.ReadWriteSubTree)
        Cle_Registre_springs.Close()
        Cle_Registre_software.Close()

        'Lecture des données de configuration de RS dans le Registre
        Cle_Registre_RS = My.Computer.Registry.CurrentUser.OpenSubKey(Chemin_registre)

        ' The defaults apply on the first run: random mode, icons shown, no delete confirmation,
        ' no autosize.
        My.Settings.Aleatoire = Cle_Registre_RS.GetValue("Aleatoire", 2)
        My.Settings.Icones = Cle_Registre_RS.GetValue("Icones", True)
        My.Settings.Confirmation = Cle_Registre_RS.GetValue("Confirmation", False)
        My.Settings.Autosize = Cle_Registre_RS.GetValue("Autosize", False)

        'Affichage des icônes
        If Not My.Settings.Icones Then Me.Grille.Columns(0).Visible = False

        'Revérifie si la langue du système est français, et traduit si ce n'est pas le cas
        If Not My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Control Panel\International", "LocaleName", "Nothing") Like "fr-*" Then

            'Textes statiques du programme :
            lbl_Consigne.Text = vbCr & "Choose here the screensavers you want to launch when your computer is inactive:"
            bt_Ajouter.Text = "Add..."
            bt_Annuler.Text = "Cancel"
            bt_Apercu.Text = "Preview"
            bt_Descendre.Text = "▼ Down"
            bt_Modifier.Text = "Modify"
            bt_Monter.Text = "▲ Up"
            bt_Parametres.Text = "Settings..."
            bt_Supprimer.Text = "Remove"
            Menu_Ajouter.Text = "Add..."
            Menu_Modifier.Text = "Modify"
            Menu_Supprimer.Text = "Remove"
            Menu_Top.Text = "Top"
            Menu_Monter.Text = "Up"
            Menu_Descendre.Text = "Down"
            Menu_Bottom.Text = "Bottom"
            Menu_Apercu.Text = "Preview"
            Menu_Parametres.Text = "Settings..."

            'Dialogues :
            Me.Charger_scr.Filter = "Screensavers|*.scr"
            Titre_chargement_ajout = "Add a screensaver"
            titre_chargement_modif = "Modify the screensaver"
            lbl_Lancement.Text = "Launching:"
            Me.Ordre.Items.Clear()
            Me.Ordre.Items.Add("Sequence")
            Me.Ordre.Items.Add("Random (filtered)")
            Me.Ordre.Items.Add("Random")

            'Messages d'erreurs et de confirmation:
            confirmation_suppression = "Remove the screensaver from the list, are you sure?"
            des_Sequence = "Sequence:" & vbCr & "Launchs the screensavers in the order shown in the list."
            des_Alea_sequentiel = "Random (filtered):" & vbCr & "Launchs the screensavers in a random order, keeping the same appearance frequency for all of them." & vbCr & "Similar to the ""Suffle"" function of Windows Media Player"
            des_Aleatoire = "Random:" & vbCr & "Launchs a screensaver randomly chosen at each startup of Random Screensaver."
            Erreur_abyme = "You cannot add Random Screensaver itself to the list! The file will be ignored."
            Erreur_vide = "There is no screensaver in the Random Screensaver list!" & vbCr & "Please add at least one screensaver in the configuration windows of Random Screensaver before using it."
            Me.Info_version.SetToolTip(Me.Logo, "Meet me on deviantART:" & vbCr & "http://artist.example/")

            'Enregistre la langue actuelle
            My.Settings.FRA = False

        End If

        'Remplissage de la grille :
        'D'abord dans l'ordre croissant de création de la clé de registre :
        For Each key In Cle_Registre_RS.GetValueNames.OrderBy(Function(nom) Val(Mid(nom, 7)))
            ' Rows follow the number after "Chemin" (Chemin0, Chemin1, ... Chemin10), since
            ' GetValueNames may return the values in any order. bt_OK_Click deletes and rewrites
            ' every Chemin value in grid order to keep that order.
            If key.ToLower Like "chemin*" Then
                ' Paths whose file no longer exists are skipped without notice, and the next save
                ' through OK drops them for good.
                If IO.File.Exists(Cle_Registre_RS.GetValue(key)) Then Me.Grille.Rows.Add(definir_image(Cle_Registre_RS.GetValue(key), False), Cle_Registre_RS.GetValue(key))
            End If
        Next
        'Suppression de la sélection automatique de RS :
        Grille.ClearSelection()

        'Traitement des arguments
        If My.Application.CommandLineArgs.Count > 0 Then
            ' Preview mode needs a second argument, which is passed on to the chosen screensaver
            ' after /p. End then exits without showing the form.
            If My.Application.CommandLineArgs(0).ToLower Like "/p" Then 'Aperçu (arguments non sensibles à la casse)
                If Grille.Rows.Count > 0 Then
                    Dim Apercu As Integer
                    Dim rnd As System.Random

                    rnd = New System.Random

                    Apercu = rnd.Next(0, Grille.Rows.Count)

                    Shell("""" & Grille.Rows(Apercu).Cells(1).Value.ToString & """ /p " & My.Application.CommandLineArgs(1), AppWinStyle.NormalNoFocus, False)
                    Cle_Registre_RS.Close()
                End If
                End
            ElseIf My.Application.CommandLineArgs(0).ToLower Like "/s" Then 'Plein Écran
                Cle_Registre_RS.Close()
                If Grille.Rows.Count <= 0 Then
                    MsgBox(Erreur_vide, MsgBoxStyle.Critical)
                Else
                    Mode_Apercu()
                End If
                End
            End If
        End If

        'Affichage maximisé
        Dim Agrandir As Boolean = Cle_Registre_RS.GetValue("Agrandir", False)
        Cle_Registre_RS.Close()

        'Paramétrage du menu fichier
        Me.Charger_scr.InitialDirectory = Environ("WinDir")

        ' Setting the index raises Ordre_SelectedIndexChanged, which fills texte_aide before the
        ' tooltip below is set.
        Ordre.SelectedIndex = My.Settings.Aleatoire
        Info_ordre.Image = definir_image(Environ("SystemRoot") & "\HelpPane.exe", False)
        Me.Info_version.ToolTipTitle = Application.CompanyName & " " & Application.ProductName & " " & My.Application.Info.Version.Major.ToString & "." & My.Application.Info.Version.Minor.ToString
        Me.Descriptions.SetToolTip(Me.Info_ordre, texte_aide)

        'Redimensionnement auto éventuel avant l'affichage :
        If My.Settings.Autosize Then
            ' Autosize keeps a fixed border and no maximize button because Redimensionnement_auto
            ' sets the size itself.
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
            Me.MaximizeBox = False
            Redimensionnement_auto()
            Me.CenterToScreen()
        ElseIf Agrandir Then
            Me.WindowState = Windows.Forms.FormWindowState.Maximized
        End If

    End Sub

    ''' <summary>
    ''' The grid follows the form by the same delta. For example, a form widened from 512 to 600
    ''' makes the grid 88 px wider.
    ''' </summary>
    Private Sub Main_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        Grille.Width -= Largeur - Me.Width
        Grille.Height -= Hauteur - Me.Height

        Largeur = Me.Width
        Hauteur = Me.Height

    End Sub

    Private Sub Grille_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Grille.DragDrop
        Dim ListeFichiers As String()
        Dim Info As DataGridView.HitTestInfo
        Dim fichier As String
        Dim fichier_unique As String

        If e.Data.GetDataPresent(DataFormats.FileDrop, False) Then
            ' HitTest expects grid-relative coordinates, so the mouse position is converted to
            ' form client coordinates and the grid offset is subtracted.
            Info = Grille.HitTest(Me.PointToClient(Control.MousePosition).X - Grille.Location.X, Me.PointToClient(Control.MousePosition).Y - Grille.Location.Y)
            ListeFichiers = e.Data.GetData(DataFormats.FileDrop)

            ' Every file is inserted at the same row index. Dropping A then B on row 2 leaves B at
            ' row 2 and A at row 3.
            If Info.Type = DataGridViewHitTestType.Cell Then
                For Each fichier In ListeFichiers
                    ' EndsWith is case-sensitive here, so a name ending in ".SCR" is not added.
                    If IO.File.Exists(fichier) And fichier.EndsWith(".scr") Then
                        ' The text after the last directory separator of this program's path,
                        ' separator included, is searched for in the dropped path. Any path
                        ' containing it is refused.
                        If fichier.Contains(Application.ExecutablePath.Remove(0, Application.ExecutablePath.LastIndexOf(IO.Path.DirectorySeparatorChar))) Then
                            MsgBox(Erreur_abyme, MsgBoxStyle.Exclamation)
                        Else
                            Grille.Rows.Insert(Info.RowIndex, definir_image(fichier, False), fichier)
                        End If
                    End If
                Next
            Else
                For Each fichier_unique In ListeFichiers
                    If IO.File.Exists(fichier_unique) And fichier_unique.EndsWith(".scr") Then
                        If fichier_unique.Contains(Application.ExecutablePath.Remove(0, Application.ExecutablePath.LastIndexOf(IO.Path.DirectorySeparatorChar))) Then
                            MsgBox(Erreur_abyme, MsgBoxStyle.Exclamation)
                        Else
                            Grille.Rows.Add(definir_image(fichier_unique, False), fichier_unique)
                        End If
                    End If
                Next
            End If

            If My.Settings.Autosize Then Redimensionnement_auto()

        End If
    End Sub

    Private Sub Grille_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Grille.DragEnter
        If e.Data.GetDataPresent(System.Windows.Forms.DataFormats.FileDrop, False) Then
            e.Effect = System.Windows.Forms.DragDropEffects.Copy
        Else
            e.Effect = System.Windows.Forms.DragDropEffects.None
        End If
    End Sub

    Private Sub Grille_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Grille.KeyDown
        If e.Control Then
            Select Case e.KeyCode
                Case Keys.A
                    bt_Ajouter_Click(sender, Nothing)
                Case Keys.E
                    If bt_Modifier.Enabled Then bt_Modifier_Click(sender, Nothing)
                Case Keys.R
                    If bt_Supprimer.Enabled Then bt_Supprimer_Click(sender, Nothing)
                Case Keys.T
                    ' After each move, SelectionChanged recomputes bt_Monter.Enabled. The loop
                    ' stops once the row reaches index 0.
                    While bt_Monter.Enabled
                        bt_Monter_Click(sender, Nothing)
                    End While
                Case Keys.U
                    If bt_Monter.Enabled Then bt_Monter_Click(sender, Nothing)
                Case Keys.D
                    If bt_Descendre.Enabled Then bt_Descendre_Click(sender, Nothing)
                Case Keys.B
                    While bt_Descendre.Enabled
                        bt_Descendre_Click(sender, Nothing)
                    End While
                Case Keys.P
                    If bt_Apercu.Enabled Then bt_Apercu_Click(sender, Nothing)
                Case Keys.S
                    If bt_Parametres.Enabled Then bt_Parametres_Click(sender, Nothing)
                Case Keys.O
                    Options_LinkClicked(sender, Nothing)
            End Select
        Else
            Select Case e.KeyCode
                Case Keys.Enter
                    ' Enter saves and closes, just like OK.
                    bt_OK_Click(sender, Nothing)
                Case Keys.Delete
                    If bt_Supprimer.Enabled Then bt_Supprimer_Click(sender, Nothing)
                Case Keys.F1
                    If IO.File.Exists(Application.StartupPath & IO.Path.DirectorySeparatorChar & "RS_FAQ.mht") Then Ouvrir(Application.StartupPath & IO.Path.DirectorySeparatorChar & "RS_FAQ.mht")
            End Select
        End If
    End Sub

    Private Sub Grille_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Grille.MouseClick
        Dim Position_clic As DataGridView.HitTestInfo

        Position_clic = Grille.HitTest(Me.PointToClient(Control.MousePosition).X - Grille.Location.X, Me.PointToClient(Control.MousePosition).Y - Grille.Location.Y)
        If (Position_clic.Type = DataGridViewHitTestType.None) And ((e.Button = MouseButtons.Left) Or (e.Button = MouseButtons.Right)) Then Grille.ClearSelection()

        If e.Button = MouseButtons.Right Then
            Grille.ClearSelection()

            If Position_clic.Type = DataGridViewHitTestType.Cell Then
                Grille.Rows.Item(Position_clic.RowIndex).Selected = True
                Menu_Apercu.Visible = True
                Menu_Bottom.Visible = True
                Menu_Descendre.Visible = True
                Menu_Modifier.Visible = True
                Menu_Monter.Visible = True
                Menu_Parametres.Visible = True
                Menu_Supprimer.Visible = True
                Menu_Top.Visible = True
                Separateur1.Visible = True
                Separateur2.Visible = True
                Menu_Top.Enabled = bt_Monter.Enabled
                Menu_Monter.Enabled = bt_Monter.Enabled
                Menu_Descendre.Enabled = bt_Descendre.Enabled
                Menu_Bottom.Enabled = bt_Descendre.Enabled
            Else
                Menu_Apercu.Visible = False
                Menu_Bottom.Visible = False
                Menu_Descendre.Visible = False
                Menu_Modifier.Visible = False
                Menu_Monter.Visible = False
                Menu_Parametres.Visible = False
                Menu_Supprimer.Visible = False
                Menu_Top.Visible = False
                Separateur1.Visible = False
                Separateur2.Visible = False
            End If

            Me.Menu_Grille.Show(sender, New Point(Control.MousePosition.X - Me.PointToScreen(sender.Location).X, Control.MousePosition.Y - Me.PointToScreen(sender.Location).Y))
        End If
    End Sub

    Private Sub Grille_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grille.SelectionChanged
        If Grille.SelectedRows.Count > 0 Then
            Me.bt_Modifier.Enabled = True
            Me.bt_Supprimer.Enabled = True
            Me.bt_Apercu.Enabled = True
            Me.bt_Parametres.Enabled = True
            ' Up is disabled on the first row and down on the last. The Top and Bottom menu items
            ' and the Ctrl+T and Ctrl+B loops rely on this to stop.
            Me.bt_Monter.Enabled = (Grille.SelectedRows(0).Index > 0)
            Me.bt_Descendre.Enabled = (Grille.SelectedRows(0).Index < Grille.Rows.Count - 1)
            Me.lbl_slash.Enabled = Me.bt_Monter.Enabled And Me.bt_Descendre.Enabled
        Else
            Desactiver_Boutons()
        End If
    End Sub

    Private Sub bt_Ajouter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_Ajouter.Click, Menu_Ajouter.Click
        Charger_scr.Title = Titre_chargement_ajout
        If Charger_scr.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If Me.Grille.SelectedRows.Count > 0 Then
                For Each Fichier As String In Charger_scr.FileNames
                    If Fichier.Contains(Application.ExecutablePath.Remove(0, Application.ExecutablePath.LastIndexOf(IO.Path.DirectorySeparatorChar))) Then
                        MsgBox(Erreur_abyme, MsgBoxStyle.Exclamation)
                    Else
                        ' The new row goes before the selected row.
                        Grille.Rows.Insert(Me.Grille.SelectedRows(0).Index, definir_image(Fichier, False), Fichier) 'Insertion avant la ligne sélectionnée
                    End If
                Next
            Else
                For Each Fichier As String In Charger_scr.FileNames
                    If Fichier.Contains(Application.ExecutablePath.Remove(0, Application.ExecutablePath.LastIndexOf(IO.Path.DirectorySeparatorChar))) Then
                        MsgBox(Erreur_abyme, MsgBoxStyle.Exclamation)
                    Else
                        Grille.Rows.Add(definir_image(Fichier, False), Fichier)
                    End If
                Next
            End If

            If My.Settings.Autosize Then Redimensionnement_auto()

        End If

    End Sub

    Private Sub bt_Modifier_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_Modifier.Click, Menu_Modifier.Click
        Charger_scr.Title = titre_chargement_modif
        'Mode monofichier
        Charger_scr.Multiselect = False
        If Charger_scr.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If Charger_scr.FileName.Contains(Application.ExecutablePath.Remove(0, Application.ExecutablePath.LastIndexOf(IO.Path.DirectorySeparatorChar))) Then
                MsgBox(Erreur_abyme, MsgBoxStyle.Exclamation)
            Else
                Grille.SelectedRows.Item(0).SetValues(definir_image(Charger_scr.FileName, False), Charger_scr.FileName)
            End If
        End If
        ' Multiselect was turned off only for the Modify dialog and is restored for Add.
        Charger_scr.Multiselect = True
    End Sub

    Private Sub bt_Supprimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_Supprimer.Click, Menu_Supprimer.Click
        If My.Settings.Confirmation = True Then
            If MsgBox(confirmation_suppression, MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
        End If

        Grille.Rows.RemoveAt(Grille.SelectedRows.Item(0).Index)
        ' Mono raises SelectionChanged while the removed row still counts, so the buttons are
        ' computed again from the new selection.
        Grille_SelectionChanged(sender, Nothing)

        If My.Settings.Autosize Then Redimensionnement_auto()
    End Sub

    Private Sub bt_Monter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_Monter.Click, Menu_Monter.Click
        Dim Index As Integer

        Index = Grille.SelectedRows(0).Index

        ' InsertCopy does not carry the cell values, so they are copied by hand. The original row
        ' sits at Index+1 after the insert and is removed once the selection has moved to the new
        ' row.
        Grille.Rows.InsertCopy(Index, Index - 1) 'Insertion ligne n avant ligne n-1
        Grille.Rows.Item(Index - 1).Cells(0).Value = Grille.Rows.Item(Index + 1).Cells(0).Value
        Grille.Rows.Item(Index - 1).Cells(1).Value = Grille.Rows.Item(Index + 1).Cells(1).Value
        Grille.CurrentCell = Grille.Rows.Item(Index - 1).Cells(1)
        Grille.Rows.RemoveAt(Index + 1)

    End Sub

    Private Sub bt_Descendre_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_Descendre.Click, Menu_Descendre.Click
        Dim Index As Integer

        Index = Grille.SelectedRows(0).Index

        ' The new row is inserted after row Index+1. Removing the original at Index leaves the
        ' moved row at Index+1.
        Grille.Rows.InsertCopy(Index, Index + 2) 'Insertion ligne n après ligne n+1
        Grille.Rows.Item(Index + 2).Cells(0).Value = Grille.Rows.Item(Index).Cells(0).Value
        Grille.Rows.Item(Index + 2).Cells(1).Value = Grille.Rows.Item(Index).Cells(1).Value
        Grille.CurrentCell = Grille.Rows.Item(Index + 2).Cells(1)
        Grille.Rows.RemoveAt(Index)

    End Sub

    Private Sub bt_Apercu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_Apercu.Click, Menu_Apercu.Click
        ' The selected screensaver is started with /s, and bt_Parametres below starts it with /c.
        Process.Start(Infos_processus(Me.Grille.SelectedRows(0).Cells(1).Value.ToString, " /s"))
    End Sub

    Private Sub bt_Parametres_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_Parametres.Click, Menu_Parametres.Click
        Process.Start(Infos_processus(Me.Grille.SelectedRows(0).Cells(1).Value.ToString, " /c"))
    End Sub

    Private Sub bt_Annuler_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_Annuler.Click
        ' Closes without writing anything, so every change made in the grid is lost.
        Me.Dispose()
    End Sub

    Private Sub bt_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_OK.Click
        Dim Ligne As DataGridViewRow
        Dim Cle As String
        Dim Clerg As RegistryKey
        Dim Maximise As Boolean

        'Enregistrement des chemins dans le Registre
        Clerg = My.Computer.Registry.CurrentUser.OpenSubKey(Chemin_registre, True)

        'Suppression de toutes les clés existantes dans la grille, afin de les recréer dans le même ordre
        For Each Cle In Clerg.GetValueNames
            ' The filtered-mode marks are cleared as well, since their indices may refer to other
            ' entries once the list is rewritten.
            If Cle.ToLower Like "chemin*" Or IsNumeric(Cle) Then Clerg.DeleteValue(Cle)
        Next

        For Each Ligne In Grille.Rows
            ' Names are rebuilt as Chemin0..Chemin(N-1) in grid order, and Main_Load reads them
            ' back in that order.
            Clerg.SetValue("Chemin" + Ligne.Index.ToString, Ligne.Cells(1).Value)
        Next
        ' Sequence mode restarts at the first entry after every save.
        Clerg.SetValue("Actuel", 0) 'Réinitialisation de la position de l'écran de veille pour le mode séquentiel de RS2
        Maximise = (Me.WindowState = FormWindowState.Maximized) And (Not My.Settings.Autosize) 'Les deux conditions sont requises simultanément pour être prises en compte
        Clerg.SetValue("Agrandir", Maximise) 'Agrandissement maximal au prochain lancement
        ' This index is read back as My.Settings.Aleatoire, so the item order in Ordre must match
        ' the cases in Mode_Apercu.
        Clerg.SetValue("Aleatoire", Ordre.SelectedIndex)

        Clerg.Close()
        Me.Dispose()
    End Sub

    Private Sub Menu_Top_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Top.Click
        While Me.bt_Monter.Enabled
            Me.bt_Monter_Click(sender, Nothing)
        End While
    End Sub

    Private Sub Menu_Bottom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_Bottom.Click
        While Me.bt_Descendre.Enabled
            Me.bt_Descendre_Click(sender, Nothing)
        End While
    End Sub

    ''' <summary>
    ''' Once the options dialog closes, icons are reloaded for every row when they are on. This can
    ''' be slow for long lists, hence the wait cursor.
    ''' </summary>
    Private Sub Options_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Options.LinkClicked
        Dim Ligne As DataGridViewRow

        f_Options.ShowDialog()

        'Si le choix d'affichage a changé, mise à jour de la grille :
        If My.Settings.Icones Then
            Me.Cursor = Cursors.WaitCursor
            Me.Update()
            Me.Grille.Columns(0).Visible = True
            For Each Ligne In Grille.Rows
                Ligne.Cells(0).Value = definir_image(Ligne.Cells(1).Value, False)
            Next
            Me.Cursor = Cursors.Default
        Else
            Me.Grille.Columns(0).Visible = False
        End If

        'Redimensionnement éventuel
        If My.Settings.Autosize Then
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
            Me.MaximizeBox = False
            Redimensionnement_auto()
        Else
            ' Without autosize, the grid goes back to x = 12 and the form becomes resizable again.
            Me.Grille.SetBounds(12, Me.Grille.Location.Y, Me.Grille.Width, Me.Grille.Height)
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
            Me.MaximizeBox = True
        End If

    End Sub

    Private Sub Logo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Logo.Click
        Ouvrir("http://artist.example/")
    End Sub

    ''' <summary>
    ''' Indices 0, 1 and 2 match the cases of Mode_Apercu: sequence, filtered random, random.
    ''' </summary>
    Private Sub Ordre_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ordre.SelectedIndexChanged
        Select Case Ordre.SelectedIndex
            Case 0
                Me.texte_aide = des_Sequence
            Case 1
                Me.texte_aide = des_Alea_sequentiel
            Case 2
                Me.texte_aide = des_Aleatoire
        End Select

        Descriptions.SetToolTip(Me.Info_ordre, texte_aide)
    End Sub

End Class
