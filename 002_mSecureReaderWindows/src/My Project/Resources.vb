' The program's images: blank placeholders of a fitting size where no art ships with the program.
Namespace My.Resources

    ''' <summary>
    ''' Each property is set once, when the module is first used, and returns the same Bitmap on
    ''' every read. A caller that disposes it leaves a disposed image for every later reader.
    ''' </summary>
    Friend Module Resources
        ''' <summary>
        ''' Every image is a new Bitmap of 32 by 32 pixels with the default pixel format, and they
        ''' are visible only inside this assembly.
        ''' </summary>
        Friend ReadOnly Property folder As New Bitmap(32, 32)
        Friend ReadOnly Property window_close As New Bitmap(32, 32)
        Friend ReadOnly Property briefcase As New Bitmap(32, 32)
        Friend ReadOnly Property user_glasses As New Bitmap(32, 32)
        Friend ReadOnly Property window_sidebar As New Bitmap(32, 32)
        Friend ReadOnly Property laptop As New Bitmap(32, 32)
        Friend ReadOnly Property contract As New Bitmap(32, 32)
        Friend ReadOnly Property window_gear As New Bitmap(32, 32)
        Friend ReadOnly Property teacher As New Bitmap(32, 32)
        Friend ReadOnly Property folder_document2 As New Bitmap(32, 32)
        Friend ReadOnly Property workstation_network As New Bitmap(32, 32)
        Friend ReadOnly Property toolbox As New Bitmap(32, 32)
        Friend ReadOnly Property text_field As New Bitmap(32, 32)
        Friend ReadOnly Property information As New Bitmap(32, 32)
        Friend ReadOnly Property rfq As New Bitmap(32, 32)
        Friend ReadOnly Property cloud_refresh As New Bitmap(32, 32)
        Friend ReadOnly Property list_style_numbered As New Bitmap(32, 32)
        Friend ReadOnly Property documentUpdate As New Bitmap(32, 32)
        Friend ReadOnly Property LANLENOR_Reader_rot As New Bitmap(32, 32)
        Friend ReadOnly Property Reader_Suchen As New Bitmap(32, 32)
        Friend ReadOnly Property Reader_Seite_drehen_links As New Bitmap(32, 32)
        Friend ReadOnly Property Reader_Seite_drehen_rechts As New Bitmap(32, 32)
        Friend ReadOnly Property Reader_Lupe_minus As New Bitmap(32, 32)
        Friend ReadOnly Property Reader_Lupe_plus As New Bitmap(32, 32)
        Friend ReadOnly Property Reader_Kopieren As New Bitmap(32, 32)
        Friend ReadOnly Property Reader_Drucker As New Bitmap(32, 32)
    End Module

End Namespace
