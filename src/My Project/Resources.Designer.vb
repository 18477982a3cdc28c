Namespace My.Resources

    'A strongly-typed resource module for looking up the toolbar images in Resources.resx.
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("SaveGame_Backup_Manager.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Private Function GetBitmap(ByVal name As String) As System.Drawing.Bitmap
            Return CType(ResourceManager.GetObject(name), System.Drawing.Bitmap)
        End Function

        Friend ReadOnly Property Game1() As System.Drawing.Bitmap
            Get
                Return GetBitmap("Game1")
            End Get
        End Property

        Friend ReadOnly Property detete_game10() As System.Drawing.Bitmap
            Get
                Return GetBitmap("detete_game10")
            End Get
        End Property

        Friend ReadOnly Property Refresh() As System.Drawing.Bitmap
            Get
                Return GetBitmap("Refresh")
            End Get
        End Property

        Friend ReadOnly Property backup() As System.Drawing.Bitmap
            Get
                Return GetBitmap("backup")
            End Get
        End Property

        Friend ReadOnly Property delete1() As System.Drawing.Bitmap
            Get
                Return GetBitmap("delete1")
            End Get
        End Property

        Friend ReadOnly Property backup1() As System.Drawing.Bitmap
            Get
                Return GetBitmap("backup1")
            End Get
        End Property

        Friend ReadOnly Property help1() As System.Drawing.Bitmap
            Get
                Return GetBitmap("help1")
            End Get
        End Property
    End Module
End Namespace
