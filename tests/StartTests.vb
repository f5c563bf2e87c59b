''' <summary>Start with no argument: the saved list and options come up in the settings window.</summary>
Public Class StartTests
    <Fact>
    Public Sub Saved_paths_come_up_in_index_order_with_icons_on_and_missing_files_are_skipped()
        Reset("Chemin10", Scr("gamma"), "Chemin2", Path.Combine(Dossier, "gone.scr"), "Chemin0", Scr("alpha"), "Chemin9", Scr("beta"), "Aleatoire", 0, "Icones", True)
        Using f = Ouvrir()
            Assert.True(Champ(Of DataGridView)(f, "Grille").Columns(0).Visible)
            Assert.Equal({Scr("alpha"), Scr("beta"), Scr("gamma")}, Lignes(f))
            Assert.Equal(0, Champ(Of ComboBox)(f, "Ordre").SelectedIndex)
        End Using
    End Sub
End Class
