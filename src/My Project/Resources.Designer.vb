Namespace My.Resources

    ''' <summary>
    ''' The art in My Project/Resources, read from the embedded QuickRS.Resources.
    ''' </summary>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("QuickRS.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property iconQuickRS() As Global.System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("iconQuickRS"), Global.System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property QuickRS() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("QuickRS"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
