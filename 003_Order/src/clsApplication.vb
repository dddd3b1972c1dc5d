Imports Microsoft.Win32
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Windows.Forms
Public Class clsApplication

    ''' <summary>
    ''' Becomes True in CheckRegistering only when the decoded flag character at index 6 is "1"; the
    ''' new trial record writes "0" there.
    ''' </summary>
    Private mvarRegistered As Boolean
    Private mvarAplikaceRegName As String
    Private mvarAplikaceName As String
    Private mvarRegisterExpiration As Date
    Private mvarRegisteredCompany As String
    ''' <summary>
    ''' Set by CheckRegistering when the three check characters stored at the end of the decoded
    ''' record no longer match the characters they were copied from.
    ''' </summary>
    Private mvarPokusHack As Boolean
    Private mvarVerze As String

    Public Property Registered() As Boolean
        Get
            Registered = mvarRegistered
        End Get
        Set(ByVal value As Boolean)
            mvarRegistered = value
        End Set
    End Property
    Public Property RegisterExpiration() As Date
        Get
            RegisterExpiration = mvarRegisterExpiration
        End Get
        Set(ByVal value As Date)
            mvarRegisterExpiration = value
        End Set
    End Property
    Public Property AplikaceRegName() As String
        Get
            AplikaceRegName = mvarAplikaceRegName
        End Get
        Set(ByVal value As String)
            mvarAplikaceRegName = value
        End Set
    End Property
    Public Property AplikaceName() As String
        Get
            AplikaceName = mvarAplikaceName
        End Get
        Set(ByVal value As String)
            mvarAplikaceName = value
        End Set
    End Property
    Public Property RegisteredCompany() As String
        Get
            RegisteredCompany = mvarRegisteredCompany
        End Get
        Set(ByVal value As String)
            mvarRegisteredCompany = value
        End Set
    End Property
    Public Property PokusHack() As Boolean
        Get
            PokusHack = mvarPokusHack
        End Get
        Set(ByVal value As Boolean)
            mvarPokusHack = value
        End Set
    End Property
    Public Property Verze() As String
        Get
            Verze = mvarVerze
        End Get
        Set(ByVal value As String)
            mvarVerze = value
        End Set
    End Property
    ''' <summary>
    ''' Reads the licence record from HKCU\Software\&lt;AplikaceRegName&gt;\AplikaceCode and fills
    ''' RegisterExpiration, Registered, RegisteredCompany and PokusHack, so it must run before
    ''' LastVersion, which reads RegisteredCompany. If the key is missing, a one-month unregistered
    ''' record is written first, so the read below always finds a value.
    ''' </summary>
    Public Sub CheckRegistering()
        Dim i As Integer
        Dim sRegInfo As String
        Dim rk As RegistryKey

        ' OpenSubKey returns Nothing when the key does not exist, which is the only case that
        ' creates a fresh record.
        rk = Registry.CurrentUser.OpenSubKey("Software\" & AplikaceRegName, True)
        If rk Is Nothing Then
            rk = Registry.CurrentUser.OpenSubKey("SOFTWARE", True)
            rk.CreateSubKey(AplikaceRegName)
            ' Record layout: six digits yyMMdd for the expiry (now plus one month), one flag
            ' character at index 6, and the company name left-justified and padded by LSet to
            ' exactly 20 characters at indexes 7–26, giving 27 characters.
            sRegInfo = Format(DateAdd("m", 1, Now()), "yyMMdd") & "0" & LSet("Unregistered", 20)
            ' Appends check characters copied from index 3 (second month digit), index 12 and
            ' index 7 (first company character). This makes 30 characters, which the loops below
            ' and the read-back rely on.
            sRegInfo = sRegInfo & sRegInfo.Substring(3, 1) & sRegInfo.Substring(12, 1) & sRegInfo.Substring(7, 1)
            ' Raises each character code by one, so the flag "0" is stored as "1" and the
            ' unregistered flag "1" is stored as "2".
            For i = 0 To 29
                sRegInfo = sRegInfo.Substring(0, i) & Chr(Asc(sRegInfo.Substring(i, 1)) + 1) & sRegInfo.Substring(i + 1)
            Next
            ' The reversal is applied after the shift; the read path undoes the two steps in the
            ' opposite order.
            sRegInfo = StrReverse(sRegInfo)
            rk = Registry.CurrentUser.OpenSubKey("Software\" & AplikaceRegName, True)
            rk.SetValue("AplikaceCode", sRegInfo)
        End If
        ' Reopened on both paths so the freshly written record and an existing one are read the
        ' same way.
        rk = Registry.CurrentUser.OpenSubKey("Software\" & AplikaceRegName, True)
        sRegInfo = rk.GetValue("AplikaceCode")
        ' Reverse, then lower each character by one, is the exact inverse of the write path. A
        ' stored value shorter than 30 characters makes Substring throw here.
        sRegInfo = StrReverse(sRegInfo)
        For i = 0 To 29
            sRegInfo = sRegInfo.Substring(0, i) & Chr(Asc(sRegInfo.Substring(i, 1)) - 1) & sRegInfo.Substring(i + 1)
        Next
        ' The two-digit year is prefixed with "20", so only years 2000–2099 can be represented.
        RegisterExpiration = New Date(CInt("20" & sRegInfo.Substring(0, 2)), CInt(sRegInfo.Substring(2, 2)), CInt(sRegInfo.Substring(4, 2)))
        Me.Registered = (sRegInfo.Substring(6, 1) = "1")
        Me.RegisteredCompany = sRegInfo.Substring(7, 20)
        ' Recomputes the check characters from the decoded fields and compares them with indexes
        ' 27–29. Editing the date's month digit or the company's first or sixth character without
        ' updating the tail sets PokusHack.
        Me.PokusHack = (sRegInfo.Substring(3, 1) & sRegInfo.Substring(12, 1) & sRegInfo.Substring(7, 1)) <> sRegInfo.Substring(27, 3)
        If PokusHack Then
            MsgBox("Pokus o neautorizovanou změnu licenčního klíče !!!")
        End If

        If Not Registered Then
        End If
    End Sub

    ''' <summary>
    ''' Returns 0 when registered, otherwise the days elapsed since RegisterExpiration. The value is
    ''' negative while the trial is running: an expiry ten days ahead gives -10, and ten days past
    ''' it gives 10.
    ''' </summary>
    Public Function ZobrazeniReklamy() As Integer
        If Registered Then Return 0
        Return DateDiff("d", RegisterExpiration, Now())
    End Function

    ''' <summary>
    ''' Builds the order-page URL. The selector parameter is added only for the five listed
    ''' AplikaceName values; any other name gets no selector.
    ''' </summary>
    Public Function GetURLObjednawkaWEB()
        Dim URL As String = "http://www.lanvitix.cz/modules.php?name=Prodej"
        Select Case AplikaceName
            Case "TiskObalek"
                URL = URL & "&mySelect=1"
            Case "RKFakturace"
                URL = URL & "&mySelect=2"
            Case "TiskStravenek"
                URL = URL & "&mySelect=4"
            Case "RKWebCam"
                URL = URL & "&mySelect=5"
            Case "Laborator"
                URL = URL & "&mySelect=3"
        End Select

        ' Only the exact culture name "cs-CZ" selects Czech; every other culture, including other
        ' Czech variants, gets English.
        If Threading.Thread.CurrentThread.CurrentCulture.Name = "cs-CZ" Then
            URL = URL & "&newlang=czech"
        Else
            URL = URL & "&newlang=english"
        End If

        ' A currency parameter is added only for cs-CZ; other cultures send none.
        Select Case Threading.Thread.CurrentThread.CurrentCulture.Name
            Case "cs-CZ"
                URL = URL & "&currency=CZK"
        End Select

        Return URL
    End Function

    ''' <summary>
    ''' Asks the web service for the latest version string and shows frmNovaVerze only when it
    ''' differs from Verze by exact string comparison. A failed request returns Verze itself, so no
    ''' dialog appears.
    ''' </summary>
    Public Sub CheckUpdate()
        Dim verzeOnWeb As String = Me.LastVersion("verze")
        If verzeOnWeb = Verze Then Exit Sub
        Dim frm As New frmNovaVerze
        frm.ProgramName = AplikaceName
        frm.AktualniVerze = Verze
        frm.NovaVerze = verzeOnWeb
        ' A second, separate request fetches the download link only after a version difference has
        ' been found.
        frm.Link = Me.LastVersion("link")
        If (frm.ShowDialog = Windows.Forms.DialogResult.OK) Then
        End If
    End Sub

    ''' <summary>
    ''' POSTs the program name, the requested answer type and the shifted, URL-encoded
    ''' RegisteredCompany as form data, and returns the trimmed response body. Any exception during
    ''' the exchange yields a fallback value instead of propagating.
    ''' </summary>
    Private ReadOnly Property LastVersion(ByVal odpovedTyp As String) As String
        Get
            Dim bytes() As Byte
            Dim strData As String

            Dim odpoved As String
            Dim WR As WebRequest = WebRequest.Create("http://www.lanvitix.cz/software/LastVersion.php")
            WR.ContentType = "application/x-www-form-urlencoded"

            Dim URLEncodeClass As New URLEncode

            ' Each character of the company name is raised by one code point, the same shift used
            ' for the registry record. RegisteredCompany must already be set, because this runs
            ' outside the Try.
            Dim text As String = RegisteredCompany
            For i = 0 To text.Length - 1
                text = text.Substring(0, i) & Chr(Asc(text.Substring(i, 1)) + 1) & text.Substring(i + 1)
            Next

            strData = "program=" & AplikaceName & "&respond=" & odpovedTyp & "&parameter1=" & URLEncodeClass.Encode(text, True)
            ' ContentLength must equal the number of bytes actually written to the request stream.
            bytes = System.Text.Encoding.ASCII.GetBytes(strData)
            WR.Method = "POST"
            WR.ContentLength = bytes.Length
            Try
                Using requestStream As Stream = WR.GetRequestStream
                    requestStream.Write(bytes, 0, bytes.Length)
                End Using

                Using response As WebResponse = WR.GetResponse
                    Using stream As New StreamReader(response.GetResponseStream)
                        ' Line feeds are removed so a trailing newline from the server does not
                        ' break the comparison with Verze.
                        odpoved = Trim(stream.ReadToEnd).Replace(Chr(10), "")
                    End Using
                End Using
            Catch ex As Exception
                ' On failure, "verze" returns the current version so CheckUpdate exits; every
                ' other answer type returns the same default link.
                Select Case odpovedTyp
                    Case "verze"
                        odpoved = Verze
                    Case "link"
                        odpoved = "http://www.lanvitix.cz"
                    Case Else
                        odpoved = "http://www.lanvitix.cz"
                End Select
            End Try

            Return odpoved
        End Get
    End Property

    ''' <summary>
    ''' Lets the user pick a .lic file, decrypts it, and accepts it only if some line mentions
    ''' AplikaceCode and some line mentions AplikaceRegName. The last AplikaceCode line is stored in
    ''' the registry, and CheckRegistering then reloads every licence property from it.
    ''' </summary>
    Public Function Register() As Boolean
        Dim registered As Boolean = False

        Dim odpoved As String = ""
        Dim ofd = New OpenFileDialog()
        ofd.Filter = "registr file(*.lic)|*.lic"
        ofd.Multiselect = False
        ofd.FileName = ""
        ofd.Title = My.Resources.texty.select_lic_file_dialog
        If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then

            If ofd.CheckFileExists Then
                Dim rk = Registry.CurrentUser.OpenSubKey("SOFTWARE", True)
                Dim objReader As New System.IO.StreamReader(ofd.FileName)
                Dim data As String = ""
                ' A file that does not decrypt is no licence: it is refused below with it_not_reg_file.
                Try
                    data = mdlCrypt.Decrypt(objReader.ReadToEnd())
                Catch ex As Exception
                End Try
                Dim lines() = data.Split(Chr(13))
                Dim regCode As Boolean = False
                Dim appRegName As Boolean = False
                For Each line As String In lines
                    If line.Contains("AplikaceCode") Then
                        odpoved = line
                        regCode = True
                    End If
                Next
                For Each line As String In lines
                    If line.Contains(AplikaceRegName) Then
                        appRegName = True
                    End If
                Next
                If regCode And appRegName Then
                    rk = Registry.CurrentUser.OpenSubKey("Software\" & AplikaceRegName, True)
                    ' Strips the `"AplikaceCode"="` prefix and any remaining quotes, leaving just
                    ' the encoded record for CheckRegistering to decode.
                    rk.SetValue("AplikaceCode", odpoved.Replace("""AplikaceCode""=""", "").Replace("""", ""))
                    rk.Close()
                    CheckRegistering()
                    registered = True
                Else
                    MsgBox(My.Resources.texty.it_not_reg_file, MsgBoxStyle.Exclamation)
                End If
            End If
        End If

        Return registered
    End Function
    Public cenaBezDPH_CZK As Integer
End Class
