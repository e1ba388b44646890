' The project's own resources (Resources.resx): Duyet and Thoat are blank placeholder images.
Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Duyet() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Duyet"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Thoat() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Thoat"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
