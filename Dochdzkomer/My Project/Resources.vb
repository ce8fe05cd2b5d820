Namespace My.Resources

    ''' <summary>The program's own resources: the toolbar background is a blank placeholder image.</summary>
    Friend Module Resources

        Friend ReadOnly Property skuska() As System.Drawing.Bitmap
            Get
                Return New System.Drawing.Bitmap(1, 1)
            End Get
        End Property

    End Module

End Namespace
