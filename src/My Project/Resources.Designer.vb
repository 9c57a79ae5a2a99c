Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("pelvoZo.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property thumbtack_00() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("thumbtack_00", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property thumbtack_01() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("thumbtack_01", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property FontSet_00() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("FontSet_00", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property FontSet_01() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("FontSet_01", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property titleSet_00() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("titleSet_00", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property titleSet_01() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("titleSet_01", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property fold_00() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("fold_00", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property fold_01() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("fold_01", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Plus_00() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Plus_00", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property x_00() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("x_00", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property eye_see() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("eye_see", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property eye_hide() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("eye_hide", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
