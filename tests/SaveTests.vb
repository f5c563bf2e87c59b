''' <summary>OK and Cancel of the settings window.</summary>
Public Class SaveTests
    <Fact>
    Public Sub OK_rewrites_the_list_in_grid_order_and_resets_the_launch_state()
        ' Chemin5 names a missing file, "0" and "10" are launch marks, and Actuel is 1.
        Reset("Chemin0", Scr("alpha"), "Chemin1", Scr("beta"), "Chemin5", Path.Combine(Dossier, "gone.scr"), "0", "0", "10", "10", "Actuel", 1, "Aleatoire", 2)
        Using f = Ouvrir()
            Selectionner(f, 1)
            Touche(f, Keys.Control Or Keys.U)
            Champ(Of ComboBox)(f, "Ordre").SelectedIndex = 1
            ' Enter acts as OK after Ctrl+U has made the order beta, alpha.
            Touche(f, Keys.Enter)
        End Using
        ' The list is renumbered from 0 in grid order, the missing file, marks and old values are
        ' dropped, and order index 1 is stored as Aleatoire=1.
        Assert.Equal({"Actuel=0", "Agrandir=False", "Aleatoire=1", "Chemin0=" & Scr("beta"), "Chemin1=" & Scr("alpha")}, Valeurs())
        Using f = Ouvrir()
            Assert.Equal({Scr("beta"), Scr("alpha")}, Lignes(f))
        End Using
    End Sub

    <Fact>
    Public Sub Cancel_writes_nothing()
        Reset("Chemin0", Scr("alpha"), "Chemin1", Scr("beta"), "Aleatoire", 2)
        Dim avant = Valeurs()
        Using f = Ouvrir()
            Selectionner(f, 0)
            Cliquer(f, "bt_Supprimer")
            Champ(Of ComboBox)(f, "Ordre").SelectedIndex = 0
            ' Cancel after a removal and an order change leaves the stored values identical.
            Cliquer(f, "bt_Annuler")
        End Using
        Assert.Equal(avant, Valeurs())
    End Sub
End Class
