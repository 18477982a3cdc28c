''' <summary>
''' Checks adding games through ToolStripButton1's dialog: each OK appends a name*folder line to
''' data.txt and adds a row to ListView1, while an empty name shows a warning and writes nothing.
''' </summary>
Public Class AddGameTests
    Inherits FormTest

    <Fact>
    Public Sub TwoGamesAddedInTurnAreSavedAndListed()
        Using form As Form1 = Start(Click("OK"))
            Press(form, "ToolStripButton1", AddGame("Doom", Path.Combine(Saves, "doom")))
            Press(form, "ToolStripButton1", AddGame("Quake", Path.Combine(Saves, "quake")))
            Assert.Equal({"Doom*" & Path.Combine(Saves, "doom"), "Quake*" & Path.Combine(Saves, "quake")}, File.ReadAllLines(DataFile()))
            Assert.Equal({"Doom", "Quake"}, Rows(form, "ListView1"))
        End Using
    End Sub

    <Fact>
    Public Sub OkWithAnEmptyNameWarnsAndWritesNothing()
        Using form As Form1 = StartWithGames()
            Dim before As String = File.ReadAllText(DataFile())
            ' The Add dialog stays open after the warning, so the steps are: fill it in and press
            ' OK, press OK on the warning, then press Cancel on the dialog.
            Press(form, "ToolStripButton1", AddGame("", Saves), Click("OK"), Click("Cancel"))
            Assert.Equal({"Please enter the game name and its save files folder."}, Messages)
            Assert.Equal(before, File.ReadAllText(DataFile()))
        End Using
    End Sub
End Class
