' VendorServer - a stand-in for the vendor's web server, which cannot be had (see Program.vb).
' It answers by path, whatever the host in the URL:
'   software/LastVersion.php    respond=verze: the latest version of the named program; respond=link: its download link (versions.txt)
'   reklama/cena_with_curr.php  price;currency of the named program (prices.txt)
'   reklama/message.php         stores the message (messages.txt) and answers with a receipt naming the sender
'   reklama/objednavka.php      records the order (orders.txt) and answers with a receipt; a billing stand-in:
'                               the order stays unpaid and nothing is registered, no licence is made
'   reklama/reklama.php         advert: a blank image for type=jpg, a link for type=url
' An unknown program or path gets 404.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Threading

Public Class VendorServer

    Private ReadOnly port As Integer
    Private ReadOnly folder As String
    Private listener As HttpListener

    Public Sub New(ByVal port As Integer, ByVal folder As String)
        Me.port = port
        Me.folder = folder
    End Sub

    Public Sub Start()
        listener = New HttpListener
        listener.Prefixes.Add("http://*:" & port & "/")
        listener.Start()
        Dim worker As New Thread(AddressOf Serve)
        worker.IsBackground = True
        worker.Start()
    End Sub

    Public Sub [Stop]()
        listener.Close()
    End Sub

    Private Sub Serve()
        Do
            Dim context As HttpListenerContext
            Try
                context = listener.GetContext()
            Catch ex As Exception
                Exit Do
            End Try
            Try
                Answer(context)
            Catch ex As Exception
                Console.WriteLine("error: " & ex.Message)
                Try
                    Send(context, 500, "error")
                Catch
                End Try
            End Try
        Loop
    End Sub

    Private Sub Answer(ByVal context As HttpListenerContext)
        Dim request = context.Request
        Dim form = ReadForm(request)
        Console.WriteLine(request.HttpMethod & " " & request.Url.ToString)

        Select Case request.Url.AbsolutePath.ToLowerInvariant
            Case "/software/lastversion.php"
                Dim row = Lookup("versions.txt", Field(form, "program"))
                If row Is Nothing Then
                    Send(context, 404, "unknown program")
                ElseIf Field(form, "respond") = "link" Then
                    Send(context, 200, row(2))
                Else
                    Send(context, 200, row(1))
                End If

            Case "/reklama/cena_with_curr.php"
                Dim row = Lookup("prices.txt", Field(form, "program"))
                If row Is Nothing Then
                    Send(context, 404, "unknown program")
                Else
                    Send(context, 200, row(1) & ";" & row(2))
                End If

            Case "/reklama/message.php"
                Dim number = Record("messages.txt", "message", form)
                Send(context, 200, "Thank you, " & Field(form, "jmeno") & ". Your message no. " & number &
                     " has been received; the answer goes to " & Field(form, "email") & ".")

            Case "/reklama/objednavka.php"
                Dim number = Record("orders.txt", "order", form)
                Send(context, 200, "Order no. " & number & " received from " & Field(form, "jmeno") & " " & Field(form, "prijmeni") &
                     " for " & Field(form, "program") & ", price " & Field(form, "cena") & "." & vbCrLf &
                     "Payment status: unpaid. The licence file is sent once the payment has arrived.")

            Case "/reklama/reklama.php"
                If Field(form, "type") = "jpg" Then
                    ' Sent as PNG: the program reads any format, and Mono does not draw a JPEG read from a stream.
                    Using image As New Bitmap(468, 200), stream As New MemoryStream
                        Using g = Graphics.FromImage(image)
                            g.Clear(Color.White)
                        End Using
                        image.Save(stream, ImageFormat.Png)
                        Send(context, 200, stream.ToArray, "image/png")
                    End Using
                Else
                    Send(context, 200, "http://www.lanvitix.cz/")
                End If

            Case Else
                Send(context, 404, "not found")
        End Select
    End Sub

    ' The posted form fields and the query string, decoded (the program sends UTF-8 percent escapes).
    Private Shared Function ReadForm(ByVal request As HttpListenerRequest) As Dictionary(Of String, String)
        Dim form As New Dictionary(Of String, String)
        Dim text As String = request.Url.Query.TrimStart("?"c)
        If request.HasEntityBody Then
            Using reader As New StreamReader(request.InputStream, Encoding.ASCII)
                text = text & "&" & reader.ReadToEnd
            End Using
        End If
        For Each pair In text.Split("&"c)
            If pair.Length = 0 Then Continue For
            Dim parts = pair.Split(New Char() {"="c}, 2)
            form(Decode(parts(0))) = If(parts.Length > 1, Decode(parts(1)), "")
        Next
        Return form
    End Function

    Private Shared Function Decode(ByVal value As String) As String
        Return Uri.UnescapeDataString(value.Replace("+", " "))
    End Function

    Private Shared Function Field(ByVal form As Dictionary(Of String, String), ByVal name As String) As String
        Dim value As String = ""
        form.TryGetValue(name, value)
        Return value
    End Function

    ' The row of a data file (program;...) that names the program, or Nothing.
    Private Function Lookup(ByVal file As String, ByVal program As String) As String()
        For Each line In System.IO.File.ReadAllLines(Path.Combine(folder, file))
            Dim row = line.Split(";"c)
            If row.Length > 2 AndAlso row(0) = program Then Return row
        Next
        Return Nothing
    End Function

    ' Appends the fields to the file as one numbered entry; returns its number.
    Private Function Record(ByVal file As String, ByVal kind As String, ByVal form As Dictionary(Of String, String)) As Integer
        SyncLock Me
            Dim target = Path.Combine(folder, file)
            Dim number = 1
            If System.IO.File.Exists(target) Then
                number += System.IO.File.ReadAllLines(target).Count(Function(l) l.StartsWith("--- "))
            End If
            Dim entry As New StringBuilder
            entry.AppendLine("--- " & kind & " " & number & ", " & Now.ToString("yyyy-MM-dd HH:mm:ss"))
            For Each item In form
                entry.AppendLine(item.Key & ": " & item.Value.Replace(vbCr, " ").Replace(vbLf, " "))
            Next
            System.IO.File.AppendAllText(target, entry.ToString, New UTF8Encoding(False))
            Return number
        End SyncLock
    End Function

    Private Shared Sub Send(ByVal context As HttpListenerContext, ByVal status As Integer, ByVal text As String)
        Send(context, status, Encoding.UTF8.GetBytes(text), "text/plain; charset=utf-8")
    End Sub

    Private Shared Sub Send(ByVal context As HttpListenerContext, ByVal status As Integer, ByVal body As Byte(), ByVal type As String)
        Dim response = context.Response
        response.StatusCode = status
        response.ContentType = type
        response.ContentLength64 = body.Length
        response.OutputStream.Write(body, 0, body.Length)
        response.Close()
    End Sub

End Class
