''' <summary>
''' Splits text on the separator from StringResources.GetString(1378961410), then greedily rejoins
''' the pieces with that separator into lines kept under a given length.
''' </summary>
Public Module TextUtils
    Public Function SplitText(ByVal txt_in As String, ByVal line_length As Integer) As String()
        Dim line As String
        Dim total As Integer
        Dim lines() As String
        Dim text_data() As String
        Dim i As Integer

        ' Empty input yields Nothing, not an empty array.
        If Len(txt_in) < 1 Then
            SplitText = Nothing
        Else
            text_data = Split(txt_in, StringResources.GetString(1378961410), -1, CompareMethod.Binary)

            For i = 0 To UBound(text_data)
                ' Empty pieces, produced by adjacent separators, are replaced by the separator
                ' itself so they still count.
                If text_data(i) = vbNullString Then
                    text_data(i) = StringResources.GetString(1378961410)
                End If
            Next i

            total = 0
            line = text_data(0)

            For i = 1 To UBound(text_data)
                ' The separator's length is ignored; with line_length 10, line "abcd" plus piece
                ' "efghij" gives 10 >= 10, so "abcd" is stored. A piece at or over line_length
                ' still becomes a line of its own.
                If (Len(line) + Len(text_data(i))) >= line_length Then
                    total = total + 1
                    ReDim Preserve lines(0 To (total - 1))
                    lines(total - 1) = line
                    line = text_data(i)
                Else
                    line = line & StringResources.GetString(1378961410) & text_data(i)
                End If
            Next i

            ' Stores the last line, which the loop never flushes.
            If line.Length > 0 Then
                total = total + 1
                ReDim Preserve lines(0 To (total - 1))
                lines(total - 1) = line
            End If

            SplitText = lines
        End If
    End Function
End Module
