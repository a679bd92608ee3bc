Namespace My.Resources

    ' The patlite icons, file references in Resources.resx to src/Resources/*.ico.
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("IconLight.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property patlite_black_off_1616() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("patlite_black_off_1616"), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property patlite_black_on_1616() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("patlite_black_on_1616"), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property patlite_blue_off_1616() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("patlite_blue_off_1616"), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property patlite_blue_on_1616() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("patlite_blue_on_1616"), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property patlite_green_off_1616() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("patlite_green_off_1616"), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property patlite_green_on_1616() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("patlite_green_on_1616"), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property patlite_purple_off_1616() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("patlite_purple_off_1616"), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property patlite_purple_on_1616() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("patlite_purple_on_1616"), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property patlite_red_off_1616() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("patlite_red_off_1616"), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property patlite_red_on_1616() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("patlite_red_on_1616"), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property patlite_yellow_off_1616() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("patlite_yellow_off_1616"), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property patlite_yellow_on_1616() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("patlite_yellow_on_1616"), System.Drawing.Icon)
            End Get
        End Property
    End Module

End Namespace
