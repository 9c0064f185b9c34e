Namespace My.Resources

    '''<summary>
    '''  The program's art: tray icons and the dog picture of the lock screen.
    '''</summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("FennoVan.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Watchdog3() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("Watchdog3"), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property Watchdog3_Locked() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("Watchdog3_Locked"), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property Dog() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Dog"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
