Namespace My.Resources

    ' Strongly typed access to the resources of My Project/Resources.resx.
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("fx_pet.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property letras_logo_nuevo340() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("letras_logo_nuevo340"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
