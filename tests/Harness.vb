''' <summary>
''' What the tests share: the program's registry key, stand-in screensavers that record how they
''' were started, the built program, its settings window and the dialogs that it opens.
''' </summary>
Module Harness
    Public Const Chemin_registre As String = "Software\Kestrel\Random Screensaver"
    Public ReadOnly Dossier As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "rs2-" & Guid.NewGuid().ToString("N"))).FullName
    Public ReadOnly Journal As String = Path.Combine(Dossier, "launches.log")

    ''' <summary>Empties the key and the journal, then writes the name/value pairs given.</summary>
    Public Sub Reset(ParamArray valeurs() As Object)
        Registry.CurrentUser.DeleteSubKeyTree(Chemin_registre, False)
        Using cle = Registry.CurrentUser.CreateSubKey(Chemin_registre)
            For i = 0 To valeurs.Length - 1 Step 2
                cle.SetValue(valeurs(i), valeurs(i + 1))
            Next
        End Using
        File.Delete(Journal)
    End Sub

    ''' <summary>The key's values as sorted "name=value" lines.</summary>
    Public Function Valeurs() As String()
        Using cle = Registry.CurrentUser.OpenSubKey(Chemin_registre)
            Return cle.GetValueNames().OrderBy(Function(n) n).Select(Function(n) n & "=" & cle.GetValue(n).ToString()).ToArray()
        End Using
    End Function

    ''' <summary>The program's My.Settings.</summary>
    Public Function Reglages() As Configuration.ApplicationSettingsBase
        Return GetType(Main).Assembly.GetType("Random_Screensaver_2.My.MySettings").GetProperty("Default").GetValue(Nothing)
    End Function

    ''' <summary>A stand-in screensaver that appends "name arguments working-folder" to the journal.</summary>
    Public Function Scr(nom As String, Optional dossier_scr As String = Nothing) As String
        Dim fichier = Path.Combine(If(dossier_scr, Dossier), nom & ".scr")
        If File.Exists(fichier) Then Return fichier
        File.WriteAllText(fichier, "#!/bin/sh" & vbLf & "echo """ & nom & " $* $(pwd)"" >> '" & Journal & "'" & vbLf)
        Process.Start("chmod", "+x """ & fichier & """").WaitForExit()
        Return fichier
    End Function

    ''' <summary>The journal's lines once it holds at least n of them (or after 10 s).</summary>
    Public Function Lancements(Optional n As Integer = 1) As String()
        Dim lignes As String() = {}
        For essai = 1 To 100
            If File.Exists(Journal) Then lignes = File.ReadAllLines(Journal)
            If lignes.Length >= n Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Return lignes
    End Function

    ''' <summary>Starts the built program with the arguments given.</summary>
    Public Function Lancer(arguments As String) As Process
        Dim exe = GetType(Main).Assembly.Location
        Return Process.Start(New ProcessStartInfo("mono", """" & exe & """ " & arguments) With {.UseShellExecute = False})
    End Function

    ''' <summary>The settings window, loaded and shown as the program shows it with no argument.</summary>
    Public Function Ouvrir() As Main
        Dim f As New Main()
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>A control or component of a form, by its name in the designer.</summary>
    Public Function Champ(Of T)(f As Form, nom As String) As T
        Return CType(f.GetType().GetProperty(nom, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), T)
    End Function

    Public Function Lignes(f As Main) As String()
        Return Champ(Of DataGridView)(f, "Grille").Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(1).Value.ToString()).ToArray()
    End Function

    ''' <summary>Selects a row of the list as a click on it does (the current cell moves there).</summary>
    Public Sub Selectionner(f As Main, ligne As Integer)
        Dim grille = Champ(Of DataGridView)(f, "Grille")
        grille.CurrentCell = grille.Rows(ligne).Cells(1)
    End Sub

    ''' <summary>Raises an event of a control as Windows Forms raises it (OnKeyDown, OnDragDrop...).</summary>
    Public Sub Evenement(controle As Control, methode As String, args As EventArgs)
        GetType(Control).GetMethod(methode, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(controle, {args})
    End Sub

    ''' <summary>Raises a grid event with the mouse over the grid at height y, where the program looks.</summary>
    Public Sub Sous_la_souris(grille As DataGridView, y As Integer, methode As String, args As EventArgs)
        Cursor.Position = grille.PointToScreen(New Point(60, y))
        Evenement(grille, methode, args)
    End Sub

    ''' <summary>A key pressed in the list, through the grid's KeyDown event.</summary>
    Public Sub Touche(f As Main, touches As Keys)
        Evenement(Champ(Of DataGridView)(f, "Grille"), "OnKeyDown", New KeyEventArgs(touches))
    End Sub

    Public Sub Cliquer(f As Form, nom As String)
        CType(f.Controls.Find(nom, True)(0), Button).PerformClick()
    End Sub

    ''' <summary>Runs reponse on the next form that opens (message box, file dialog, Options).</summary>
    Public Sub Dialogue(reponse As Action(Of Form))
        Dim ouvertes = Application.OpenForms.Cast(Of Form).ToList()
        Dim minuterie As New Timer With {.Interval = 100}
        AddHandler minuterie.Tick, Sub()
                                       Dim d = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Visible AndAlso Not ouvertes.Contains(x))
                                       If d Is Nothing Then Exit Sub
                                       minuterie.Dispose()
                                       reponse(d)
                                   End Sub
        minuterie.Start()
    End Sub

    ''' <summary>The text of a message box (Mono draws it on the form itself).</summary>
    Public Function Texte(boite As Form) As String
        Return boite.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(boite).ToString()
    End Function

    ''' <summary>Answers the next file dialog with these files, typed as a user types them.</summary>
    Public Sub Choisir(ParamArray fichiers() As String)
        Dialogue(Sub(d)
                     d.ActiveControl.Text = String.Join(" ", fichiers.Select(Function(x) """" & x & """"))
                     CType(d.AcceptButton, Button).PerformClick()
                 End Sub)
    End Sub
End Module
