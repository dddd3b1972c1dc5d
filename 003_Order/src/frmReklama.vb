''' <summary>
''' Advert window. oApplication must be assigned before Load, because Load reads its display count.
''' Above 60 displays, closing is held back by a countdown of count/20 seconds driven by a
''' one-second timer. Under the cs-CZ culture, the image and its click target both come from the
''' same web endpoint, with the count plus 30 and the product name in the query. A click opens the
''' returned address only if it is absolute http or https; otherwise it shows the order form, as the
''' order button does.
''' </summary>
Public Class frmReklama
    Public oApplication As clsApplication
    Public Sub LoadImageFromUrl(ByRef url As String, ByVal pb As PictureBox)

        Dim req As System.Net.HttpWebRequest = System.Net.WebRequest.Create(url)
        Dim pic As Image
        Dim resp As System.Net.HttpWebResponse
        ' Any failure in the request or decoding is swallowed, and the picture box keeps its
        ' previous image.
        Try
            resp = req.GetResponse
            Try
                ' A copy, since an image read from a stream needs that stream for as long as it lives.
                Using streamed As Image = Image.FromStream(resp.GetResponseStream)
                    pic = New Bitmap(streamed)
                End Using
            Finally
                resp.Close()
            End Try
            ' Reached only once the copy succeeded, so the box never gets an image tied to a
            ' closed stream.
            pb.Image = pic
        Catch ex As Exception

        End Try
    End Sub

    Public Function OpenUrl(ByVal url As String) As Boolean

        Try

            ' Hands the address to the shell's default handler.
            Process.Start(url)

            Return True

        Catch ex As System.ComponentModel.Win32Exception When ex.ErrorCode = -2147467259

            MsgBox(String.Format( _
                                 My.Application.Culture, _
                                 "Adresu {0} se nepodařilo otevřít ve výchozím prohlížeči.", _
                                 url _
                                ), _
                          MsgBoxStyle.OkOnly, _
                          My.Application.Info.ProductName _
                        )

            Return False

        End Try

    End Function

    Private Function GetUrl(ByVal url As String) As String

        Dim txt As String = ""

        Try
            Dim request As System.Net.WebRequest = System.Net.WebRequest.Create(url)
            ' 30-second limit, in milliseconds.
            request.Timeout = 30000

            Using reply As System.Net.WebResponse = request.GetResponse
                Using reader As New System.IO.StreamReader(reply.GetResponseStream)
                    txt = reader.ReadToEnd
                End Using
            End Using
        Catch ex As Exception

            MsgBox(My.Resources.texty.nedostupny_soubor_url)

        End Try

        Return txt

    End Function

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnOProgramu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOProgramu.Click
        Dim oFormAbout As New frmOProgramu
        oFormAbout.oApplication = oApplication
        oFormAbout.ShowDialog()

    End Sub

    Private Sub frmReklama_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If oApplication.ZobrazeniReklamy > 60 Then
            ' The division yields a Double that is rounded into the Integer: 100 gives 5 seconds,
            ' and 70 gives 3.5, stored as 4.
            odpocet = oApplication.ZobrazeniReklamy / 20
            btnClose.Enabled = False
            Timer1.Interval = 1000
            Timer1.Start()
        End If

        If System.Threading.Thread.CurrentThread.CurrentCulture.Name = "cs-CZ" Then 'CZ reklama

            LoadImageFromUrl("http://www.lanvitix.example/reklama/reklama.php?type=jpg&PoInst=" & (oApplication.ZobrazeniReklamy + 30).ToString & "&product=" & oApplication.AplikaceRegName, PictureBox1)
        End If
    End Sub
    Dim odpocet As Integer
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' With 5 the label shows 4, 3, 2, 1 seconds, and the fifth tick enables the button and
        ' stops the timer.
        odpocet = odpocet - 1
        If odpocet < 1 Then
            btnClose.Enabled = True
            btnClose.Text = My.Resources.texty.skip_this_ad
            Timer1.Stop()
        Else
            btnClose.Text = My.Resources.texty.skip_this_ad & " ... " & odpocet.ToString & "sec"

        End If

    End Sub


    Private Sub btnObjednat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnObjednat.Click
        Dim oFormOrder As New frmObjednavka
        oFormOrder.oApplication = oApplication
        oFormOrder.ShowDialog()
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Dim url As String = ""
        If System.Threading.Thread.CurrentThread.CurrentCulture.Name = "cs-CZ" Then 'CZ reklama

            url = GetUrl("http://www.lanvitix.example/reklama/reklama.php?type=url&PoInst=" & (oApplication.ZobrazeniReklamy + 30).ToString & "&product=" & oApplication.AplikaceRegName)

        End If

        Dim adUri As Uri = Nothing
        ' OrElse stops at the first true test, so Scheme is read only after TryCreate filled
        ' adUri. Outside cs-CZ, url stays empty and the order form opens.
        If url.Length < 2 _
            OrElse Not Uri.TryCreate(url.Trim(), UriKind.Absolute, adUri) _
            OrElse (adUri.Scheme <> Uri.UriSchemeHttp AndAlso adUri.Scheme <> Uri.UriSchemeHttps) Then
            Dim oFormOrder As New frmObjednavka
            oFormOrder.oApplication = oApplication
            oFormOrder.ShowDialog()
        Else
            ' The normalised form of the parsed address is what gets opened.
            OpenUrl(adUri.AbsoluteUri)
            Me.Close()

        End If

    End Sub
End Class
