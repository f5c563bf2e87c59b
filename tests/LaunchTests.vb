''' <summary>/s and /p: the built program started as the system starts a screensaver.</summary>
Public Class LaunchTests
    ''' <summary>
    ''' Each start waits until the journal holds i lines, so launches never overlap; the first word
    ''' of each line is the entry's name.
    ''' </summary>
    Private Shared Function Lancer_s(fois As Integer) As String()
        For i = 1 To fois
            Lancer("/s").WaitForExit()
            Lancements(i)
        Next
        Return Lancements(fois).Select(Function(l) l.Split(" "c)(0)).ToArray()
    End Function

    <Fact>
    Public Sub Sequence_launches_in_list_order_and_wraps()
        ' The values are written out of index order; sequence mode with Actuel 1 starts at beta
        ' and wraps back to beta after alpha.
        Reset("Chemin2", Scr("gamma"), "Chemin0", Scr("alpha"), "Chemin1", Scr("beta"), "Aleatoire", 0, "Actuel", 1)
        Assert.Equal({"beta", "gamma", "alpha", "beta"}, Lancer_s(4))
    End Sub

    <Fact>
    Public Sub Filtered_random_launches_each_entry_once_per_cycle()
        Reset("Chemin0", Scr("alpha"), "Chemin1", Scr("beta"), "Chemin2", Scr("gamma"), "Aleatoire", 1)
        ' In filtered random mode each block of three launches holds every entry once.
        Dim vus = Lancer_s(6)
        Assert.Equal({"alpha", "beta", "gamma"}, vus.Take(3).OrderBy(Function(x) x))
        Assert.Equal({"alpha", "beta", "gamma"}, vus.Skip(3).OrderBy(Function(x) x))
        ' Marks of two digits count as well: entry 10 is the last one left, then a new cycle starts.
        Dim entrees As New List(Of Object) From {"Aleatoire", 1}
        For i = 0 To 10
            entrees.AddRange({"Chemin" & i, Scr("e" & i)})
            If i < 10 Then entrees.AddRange({i.ToString(), i.ToString()})
        Next
        Reset(entrees.ToArray())
        Assert.Equal("e10", Lancer_s(2)(0))
        ' After the second launch exactly one value name starts with a digit, so the old marks are
        ' gone.
        Assert.Single(Valeurs().Where(Function(v) Char.IsDigit(v(0))))
    End Sub

    <Fact>
    Public Sub Random_launches_a_listed_entry_with_no_argument()
        Reset("Chemin0", Scr("alpha"), "Chemin1", Scr("beta"), "Aleatoire", 2)
        Lancer("/S").WaitForExit()
        ' The two spaces after the name show the script got no arguments.
        Assert.Matches("^(alpha|beta)  /", Lancements().Single())
    End Sub

    <Fact>
    Public Sub An_empty_list_shows_the_error_and_launches_nothing()
        Reset()
        Dim programme = Lancer("/s")
        ' xdotool waits for a window titled RandomScreensaver2 and presses Return in it; both
        ' waits are bounded to 20 seconds.
        Dim message = Process.Start("xdotool", "search --sync --name ^RandomScreensaver2$ key --window %1 Return")
        Assert.True(message.WaitForExit(20000))
        Assert.True(programme.WaitForExit(20000))
        ' With n at 0, Lancements returns at once, so an absent journal gives an empty array.
        Assert.Empty(Lancements(0))
    End Sub

    <Fact>
    Public Sub Preview_starts_a_listed_entry_with_the_window_handle()
        Reset("Chemin0", Scr("alpha"))
        Lancer("/p 123").WaitForExit()
        Assert.StartsWith("alpha /p 123 ", Lancements().Single())
    End Sub
End Class
