''' <summary>
''' The designers' images. Their pictures are not in this repository: each is a blank placeholder.
''' </summary>
Friend Module ImageResources

    ''' <summary>
    ''' Each call makes a new 16 by 16 bitmap, so no two of the fields below share an instance.
    ''' </summary>
    Private Function Blank() As Bitmap
        Return New Bitmap(16, 16)
    End Function

    ''' <summary>
    ''' These fields are filled once, in order, when the module is first used. ReadOnly fixes only
    ''' the reference, so drawing onto one of these bitmaps changes it for every user.
    ''' </summary>
    Friend ReadOnly history_extra As Bitmap = Blank()
    Friend ReadOnly laying As Bitmap = Blank()
    Friend ReadOnly menu_amplitude As Bitmap = Blank()
    Friend ReadOnly menu_bar11 As Bitmap = Blank()
    Friend ReadOnly menu_bar2 As Bitmap = Blank()
    Friend ReadOnly menu_bar5 As Bitmap = Blank()
    Friend ReadOnly menu_bar7 As Bitmap = Blank()
    Friend ReadOnly menu_bar8 As Bitmap = Blank()
    Friend ReadOnly menu_bar9 As Bitmap = Blank()
    Friend ReadOnly menu_time As Bitmap = Blank()
    Friend ReadOnly menu_zoom As Bitmap = Blank()
    Friend ReadOnly playbut As Bitmap = Blank()
    Friend ReadOnly recordbut As Bitmap = Blank()
    Friend ReadOnly rest As Bitmap = Blank()
    Friend ReadOnly send As Bitmap = Blank()
    Friend ReadOnly sign_3 As Bitmap = Blank()
    Friend ReadOnly stomach_pain As Bitmap = Blank()
    Friend ReadOnly stood_up As Bitmap = Blank()
    Friend ReadOnly valbenex_logo As Bitmap = Blank()
    Friend ReadOnly walking As Bitmap = Blank()

End Module
