Namespace My.Resources

    ''' <summary>
    ''' The project's resources (My Project\Resources.resx), in the style of the generated class.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("IntraSell_Versand.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Abstract_Background() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Abstract_Background"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
