' Collects shared Windows Forms and file-system helpers: guarded file reads, writes, moves and
' directory checks, text cleanup and encoding conversions, capture of controls through GDI BitBlt
' or DrawToBitmap, and decryption of a folder's files. Most file helpers check FileExists or
' DirectoryExists first. They report failure through a Boolean, an empty result or a ByRef
' errorMessage. Several extensions, separators, prompts and format patterns come from
' StringLookup.LookupString, so matching behaviour depends on those values. The capture path
' relies on ProcessMessages so that pending repaints run before pixels are copied.
Imports System.IO.Directory
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Runtime.Serialization
Imports System.Text


Module SystemHelpers
    ''' <summary>
    ''' Copies a pixel block between two device contexts; the capture functions call it with
    ''' SourceCopy, from a window DC into a bitmap's DC.
    ''' </summary>
    <DllImport("gdi32.dll", SetLastError:=True, CharSet:=CharSet.Auto)> _
    Public Function BitBlt(ByVal hdcDest As IntPtr, ByVal nXDest As Int32, ByVal nYDest As Int32, ByVal nWidth As Int32, ByVal nHeight As Int32, ByVal hdcSrc As IntPtr, ByVal nXSrc As Int32, ByVal nYSrc As Int32, ByVal dwRop As Int32) As Boolean
    End Function
    ''' <summary>
    ''' Returns a DC for the whole window, including the non-client area; each call in this module
    ''' is paired with ReleaseDC on the same handle.
    ''' </summary>
    <DllImport("user32", SetLastError:=True, CharSet:=CharSet.Auto)> _
    Public Function GetWindowDC(ByVal hWnd As IntPtr) As IntPtr
    End Function
    <DllImport("user32", SetLastError:=True)> _
    Public Function ReleaseDC(ByVal hWnd As IntPtr, ByVal hDC As IntPtr) As Integer
    End Function
    Public Declare Sub RtlMoveMemory Lib "kernel32" (ByVal destination As Long, _
  ByVal source As Long, ByVal length As Int32)

    Public NotInheritable Class TypeNameBinder
        Inherits SerializationBinder
        ''' <summary>
        ''' Ignores the assemblyName argument and builds the name to resolve from the type name and
        ''' this assembly's full name.
        ''' </summary>
        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            Dim resultType As Type = Nothing
            Dim executingAssembly As String = System.Reflection.Assembly.GetExecutingAssembly().FullName
            ' Swaps one looked-up substring of the type name for another before resolution.
            typeName = typeName.Replace(StringLookup.LookupString(-1790769370), StringLookup.LookupString(-1790769379))
            ' Type.GetType returns Nothing when the formatted name does not resolve, and that
            ' Nothing is passed straight back to the formatter.
            resultType = Type.GetType(String.Format(StringLookup.LookupString(-1790769397), typeName, executingAssembly))
            Return resultType
        End Function
    End Class

    ''' <summary>
    ''' Pins the array only long enough to read its address as a 32-bit integer; the handle is freed
    ''' before the address is returned.
    ''' </summary>
    Function GetPinnedAddress(ByRef data As Short()) As Int32
        Dim handle As GCHandle = GCHandle.Alloc(data, GCHandleType.Pinned)
        Dim result As Int32 = handle.AddrOfPinnedObject.ToInt32
        handle.Free()
        Return result
    End Function
    Function GetPinnedAddress(ByRef data As Byte()) As Int32
        Dim handle As GCHandle = GCHandle.Alloc(data, GCHandleType.Pinned)
        Dim result As Int32 = handle.AddrOfPinnedObject.ToInt32
        handle.Free()
        Return result
    End Function
    ''' <summary>
    ''' Works like the array overloads; the Int32 address is converted to the IntPtr return value.
    ''' </summary>
    Function GetPinnedAddress(ByRef data As Object) As IntPtr
        Dim handle As GCHandle = GCHandle.Alloc(data, GCHandleType.Pinned)
        Dim result As Int32 = handle.AddrOfPinnedObject.ToInt32
        handle.Free()
        Return result
    End Function
    ''' <summary>
    ''' Returns the whole file as text, or an empty string when opening or reading throws;
    ''' errorMessage is set only on failure, so callers should clear it first to tell the cases
    ''' apart.
    ''' </summary>
    Public Function ReadTextFile(ByVal path As String, ByVal encoding As Encoding, ByRef errorMessage As String) As String
        Dim result As String = String.Empty
        Dim sr As StreamReader
        Try
            sr = New StreamReader(path, encoding)
            result = sr.ReadToEnd
            sr.Close()
            Return result
        Catch ex As Exception
            errorMessage = ex.Message
            Return result
        End Try
    End Function

    ''' <summary>
    ''' A missing file returns Nothing without touching errorMessage; otherwise FileLen bytes are
    ''' read in one call, and an exception before that read completes leaves Nothing with
    ''' errorMessage set.
    ''' </summary>
    Public Function ReadFileBytes(ByVal path As String, ByRef errorMessage As String) As Byte()
        Dim result() As Byte
        If Not FileExists(path) Then Return result
        Dim fs As FileStream
        Try
            fs = New FileStream(path, FileMode.Open, FileAccess.Read)
            Dim br As New BinaryReader(fs)
            result = br.ReadBytes(CInt(FileLen(path)))
            fs.Close()
        Catch ex As Exception
            errorMessage = ex.Message
            If fs IsNot Nothing Then fs.Close()
        End Try
        Return result
    End Function

    Public Function WriteFileBytes(ByVal path As String, ByVal data As Byte(), ByRef errorMessage As String) As Boolean
        ' Never overwrites: an existing file or Nothing data returns False, and so does a failed
        ' write. An empty array creates a zero-length file.
        If FileExists(path) OrElse data Is Nothing Then Return False
        Dim fs As FileStream
        Try
            ' CreateNew also refuses a file that appeared after the FileExists check; that
            ' exception is caught and becomes False.
            fs = New FileStream(path, FileMode.CreateNew, FileAccess.Write)
            Dim br As New BinaryWriter(fs)
            br.Write(data)
            br.Flush()
            br.Close()
            fs.Close()
        Catch ex As Exception
            errorMessage = ex.Message
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' With append False an existing file is overwritten; failures are shown to the user in a
    ''' message box and the caller only gets False.
    ''' </summary>
    Public Function WriteTextFile(ByVal text As String, ByVal path As String, ByVal append As Boolean) As Boolean
        Dim result As Boolean = False
        Try
            Using sw As New StreamWriter(path, append)
                sw.Write(text)
            End Using
            result = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, StringLookup.LookupString(-1790769414), MessageBoxButtons.OK)
        End Try
        Return result
    End Function
    Public Function SaveControlScreenshot(ByRef form As Form, ByRef control As Control, ByVal hideAfterSave As Boolean, ByRef fileName As String) As String
        ' Places the form at the primary screen's width and height, beyond its bounds, so it can
        ' be shown while its control is rendered.
        form.StartPosition = FormStartPosition.Manual
        form.Location = New Point(Screen.PrimaryScreen.Bounds.Width, Screen.PrimaryScreen.Bounds.Height)
        My.Forms.FormImage.BringToFront()
        My.Forms.FormImage.Refresh()
        form.Show()
        Dim result As String
        ' An empty fileName means ask the user; a cancelled dialog yields an empty result, which
        ' the length test below skips.
        If fileName = String.Empty Then
            Dim sfd As New SaveFileDialog()
            sfd.Filter = StringLookup.LookupString(-1790769433)
            If sfd.ShowDialog() = DialogResult.OK Then
                result = sfd.FileName
            Else
                result = String.Empty
            End If
            sfd.Dispose()
        Else
            result = fileName
        End If
        ' Only paths longer than five characters are written, e.g. 'a.bmp' (5) is skipped while
        ' 'ab.bmp' (6) is saved.
        If result.Length > 5 Then
            form.BringToFront()
            ' Messages are pumped before and after Refresh so the form's repaint finishes before
            ' DrawToBitmap copies the control.
            ProcessMessages()
            control.Refresh()
            ProcessMessages()
            Dim b As New Bitmap(control.Width, control.Height, Imaging.PixelFormat.Format24bppRgb)
            control.DrawToBitmap(b, New Rectangle(0, 0, control.Width, control.Height))
            ' Always saved in BMP format, whatever extension the chosen path has.
            b.Save(result, Imaging.ImageFormat.Bmp)
            b.Dispose()
        End If
        If hideAfterSave Then form.Hide()
        ' Returns the chosen path, empty when cancelled, whether or not it passed the length test;
        ' fileName itself is not changed.
        Return result
    End Function

    ''' <summary>
    ''' Returns a Bitmap object with a screenshot of the source SplitContainer
    ''' </summary>
    Public Function CaptureSplitContainer(ByRef container As SplitContainer, ByVal pixelFormat As System.Drawing.Imaging.PixelFormat) As Bitmap
        Dim myGraphics As Graphics = container.CreateGraphics()
        Dim memoryImage As Bitmap = New Bitmap(container.Width, container.Height, pixelFormat)
        Dim memoryGraphics As Graphics = Graphics.FromImage(memoryImage)
        ' The bitmap's HDC is released before memoryGraphics is disposed, since GDI+ locks the
        ' image while the HDC is held.
        Dim dc1 As IntPtr = memoryGraphics.GetHdc()
        ' Uses the window DC, so the copy starts at the container's outer top-left corner,
        ' including any border.
        Dim dc2 As IntPtr = GetWindowDC(container.Handle)
        BitBlt(dc1, 0, 0, container.Width, container.Height, dc2, 0, 0, CInt(CopyPixelOperation.SourceCopy))
        memoryGraphics.ReleaseHdc(dc1)
        ReleaseDC(container.Handle, dc2)
        memoryGraphics.Dispose()
        myGraphics.Dispose()
        ' The caller owns the returned bitmap and must dispose it.
        Return memoryImage
    End Function
    ''' <summary>
    ''' Returns a Bitmap object with a screenshot of the source panel
    ''' </summary>
    Private Function CapturePanel(ByRef panel As Panel) As Bitmap
        Dim myGraphics As Graphics = panel.CreateGraphics()
        ' Building the bitmap from the panel's Graphics gives it that surface's resolution instead
        ' of a caller-chosen pixel format.
        Dim memoryImage As Bitmap = New Bitmap(panel.Width, panel.Height, myGraphics)
        Dim memoryGraphics As Graphics = Graphics.FromImage(memoryImage)
        Dim dc1 As IntPtr = memoryGraphics.GetHdc()
        Dim dc2 As IntPtr = GetWindowDC(panel.Handle)
        BitBlt(dc1, 0, 0, panel.Width, panel.Height, dc2, 0, 0, CInt(CopyPixelOperation.SourceCopy))
        memoryGraphics.ReleaseHdc(dc1)
        ReleaseDC(panel.Handle, dc2)
        memoryGraphics.Dispose()
        myGraphics.Dispose()
        Return memoryImage
    End Function
    ''' <summary>
    ''' Deletes every file in the tree below path but leaves the directories themselves in place; a
    ''' missing path does nothing.
    ''' </summary>
    Sub DeleteDirectory(ByVal path As String)
        Dim dirinfo As New DirectoryInfo(path)
        If dirinfo.Exists Then DeleteDirectoryContents(dirinfo)
    End Sub
    Private Sub DeleteDirectoryContents(ByVal directory As DirectoryInfo)
        For Each fi As FileInfo In directory.GetFiles
            fi.Delete()
        Next
        ' Recursion descends only after the current folder's files are gone.
        For Each di As DirectoryInfo In directory.GetDirectories
            DeleteDirectoryContents(di)
        Next
    End Sub

    Function ConvertBytesToBitmap(ByRef data As Byte()) As Bitmap
        ' A Bitmap built from a stream needs that stream for its lifetime, so the image is redrawn
        ' into a new bitmap that no longer depends on ms, which can then be disposed.
        Dim ms As New MemoryStream(data)
        Dim bmptemp As Bitmap = New Bitmap(ms)
        Dim bmpsource As Bitmap = New Bitmap(bmptemp.Width, bmptemp.Height, Imaging.PixelFormat.Format24bppRgb)
        Dim g As Graphics = Graphics.FromImage(bmpsource)
        Dim ClonRect As Rectangle = New Rectangle(0, 0, bmpsource.Width, bmpsource.Height)
        ' Draws the full source at 1:1 pixel scale, converting any input format, such as 32bpp
        ' with alpha, to 24bpp RGB.
        g.DrawImage(bmptemp, ClonRect, 0, 0, bmpsource.Width, bmpsource.Height, GraphicsUnit.Pixel)
        g.Dispose()
        bmptemp.Dispose()
        ms.Dispose()
        Return bmpsource
    End Function

    Function CloneJaggedArray(ByRef source As Short()()) As Short()()
        ' The outer Clone copies only row references, so each row is cloned again to make the
        ' result independent of source; an empty outer array skips the loop because UBound is -1.
        Dim result = CType(source.Clone, Short()())
        For n As Integer = 0 To UBound(source)
            result(n) = CType(source(n).Clone, Short())
        Next
        Return result
    End Function
    Public Function GetUtf32Bytes(ByVal text As String) As Byte()
        ' UTF32Encoding defaults to little-endian and GetBytes adds no byte order mark, so 'A'
        ' becomes the four bytes 41 00 00 00.
        Dim ec As New UTF32Encoding()
        Return ec.GetBytes(text)
    End Function
    Public Function GetUtf32String(ByVal data As Byte()) As String
        Dim cod As New UTF32Encoding()
        Return cod.GetString(data)
    End Function
    Public Function GetAsciiString(ByVal data As Byte()) As String
        ' Bytes above 127 decode to '?' under ASCIIEncoding.
        Dim cod As New ASCIIEncoding()
        Return cod.GetString(data)
    End Function
    Public Function PtrToAnsiString(ByVal pointer As IntPtr) As String
        ' A zero pointer compares equal to Nothing and yields an empty string without calling
        ' Marshal.
        If pointer = Nothing Then Return String.Empty
        Return Marshal.PtrToStringAnsi(pointer)
    End Function

    ''' <summary>Removes characters outside the range 32 to 151 from a given string and trims it</summary>
    ''' <param name="text">Input string</param>
    ''' <returns>Cleared string</returns>
    Function StripControlChars(ByVal text As String) As String
        Dim s As String = String.Empty
        Dim i As Integer
        ' Walks the text with 1-based Mid and Asc, keeping codes 32 to 151; e.g. Tab + 'Hi' +
        ' Chr(1) + ' ' keeps 'Hi ', which Trim turns into 'Hi'.
        For i = 1 To Len(text)
            If Asc(Mid(text, i, 1)) > 31 And Asc(Mid(text, i, 1)) < 152 Then
                s = s & Mid(text, i, 1)
            End If
        Next
        Return Trim(s)
    End Function

    ''' <summary>Splits a given string into lines, cleans each line and drops lines that are too short</summary>
    ''' <param name="text">Input string</param>
    ''' <returns>Cleared string</returns>
    Function NormalizeLines(ByVal text As String) As String
        Dim result As String = String.Empty
        Dim list As String() = New String(-1) {}
        ' Splits on CR only, so in CRLF text each later piece starts with LF: 'ab' CR LF 'cd'
        ' gives 'ab' and LF + 'cd', and StripControlChars later removes that LF.
        list = text.Split(New Char() {ChrW(13)})
        For n As Int16 = 0 To UBound(list)
            ' Pieces of length 0 or 1 are dropped, which removes blank CRLF lines (a lone LF) and
            ' also any one-character line; each kept line is followed by a looked-up separator.
            If list(n).Length > 1 Then
                result += StripControlChars(list(n)) & StringLookup.LookupString(-1790716168)
            End If
        Next
        Return result
    End Function

    Public Sub LaunchFile(ByVal path As String)
        ' Runs the looked-up command prefix followed by the path, maximized and focused; a missing
        ' file does nothing.
        If FileExists(path) Then Shell(StringLookup.LookupString(-1790730010) & path, AppWinStyle.MaximizedFocus)
    End Sub

    ''' <summary>Checks if net location if avalaible (online) for poll and backups</summary>
    ''' <param name="path">Location to be checked</param>
    ''' <returns>True if internet location is available, false if online location not available or no internet connection</returns>
    Public Function ValidateNetworkPath(ByVal path As String) As Boolean
        Dim sTest As String = path
        Dim sAddr As String = String.Empty
        ' Paths without the looked-up prefix return False silently; each later failure also shows
        ' a message box.
        If sTest.StartsWith(StringLookup.LookupString(-1790769466)) = False Then Return False
        If Not My.Computer.Network.IsAvailable Then
            MsgBox(StringLookup.LookupString(-1790769473), MsgBoxStyle.Information, StringLookup.LookupString(-1790769508))
            Return False
        End If
        ' Drops the first two characters and takes the text up to the first looked-up separator as
        ' the host to ping; that separator must be present, since an index of -1 makes Substring
        ' throw.
        sTest = sTest.Substring(2)
        sAddr = sTest.Substring(0, sTest.IndexOf(StringLookup.LookupString(-1790726158)))
        If Not My.Computer.Network.Ping(sAddr) Then
            MsgBox(StringLookup.LookupString(-1790769529), MsgBoxStyle.Information, StringLookup.LookupString(-1790769508))
            Return False
        End If
        ' Even a reachable host fails here if the full path is not an existing directory.
        If Not Directory.Exists(path) Then
            MsgBox(StringLookup.LookupString(-1790769571), MsgBoxStyle.Information, StringLookup.LookupString(-1790769619))
            Return False
        End If
        Return True
    End Function

    Public Function FileExists(ByVal path As String) As Boolean
        ' Empty or whitespace-only paths, and Nothing, which Trim turns into an empty string,
        ' return False before any FileInfo is built.
        If Trim(path) = String.Empty Then Return False
        Dim FI As FileInfo = New FileInfo(path)
        Return FI.Exists
    End Function


    ''' <summary>
    ''' Returns False for blank paths, a missing source or a missing destination folder; an existing
    ''' destination file is deleted first so the move acts as an overwrite, and errors from Delete
    ''' or Move propagate.
    ''' </summary>
    Public Function MoveFile(ByVal sourcePath As String, ByVal destinationPath As String) As Boolean
        If Trim(sourcePath) = String.Empty Then Return False
        If Trim(destinationPath) = String.Empty Then Return False
        If Not FileExists(sourcePath) Then Return False
        Dim FI As FileInfo = New FileInfo(destinationPath)
        If Not FI.Directory.Exists Then Return False
        If FileExists(destinationPath) Then File.Delete(destinationPath)
        System.IO.File.Move(sourcePath, destinationPath)
        Return True
    End Function
    Public Function DirectoryExists(ByVal path As String) As Boolean
        If Trim(path) = String.Empty Then Return False
        Dim DI As DirectoryInfo = New DirectoryInfo(path)
        Return DI.Exists
    End Function

    ''' <summary>Get file list from directory</summary>
    ''' <param name="path">Path to directory</param>
    ''' <returns>List of files as string array</returns>
    ''' <remarks>This is safe, returns nothing if Directory doesn't exist</remarks>
    Function GetFilePaths(ByVal path As String) As String()
        If Not DirectoryExists(path) Then Return Nothing
        Return Directory.GetFiles(path)
    End Function

    Public Function CreateDirectoryIfMissing(ByVal path As String) As Boolean
        If Trim(path) = String.Empty Then Return False
        Dim DI As DirectoryInfo = New DirectoryInfo(path)
        ' An existing directory returns False, so False means nothing was created, not that the
        ' path is missing.
        If DI.Exists Then Return False
        Directory.CreateDirectory(path)
        Return New DirectoryInfo(path).Exists
    End Function
    Public Function DecryptFilesInDirectory(ByVal path As String) As Boolean
        Dim result As Boolean = False
        ' Ensures the path ends with the looked-up separator, because the file paths below are
        ' built by plain concatenation.
        If Not path.EndsWith(StringLookup.LookupString(-1790726158)) Then path += StringLookup.LookupString(-1790726158)
        If Not DirectoryExists(path) Then Return False
        Dim fles As String() = Directory.GetFiles(path)
        For Each filePath As String In fles
            Dim fle As String = System.IO.Path.GetFileName(filePath)
            ' Takes the last three characters of the name as the extension; a name shorter than
            ' three characters makes Substring throw.
            Dim ext As String = fle.Substring(fle.Length - 3)
            If ext.ToLower = StringLookup.LookupString(-1790732238) OrElse ext.ToLower = StringLookup.LookupString(-1790732248) Then
                ' The output name drops the looked-up prefix plus extension, and DecryptFile also
                ' receives the version text and a flag that is set when the name ends with another
                ' looked-up string.
                Dim fn As String = fle.Replace(StringLookup.LookupString(-1790732250) & ext, String.Empty)
                SecCrypt.FileCrypt.DecryptFile(path & fle, path & fn, AppGlobals.GetVersionText(), fle.EndsWith(StringLookup.LookupString(-1790732216)), String.Empty)
                ' Success is judged by the output file existing afterwards; only then is the
                ' source deleted and result set, so True means at least one file produced output.
                If FileExists(path & fn) Then
                    File.Delete(path & fle)
                    result = True
                End If
            End If
        Next
        Return result
    End Function

    ''' <summary>Clear a file name from bad characters</summary>
    ''' <param name="fileName">File name</param>
    ''' <returns>Cleared string</returns>
    ''' <remarks>Useful when creating file names from string data</remarks>
    Public Function CleanFileName(ByVal fileName As String) As String
        ' Removes several looked-up strings, turns '^' and '_' into spaces and trims; assuming
        ' none of the looked-up strings occur, 'a_b^c' becomes 'a b c'.
        Return Trim(fileName.Replace(StringLookup.LookupString(-1790769647), String.Empty).Replace(StringLookup.LookupString(-1790730447), String.Empty).Replace(StringLookup.LookupString(-1790732216), _
            String.Empty).Replace(StringLookup.LookupString(-1790732217), String.Empty).Replace("^"c, " "c).Replace("_"c, " "c).Replace(StringLookup.LookupString(-1790769661), String.Empty))
    End Function

    ''' <summary>Pauses the current thread</summary>
    ''' <param name="milliseconds">Milliseconds to sleep</param>
    Sub SleepMilliseconds(ByVal milliseconds As Int32)
        System.Threading.Thread.Sleep(milliseconds)
    End Sub

    ''' <summary>Allow application to do events</summary>
    Sub ProcessMessages()
        ' Lets the form repaint during SaveControlScreenshot before its pixels are copied.
        Application.DoEvents()
    End Sub

End Module
