Namespace My.Resources

    'Strongly typed access to the project's resources (My Project\Resources.resx).
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("SOLVENO.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property p_loop() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("p_loop"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
