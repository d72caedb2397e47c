Namespace My.Resources

    ''' <summary>
    ''' The images of Resources.resx: the buttons plain, under the pointer (Select) and pressed (Enter),
    ''' and the background of the pop-up windows.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("Teldalor.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Button_OK() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_OK"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_OK_Select() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_OK_Select"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_OK_Enter() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_OK_Enter"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_Cancel() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_Cancel"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_Cancel_Select() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_Cancel_Select"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_Cancel_Enter() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_Cancel_Enter"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_Save() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_Save"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_Save_Select() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_Save_Select"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_Save_Enter() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_Save_Enter"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pop_window() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("pop_window"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
