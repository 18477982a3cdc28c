''' <summary>
''' Keeps timestamped copies of game save folders and restores them, driven by toolbar buttons and
''' two global hotkeys. A text file beside the executable lists one game per line as a name and a
''' save path, and that file fills ListView1. Selecting a game sets sourcePath and gameName and
''' points DirListBox1 at that game's folder under backups; the subfolders there fill ListView2,
''' each shown by its last path segment. A backup copies sourcePath into a new folder named from the
''' current time, then reloads the list and reselects the game. A restore copies a chosen backup
''' folder back over the save path. The hotkeys are registered on load under atom ids, released on
''' closing, and routed through WndProc to the same backup and restore steps.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' fsModifiers takes modKeys flags, which can be combined with Or to require several modifiers
    ''' at once.
    ''' </summary>
    Private Declare Function RegisterHotKey Lib "user32.dll" (ByVal hwnd As IntPtr, ByVal id As Integer, ByVal fsModifiers As modKeys, ByVal vk As Keys) As Integer
    Private Declare Function UnregisterHotKey Lib "user32.dll" (ByVal hwnd As IntPtr, ByVal id As Integer) As Integer
    ''' <summary>
    ''' Windows posts this message when a registered hotkey is pressed, and its WParam carries the
    ''' id that was passed to RegisterHotKey.
    ''' </summary>
    Const WM_HOTKEY As Integer = &H312
    ''' <summary>
    ''' Both ids come from GlobalAddAtom in Form1_Load, and the same values later unregister the
    ''' hotkeys and delete the atoms in Form1_FormClosing.
    ''' </summary>
    Dim hotkeyID, hotkeyID2 As Integer
    Private Declare Function GlobalAddAtom Lib "kernel32.dll" Alias "GlobalAddAtomA" (ByVal lpString As String) As Int32
    Private Declare Function GlobalDeleteAtom Lib "kernel32.dll" (ByVal nAtom As Int32) As Int32
    ''' <summary>
    ''' This is the save folder that each backup copies. It stays empty until a game is selected,
    ''' and while it is empty, backups stop with a message.
    ''' </summary>
    Public sourcePath As String
    ''' <summary>
    ''' This name picks the backup folder under backups and the item that is reselected after the
    ''' list reloads.
    ''' </summary>
    Public gameName As String
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        Select Case m.Msg
            Case WM_HOTKEY
                Select Case m.WParam.ToInt32
                    ' Ctrl+R restores the first backup listed in ListView2, not the selected one,
                    ' into the selected game's save path, and it overwrites existing files.
                    Case hotkeyID2
                        If ListView1.Items.Count = 0 Then
                            MsgBox("No Data!", MsgBoxStyle.Information)
                            Exit Select
                        End If
                        If ListView1.SelectedItems.Count = 0 OrElse ListView2.Items.Count = 0 Then
                            Exit Select
                        End If
                        My.Computer.FileSystem.CopyDirectory(DirListBox1.Path + "\" + ListView2.Items(0).Text, ListView1.SelectedItems.Item(0).SubItems(1).Text, True)

                    ' Ctrl+B repeats the steps of ToolStripButton4_Click, so a change to one needs
                    ' the same change in the other.
                    Case hotkeyID
                        Dim newdata As String
                        Dim currentTime As String
                        Dim char1 As Char
                        ' Now is turned into text in the current culture, and ':' and '/' become
                        ' '-' so the text can serve as a folder name; for example, the time part
                        ' 3:04:05 becomes 3-04-05.
                        currentTime = Now
                        For Index As Integer = 1 To Len(currentTime)
                            char1 = Mid(currentTime, Index, 1)
                            If Mid(currentTime, Index, 1) = ":" Then
                                char1 = "-"
                            End If
                            If Mid(currentTime, Index, 1) = "/" Then
                                char1 = "-"
                            End If
                            newdata = newdata + char1
                        Next
                        On Error Resume Next
                        If sourcePath = "" Then
                            MsgBox("Please select source first.", MsgBoxStyle.Information)
                            Exit Select
                        End If
                        ' The target is backups\gameName\timestamp, and the True argument
                        ' overwrites files if a folder with the same timestamp already exists.
                        FileIO.FileSystem.CopyDirectory(sourcePath, Application.StartupPath & "\backups\" & gameName & "\" & newdata, True)
                        DirListBox1.Refresh()
                        Me.ListView1.Items.Clear()
                        FileOpen(1, Application.StartupPath & "\data.txt", OpenMode.Input)
                        While Not EOF(1)
                            Dim data As String = LineInput(1)
                            ' Each line holds name*path: the item text is the name, and
                            ' SubItems(1) is the save folder that restore and backup read.
                            Dim DataString() = Split(data, "*")
                            ListView1.Items.Add(DataString(0)).SubItems.Add(DataString(1))
                        End While
                        FileClose(1)
                        ' Reloading the list drops its selection, so the game just backed up is selected again.
                        ListView1.FindItemWithText(gameName).Selected = True
                        DirListBox1.Path = Application.StartupPath & "\backups\" & ListView1.SelectedItems.Item(0).Text & "\"
                        Me.ListView2.Items.Clear()
                        For Index As Long = 0 To DirListBox1.DirListCount - 1
                            ListView2.Items.Add(getDirName(DirListBox1.DirList(Index)))
                        Next Index

                End Select

        End Select

        On Error Resume Next
        MyBase.WndProc(m)

    End Sub
    Private Sub ListView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.Click, ListView1.SelectedIndexChanged
        On Error Resume Next
        ' The save path of the game clicked or chosen with the arrow keys feeds the backup source.
        ' DirListBox1 then points at that game's backup folder, which restore and delete read later.
        sourcePath = ListView1.SelectedItems.Item(0).SubItems(1).Text
        DirListBox1.Path = Application.StartupPath & "\backups\" & ListView1.SelectedItems.Item(0).Text & "\"
        Me.ListView2.Items.Clear()
        For Index As Long = 0 To DirListBox1.DirListCount - 1
            ListView2.Items.Add(getDirName(DirListBox1.DirList(Index)))
        Next Index
    End Sub
    ''' <summary>
    ''' The function returns the text after the last backslash by scanning from the end: -Index runs
    ''' from Len(Path) downward. For example, "C:\saves\run1" has 13 characters, and the scan finds
    ''' a backslash at position 9, so the result is Mid(Path, 10), which is "run1".
    ''' </summary>
    Function getDirName(ByVal Path As String) As String
        On Error Resume Next
        Dim x As Char
        For Index As Integer = -Len(Path) To 5
            x = Mid(Path, -Index, 1)
            If x = "\" Then
                getDirName = Mid(Path, -Index + 1)
                Exit Function
            End If
        Next
        ' If the path has no backslash, the loop never exits early and the result is 0 converted
        ' to text.
        getDirName = 0
    End Function

    ''' <summary>
    ''' A new game selection disables restore and delete-backup until a backup is picked in
    ''' ListView2, and it enables deleting the game.
    ''' </summary>
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        On Error Resume Next
        gameName = ListView1.SelectedItems.Item(0).Text
        ToolStripButton6.Enabled = False
        ToolStripButton9.Enabled = False
        ToolStripButton7.Enabled = True
    End Sub

    ''' <summary>
    ''' The atom values double as hotkey ids, so each one is unregistered and then freed.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        UnregisterHotKey(Me.Handle, hotkeyID)
        UnregisterHotKey(Me.Handle, hotkeyID2)
        GlobalDeleteAtom(hotkeyID)
        GlobalDeleteAtom(hotkeyID2)
        ' With no games left, the data file is removed, so the next start shows the first-run
        ' message.
        If ListView1.Items.Count = 0 Then
            System.IO.File.Delete(Application.StartupPath & "\data.txt")
        End If
    End Sub

    ''' <summary>
    ''' The values are the Win32 MOD_ALT, MOD_CONTROL, MOD_SHIFT and MOD_WIN flags.
    ''' </summary>
    Private Enum modKeys As Integer
        ALT = 1
        CONTROL = 2
        SHIFT = 4
        WIN = 8
    End Enum

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Atoms give each hotkey a distinct id, which WndProc compares against WParam.
        hotkeyID = GlobalAddAtom("CONTROL+B")
        hotkeyID2 = GlobalAddAtom("CONTROL+R")
        RegisterHotKey(Me.Handle, hotkeyID, modKeys.CONTROL, Keys.B)
        RegisterHotKey(Me.Handle, hotkeyID2, modKeys.CONTROL, Keys.R)
        ' The reload handler fills ListView1 from the data file; if no game was loaded, the rest
        ' is skipped.
        ToolStripButton3_Click(sender, e)
        If ListView1.Items.Count = 0 Then Exit Sub
        Me.ListView2.Items.Clear()
        ' This shows the first game's backups without selecting that game, so sourcePath stays
        ' empty until the user picks one.
        DirListBox1.Path = Application.StartupPath & "\backups\" & ListView1.Items.Item(0).Text & "\"
        Me.ListView2.Items.Clear()
        For Index As Long = 0 To DirListBox1.DirListCount - 1
            ListView2.Items.Add(getDirName(DirListBox1.DirList(Index)))
        Next Index
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        ' Reloading drops the selection, so deleting a game stays disabled until a game is
        ' selected again.
        ToolStripButton7.Enabled = False
        If FileIO.FileSystem.FileExists(Application.StartupPath & "\data.txt") = False Then
            MsgBox("No Data! You are starting first!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Me.ListView1.Items.Clear()
        Me.ListView2.Items.Clear()
        ' Every reader and writer in this class uses file number 1 and closes it before another
        ' open.
        FileOpen(1, Application.StartupPath & "\data.txt", OpenMode.Input)
        While Not EOF(1)
            Dim data As String = LineInput(1)
            Dim DataString() = Split(data, "*")
            ListView1.Items.Add(DataString(0)).SubItems.Add(DataString(1))
        End While
        FileClose(1)
        On Error Resume Next
        DirListBox1.Path = Application.StartupPath & "\backups\" & ListView1.Items.Item(0).Text & "\"
        DirListBox1.Refresh()
        For Index As Long = 0 To DirListBox1.DirListCount - 1
            ListView2.Items.Add(getDirName(DirListBox1.DirList(Index)))
        Next Index
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' The dialog is modal, so the reload below runs after it closes and picks up any change
        ' made to the data file.
        Form2.ShowDialog()
        ToolStripButton3_Click(sender, e)
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        Dim newdata As String
        Dim currentTime As String
        Dim char1 As Char

        currentTime = Now
        For Index As Integer = 1 To Len(currentTime)
            char1 = Mid(currentTime, Index, 1)
            If Mid(currentTime, Index, 1) = ":" Then
                char1 = "-"
            End If
            If Mid(currentTime, Index, 1) = "/" Then
                char1 = "-"
            End If
            newdata = newdata + char1
        Next
        On Error Resume Next
        If sourcePath = "" Then
            MsgBox("Please select source first.", MsgBoxStyle.Information)
            Exit Sub
        End If
        FileIO.FileSystem.CopyDirectory(sourcePath, Application.StartupPath & "\backups\" & gameName & "\" & newdata, True)
        DirListBox1.Refresh()
        Me.ListView1.Items.Clear()
        FileOpen(1, Application.StartupPath & "\data.txt", OpenMode.Input)
        While Not EOF(1)
            Dim data As String = LineInput(1)
            Dim DataString() = Split(data, "*")
            ListView1.Items.Add(DataString(0)).SubItems.Add(DataString(1))
        End While
        FileClose(1)
        ' Reloading the list drops its selection, so the game just backed up is selected again.
        ListView1.FindItemWithText(gameName).Selected = True
        DirListBox1.Path = Application.StartupPath & "\backups\" & ListView1.SelectedItems.Item(0).Text & "\"
        Me.ListView2.Items.Clear()
        For Index As Long = 0 To DirListBox1.DirListCount - 1
            ListView2.Items.Add(getDirName(DirListBox1.DirList(Index)))
        Next Index

    End Sub

    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click
        If ListView1.Items.Count = 0 Then
            MsgBox("No Data!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If ListView1.SelectedItems.Count = 0 OrElse ListView2.SelectedItems.Count = 0 Then Exit Sub
        ' Both answers must be Yes to clear the folder first; answering Yes and then No restores
        ' over the existing files.
        If MsgBox("Do you want to replace existing data " & Me.ListView2.SelectedItems.Item(0).Text & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) = MsgBoxResult.Yes Then
            If MsgBox("Clear all file(s) & folder(s) before restoring?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) = MsgBoxResult.Yes Then
                ' Deleting the save folder and then copying recreates it with only the backup's
                ' contents.
                My.Computer.FileSystem.DeleteDirectory(Me.ListView1.SelectedItems.Item(0).SubItems(1).Text, FileIO.DeleteDirectoryOption.DeleteAllContents)
                My.Computer.FileSystem.CopyDirectory(DirListBox1.Path + "\" + ListView2.SelectedItems.Item(0).Text, ListView1.SelectedItems.Item(0).SubItems(1).Text, True)
            Else : My.Computer.FileSystem.CopyDirectory(DirListBox1.Path + "\" + ListView2.SelectedItems.Item(0).Text, ListView1.SelectedItems.Item(0).SubItems(1).Text, True)
            End If
        End If
    End Sub

    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        If Panel2.Visible = False Then
            ' While shown, Panel2 sits at the split container's position, and the button's checked
            ' state follows its visibility.
            Panel2.Location = SplitContainer1.Location
            Panel2.Visible = True
            ToolStripButton8.Checked = True
        Else
            Panel2.Visible = False
            ToolStripButton8.Checked = False
        End If

    End Sub


    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        If Me.ListView2.SelectedItems.Count = 0 Then
            MsgBox("Please select source first!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If MsgBox("Do you want to delete the existing backup " & Me.ListView2.SelectedItems.Item(0).Text & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) = MsgBoxResult.Yes Then
            ' DirListBox1.Path is the selected game's backup folder, so this removes one
            ' timestamped backup and all its contents.
            Microsoft.VisualBasic.FileIO.FileSystem.DeleteDirectory(Me.DirListBox1.Path & "\" & Me.ListView2.SelectedItems.Item(0).Text & "\", Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
            ListView2.SelectedItems.Item(0).Remove()
        End If
    End Sub

    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        If ListView1.SelectedItems.Count = 0 Then Exit Sub
        On Error Resume Next
        If MsgBox("Do you want to delete the data of " & Me.ListView1.SelectedItems.Item(0).Text & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            ' The data file is deleted and rebuilt from the remaining items, so Append below
            ' writes into a fresh file.
            IO.File.Delete(Application.StartupPath & "\data.txt")
            ' This removes every backup of the selected game along with its entry.
            Microsoft.VisualBasic.FileIO.FileSystem.DeleteDirectory(Me.DirListBox1.Path, Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
            ' The item is removed before the file is rewritten, which leaves it out of the rebuilt
            ' list.
            ListView1.Items(ListView1.SelectedItems.Item(0).Index).Remove()
            FileOpen(1, Application.StartupPath & "\data.txt", OpenMode.Append)
            For Index As Integer = 0 To ListView1.Items.Count - 1
                PrintLine(1, ListView1.Items.Item(Index).Text & "*" & ListView1.Items.Item(Index).SubItems(1).Text)
            Next Index
            FileClose(1)
            ToolStripButton3_Click(sender, e)
        End If
    End Sub


    Private Sub ListView2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView2.SelectedIndexChanged
        ' Restore and delete-backup are enabled whenever ListView2 has items, even with nothing
        ' selected, and both handlers check the selection themselves.
        If ListView2.Items.Count = 0 Then
            ToolStripButton6.Enabled = False
            ToolStripButton9.Enabled = False
        End If
        If ListView2.Items.Count > 0 Then
            ToolStripButton6.Enabled = True
            ToolStripButton9.Enabled = True
        End If
    End Sub
End Class
