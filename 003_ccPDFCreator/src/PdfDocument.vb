Module ZLibNative
    ''' <summary>
    ''' Gives the worst-case compressed size for srcLen bytes. Size the destination buffer with it
    ''' so compress cannot run out of room.
    ''' </summary>
    Declare Function compressBound Lib "ZLibWAPI.dll" (ByVal srcLen As Integer) As Integer
    ''' <summary>
    ''' Buffer addresses are passed as 32-bit Integers, so buffers must be pinned and the process
    ''' must be 32-bit. destLen goes in as the buffer capacity and comes back as the bytes written.
    ''' A zero return means success.
    ''' </summary>
    Declare Function compress Lib "ZLibWAPI.dll" (ByVal dest As Integer, ByRef destLen As Integer, ByVal src As Integer, ByVal srcLen As Integer) As Integer
End Module

Partial Friend NotInheritable Class PdfDocument

    ''**************************************************************
    ''********************* G L O B A L S **************************
    ''**************************************************************

    Public DocumentTitle As String
    Private intFileHandle As Short
    Private strFilePath As String
    Private uPageSettings As PageSettings
    Private sngPageWidth As Single
    Private sngPageHeight As Single
    Private uOutlines As OutlineTree
    Private uObjects As ObjectTable
    Private intCurrentFont As Short
    Private sngFontSize As Single
    Private strOutputFile As String
    Private blnPageOpen As Boolean
    Private blnZipped As Boolean
    Private strStream As String
    Private strResource As String
    Private strFontName As String
    Private strAuthor As String
    Private strSubject As String
    Private strKeywords As String
    Private intPageCount As Short
    Private intImageCount As Short
    Private intFontCount As Short
    Private lngStartPos As Integer
    Private lngLength As Integer
    Private intFontAttrib As Short
    Private sngCurrentX As Single
    Private sngCurrentY As Single
    Private sngScaleFactor As Single
    Private strFontNames() As String
    Private uImages() As ImageEntry
    Private uPages() As PageEntry

    ''**************************************************************
    ''********************* I N I T I A L I Z E ********************
    ''**************************************************************

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Structure PageEntry
        Public _pageLabel As String
        Public _flags As Byte
        Public _revision As Byte
        Public _contents As String
        ''' <summary>
        ''' Bounds 0 to 255 give one width per single-byte character code. The attribute does not
        ''' allocate the array.
        ''' </summary>
        <VBFixedArray(255)> Public _glyphWidths() As Integer
        Public _objectNumber As Integer

        ''' <summary>
        ''' Call this on every new entry before indexing _glyphWidths, which starts as Nothing.
        ''' </summary>
        Public Sub AllocateGlyphWidths()
            ReDim _glyphWidths(255)
        End Sub
    End Structure

    ''**************************************************************
    ''********************* E X P O R T S **************************
    ''**************************************************************
    Public Enum ColorMode As Integer
        Rgb = 0
        pdfGrayScale = 1
    End Enum

    Private Structure ImageEntry
        Public _imagePath As String
        Public _imageInfo As ImageInfo
    End Structure
End Class
