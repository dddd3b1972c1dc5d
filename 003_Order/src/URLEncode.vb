''' <summary>
''' Percent-encodes text for URLs as UTF-8. Encode walks the string one code point at a time and
''' passes each to URLEncode_Char. That function keeps unreserved characters as they are and can
''' turn a space into "+". Every other character is split into UTF-8 bytes with shifts and masks,
''' and gethex writes each byte as an uppercase %XX escape. For example, "é" (233) becomes %C3%A9.
''' </summary>
Public Class URLEncode
    ' URLEncode.vb

    Dim unreserved As String = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz-_.~" ' Unreserved Characters
    Dim reserved As String = "!*'();:@&=+$,/?%#[]" ' Reserved Characters
    Dim allowed As String = unreserved + reserved
    ''' <summary>
    ''' Only the first 16 characters are ever indexed by gethex, so escapes always use uppercase
    ''' digits.
    ''' </summary>
    Dim hexchars As String = "0123456789ABCDEFabcdef"

    Public Function Encode(ByVal StringToEncode As String, Optional ByVal UsePlusRatherThanHexForSpace As Boolean = True) As String

        Dim TempAns As String = "" ' Set Temporary String To Blank

        Dim i As Integer

        For i = 1 To Len(StringToEncode)
            ' Char.IsSurrogatePair takes a zero-based index, hence i - 1, while Mid is one-based
            ' and reads from i.
            Dim n As Integer = If(Char.IsSurrogatePair(StringToEncode, i - 1), 2, 1) ' A Surrogate Pair Is One Character
            TempAns = TempAns + URLEncode_Char(Mid(StringToEncode, i, n), UsePlusRatherThanHexForSpace) ' Go Through All of the Characters
            ' Skips the low surrogate already consumed; the For loop adds the remaining 1.
            i += n - 1
        Next i

        Return TempAns

    End Function

    ''' <summary>
    ''' The high nibble and low nibble each index hexchars, so the input must be 0 to 255. For
    ''' example, 195 gives 12 and 3, which is "%C3".
    ''' </summary>
    Private Function gethex(ByVal _decimal As Int32) As String
        Return "%" + hexchars.Substring(_decimal >> 4, 1) + hexchars.Substring(_decimal And 15, 1)
    End Function

    Private Function URLEncode_Char(ByVal str As String, Optional ByVal UsePlusRatherThanHexForSpace As Boolean = True) ' Encodes Each Letter 
        Dim Temp_Result As String = ""

        ' A pair is combined into one code point above 65535, which reaches the four-byte branch.
        Dim i As Int32 = If(str.Length = 2, Char.ConvertToUtf32(str, 0), AscW(str))
        ' Only the first character is tested, and a high surrogate is never in the unreserved set.
        If (unreserved.IndexOf(str(0)) <> -1) Then
            Temp_Result += str
        ElseIf (i < 128) Then
            If (UsePlusRatherThanHexForSpace And (i = 32)) Then
                Temp_Result += "+"
            Else
                Temp_Result += gethex(i)
            End If
        ElseIf ((i > 127) And (i < 2048)) Then
            ' Two-byte form, 110xxxxx 10xxxxxx: for 233, 233>>6 = 3, Or 192 = 195 (C3), then 233
            ' And 63 = 41, Or 128 = 169 (A9).
            Temp_Result += gethex((i >> 6) Or 192)
            Temp_Result += gethex((i And 63) Or 128)
        ElseIf ((i > 2047) And (i < 65536)) Then
            Temp_Result += gethex((i >> 12) Or 224)
            Temp_Result += gethex(((i >> 6) And 63) Or 128)
            Temp_Result += gethex((i And 63) Or 128)
        Else
            Temp_Result += gethex((i >> 18) Or 240)
            Temp_Result += gethex(((i >> 12) And 63) Or 128)
            Temp_Result += gethex(((i >> 6) And 63) Or 128)
            Temp_Result += gethex((i And 63) Or 128)
        End If

        Return Temp_Result 'Return The Encoded String.


    End Function

End Class
