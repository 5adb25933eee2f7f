Namespace My.Resources

    ''' <summary>
    ''' The project's resources. 座標平面3 is a blank placeholder for the missing art of the
    ''' coordinate plane: an 810x610 image of one opaque grey, embedded from Resources/座標平面3.png.
    ''' </summary>
    Friend Module Resources

        Friend ReadOnly Property 座標平面3() As System.Drawing.Bitmap
            Get
                Return New System.Drawing.Bitmap(GetType(Resources).Assembly.GetManifestResourceStream("座標平面3.png"))
            End Get
        End Property
    End Module
End Namespace
