Public Class StartTests
    Inherits FormTest

    <Fact>
    Public Sub StartListsGamesAndTheFirstGamesBackups()
        MakeSaveFolder(Path.Combine(BackupsOf("Doom"), "01-01-2026 10-00-00"), "january")
        MakeSaveFolder(Path.Combine(BackupsOf("Doom"), "02-01-2026 10-00-00"), "february")
        Using form As Form1 = StartWithGames()
            Assert.Equal({"Doom", "Quake"}, Rows(form, "ListView1"))
            Assert.Equal({"02-01-2026 10-00-00", "01-01-2026 10-00-00"}, Rows(form, "ListView2"))
            Assert.Empty(Messages)
        End Using
    End Sub

    <Fact>
    Public Sub StartWithoutDataSaysSoAndListsNothing()
        Using form As Form1 = Start(Click("OK"))
            Assert.Equal({"No Data! You are starting first!"}, Messages)
            Assert.Empty(Rows(form, "ListView1"))
            Assert.Empty(Rows(form, "ListView2"))
        End Using
    End Sub

    <Fact>
    Public Sub RefreshListsAGameAddedToData()
        Using form As Form1 = StartWithGames()
            File.AppendAllLines(DataFile(), {"Heretic*" & Saves})
            Press(form, "ToolStripButton3")
            Assert.Equal({"Doom", "Heretic", "Quake"}, Rows(form, "ListView1"))
        End Using
    End Sub

    <Fact>
    Public Sub ClosingWithNoGamesLeftRemovesData()
        File.WriteAllText(DataFile(), "")
        Using form As Form1 = Start()
            form.Close()
        End Using
        Assert.False(File.Exists(DataFile()))
    End Sub
End Class
