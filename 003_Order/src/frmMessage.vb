' Validates a contact form and sends its name, email, message and phone fields as a URL-encoded
' POST to a web endpoint. btnSend_Click runs Kontrola first and calls OdeslaniZpravy only if it
' passes. OdeslaniZpravy builds the form body through URLEncode, which walks the text one
' character or surrogate pair at a time and hands each to URLEncode_Char. URLEncode_Char writes
' UTF-8 percent escapes using gethex. The server's reply replaces the message text, and a failed
' request sets offline.
Imports System.Math
Imports System.Net
Imports System.Net.Mail
Imports System.IO
Imports System.Text

Public Class frmMessage
    'APPLICATION TO WORK
    Public oApplication As clsApplication

    Dim offline As Boolean = False

    Private unreserved As String = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz-_.~"
    Private reserved As String = "!*'();:@&=+$,/?%#[]"
    Private allowed As String = unreserved + reserved
    Private hexchars As String = "0123456789ABCDEFabcdef"

    ''' <summary>
    ''' Checks run in order and stop at the first failure, so only one warning is shown; Exit
    ''' Function leaves valid at its default False.
    ''' </summary>
    Private Function Kontrola() As Boolean
        Dim valid As Boolean = False

        If txtJmeno.Text.Length < 1 Then
            MsgBox(My.Resources.texty.name_empty, MsgBoxStyle.Exclamation)
            Exit Function
        ElseIf Not IsValidEmailFormat(txtEmail.Text) Then
            MsgBox(My.Resources.texty.email_empty, MsgBoxStyle.Exclamation)
            Exit Function
        ElseIf txtMessage.Text.Length < 1 Then
            MsgBox(My.Resources.texty.message_empty, MsgBoxStyle.Exclamation)
            Exit Function
        Else
            valid = True
        End If

        Return valid
    End Function

    Public Function IsValidEmailFormat(ByVal s As String) As Boolean
        Try
            ' The MailAddress constructor throws on a malformed address, and on an empty one, so
            ' any exception counts as invalid.
            Dim oEmail = New MailAddress(s)
        Catch
            ' address is not valid
            Return False
        End Try

        Return True
    End Function


    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        If Not Kontrola() Then Exit Sub

        OdeslaniZpravy()

        ' Disabled after one attempt whether or not the send succeeded, since OdeslaniZpravy
        ' handles its own errors.
        btnSend.Enabled = False
    End Sub

    Private Sub OdeslaniZpravy()
        'Vsechny podminky splneny. String uz je jen odeslan.

        Dim request As WebRequest = HttpWebRequest.Create("http://www.lanvitix.cz/reklama/message.php")
        request.ContentType = "application/x-www-form-urlencoded"
        ' URLEncode output is pure ASCII, so ASCII encoding loses nothing for the encoded fields,
        ' and ContentLength can be the byte count.
        Dim byteArray As Byte() = System.Text.Encoding.ASCII.GetBytes("program=" & oApplication.AplikaceName & oApplication.Verze & "&jmeno=" & URLEncode(txtJmeno.Text) & "&message=" & URLEncode(txtMessage.Text) & "&email=" & URLEncode(txtEmail.Text) & "&telefon=" & URLEncode(txtPhone.Text))
        request.Method = "POST"

        request.ContentLength = byteArray.Length
        Try
            Using requestStream As Stream = request.GetRequestStream()
                requestStream.Write(byteArray, 0, byteArray.Length)
            End Using
            Dim webResponse As WebResponse = request.GetResponse
            Using reader As New StreamReader(webResponse.GetResponseStream)
                ' The server's reply text overwrites what the user typed in the message box.
                txtMessage.Text = reader.ReadToEnd
            End Using
            webResponse.Close()
        Catch ex As Exception
            ' Any failure in writing or reading, network or server, ends here with one warning and
            ' sets offline.
            MsgBox(My.Resources.texty.nedostupny_soubor_url, MsgBoxStyle.Exclamation)
            offline = True
        End Try


    End Sub

    Function URLEncode(ByVal StringToEncode As String, Optional ByVal UsePlusRatherThanHexForSpace As Boolean = True) As String

        Dim TempAns As String = ""
        Dim CurChr As Integer = 1

        ' CurChr is 1-based for Mid, so the loop ends once CurChr - 1 has consumed the whole
        ' length; for example "a b" gives "a+b".
        Do Until CurChr - 1 = Len(StringToEncode)
            ' A surrogate pair is one character outside the basic plane and is encoded as one.
            Dim n As Integer = If(Char.IsSurrogatePair(StringToEncode, CurChr - 1), 2, 1)
            TempAns += URLEncode_Char(Mid(StringToEncode, CurChr, n), UsePlusRatherThanHexForSpace)
            CurChr += n
        Loop

        Return TempAns

    End Function

    Public Function gethex(ByVal _decimal As Integer) As String
        ' Splits a byte into high and low nibbles as indexes into hexchars, for example 233 gives
        ' "%E9".
        Return "%" + hexchars.Substring(_decimal >> 4, 1) + hexchars.Substring(_decimal And 15, 1)
    End Function

    ''' <summary>
    ''' Encodes one character as UTF-8 percent escapes. For example, "é" (233) gives "%C3%A9",
    ''' "€" (U+20AC) gives "%E2%82%AC" and a surrogate pair such as U+1F600 gives "%F0%9F%98%80".
    ''' </summary>
    Function URLEncode_Char(ByVal str As String, Optional ByVal UsePlusRatherThanHexForSpace As Boolean = True)
        Dim result As String = ""
        ' A two-character string is a surrogate pair and is combined into one code point;
        ' otherwise the single character's code is used.
        Dim ch As Integer = If(str.Length = 2, Char.ConvertToUtf32(str, 0), Convert.ToInt32(str(0)))
        ' For a surrogate pair, str(0) is a high surrogate, which is never in unreserved, so the
        ' pair falls through to the four-byte branch.
        If unreserved.IndexOf(str(0)) <> -1 Then
            result += str
        ElseIf ch < 128 Then
            ' With the flag set, a space becomes "+"; with it cleared, it becomes "%20". Other
            ' ASCII, such as "/", becomes one escape like "%2F".
            If UsePlusRatherThanHexForSpace And ch = &H20 Then
                result += "+"
            Else
                result += gethex(ch)
            End If
        ElseIf ch > 127 And ch < 2048 Then
            ' Two bytes: for example "ß" (223) gives 3 Or &HC0 = &HC3, then 31 Or &H80 = &H9F, so
            ' "%C3%9F".
            result += gethex((ch >> 6) Or &HC0)
            result += gethex((ch And &H3F) Or &H80)
        ElseIf ch > 2047 And ch < 65536 Then
            ' Three bytes carry 4, 6 and 6 bits of the code point.
            result += gethex((ch >> 12) Or &HE0)
            result += gethex(((ch >> 6) And &H3F) Or &H80)
            result += gethex((ch And &H3F) Or &H80)
        Else
            ' Four bytes carry 3, 6, 6 and 6 bits, for code points from 65536 up.
            result += gethex((ch >> 18) Or &HF0)
            result += gethex(((ch >> 12) And &H3F) Or &H80)
            result += gethex(((ch >> 6) And &H3F) Or &H80)
            result += gethex((ch And &H3F) Or &H80)
        End If
        Return result
    End Function

End Class
