Public Class Form2

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If TextBox1.Text = "" Or TextBox2.Text = "" Then
            MsgBox("Please enter the game name and its save files folder.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Each game is one "name*savepath" line of data.txt, which Form1 reads back.
        FileOpen(1, Application.StartupPath & "\data.txt", OpenMode.Append)
        PrintLine(1, TextBox1.Text & "*" & TextBox2.Text)
        FileClose(1)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Form2_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The dialog is hidden, not disposed, when it closes, so it is emptied for the next game.
        TextBox1.Clear()
        TextBox2.Clear()
    End Sub
End Class
