''' <summary>The settings window's list: add, drop, modify, remove, move, preview, settings.</summary>
Public Class EditTests
    <Fact>
    Public Sub Add_inserts_before_the_selected_row_or_appends_and_refuses_the_program_itself()
        Reset("Chemin0", Scr("alpha"), "Chemin1", Scr("beta"))
        Using f = Ouvrir()
            ' Choisir only arms a timer that types both quoted paths into the next file dialog and
            ' presses its accept button, so it has to come before the click that opens the dialog.
            Choisir(Scr("gamma"), Scr("delta"))
            ' Both files end up after beta, in the order given, so this add appends.
            Cliquer(f, "bt_Ajouter")
            Assert.Equal({Scr("alpha"), Scr("beta"), Scr("gamma"), Scr("delta")}, Lignes(f))
            ' Selectionner makes beta, row 1, the current row, so Ctrl+A inserts epsilon before
            ' it: alpha, epsilon, beta, gamma, delta.
            Selectionner(f, 1)
            Choisir(Scr("epsilon"))
            Touche(f, Keys.Control Or Keys.A)
            Assert.Equal({Scr("alpha"), Scr("epsilon"), Scr("beta"), Scr("gamma"), Scr("delta")}, Lignes(f))
            ' The file is named after the running executable's file name plus ".scr" and sits in a
            ' new "copie" folder, not beside the executable.
            Dim soi = Scr(Path.GetFileName(Application.ExecutablePath), Directory.CreateDirectory(Path.Combine(Dossier, "copie")).FullName)
            Dim message = ""
            ' The outer handler answers the file dialog and arms the inner one before pressing
            ' accept, so the message box that follows is caught, its text kept and the box closed.
            Dialogue(Sub(d)
                         d.ActiveControl.Text = soi
                         Dialogue(Sub(m)
                                      message = Texte(m)
                                      m.Close()
                                  End Sub)
                         CType(d.AcceptButton, Button).PerformClick()
                     End Sub)
            Cliquer(f, "bt_Ajouter")
            ' Five rows are still there, so the refused file was not inserted.
            Assert.Equal(5, Lignes(f).Length)
            Assert.StartsWith("You cannot add Random Screensaver itself", message)
        End Using
    End Sub

    <Fact>
    Public Sub A_dropped_screensaver_goes_in_at_the_row_under_the_mouse_or_at_the_end()
        Reset("Chemin0", Scr("alpha"), "Chemin1", Scr("beta"))
        Using f = Ouvrir()
            Dim grille = Champ(Of DataGridView)(f, "Grille")
            ' The event arguments carry 0,0 as coordinates, so the drop position comes only from
            ' the cursor that Sous_la_souris moves to height y over the grid.
            Dim lacher = Sub(fichier As String, y As Integer)
                             Dim donnees As New DataObject(DataFormats.FileDrop, New String() {fichier})
                             Sous_la_souris(grille, y, "OnDragDrop", New DragEventArgs(donnees, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
                         End Sub
            ' Five pixels under the top of row 1 (beta), so gamma goes in before beta.
            lacher(Scr("gamma"), grille.GetRowDisplayRectangle(1, False).Top + 5)
            ' Five pixels above the grid's bottom edge, under the rows, so delta is appended.
            lacher(Scr("delta"), grille.Height - 5)
            File.WriteAllText(Path.Combine(Dossier, "notes.txt"), "")
            ' An empty text file dropped on row 0 adds nothing, as the final list shows.
            lacher(Path.Combine(Dossier, "notes.txt"), 5)
            Assert.Equal({Scr("alpha"), Scr("gamma"), Scr("beta"), Scr("delta")}, Lignes(f))
        End Using
    End Sub

    <Fact>
    Public Sub Modify_replaces_the_selected_entry_and_Remove_deletes_it_unless_refused()
        ' With Confirmation set to True, removing a row asks first.
        Reset("Chemin0", Scr("alpha"), "Chemin1", Scr("beta"), "Chemin2", Scr("delta"), "Confirmation", True)
        Using f = Ouvrir()
            Dim grille = Champ(Of DataGridView)(f, "Grille")
            Selectionner(f, 0)
            Choisir(Scr("gamma"))
            ' The selected row 0 is replaced in place by gamma.
            Cliquer(f, "bt_Modifier")
            Assert.Equal({Scr("gamma"), Scr("beta"), Scr("delta")}, Lignes(f))
            Dim question = ""
            ' Answering No keeps all three rows; the question's text is recorded so it can be
            ' checked.
            Dialogue(Sub(m)
                         question = Texte(m)
                         m.DialogResult = DialogResult.No
                     End Sub)
            ' The Delete key goes through the same question as the Remove button.
            Touche(f, Keys.Delete)
            Assert.Equal("Remove the screensaver from the list, are you sure?", question)
            Assert.Equal(3, grille.Rows.Count)
            Dialogue(Sub(m) m.DialogResult = DialogResult.Yes)
            ' Row 0 is still selected, so Yes removes gamma.
            Cliquer(f, "bt_Supprimer")
            Assert.Equal({Scr("beta"), Scr("delta")}, Lignes(f))
            ' Removing the top row leaves the move-up button disabled.
            Assert.False(Champ(Of Button)(f, "bt_Monter").Enabled)
            Selectionner(f, 1)
            Dialogue(Sub(m) m.DialogResult = DialogResult.Yes)
            Cliquer(f, "bt_Supprimer")
            Assert.Equal({Scr("beta")}, Lignes(f))
            ' Removing the bottom row, delta, leaves the move-down button disabled.
            Assert.False(Champ(Of Button)(f, "bt_Descendre").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Moves_follow_the_selected_row_and_the_buttons_follow_its_position()
        Reset("Chemin0", Scr("alpha"), "Chemin1", Scr("beta"), "Chemin2", Scr("gamma"))
        Using f = Ouvrir()
            Dim haut = Champ(Of Button)(f, "bt_Monter"), bas = Champ(Of Button)(f, "bt_Descendre")
            Selectionner(f, 1)
            Assert.True(haut.Enabled And bas.Enabled)
            ' The selection follows beta to the last row, so Up stays enabled and Down turns off.
            Cliquer(f, "bt_Descendre")
            Assert.Equal({Scr("alpha"), Scr("gamma"), Scr("beta")}, Lignes(f))
            Assert.True(haut.Enabled)
            Assert.False(bas.Enabled)
            ' Ctrl+T moves the selected row to the top: beta, alpha, gamma.
            Touche(f, Keys.Control Or Keys.T)
            Assert.Equal({Scr("beta"), Scr("alpha"), Scr("gamma")}, Lignes(f))
            Assert.False(haut.Enabled)
            ' Up does nothing with beta on top, so Ctrl+D moves it down one: alpha, beta, gamma.
            Cliquer(f, "bt_Monter")
            Touche(f, Keys.Control Or Keys.D)
            Assert.Equal({Scr("alpha"), Scr("beta"), Scr("gamma")}, Lignes(f))
            Selectionner(f, 0)
            ' Ctrl+B sends alpha from row 0 to the bottom, and Ctrl+U then moves it up one.
            Touche(f, Keys.Control Or Keys.B)
            Assert.Equal({Scr("beta"), Scr("gamma"), Scr("alpha")}, Lignes(f))
            Touche(f, Keys.Control Or Keys.U)
            Assert.Equal({Scr("beta"), Scr("alpha"), Scr("gamma")}, Lignes(f))
        End Using
    End Sub

    <Fact>
    Public Sub Preview_and_Settings_start_the_selected_screensaver_in_its_own_folder()
        ' A separate folder makes the recorded working folder show that the program starts each
        ' screensaver in the screensaver's own folder.
        Dim dossier_scr = Directory.CreateDirectory(Path.Combine(Dossier, "ailleurs")).FullName
        Reset("Chemin0", Scr("alpha"), "Chemin1", Scr("beta", dossier_scr))
        Using f = Ouvrir()
            Selectionner(f, 1)
            Cliquer(f, "bt_Apercu")
            ' Waiting for the preview's line first keeps the two journal lines in call order.
            Lancements(1)
            Touche(f, Keys.Control Or Keys.S)
            ' Each line is name, arguments and working folder: Preview passes /s and Ctrl+S passes
            ' /c.
            Assert.Equal({"beta /s " & dossier_scr, "beta /c " & dossier_scr}, Lancements(2))
        End Using
    End Sub

    <Fact>
    Public Sub The_right_click_menu_selects_the_row_under_the_mouse_and_shows_what_applies_to_it()
        Reset("Chemin0", Scr("alpha"), "Chemin1", Scr("beta"))
        Using f = Ouvrir()
            Dim grille = Champ(Of DataGridView)(f, "Grille")
            Dim menu = Function(nom As String) Champ(Of MenuItem)(f, nom)
            ' xdotool clicks at screen point 5,5 after one second; the raised right click returns
            ' once that click has closed the menu, and the wait lets xdotool finish.
            Dim clic_droit = Sub(y As Integer)
                                 ' The menu stays open until a click elsewhere closes it, as a user does.
                                 Dim fermer = Process.Start("xdotool", "sleep 1 mousemove 5 5 click 1")
                                 Sous_la_souris(grille, y, "OnMouseClick", New MouseEventArgs(MouseButtons.Right, 1, 60, y, 0))
                                 fermer.WaitForExit()
                             End Sub
            ' Row 1 is the last row, so Top is shown and enabled while Bottom is disabled.
            clic_droit(grille.GetRowDisplayRectangle(1, False).Top + 5)
            Assert.Equal(1, grille.SelectedRows(0).Index)
            Assert.True(menu("Menu_Top").Visible And menu("Menu_Top").Enabled)
            Assert.False(menu("Menu_Bottom").Enabled)
            ' Below the rows the selection is cleared, Remove is hidden and Add is still shown.
            clic_droit(grille.Height - 5)
            Assert.Empty(grille.SelectedRows)
            Assert.False(menu("Menu_Supprimer").Visible)
            Assert.True(menu("Menu_Ajouter").Visible)
        End Using
    End Sub
End Class
