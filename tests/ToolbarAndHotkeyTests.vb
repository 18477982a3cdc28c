''' <summary>
''' Drives Form1's toolbar buttons and its two hotkeys against save folders under Saves and the
''' backups folder beside the program. Backups are judged by what lands on disk and by ListView2's
''' rows. Restores are judged by the text of the live game.sav, and game deletion by data.txt and
''' the backups folder. Guard cases check that a missing selection either warns or changes nothing.
''' </summary>
Public Class ToolbarAndHotkeyTests
    Inherits FormTest

    ''' <summary>
    ''' Doom's live save folder as StartWithGames fills it, with game.sav holding "doom".
    ''' </summary>
    Private Function Doom() As String
        Return Path.Combine(Saves, "doom")
    End Function

    ' The game's only backup folder, checked to hold the given game.sav text and to be the one row under "Last Update".
    Private Function OnlyBackupOf(ByVal form As Form1, ByVal game As String, ByVal text As String) As String
        ' Single fails unless the game has exactly one backup folder, so each test here may make
        ' only one backup per game.
        Dim backup As String = Directory.GetDirectories(BackupsOf(game)).Single()
        Assert.Equal(text, File.ReadAllText(Path.Combine(backup, "game.sav")))
        ' The backup's folder name is its row text, and it must be the only row, so ListView2 has
        ' switched to this game.
        Assert.Equal({Path.GetFileName(backup)}, Rows(form, "ListView2"))
        Return backup
    End Function

    <Fact>
    Public Sub BackupNowCopiesTheClickedGamesSaveFolder()
        Using form As Form1 = StartWithGames()
            ' With no game clicked, the one warning is answered with OK. BackupsOf("") is the
            ' backups root, so its absence shows that no backup was made.
            Press(form, "ToolStripButton4", Click("OK"))
            Assert.Equal({"Please select source first."}, Messages)
            Assert.False(Directory.Exists(BackupsOf("")))
            ClickRow(form, "ListView1", "Doom")
            Press(form, "ToolStripButton4")
            Dim backup As String = OnlyBackupOf(form, "Doom", "doom")
            Assert.Equal("slot", File.ReadAllText(Path.Combine(backup, "slot", "1.sav")))
            Assert.Equal("Doom", Find(Of ListView)(form, "ListView1").SelectedItems(0).Text)
            ' Quake chosen with the arrow key, not clicked, is the game backed up.
            ArrowDown(form, "ListView1")
            Press(form, "ToolStripButton4")
            OnlyBackupOf(form, "Quake", "quake")
        End Using
    End Sub

    <Fact>
    Public Sub CtrlBBacksUpTheClickedGame()
        Using form As Form1 = StartWithGames()
            ClickRow(form, "ListView1", "Quake")
            ' WM_HOTKEY with the id stored in hotkeyID backs up the clicked game, just as
            ' ToolStripButton4 does.
            Hotkey(form, "hotkeyID")
            OnlyBackupOf(form, "Quake", "quake")
        End Using
    End Sub

    ''' <summary>
    ''' Restore asks twice: the first question is answered Yes and the second with clearFirst. Yes
    ''' empties the save folder before copying, so newer.sav goes; No copies over it, so newer.sav
    ''' stays.
    ''' </summary>
    <Theory>
    <InlineData("Yes", False)>
    <InlineData("No", True)>
    Public Sub RestoreCopiesTheChosenBackupIn(ByVal clearFirst As String, ByVal newerFileStays As Boolean)
        Using form As Form1 = StartWithBackups()
            ' newer.sav is in the live folder but in no backup, so it shows whether the folder was
            ' emptied.
            File.WriteAllText(Path.Combine(Doom(), "newer.sav"), "")
            ClickRow(form, "ListView1", "Doom")
            ClickRow(form, "ListView2", January)
            Press(form, "ToolStripButton9", Click("Yes"), Click(clearFirst))
            Assert.Equal("january", File.ReadAllText(Path.Combine(Doom(), "game.sav")))
            Assert.Equal(newerFileStays, File.Exists(Path.Combine(Doom(), "newer.sav")))
        End Using
    End Sub

    <Fact>
    Public Sub RestoreWithNoGameOrNoBackupSelectedDoesNothing()
        Using form As Form1 = StartWithBackups()
            ' At start the first game's backups are listed, but no game is selected.
            ClickRow(form, "ListView2", January)
            Press(form, "ToolStripButton9")
            ' A game is selected, and the backup row is selected and then cleared.
            ClickRow(form, "ListView1", "Doom")
            ClickRow(form, "ListView2", January)
            Find(Of ListView)(form, "ListView2").SelectedItems.Clear()
            Press(form, "ToolStripButton9")
            Assert.Empty(Messages)
            Assert.Equal("doom", File.ReadAllText(Path.Combine(Doom(), "game.sav")))
        End Using
    End Sub

    <Fact>
    Public Sub CtrlRAfterCtrlBPutsTheBackupBackWithoutAsking()
        Using form As Form1 = StartWithGames()
            ClickRow(form, "ListView1", "Doom")
            Hotkey(form, "hotkeyID")
            ' The file is changed after the backup, so only a restore can bring "doom" back.
            File.WriteAllText(Path.Combine(Doom(), "game.sav"), "later")
            ' hotkeyID2 restores the backup just made without asking anything, as the empty
            ' Messages shows.
            Hotkey(form, "hotkeyID2")
            Assert.Equal("doom", File.ReadAllText(Path.Combine(Doom(), "game.sav")))
            Assert.Empty(Messages)
        End Using
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheSelectedBackup()
        Using form As Form1 = StartWithBackups()
            ClickRow(form, "ListView1", "Doom")
            ClickRow(form, "ListView2", January)
            Find(Of ListView)(form, "ListView2").SelectedItems.Clear()
            ' With a game selected but no backup row, Delete warns with its own text.
            Press(form, "ToolStripButton6", Click("OK"))
            Assert.Equal({"Please select source first!"}, Messages)
            ClickRow(form, "ListView2", January)
            ' Yes confirms the delete; January's folder is removed and February's is the only row
            ' left.
            Press(form, "ToolStripButton6", Click("Yes"))
            Assert.False(Directory.Exists(Path.Combine(BackupsOf("Doom"), January)))
            Assert.Equal({February}, Rows(form, "ListView2"))
        End Using
    End Sub

    <Fact>
    Public Sub DeleteGameRemovesItsLineAndBackups()
        Using form As Form1 = StartWithBackups()
            ' Delete Game stays enabled when the game's row is cleared; with none selected it does nothing.
            ClickRow(form, "ListView1", "Doom")
            Find(Of ListView)(form, "ListView1").SelectedItems.Clear()
            Press(form, "ToolStripButton7")
            Assert.True(Directory.Exists(BackupsOf("Doom")))
            ClickRow(form, "ListView1", "Doom")
            ' Once confirmed, Doom's line is dropped from data.txt, Quake's line is kept, and
            ' Doom's whole backups folder is deleted.
            Press(form, "ToolStripButton7", Click("Yes"))
            Assert.Equal({"Quake*" & Path.Combine(Saves, "quake")}, File.ReadAllLines(DataFile()))
            Assert.False(Directory.Exists(BackupsOf("Doom")))
            Assert.Equal({"Quake"}, Rows(form, "ListView1"))
        End Using
    End Sub

    <Fact>
    Public Sub HelpShowsTheHelpTextOverTheListsAndHidesIt()
        Using form As Form1 = StartWithGames()
            Dim help As Panel = Find(Of Panel)(form, "Panel2")
            Press(form, "ToolStripButton8")
            Assert.True(help.Visible)
            ' The help panel is placed exactly over the lists' SplitContainer, and its text names
            ' the Ctrl+R hotkey.
            Assert.Equal(Find(Of SplitContainer)(form, "SplitContainer1").Location, help.Location)
            Assert.Contains("Ctrl+R", Find(Of TextBox)(form, "TextBox1").Text)
            Assert.True(CType(ToolButton(form, "ToolStripButton8"), ToolStripButton).Checked)
            Press(form, "ToolStripButton8")
            Assert.False(help.Visible)
            Assert.False(CType(ToolButton(form, "ToolStripButton8"), ToolStripButton).Checked)
        End Using
    End Sub
End Class
