<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' These tests drive MainMenu directly, and the assembly attribute above stops them from running in
''' parallel, since they share registry settings and the process-wide Application.OpenForms.
''' </summary>
Public Class MainMenuTests
    <Fact>
    Public Sub StartOpensTheSetupWindow()
        Dim opened As Form = Nothing
        ' a thread of its own, as a new process has: Application.Exit in an earlier test ends this thread's loops
        Dim program As New Threading.Thread(Sub()
                                                ' The tick comes after the entry point has shown its
                                                ' first form; closing that form lets the entry point
                                                ' return, so Join below can finish well before its
                                                ' limit.
                                                Dim timer As New Timer With {.Interval = 200}
                                                AddHandler timer.Tick, Sub()
                                                                           timer.Stop()
                                                                           opened = Application.OpenForms(0)
                                                                           opened.Close()
                                                                       End Sub
                                                timer.Start()
                                                ' Runs the program's entry point with an empty
                                                ' argument array, as a start with no command-line
                                                ' arguments would.
                                                GetType(MainMenu).Assembly.EntryPoint.Invoke(Nothing, {New String() {}})
                                            End Sub)
        ' Windows Forms needs a single-threaded apartment, and the state must be set before Start
        ' because it can't change once the thread runs.
        program.SetApartmentState(Threading.ApartmentState.STA)
        program.Start()
        ' Join returns False after 10000 ms if the program never returns, so the test fails
        ' instead of hanging.
        Assert.True(program.Join(10000))
        Assert.IsType(Of MainMenu)(opened)
    End Sub

    <Fact>
    Public Sub LoadShowsTheSavedCalls()
        Dim registry As New clsRegistry
        ' Written through the same class the form reads from, so Show has to load these values
        ' into the two boxes.
        registry.SetRegistryStartup("Primary Call", "K1ABC")
        registry.SetRegistryStartup("Secondary Call", "W2XYZ")
        Using form As New MainMenu
            form.Show()
            Assert.Equal("K1ABC", form.Controls("textBoxMyCall").Text)
            Assert.Equal("W2XYZ", form.Controls("textBoxTeamCall").Text)
        End Using
    End Sub

    <Fact>
    Public Sub CallsAreUpperCased()
        Using form As New MainMenu
            form.Show()
            Dim myCall = form.Controls("textBoxMyCall"), teamCall = form.Controls("textBoxTeamCall")
            myCall.Text = "n0c"
            Assert.Equal("N0C", myCall.Text)
            ' myCall is upper-cased as soon as its text is set, but the team call keeps its lower
            ' case while it has focus and is converted only when focus moves back to myCall.
            teamCall.Focus()
            teamCall.Text = "kd5x"
            Assert.Equal("kd5x", teamCall.Text)
            myCall.Focus()
            Assert.Equal("KD5X", teamCall.Text)
        End Using
    End Sub
End Class
