' The program's images: blank placeholders of a fitting size where no art ships with the program.
Namespace My.Resources

    Friend Module Resources
        Private Function Placeholder(size As Integer) As Bitmap
            Return New Bitmap(size, size)
        End Function
        Friend ReadOnly Property folder As Bitmap
            Get
                Return Placeholder(32)
            End Get
        End Property
        Friend ReadOnly Property window_close As Bitmap
            Get
                Return Placeholder(32)
            End Get
        End Property
        Friend ReadOnly Property briefcase As Bitmap
            Get
                Return Placeholder(32)
            End Get
        End Property
        Friend ReadOnly Property user_glasses As Bitmap
            Get
                Return Placeholder(32)
            End Get
        End Property
        Friend ReadOnly Property window_sidebar As Bitmap
            Get
                Return Placeholder(32)
            End Get
        End Property
        Friend ReadOnly Property laptop As Bitmap
            Get
                Return Placeholder(32)
            End Get
        End Property
        Friend ReadOnly Property contract As Bitmap
            Get
                Return Placeholder(32)
            End Get
        End Property
        Friend ReadOnly Property window_gear As Bitmap
            Get
                Return Placeholder(32)
            End Get
        End Property
        Friend ReadOnly Property teacher As Bitmap
            Get
                Return Placeholder(32)
            End Get
        End Property
        Friend ReadOnly Property folder_document2 As Bitmap
            Get
                Return Placeholder(32)
            End Get
        End Property
        Friend ReadOnly Property workstation_network As Bitmap
            Get
                Return Placeholder(32)
            End Get
        End Property
        Friend ReadOnly Property toolbox As Bitmap
            Get
                Return Placeholder(32)
            End Get
        End Property
        Friend ReadOnly Property text_field As Bitmap
            Get
                Return Placeholder(32)
            End Get
        End Property
        Friend ReadOnly Property information As Bitmap
            Get
                Return Placeholder(32)
            End Get
        End Property
        Friend ReadOnly Property rfq As Bitmap
            Get
                Return Placeholder(32)
            End Get
        End Property
        Friend ReadOnly Property cloud_refresh As Bitmap
            Get
                Return Placeholder(32)
            End Get
        End Property
        Friend ReadOnly Property list_style_numbered As Bitmap
            Get
                Return Placeholder(32)
            End Get
        End Property
        Friend ReadOnly Property documentUpdate As Bitmap
            Get
                Return Placeholder(32)
            End Get
        End Property
        Friend ReadOnly Property LANLENOR_Reader_rot As Bitmap
            Get
                Return Placeholder(32)
            End Get
        End Property
        Friend ReadOnly Property Reader_Suchen As Bitmap
            Get
                Return Placeholder(32)
            End Get
        End Property
        Friend ReadOnly Property Reader_Seite_drehen_links As Bitmap
            Get
                Return Placeholder(32)
            End Get
        End Property
        Friend ReadOnly Property Reader_Seite_drehen_rechts As Bitmap
            Get
                Return Placeholder(32)
            End Get
        End Property
        Friend ReadOnly Property Reader_Lupe_minus As Bitmap
            Get
                Return Placeholder(32)
            End Get
        End Property
        Friend ReadOnly Property Reader_Lupe_plus As Bitmap
            Get
                Return Placeholder(32)
            End Get
        End Property
        Friend ReadOnly Property Reader_Kopieren As Bitmap
            Get
                Return Placeholder(32)
            End Get
        End Property
        Friend ReadOnly Property Reader_Drucker As Bitmap
            Get
                Return Placeholder(32)
            End Get
        End Property
    End Module

End Namespace
