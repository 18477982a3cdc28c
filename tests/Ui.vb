' Drives Form1 as a user does: the form shown, games and backups clicked, toolbar buttons pressed,
' hotkey messages delivered, and each modal dialog answered by clicking its buttons.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Each test starts and ends with no data.txt and no backups beside the program.
Public MustInherit Class FormTest
    Implements IDisposable

    Protected ReadOnly Saves As String = Clean()

    ' data.txt lists Doom and Quake, whose save folders hold game.sav ("doom", "quake").
    Protected Function StartWithGames() As Form1
        File.WriteAllLines(DataFile(), {"Doom*" & MakeSaveFolder(Path.Combine(Saves, "doom"), "doom"), "Quake*" & MakeSaveFolder(Path.Combine(Saves, "quake"), "quake")})
        Return Start()
    End Function

    Protected Const January As String = "01-01-2026 10-00-00"
    Protected Const February As String = "02-01-2026 10-00-00"

    ' As StartWithGames, with two backups of Doom whose game.sav hold "january" and "february".
    Protected Function StartWithBackups() As Form1
        MakeSaveFolder(Path.Combine(BackupsOf("Doom"), January), "january")
        MakeSaveFolder(Path.Combine(BackupsOf("Doom"), February), "february")
        Return StartWithGames()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Clean()
    End Sub
End Class

Public Module Ui
    Private Const Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    ' The text of each MsgBox answered since the last Clean, in order.
    Public ReadOnly Messages As New List(Of String)

    Public Function DataFile() As String
        Return Path.Combine(Application.StartupPath, "data.txt")
    End Function

    Public Function BackupsOf(ByVal game As String) As String
        Return Path.Combine(Application.StartupPath, "backups", game)
    End Function

    ' Removes data.txt and the backups beside the program; returns an empty folder for save folders.
    Public Function Clean() As String
        Messages.Clear()
        File.Delete(DataFile())
        If Directory.Exists(BackupsOf("")) Then Directory.Delete(BackupsOf(""), True)
        Dim saves As String = Path.Combine(Path.GetTempPath(), "savegame-tests")
        If Directory.Exists(saves) Then Directory.Delete(saves, True)
        Directory.CreateDirectory(saves)
        Return saves
    End Function

    ' A folder holding game.sav with the given text, and slot/1.sav.
    Public Function MakeSaveFolder(ByVal folder As String, ByVal text As String) As String
        Directory.CreateDirectory(Path.Combine(folder, "slot"))
        File.WriteAllText(Path.Combine(folder, "game.sav"), text)
        File.WriteAllText(Path.Combine(folder, "slot", "1.sav"), "slot")
        Return folder
    End Function

    ' Shows a new Form1, so that Form1_Load runs, answering its dialogs with steps.
    Public Function Start(ByVal ParamArray steps() As Action(Of Form)) As Form1
        Dim form As New Form1()
        Answer(Sub() form.Show(), steps)
        Return form
    End Function

    Public Function Find(Of T As Control)(ByVal parent As Control, ByVal name As String) As T
        Return CType(parent.Controls.Find(name, True)(0), T)
    End Function

    Public Function Rows(ByVal form As Form1, ByVal list As String) As String()
        Return Find(Of ListView)(form, list).Items.Cast(Of ListViewItem).Select(Function(item) item.Text).ToArray()
    End Function

    Public Function ToolButton(ByVal form As Form1, ByVal name As String) As ToolStripItem
        Return Find(Of ToolStrip)(form, "ToolStrip1").Items(name)
    End Function

    Public Sub Press(ByVal form As Form1, ByVal button As String, ByVal ParamArray steps() As Action(Of Form))
        Answer(Sub() ToolButton(form, button).PerformClick(), steps)
    End Sub

    ' Selects the row as a mouse click does, then raises the list's Click.
    Public Sub ClickRow(ByVal form As Form1, ByVal list As String, ByVal text As String)
        Dim view As ListView = Find(Of ListView)(form, list)
        view.Items.Cast(Of ListViewItem).First(Function(item) item.Text = text).Selected = True
        GetType(Control).GetMethod("OnClick", Hidden).Invoke(view, {EventArgs.Empty})
    End Sub

    ' Presses the Down arrow key in the list (WM_KEYDOWN), which selects the next row and raises no Click.
    Public Sub ArrowDown(ByVal form As Form1, ByVal list As String)
        Dim view As ListView = Find(Of ListView)(form, list)
        Dim message As Message = Message.Create(view.Handle, &H100, New IntPtr(Keys.Down), IntPtr.Zero)
        view.PreProcessMessage(message)
    End Sub

    ' Delivers WM_HOTKEY with the id that Form1_Load registered under the field hotkeyField, as Windows would.
    Public Sub Hotkey(ByVal form As Form1, ByVal hotkeyField As String, ByVal ParamArray steps() As Action(Of Form))
        Dim id As Integer = GetType(Form1).GetField(hotkeyField, Hidden).GetValue(form)
        Dim message As Message = Message.Create(form.Handle, &H312, New IntPtr(id), IntPtr.Zero)
        Answer(Sub() GetType(Form1).GetMethod("WndProc", Hidden).Invoke(form, New Object() {message}), steps)
    End Sub

    ' A step that clicks the dialog's button with this text.
    Public Function Click(ByVal text As String) As Action(Of Form)
        Return Sub(dialog) dialog.Controls.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = text).PerformClick()
    End Function

    ' A step that fills the Add New Game dialog and clicks OK.
    Public Function AddGame(ByVal name As String, ByVal folder As String) As Action(Of Form)
        Return Sub(dialog)
                   Find(Of TextBox)(dialog, "TextBox1").Text = name
                   Find(Of TextBox)(dialog, "TextBox2").Text = folder
                   Click("OK")(dialog)
               End Sub
    End Function

    ' Runs action while a timer answers each modal dialog it opens with the next step. A step is
    ' posted to the dialog rather than run in the timer's tick, so that a dialog it opens is answered
    ' too. A dialog beyond the steps is recorded and closed, so that the test fails instead of hanging.
    Public Sub Answer(ByVal action As Action, ByVal ParamArray steps() As Action(Of Form))
        Pending = New Queue(Of Action(Of Form))(steps)
        Posted = False
        Using timer As New Timer() With {.Interval = 50}
            AddHandler timer.Tick, AddressOf AnswerDialog
            timer.Start()
            action()
        End Using
        Assert.Empty(Pending)
    End Sub

    Private Pending As Queue(Of Action(Of Form))
    Private Posted As Boolean

    Private Sub AnswerDialog(ByVal sender As Object, ByVal e As EventArgs)
        Dim dialog As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
        If dialog Is Nothing OrElse Posted Then Exit Sub
        Dim text As FieldInfo = dialog.GetType().GetField("msgbox_text", Hidden)
        If text IsNot Nothing Then Messages.Add(text.GetValue(dialog))
        Dim answer As Action(Of Form) = If(Pending.Count = 0, Sub(f) f.Close(), Pending.Dequeue())
        Posted = True
        dialog.BeginInvoke(New Action(Sub()
                                          Posted = False
                                          answer(dialog)
                                      End Sub))
    End Sub
End Module
