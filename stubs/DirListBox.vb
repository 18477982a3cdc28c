' Stand-in for Microsoft.VisualBasic.Compatibility.VB6.DirListBox from the VB6 compatibility
' library, which is not to be had here. It holds only what Form1 calls: a hidden ListBox that lists
' the subfolders of Path.
Namespace Global.Microsoft.VisualBasic.Compatibility.VB6
    Public Class DirListBox
        Inherits System.Windows.Forms.ListBox

        Private dirPath As String = ""

        ' The folder whose subfolders are listed, read back without a trailing backslash.
        Public Property Path() As String
            Get
                Return dirPath
            End Get
            Set(ByVal value As String)
                dirPath = value.TrimEnd("\"c, "/"c)
                Refresh()
            End Set
        End Property

        Public ReadOnly Property DirListCount() As Integer
            Get
                Return Items.Count
            End Get
        End Property

        ' The full path of the index-th subfolder, as Path & "\" & its name.
        Public ReadOnly Property DirList(ByVal index As Integer) As String
            Get
                Return CStr(Items(index))
            End Get
        End Property

        ' Reads the folder again; a folder that does not exist lists nothing.
        Public Overrides Sub Refresh()
            Items.Clear()
            If dirPath <> "" AndAlso IO.Directory.Exists(dirPath) Then
                Dim names As New List(Of String)
                For Each folder As String In IO.Directory.GetDirectories(dirPath)
                    names.Add(dirPath & "\" & IO.Path.GetFileName(folder))
                Next
                names.Sort(StringComparer.OrdinalIgnoreCase)
                Items.AddRange(names.ToArray())
            End If
            MyBase.Refresh()
        End Sub
    End Class
End Namespace
