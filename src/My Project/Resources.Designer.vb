Namespace My.Resources

    ''' <summary>
    ''' The images in My Project/Resources.resx.
    ''' </summary>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("DiscloViewer.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property arrow_carrot_left() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arrow_carrot_left"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_carrot_right() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arrow_carrot_right"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 更新マークのアイコン素材_1__3_() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("更新マークのアイコン素材_1__3_"), Global.System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
