Namespace My.Resources

    ''' <summary>
    ''' The add-in's images, kept in My\Resources.resx.
    ''' </summary>
    <HideModuleName()>
    Friend Module Resources

        Private ReadOnly manager As New Global.System.Resources.ResourceManager("Tornetro.ExcelTools.Resources", GetType(Resources).Assembly)

        Friend ReadOnly Property Coming As Bitmap
            Get
                Return CType(manager.GetObject("Coming"), Bitmap)
            End Get
        End Property

    End Module

End Namespace
