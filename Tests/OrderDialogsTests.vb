Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Threading
Imports Microsoft.Win32

' Order's dialogs against the vendor stand-in (stubs/VendorServer), started in-process on a free port; the
' code's fixed URLs reach it through WebRequest.DefaultWebProxy, as http_proxy does for the program.
Public Class OrderDialogsTests

    ' Answers the modal windows the code opens (message boxes, the update dialog, the file dialog), so no
    ' test waits on one: a timer on the test's thread hands each new modal window to the answer (posted, so
    ' a box the answer opens is answered too), which closes it; a message box is closed after its text is
    ' kept in Boxes. A window still open 5 seconds later is closed, and the test fails instead of waiting.
    Friend Class ModalAnswer
        Implements IDisposable

        ''' <summary>
        ''' A Windows Forms timer ticks on the thread that created it, the test's thread. A modal
        ''' dialog's message loop still pumps that thread, so the ticks keep coming while a dialog
        ''' blocks.
        ''' </summary>
        Private WithEvents timer As New System.Windows.Forms.Timer With {.Interval = 50}
        Private ReadOnly answer As Action(Of Form)
        ''' <summary>
        ''' Records when each modal form was first seen. A form is answered only once and after that
        ''' is only watched for the 5 second limit.
        ''' </summary>
        Private ReadOnly seen As New Dictionary(Of Form, Date)
        Public ReadOnly Boxes As New List(Of String)

        Public Sub New(Optional ByVal answer As Action(Of Form) = Nothing)
            Me.answer = answer
            timer.Start()
        End Sub

        Private Sub timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timer.Tick
            ' The list is copied because closing a form changes OpenForms during the loop.
            For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList
                ' Forms that are not modal, such as the form under test, are left alone, and so
                ' are forms owned by another thread.
                If Not frm.Modal OrElse frm.InvokeRequired Then Continue For
                If seen.ContainsKey(frm) Then
                    ' A form still open 5 seconds after it was first seen is closed, so the test's
                    ' assertions fail instead of hanging.
                    If Now > seen(frm).AddSeconds(5) Then frm.Close()
                    Continue For
                End If
                seen(frm) = Now
                ' The message box is recognised by a non-public type name, and its text is read
                ' from a private field by reflection.
                If frm.GetType.Name = "MessageBoxForm" Then
                    Boxes.Add(frm.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frm))
                    frm.Close()
                ElseIf answer IsNot Nothing Then
                    Dim shown = frm
                    ' BeginInvoke posts the answer, so this tick finishes first, and a box the
                    ' answer opens is picked up by a later tick.
                    frm.BeginInvoke(Sub() answer(shown))
                End If
            Next
        End Sub

        ''' <summary>
        ''' Only the timer stops; forms that are still open are no longer watched.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            timer.Stop()
            timer.Dispose()
        End Sub
    End Class

    ''' <summary>
    ''' Read once, when the class is first used, so every test can put back the program's own proxy.
    ''' </summary>
    Private Shared ReadOnly programProxy As IWebProxy = WebRequest.DefaultWebProxy
    Private server As VendorServer.VendorServer
    Private folder As String

    ' Starts the stand-in with a price list and a version list, and sends the program's requests to it.
    Private Sub StartVendor()
        ' Each test gets a new folder for the lists the server reads and for the messages.txt and
        ' orders.txt it writes.
        folder = Path.Combine(Path.GetTempPath, "vendor" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(folder)
        ' One line per program: name;price;currency, shown by the order form as "350 CZK".
        File.WriteAllText(Path.Combine(folder, "prices.txt"), "PrintEnvelopeVisual;350;CZK" & vbLf)
        File.WriteAllText(Path.Combine(folder, "versions.txt"), "PrintEnvelopeVisual;4.1.0.0;http://www.lanvitix.cz/download/PrintEnvelopeVisual.zip" & vbLf)
        Dim port = FreePort()
        server = New VendorServer.VendorServer(port, folder)
        server.Start()
        ' Every request that uses the default proxy now reaches the server, whatever host its URL
        ' names.
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & port & "/")
    End Sub

    ' A proxy where nothing listens: no server answers.
    Private Shared Sub NoVendor()
        ' The port was free a moment ago and nothing is listening on it, so every request fails to
        ' connect.
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & FreePort() & "/")
    End Sub

    Private Sub StopVendor()
        ' The proxy is put back first; the server and the folder are handled only if StartVendor
        ' got as far as creating them.
        WebRequest.DefaultWebProxy = programProxy
        If server IsNot Nothing Then server.Stop()
        If folder IsNot Nothing Then Directory.Delete(folder, True)
    End Sub

    ''' <summary>
    ''' Port 0 lets the operating system pick a free port, and the probe is stopped at once so the
    ''' server can bind that port.
    ''' </summary>
    Private Shared Function FreePort() As Integer
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        FreePort = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
    End Function

    Private Shared Function NewApplication() As Order.clsApplication
        Dim app As New Order.clsApplication
        ' A GUID-suffixed registry name, so no two tests share a key.
        app.AplikaceRegName = "PrintEnvelopesVisualTest" & Guid.NewGuid.ToString("N")
        app.AplikaceName = "PrintEnvelopeVisual"
        app.Verze = "4.0.1.0"
        ' Padded to 20 characters; OrderTests compares this name trimmed.
        app.RegisteredCompany = LSet("Unregistered", 20)
        app.RegisterExpiration = Now.AddMonths(1)
        Return app
    End Function

    Private Shared Function Find(ByVal frm As Control, ByVal name As String) As Control
        ' Nested controls are searched too; Single fails the test if the name is missing or
        ' appears twice.
        Return frm.Controls.Find(name, True).Single
    End Function

    ''' <summary>
    ''' Pumps messages so that timers and posted callbacks on this thread run during the wait. It
    ''' gives up at the deadline even if done is still False, leaving the next assertion to fail.
    ''' </summary>
    Private Shared Sub PumpUntil(ByVal done As Func(Of Boolean), ByVal seconds As Integer)
        Dim till = Now.AddSeconds(seconds)
        While Not done() AndAlso Now < till
            Application.DoEvents()
            Thread.Sleep(20)
        End While
    End Sub

    <Fact>
    Public Sub MessageIsSentWithItsReceiptShownAndRefusedWithoutName()
        StartVendor()
        Try
            Using frm As New Order.frmMessage With {.oApplication = NewApplication()}, boxes As New ModalAnswer
                frm.Show()
                Find(frm, "txtJmeno").Text = "Jiří Novák"
                Find(frm, "txtEmail").Text = "jiri@example.com"
                Find(frm, "txtMessage").Text = "Labels on A5, please."
                CType(Find(frm, "btnSend"), Button).PerformClick()

                ' No message box, so the send went through.
                Assert.Empty(boxes.Boxes)
                ' The receipt replaces the typed message. It is number 1 because the folder is
                ' new.
                Assert.Equal("Thank you, Jiří Novák. Your message no. 1 has been received; the answer goes to jiri@example.com.", Find(frm, "txtMessage").Text)
                Assert.False(Find(frm, "btnSend").Enabled)
                Dim stored = File.ReadAllText(Path.Combine(folder, "messages.txt"))
                ' The program's name and version, run together.
                Assert.Contains("program: PrintEnvelopeVisual4.0.1.0", stored)
                Assert.Contains("message: Labels on A5, please.", stored)
            End Using

            Using frm As New Order.frmMessage With {.oApplication = NewApplication()}, boxes As New ModalAnswer
                frm.Show()
                Find(frm, "txtEmail").Text = "jiri@example.com"
                Find(frm, "txtMessage").Text = "No name."
                CType(Find(frm, "btnSend"), Button).PerformClick()

                ' The server is still running. A missing name gives exactly one box with this
                ' resource text, and nothing is sent.
                Assert.Equal({Order.My.Resources.texty.name_empty}, boxes.Boxes.ToArray)
                Assert.True(Find(frm, "btnSend").Enabled)
                Assert.Equal("No name.", Find(frm, "txtMessage").Text)
                ' messages.txt still holds a single entry, counted by its "--- " header lines.
                Assert.Equal(1, File.ReadAllLines(Path.Combine(folder, "messages.txt")).Count(Function(l) l.StartsWith("--- ")))
            End Using
        Finally
            StopVendor()
        End Try
    End Sub

    <Fact>
    Public Sub OrderFormShowsThePriceAndSendsTheOrderWhichStaysUnpaid()
        StartVendor()
        Try
            Dim app = NewApplication()
            Using frm As New Order.frmObjednavka With {.oApplication = app}, boxes As New ModalAnswer
                frm.Show()
                Dim tabs = CType(Find(frm, "TabControl1"), TabControl)
                ' The price from prices.txt, shown as price, then currency.
                Assert.Equal("350 CZK", Find(frm, "txtCenaBezDPH").Text)
                ' All three tabs are there while the server answers; the offline test below has
                ' only two left.
                Assert.Equal(3, tabs.TabCount)
                Assert.Equal(Order.My.Resources.texty.about_licence_lite, Find(frm, "txtOLicenci").Text)

                tabs.SelectedIndex = 0
                ' Each entry is "control:value", split at the colon; none of the values contain
                ' one.
                For Each field In {"txtJmeno:Jiří", "txtPrijmeni:Novák", "txtUlice:Hlavní 1", "txtMesto:Praha", "txtPSC:110 00", "txtEmail:jiri@example.com", "txtPhone:+420 123 456 789"}
                    Find(frm, field.Split(":"c)(0)).Text = field.Split(":"c)(1)
                Next
                CType(Find(frm, "btnObjednat"), Button).PerformClick()

                Assert.Empty(boxes.Boxes)
                Assert.StartsWith("Order no. 1 received from Jiří Novák for PrintEnvelopeVisual4.0.1.0, price 350 CZK." & vbCrLf & "Payment status: unpaid.", Find(frm, "txtMessage").Text)
                Assert.False(Find(frm, "btnObjednat").Enabled)
                Assert.Contains("psc: 110 00", File.ReadAllText(Path.Combine(folder, "orders.txt")))
                ' Sending an order leaves the application unregistered.
                Assert.False(app.Registered)
            End Using
        Finally
            StopVendor()
        End Try
    End Sub

    <Fact>
    Public Sub OrderFormWithoutServerIsOfflineWithoutItsOrderTab()
        NoVendor()
        Try
            Using frm As New Order.frmObjednavka With {.oApplication = NewApplication()}, boxes As New ModalAnswer
                frm.Show()
                Dim tabs = CType(Find(frm, "TabControl1"), TabControl)

                ' Exactly one box, the one for an unreachable address.
                Assert.Equal({Order.My.Resources.texty.nedostupny_soubor_url}, boxes.Boxes.ToArray)
                ' TabPage1 is removed. Index 1 of the remaining tabs is TabPage3.
                Assert.Equal({"TabPage2", "TabPage3"}, tabs.TabPages.Cast(Of TabPage).Select(Function(p) p.Name).ToArray)
                Assert.Equal(1, tabs.SelectedIndex)
            End Using
        Finally
            ' Only the proxy needs putting back; there is no server or folder.
            WebRequest.DefaultWebProxy = programProxy
        End Try
    End Sub

    <Fact>
    Public Sub CheckUpdateOffersTheNewVersionOnlyWhenTheServerKnowsANewerOne()
        StartVendor()
        Try
            Dim offered As New List(Of String)
            ' The answer reads the two versions off the update dialog, then closes it with its own
            ' button.
            Using dialogs As New ModalAnswer(Sub(frm)
                                                 offered.Add(Find(frm, "txtProgram").Text & " -> " & Find(frm, "txtUpdate").Text)
                                                 CType(Find(frm, "btnClose"), Button).PerformClick()
                                             End Sub)
                Dim app = NewApplication()
                app.CheckUpdate()
                Assert.Equal({"PrintEnvelopeVisual4.0.1.0 -> PrintEnvelopeVisual4.1.0.0"}, offered.ToArray)

                app.Verze = "4.1.0.0"
                ' With the same version there is no dialog. After that, with no server, there is
                ' neither a dialog nor a box.
                app.CheckUpdate()
                NoVendor()
                app.Verze = "4.0.1.0"
                app.CheckUpdate()
                Assert.Single(offered)
                ' An unreachable server is passed over without a message box.
                Assert.Empty(dialogs.Boxes)
            End Using
        Finally
            StopVendor()
        End Try
    End Sub

    <Fact>
    Public Sub AdvertCountsDownOnlyPastSixtyDays()
        Dim app = NewApplication()
        ' At exactly 60 days past expiry, the close button is usable at once.
        app.RegisterExpiration = Now.AddDays(-60)
        Using frm As New Order.frmReklama With {.oApplication = app}
            frm.Show()
            Assert.True(Find(frm, "btnClose").Enabled)
        End Using

        ' At 65 days it starts disabled and counts down.
        app.RegisterExpiration = Now.AddDays(-65)
        Using frm As New Order.frmReklama With {.oApplication = app}
            frm.Show()
            Dim btnClose = Find(frm, "btnClose")
            Assert.False(btnClose.Enabled)
            ' Waits up to 3 seconds for the countdown text; on the first reading, 2 seconds
            ' remain.
            PumpUntil(Function() btnClose.Text.Contains("..."), 3)
            Assert.Equal(Order.My.Resources.texty.skip_this_ad & " ... 2sec", btnClose.Text)
            ' Waits up to 4 seconds for the button to be enabled, when its text goes back to the
            ' plain resource.
            PumpUntil(Function() btnClose.Enabled, 4)
            Assert.True(btnClose.Enabled)
            Assert.Equal(Order.My.Resources.texty.skip_this_ad, btnClose.Text)
        End Using
    End Sub

    <Fact>
    Public Sub FileThatIsNoLicenceIsRefusedAndTheTrialStays()
        Dim app = NewApplication()
        ' HKCU\SOFTWARE must exist before CheckRegistering writes under it.
        Registry.CurrentUser.CreateSubKey("SOFTWARE").Close()
        Dim file = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString("N") & ".lic")
        ' One line in the form of a registry export, ending in CR. It names the key but is no
        ' licence.
        System.IO.File.WriteAllText(file, """AplikaceCode""=""" & app.AplikaceRegName & """" & vbCr)
        Try
            ' Writes the trial's code, which is read here and compared again at the end.
            app.CheckRegistering()
            Dim code = Registry.CurrentUser.OpenSubKey("Software\" & app.AplikaceRegName).GetValue("AplikaceCode")
            ' The file dialog is taken to the file's folder (the folder it remembers may be gone), then to the file.
            Using frm As New Order.frmOProgramu With {.oApplication = app},
                  dialogs As New ModalAnswer(Sub(dialog)
                                                 For Each name In {Path.GetDirectoryName(file), file}
                                                     ' The path box is the ComboBox of exactly that type
                                                     ' whose text is not the *.lic filter. Typing into it
                                                     ' and pressing Open first changes folder, then picks
                                                     ' the file.
                                                     dialog.Controls.OfType(Of ComboBox).Single(Function(c) c.GetType Is GetType(ComboBox) AndAlso Not c.Text.Contains("*.lic")).Text = name
                                                     dialog.Controls.OfType(Of Button).Single(Function(b) b.Text = "Open").PerformClick()
                                                 Next
                                             End Sub)
                frm.Show()
                CType(Find(frm, "btnRegistFile"), Button).PerformClick()

                Assert.Equal({Order.My.Resources.texty.it_not_reg_file}, dialogs.Boxes.ToArray)
                Assert.False(app.Registered)
                Assert.Equal("PrintEnvelopeVisual - Lite version", Find(frm, "txtProgramName").Text)
                Assert.False(Find(frm, "btnUnreg").Enabled)
                ' The stored code is the one written before the file was tried.
                Assert.Equal(code, Registry.CurrentUser.OpenSubKey("Software\" & app.AplikaceRegName).GetValue("AplikaceCode"))
            End Using
        Finally
            System.IO.File.Delete(file)
            ' False: no error if the key was never written.
            Registry.CurrentUser.DeleteSubKeyTree("Software\" & app.AplikaceRegName, False)
        End Try
    End Sub

End Class
