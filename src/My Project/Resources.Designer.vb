Namespace My.Resources

    ''' <summary>
    ''' The toolbar images in Resources.resx.
    ''' </summary>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("RadioBRIVONOR.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property AddToCollection_16x() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("AddToCollection_16x"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ASX_Download_blue_16x() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("ASX_Download_blue_16x"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ASX_Upload_blue_16x() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("ASX_Upload_blue_16x"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property DeleteListItem_16x() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("DeleteListItem_16x"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SelectAllItems_16x() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("SelectAllItems_16x"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SelectNoItems_16x() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("SelectNoItems_16x"), Bitmap)
            End Get
        End Property

    End Module

End Namespace
