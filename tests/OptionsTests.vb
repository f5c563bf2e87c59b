''' <summary>The Options dialog, the launch order box, the language, the window's size, F1 and the logo.</summary>
Public Class OptionsTests
    ''' <summary>Opens Options with Ctrl+O, notes its three boxes, then lets reponse answer it.</summary>
    Private Shared Function Options(f As Main, reponse As Action(Of Form)) As String
        ' The handler is armed before Ctrl+O so it can answer the dialog that the key opens; the
        ' three Checked values are joined with spaces.
        Dim cases = ""
        Dialogue(Sub(d)
                     cases = String.Join(" ", {"ca_Confirmation", "ca_Icones", "ca_Autosize"}.Select(Function(n) Champ(Of CheckBox)(d, n).Checked))
                     reponse(d)
                 End Sub)
        Touche(f, Keys.Control Or Keys.O)
        Return cases
    End Function

    <Fact>
    Public Sub Options_start_from_the_settings_OK_saves_them_for_the_next_start_and_Cancel_keeps_nothing()
        Reset("Chemin0", Scr("alpha"), "Confirmation", True)
        Using f = Ouvrir()
            ' Reset wrote only Confirmation, yet the boxes read True True False, so an unset
            ' Icones comes up checked and an unset Autosize comes up unchecked.
            Assert.Equal("True True False", Options(f, Sub(d)
                                                        Champ(Of CheckBox)(d, "ca_Icones").Checked = False
                                                        Champ(Of CheckBox)(d, "ca_Autosize").Checked = True
                                                        Cliquer(d, "bt_OK")
                                                    End Sub))
            ' OK takes effect at once: the icon column is hidden and the main window is enabled
            ' again.
            Assert.False(Champ(Of DataGridView)(f, "Grille").Columns(0).Visible)
            Assert.True(f.Enabled)
        End Using
        Dim enregistrees = Valeurs()
        ' Aleatoire=2 is saved even though Reset did not write it.
        Assert.Equal({"Aleatoire=2", "Autosize=True", "Chemin0=" & Scr("alpha"), "Confirmation=True", "Icones=False"}, enregistrees)
        Using f = Ouvrir()
            ' A new window reads back the saved choices: True False True.
            Assert.Equal("True False True", Options(f, Sub(d)
                                                        Champ(Of CheckBox)(d, "ca_Confirmation").Checked = False
                                                        Cliquer(d, "bt_Annuler")
                                                    End Sub))
        End Using
        ' Cancel after unchecking a box leaves every stored value as it was.
        Assert.Equal(enregistrees, Valeurs())
    End Sub

    <Fact>
    Public Sub The_launch_order_box_describes_each_order()
        Reset()
        Using f = Ouvrir()
            Dim ordre = Champ(Of ComboBox)(f, "Ordre")
            Dim debuts = {"Sequence:", "Random (filtered):", "Random:"}
            For i = 0 To 2
                ordre.SelectedIndex = i
                ' Each order index, 0 to 2, gives the Info_ordre icon its own tooltip.
                Assert.StartsWith(debuts(i), Champ(Of ToolTip)(f, "Descriptions").GetToolTip(Champ(Of PictureBox)(f, "Info_ordre")))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub A_French_locale_keeps_the_French_texts_and_any_other_shows_the_English_ones()
        ' Opens a window and returns the Add button's text and the Options Icones box's text,
        ' cancelling the dialog.
        Dim textes = Function()
                         Using f = Ouvrir()
                             Dim icones = ""
                             Options(f, Sub(d)
                                            icones = Champ(Of CheckBox)(d, "ca_Icones").Text
                                            Cliquer(d, "bt_Annuler")
                                        End Sub)
                             Return Champ(Of Button)(f, "bt_Ajouter").Text & " | " & icones
                         End Using
                     End Function
        Reset()
        Reglages()("FRA") = True
        ' With FRA set to True and the user locale set to fr-FR, the French texts come up; Finally
        ' deletes the locale key even if the assertion fails.
        Registry.CurrentUser.CreateSubKey("Control Panel\International").SetValue("LocaleName", "fr-FR")
        Try
            Assert.Equal("Ajouter... | Afficher les icônes des écrans de veille", textes())
        Finally
            Registry.CurrentUser.DeleteSubKeyTree("Control Panel", False)
        End Try
        Assert.Equal("Add... | Show screensavers icons", textes())
        ' Without that locale the English texts come up and FRA has been set back to False.
        Assert.False(Reglages()("FRA"))
    End Sub

    <Fact>
    Public Sub Autosize_fits_the_window_height_to_the_rows()
        Reset("Chemin0", Scr("alpha"), "Chemin1", Scr("beta"), "Chemin2", Scr("gamma"), "Autosize", True)
        Using f = Ouvrir()
            ' Three rows give a height of 2 × 19 = 38 pixels above the minimum height.
            Assert.Equal(f.MinimumSize.Height + 2 * 19, f.Height)
        End Using
    End Sub

    <Fact>
    Public Sub F1_and_a_click_on_the_logo_hand_the_FAQ_and_the_page_to_the_browser()
        Reset()
        ' BROWSER names a script that records how it was called.
        Environment.SetEnvironmentVariable("BROWSER", Scr("navigateur"))
        Try
            Using f = Ouvrir()
                Touche(f, Keys.F1)
                ' Waiting for the F1 line first fixes the order of the two lines.
                Lancements(1)
                Evenement(Champ(Of PictureBox)(f, "Logo"), "OnClick", EventArgs.Empty)
                Dim ici = " " & Environment.CurrentDirectory
                Assert.Equal({"navigateur " & Path.Combine(Application.StartupPath, "RS_FAQ.mht") & ici, "navigateur http://artist.example/" & ici}, Lancements(2))
                ' Opening the help and the page leaves the window visible.
                Assert.True(f.Visible)
            End Using
        Finally
            ' BROWSER is cleared even if an assertion fails.
            Environment.SetEnvironmentVariable("BROWSER", Nothing)
        End Try
    End Sub
End Class
