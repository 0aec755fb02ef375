Namespace My.Resources

    ''' <summary>
    ''' Strongly typed access to the project's resources in My Project/Resources.resx.
    ''' </summary>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("WindowsApplication1.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Logo_Valrerix_Crema() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Logo_Valrerix_Crema"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
