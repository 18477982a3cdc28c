''' <summary>
''' Checks what Form1 shows when it starts or refreshes, and what it does with data.txt on close,
''' including the first-run message when data.txt is missing.
''' </summary>
Public Class StartTests
    Inherits FormTest

    <Fact>
    Public Sub StartListsGamesAndTheFirstGamesBackups()
        Using form As Form1 = StartWithBackups()
            Assert.Equal({"Doom", "Quake"}, Rows(form, "ListView1"))
            ' No game is selected yet, but the first game's backups are listed, with February's
            ' first.
            Assert.Equal({February, January}, Rows(form, "ListView2"))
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
            ' The line is added without the form knowing; after Refresh the rows appear in name
            ' order, not in file order.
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
