' Serves two embedded PNG images as bitmaps; each read of a property loads a new Bitmap from the
' assembly's manifest resource of that name.
Namespace My.Resources

    ''' <summary>The images embedded from Resources\ (see CodeBase.vbproj).</summary>
    Friend Module Resources

        Friend ReadOnly Property chevrondown As Bitmap
            Get
                Return Embedded("chevrondown.png")
            End Get
        End Property

        Friend ReadOnly Property chevronup As Bitmap
            Get
                Return Embedded("chevronup.png")
            End Get
        End Property

        Private Function Embedded(ByVal Name As String) As Bitmap
            ' The name must match a manifest resource name exactly, case included.
            Return New Bitmap(GetType(Resources).Assembly.GetManifestResourceStream(Name))
        End Function

    End Module

End Namespace
