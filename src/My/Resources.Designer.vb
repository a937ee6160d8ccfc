Namespace My.Resources

    '''<summary>
    '''  The program's resources: the serials it accepts, the default button list and the Mode
    '''  menu mark.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Sound_Launcher___Lite.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  The mark put on the Mode menu item in use.
        '''</summary>
        Friend ReadOnly Property OK() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("OK"), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  The serials the program accepts, searched for the last 32 characters of valappSL.cfg.
        '''</summary>
        Friend ReadOnly Property regapp() As String
            Get
                Return ResourceManager.GetString("regapp")
            End Get
        End Property

        '''<summary>
        '''  The default Config_Sound_Launcher_Lite.cfg: one line per button, 1 to 50.
        '''</summary>
        Friend ReadOnly Property SongListbak() As String
            Get
                Return ResourceManager.GetString("SongListbak")
            End Get
        End Property
    End Module
End Namespace
