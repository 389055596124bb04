''' <summary>
''' Conversions between numbers and the hex text of the unit's image, the unit's name, and the
''' reader for old tagged settings files.
''' </summary>
Module Func_mod

    ''' <summary>
    ''' Set to 1 by GetDataPosition when a tag or one of its values is missing.
    ''' </summary>
    Public dataError As Byte

    ''' <summary>
    ''' One byte as two upper-case hex characters. A negative value is written as its two's
    ''' complement byte, so -25 gives "E7".
    ''' </summary>
    Public Function ConvertDecToStr(ByVal value As Integer) As String
        Return (value And &HFF).ToString("X2")
    End Function

    Public Function ConvertStrToDec(ByVal text As String) As Integer
        Return Convert.ToInt32(text, 16)
    End Function

    Public Function ConvertStrToSignedDec(ByVal text As String) As Integer
        Return Convert.ToSByte(text, 16)
    End Function

    ''' <summary>
    ''' A 16-bit value as four hex characters, low byte first: 780 (&amp;H030C) gives "0C03".
    ''' </summary>
    Public Function Convert16DecToStr(ByVal value As Integer) As String
        Return ConvertDecToStr(value) & ConvertDecToStr(value >> 8)
    End Function

    Public Function Convert16StrToDec(ByVal text As String) As Integer
        Return ConvertStrToDec(text.Substring(0, 2)) + ConvertStrToDec(text.Substring(2, 2)) * 256
    End Function

    Public Function ConvertDecToDecStr(ByVal value As Byte) As String
        Return value.ToString()
    End Function

    Public Function GetDeviceName(ByVal code As Integer) As String
        If code = DEVICE_CODE Then Return DEVICE_NAME
        Return "unknown"
    End Function

    ''' <summary>
    ''' Position of the value with this zero-based index on the line that starts with the tag. Each
    ''' value is followed by one space and each line ends with CR LF. Where the tag or that value is
    ''' missing, dataError is set and the end of the text is returned, where the value is empty.
    ''' </summary>
    Public Function GetDataPosition(ByVal text As String, ByVal tag As String, ByVal index As Integer) As Integer
        Dim position As Integer = (vbLf & text).IndexOf(vbLf & tag)
        If position >= 0 Then
            position += tag.Length
            For i As Integer = 1 To index
                Dim length As Integer = GetDataLength(text, position)
                If length = 0 Then Exit For
                position += length + 1
            Next
        End If
        If position < 0 OrElse GetDataLength(text, position) = 0 Then
            dataError = 1
            Return text.Length
        End If
        Return position
    End Function

    ''' <summary>
    ''' Number of characters from the position up to the next space, CR or LF, or the end.
    ''' </summary>
    Public Function GetDataLength(ByVal text As String, ByVal position As Integer) As Integer
        Dim length As Integer = 0
        While position + length < text.Length AndAlso Not (" " & vbCr & vbLf).Contains(text(position + length))
            length += 1
        End While
        Return length
    End Function

End Module
