Imports System.Net
Imports System.IO
Imports System.Net.Mail

''' <summary>
''' Order form that shows the licence state and a price fetched from the server, checks the
''' customer's address fields and posts them as an order. When the server cannot be reached, it
''' opens order pages in the browser instead.
''' </summary>
Public Class frmObjednavka

    ''' <summary>
    ''' Must be set by the caller before the form loads, because Load, ReloadInfo and every button
    ''' handler read the name, version, registration state and URLs from it.
    ''' </summary>
    Public oApplication As clsApplication
    ''' <summary>
    ''' Set to True by any failed request in this form and not set back to False here. While it is
    ''' True, ReloadInfo hides the first tab page and the order button opens a web page instead of
    ''' posting.
    ''' </summary>
    Dim offline As Boolean = False

    ''' <summary>
    ''' Every read sends a fresh POST and returns the raw server body, expected as "price;currency".
    ''' On any failure it shows a warning, marks the form offline and returns "0;CZK", so callers
    ''' can still split on the semicolon.
    ''' </summary>
    Private ReadOnly Property AktualniCenaAMena As String
        Get

            Dim request As WebRequest = WebRequest.Create("http://www.vendor.example/reklama/cena_with_curr.php")
            ' réglage de la méthodes POST de WebRequest
            request.ContentType = "application/x-www-form-urlencoded"
            ' Filled either with the server body or with the fallback value; both paths assign it
            ' before the return.
            Dim cena_jakmena As String
            ' écriture des variables et du texte
            Dim postData As String = "cena=bez_dph&program=" + oApplication.AplikaceName
            ' encodage dans un tableau d'octets des données postées
            Dim byteArray() As Byte = System.Text.Encoding.ASCII.GetBytes(postData)
            ' Method and ContentLength are set before GetRequestStream is called, because the body
            ' length is declared in the request header.
            request.Method = "POST"
            request.ContentLength = byteArray.Length

            Try
                Dim dataStream As Stream = request.GetRequestStream()
                dataStream.Write(byteArray, 0, byteArray.Length)
                ' GetResponse sends the request and waits for the reply. Network or HTTP errors
                ' raised here or by GetRequestStream land in the catch below.
                Dim response As WebResponse = request.GetResponse()

                Using dataStreamResponse As StreamReader = New StreamReader(response.GetResponseStream())
                    cena_jakmena = dataStreamResponse.ReadToEnd()
                End Using
                response.Close()

            Catch ex As Exception
                ' The same message is shown for every kind of failure, including a timeout or an
                ' error status.
                MsgBox(My.Resources.texty.nedostupny_soubor_url, MsgBoxStyle.Exclamation)
                offline = True
                ' The fallback keeps the format that callers split, so "0;CZK" is displayed as "0
                ' CZK".
                cena_jakmena = "0;CZK"
            End Try

            Return cena_jakmena
        End Get
    End Property

    ''' <summary>
    ''' Fills the version box and then delegates the rest to ReloadInfo, so registering a licence
    ''' can refresh the same fields later.
    ''' </summary>
    Private Sub frmObjednavka_Load(sender As System.Object, _
    e As System.EventArgs) _
    Handles Me.Load

        txtVersion.Text = oApplication.Verze

        ReloadInfo()

    End Sub

    ''' <summary>
    ''' Rebuilds the licence text, the price and the tab layout. It is called on load and after a
    ''' successful registration, and each call makes a new price request.
    ''' </summary>
    Public Sub ReloadInfo()
        If oApplication.Registered = True Then
            ' A registered copy appends the company name to the full-licence text.
            txtOLicenci.Text = My.Resources.texty.about_licence_full & oApplication.RegisteredCompany
        Else
            txtOLicenci.Text = My.Resources.texty.about_licence_lite
        End If

        txtProgramName.Text = oApplication.AplikaceName

        ' Reading the property may set offline, so the tab check below must come after this line.
        ' For example, the body "990;CZK" splits into "990" and "CZK" and is shown as "990 CZK".
        Dim cena_M As String() = Me.AktualniCenaAMena.Split(";"c)
        txtCenaBezDPH.Text = cena_M(0) & " " & cena_M(1)
        If offline Then
            ' More than two pages means the first page is still present; removing it leaves two.
            If TabControl1.TabCount > 2 Then
                TabControl1.TabPages.Remove(TabPage1)
            End If
        Else
            ' Exactly two pages means the first one was removed earlier. It goes back at index 0
            ' so the page order is restored.
            If TabControl1.TabCount = 2 Then
                TabControl1.TabPages.Insert(0, TabPage1)
            End If
        End If
        ' Czech culture opens the first page and any other culture opens the last, whichever page
        ' is last after the removal above.
        If System.Threading.Thread.CurrentThread.CurrentCulture.Name = "cs-CZ" Then
            TabControl1.SelectedIndex = 0
        Else
            TabControl1.SelectedIndex = TabControl1.TabCount - 1
        End If


    End Sub

    ''' <summary>
    ''' Relies on the MailAddress constructor to parse the text. Any exception, for example for
    ''' empty text or text without "@", counts as an invalid address.
    ''' </summary>
    Function IsValidEmailFormat(ByVal s As String) As Boolean

        Try
            Dim m As New System.Net.Mail.MailAddress(s)
        Catch
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Checks the required fields in a fixed order, shows a message for the first failing field
    ''' only and returns False. Company name, IC and DIC are not checked. Only empty text fails the
    ''' length tests, so a single space passes; with the name "Jan" and an empty surname, only the
    ''' surname message appears.
    ''' </summary>
    Private Function Kontrola() As Boolean
        Kontrola = False
        If txtJmeno.Text.Length < 1 Then
            MsgBox(My.Resources.texty.name_empty, MsgBoxStyle.Exclamation)
            Exit Function
        End If
        If txtPrijmeni.Text.Length < 1 Then
            MsgBox(My.Resources.texty.surname_empty, MsgBoxStyle.Exclamation)
            Exit Function
        End If
        If txtUlice.Text.Length < 1 Then
            MsgBox(My.Resources.texty.street_empty, MsgBoxStyle.Exclamation)
            Exit Function
        End If
        If txtMesto.Text.Length < 1 Then
            MsgBox(My.Resources.texty.city_empty, MsgBoxStyle.Exclamation)
            Exit Function
        End If
        If txtPSC.Text.Length < 1 Then
            MsgBox(My.Resources.texty.zip_empty, MsgBoxStyle.Exclamation)
            Exit Function
        End If
        ' This is a format test rather than a length test, so "abc" fails here even though it is
        ' not empty.
        If Not IsValidEmailFormat(txtEmail.Text) Then
            MsgBox(My.Resources.texty.email_empty, MsgBoxStyle.Exclamation)
            Exit Function
        End If
        If txtPhone.Text.Length < 1 Then
            MsgBox(My.Resources.texty.phone_empty, MsgBoxStyle.Exclamation)
            Exit Function
        End If
        Kontrola = True
    End Function

    ''' <summary>
    ''' While offline, the order page opens in the browser without validation. Otherwise the fields
    ''' are validated, the order is posted once and the button is disabled so the same order cannot
    ''' be sent twice.
    ''' </summary>
    Private Sub btnObjednat_Click(sender As System.Object, e As System.EventArgs) Handles btnObjednat.Click
        If offline Then
            OpenUrl("http://www.vendor.example/modules.php?name=Prodej")
            txtMessage.Text = My.Resources.texty.open_order_in_browser
        Else
            If Not Kontrola() Then
                Exit Sub
            End If
            OdeslaniObjednavky()
            ' Runs after OdeslaniObjednavky returns, whether or not the post succeeded, because
            ' that method handles its own errors and reports nothing back.
            btnObjednat.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Builds a form-encoded body from the field values and posts it. The server's reply text goes
    ''' into txtMessage; a failure shows a warning and marks the form offline.
    ''' </summary>
    Private Sub OdeslaniObjednavky()

        ' Each customer value is URL-encoded through this helper before being joined into the
        ' body.
        Dim URLEncodeClass As New URLEncode

        ' Create a new WebRequest object to the mentioned URL.
        Dim request As WebRequest = WebRequest.Create("http://www.vendor.example/reklama/objednavka.php")
        ' Set the ContentType property of the WebRequest.
        request.ContentType = "application/x-www-form-urlencoded"
        ' Create POST data and convert it to a byte array.
        Dim postData As String = _
            "JeToSestava=1" & _
            "&program=" & txtProgramName.Text & _
            txtVersion.Text & _
            "&jmeno=" & URLEncodeClass.Encode(txtJmeno.Text, True) & _
            "&prijmeni=" & URLEncodeClass.Encode(txtPrijmeni.Text, True) & _
            "&firma=" & URLEncodeClass.Encode(txtNazevFirmy.Text, True) & _
            "&ico=" & URLEncodeClass.Encode(txtIC.Text, True) & _
            "&dico=" & URLEncodeClass.Encode(txtDIC.Text, True) & _
            "&ulice=" & URLEncodeClass.Encode(txtUlice.Text, True) & _
            "&mesto=" & URLEncodeClass.Encode(txtMesto.Text, True) & _
            "&psc=" & URLEncodeClass.Encode(txtPSC.Text, True) & _
            "&email=" & URLEncodeClass.Encode(txtEmail.Text, True) & _
            "&cena=" & URLEncodeClass.Encode(txtCenaBezDPH.Text, True) & _
            "&telefon=" & URLEncodeClass.Encode(txtPhone.Text, True)


        ' Convert string to byte array
        Dim byteArray As Byte() = System.Text.Encoding.ASCII.GetBytes(postData)

        ' Same order as in the price request: method and length are set before the request stream
        ' is opened.
        request.Method = "POST"
        ' Set the ContentLength property of the WebRequest.
        request.ContentLength = byteArray.Length
        Try
            ' Get the request stream.
            Dim dataStream As Stream = request.GetRequestStream()
            ' Write the data to the request stream.
            dataStream.Write(byteArray, 0, byteArray.Length)

            ' Get the response.
            Dim response As WebResponse = request.GetResponse()

            ' Get the stream containing content returned by the server.
            ' Open the stream using a StreamReader for easy access.
            Using reader As StreamReader = New StreamReader(response.GetResponseStream())
                ' Read the content.
                txtMessage.Text = reader.ReadToEnd()
            End Using

            ' Clean up the streams.
            response.Close()
        Catch ex As Exception
            MsgBox(My.Resources.texty.nedostupny_soubor_url, MsgBoxStyle.Exclamation)
            ' Marks the form offline, which changes what ReloadInfo and the order button do the
            ' next time they run.
            offline = True
        End Try
    End Sub


    ''' <summary>
    ''' Hands the URL to the shell so its default handler opens it and returns True once started.
    ''' Only a Win32Exception with the error code in the filter is caught, reported and turned into
    ''' False; any other exception reaches the caller. The callers in this form ignore the result.
    ''' </summary>
    Function OpenUrl(ByVal url As String) As Boolean
        Try
            ' try to open the "default" browser for this operation
            System.Diagnostics.Process.Start(url)
            Return True

        Catch ex As System.ComponentModel.Win32Exception When ex.ErrorCode = -2147467259
            ' The resource text is used as a format string, with the URL as its argument.
            MsgBox(
                String.Format(My.Application.Culture, My.Resources.texty.nedostupny_soubor_url, url),
                MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation,
                My.Application.Info.ProductName)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reloads the licence and price information only when oApplication.Register returns True.
    ''' </summary>
    Private Sub btnRegistFile_Click(sender As System.Object, e As System.EventArgs) Handles btnRegistFile.Click
        If oApplication.Register Then
            ReloadInfo()
        End If
    End Sub

    ''' <summary>
    ''' Opens the order URL supplied by oApplication and shows the browser notice whether or not the
    ''' page opened.
    ''' </summary>
    Private Sub btnToWeb_Click(sender As Object, e As EventArgs) Handles btnToWeb.Click
        OpenUrl(oApplication.GetURLObjednawkaWEB)
        txtMessage.Text = My.Resources.texty.open_order_in_browser

    End Sub

    ''' <summary>
    ''' Picks a hosted payment button by the current application name. A name that is not listed
    ''' opens nothing, but the browser notice below is still shown. The last case uses the same
    ''' button in all four payment handlers.
    ''' </summary>
    Private Sub picBoxPayPalUS_Click(sender As Object, e As EventArgs) Handles picBoxPayPalUS.Click
        Select Case oApplication.AplikaceName
            Case "TiskObalek"
                OpenUrl("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=BUTTON_ID_US_TISKOBALEK")
            Case "RKFakturace"
                OpenUrl("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=BUTTON_ID_US_FAKTURACE")
            Case "TiskStravenek"
                OpenUrl("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=BUTTON_ID_US_TISKSTRAVENEK")
            Case "RKWebCam"
                OpenUrl("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=BUTTON_ID_US_WEBCAM")
            Case "Laborator"
                OpenUrl("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=BUTTON_ID_LABORATOR")
        End Select

        txtMessage.Text = My.Resources.texty.open_order_in_browser

    End Sub

    ''' <summary>
    ''' Same selection as the handler above, with its own button identifiers; unlisted names again
    ''' open nothing.
    ''' </summary>
    Private Sub picBoxPayPalCZ_Click(sender As Object, e As EventArgs) Handles picBoxPayPalCZ.Click
        Select Case oApplication.AplikaceName
            Case "TiskObalek"
                OpenUrl("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=BUTTON_ID_CZ_TISKOBALEK")
            Case "RKFakturace"
                OpenUrl("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=BUTTON_ID_CZ_FAKTURACE")
            Case "TiskStravenek"
                OpenUrl("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=BUTTON_ID_CZ_TISKSTRAVENEK")
            Case "RKWebCam"
                OpenUrl("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=BUTTON_ID_CZ_WEBCAM")
            Case "Laborator"
                OpenUrl("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=BUTTON_ID_LABORATOR")
        End Select
        txtMessage.Text = My.Resources.texty.open_order_in_browser
    End Sub

    ''' <summary>
    ''' Same pattern as the other payment handlers, differing only in the button identifiers.
    ''' </summary>
    Private Sub picBoxPayPalGB_Click(sender As Object, e As EventArgs) Handles picBoxPayPalGB.Click
        Select Case oApplication.AplikaceName
            Case "TiskObalek"
                OpenUrl("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=BUTTON_ID_GB_TISKOBALEK")
            Case "RKFakturace"
                OpenUrl("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=BUTTON_ID_GB_FAKTURACE")
            Case "TiskStravenek"
                OpenUrl("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=BUTTON_ID_GB_TISKSTRAVENEK")
            Case "RKWebCam"
                OpenUrl("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=BUTTON_ID_GB_WEBCAM")
            Case "Laborator"
                OpenUrl("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=BUTTON_ID_LABORATOR")
        End Select
        txtMessage.Text = My.Resources.texty.open_order_in_browser
    End Sub

    ''' <summary>
    ''' Same pattern again; the notice is set after the selection in every case.
    ''' </summary>
    Private Sub picBoxPayPalEU_Click(sender As Object, e As EventArgs) Handles picBoxPayPalEU.Click
        Select Case oApplication.AplikaceName
            Case "TiskObalek"
                OpenUrl("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=BUTTON_ID_EU_TISKOBALEK")
            Case "RKFakturace"
                OpenUrl("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=BUTTON_ID_EU_FAKTURACE")
            Case "TiskStravenek"
                OpenUrl("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=BUTTON_ID_EU_TISKSTRAVENEK")
            Case "RKWebCam"
                OpenUrl("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=BUTTON_ID_EU_WEBCAM")
            Case "Laborator"
                OpenUrl("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=BUTTON_ID_LABORATOR")
        End Select
        txtMessage.Text = My.Resources.texty.open_order_in_browser
    End Sub
End Class
