' Runs an options dialog with three display checkboxes that start from My.Settings and are saved
' back only when OK is pressed. Hovering over a checkbox shows its description in lbl_Description
' in a regular font and normal color. Leaving it brings back a gray italic hint. All text is
' French unless the FRA setting is false, in which case Load swaps in English before any hover can
' read the description fields. OK copies the choices into My.Settings, writes them to a
' current-user registry key and disposes the form, while Cancel disposes it without saving.
Imports System.Drawing

Public Class f_Options
    ''' <summary>
    ''' The description fields start in French and are overwritten in Load when English is selected,
    ''' so the hover handlers always read the active language.
    ''' </summary>
    Dim des_Confirmation As String = "Affiche un message vous demandant de confirmer la suppression d'un " & _
        "écran de veille de la liste."
    Dim des_Icones As String = "Affiche les icônes des écrans de veille dans la liste." & Chr(13) & _
        "Désactiver cette option peut accélérer le démarrage de Random Screensaver si vous avez " & _
        "beaucoup d'éléments dans la liste."
    Dim des_Autosize As String = "Redimensionne automatiquement la fenêtre de Random Screensaver pour " & _
        "afficher la liste complète des écrans de veille sans laisser de blanc." & Chr(13) & _
        "Désactiver cette option vous permet de redimensionner la fenêtre."
    Dim des_Defaut As String = "Déplacez le curseur sur un élément pour afficher sa description."
    ''' <summary>
    ''' Both fonts share family and size and differ only in style, which marks whether the label
    ''' shows a real description or the default hint.
    ''' </summary>
    Dim Actif As New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular)
    Dim Inactif As New Font("Microsoft Sans Serif", 8.25, FontStyle.Italic)

    Private Sub f_Options_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If My.Settings.FRA = False Then
            lbl_Description.Text = "Move the cursor over an element to see its description."
            Box_Affichage.Text = "Display options"
            ca_Confirmation.Text = "Show a confirmation message when removing an item"
            ca_Icones.Text = "Show screensavers icons"
            ca_Autosize.Text = "Automatically adapt the Windows size to the list lenght"
            bt_Annuler.Text = "Cancel"

            des_Confirmation = "Shows a message asking you to confirm the removal of a screensaver " & _
                "from the list."
            des_Icones = "Shows screensavers icons in the list. Unchecking this option may speed up " & _
                "the startup of Random Screensaver if you have a lot of screensavers in the list."
            des_Defaut = "Moves the cursor over an element to see its description."
            des_Autosize = "Automatically resizes the Random Screensaver window to show the full " & _
                "screensavers list without empty space." & Chr(13) & _
                "Unchecking this option allows you to resize the window."
        End If

        'Les éléments utilisent un objet Font "Inactif"
        lbl_Description.Font = Inactif
        ' This starting style matches what Options_MouseLeave restores, so the label looks the
        ' same before the first hover and after each one.
        lbl_Description.ForeColor = SystemColors.GrayText

        ' The checkboxes reflect the saved values, so closing with Cancel leaves the settings
        ' unchanged.
        ca_Confirmation.Checked = My.Settings.Confirmation
        ca_Icones.Checked = My.Settings.Icones
        ca_Autosize.Checked = My.Settings.Autosize
    End Sub

    ''' <summary>
    ''' Each MouseEnter handler follows the same pattern: active font, normal text color, then the
    ''' matching description.
    ''' </summary>
    Private Sub ca_Confirmation_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ca_Confirmation.MouseEnter
        lbl_Description.Font = Actif
        lbl_Description.ForeColor = SystemColors.ControlText
        lbl_Description.Text = des_Confirmation
    End Sub

    Private Sub ca_Icones_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ca_Icones.MouseEnter
        lbl_Description.Font = Actif
        lbl_Description.ForeColor = SystemColors.ControlText
        lbl_Description.Text = des_Icones
    End Sub

    Private Sub ca_Autosize_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ca_Autosize.MouseEnter
        lbl_Description.Font = Actif
        lbl_Description.ForeColor = SystemColors.ControlText
        lbl_Description.Text = des_Autosize
    End Sub

    ''' <summary>
    ''' One handler serves all three checkboxes, since leaving any of them restores the same default
    ''' hint.
    ''' </summary>
    Private Sub Options_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        ca_Confirmation.MouseLeave, ca_Icones.MouseLeave, ca_Autosize.MouseLeave
        'Le label "description" retrouve ses propriétés par défaut une fois que le curseur a quitté l'élément
        lbl_Description.Font = Inactif
        lbl_Description.ForeColor = SystemColors.GrayText
        lbl_Description.Text = des_Defaut
    End Sub

    Private Sub bt_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_OK.Click
        'Passage des informations "Options" dans les Settings
        My.Settings.Confirmation = ca_Confirmation.Checked
        My.Settings.Icones = ca_Icones.Checked
        My.Settings.Autosize = ca_Autosize.Checked

        'Mémorisation dans le registre
        Dim Regedit As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey("Software\" & _
            "Kestrel\Random Screensaver", True)
        ' Aleatoire is not edited in this dialog but is written with the others, so the key gets
        ' all four current values on each save.
        Regedit.SetValue("Aleatoire", My.Settings.Aleatoire)
        Regedit.SetValue("Confirmation", My.Settings.Confirmation)
        Regedit.SetValue("Icones", My.Settings.Icones)
        Regedit.SetValue("Autosize", My.Settings.Autosize)
        Regedit.Close()

        'Fermeture de la fenêtre "Options"
        Me.Dispose()
    End Sub

    Private Sub bt_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Annuler.Click
        ' Nothing is written here, so any checkbox changes are discarded.
        Me.Dispose()
    End Sub
End Class
