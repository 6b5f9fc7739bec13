Namespace My.Resources
    ''' <summary>
    ''' The program's own images, each a blank placeholder from Resources\blank.png.
    ''' </summary>
    <HideModuleName()>
    Friend Module Resources
        ''' <summary>
        ''' Made once for the module and looked up by name on each property read; the base name must
        ''' match the embedded resources' name in this assembly.
        ''' </summary>
        Private ReadOnly ResourceMan As New System.Resources.ResourceManager("ReturnManagement.Resources", GetType(Resources).Assembly)

        Friend ReadOnly Property Searching() As Bitmap
            Get
                ' GetObject gives Nothing for a name it does not find, and CType passes Nothing
                ' through as a null Bitmap.
                Return CType(ResourceMan.GetObject("Searching"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ExpandLeft() As Bitmap
            Get
                Return CType(ResourceMan.GetObject("ExpandLeft"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ExpandRight() As Bitmap
            Get
                Return CType(ResourceMan.GetObject("ExpandRight"), Bitmap)
            End Get
        End Property
    End Module
End Namespace
