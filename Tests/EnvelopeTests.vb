Imports System.Drawing.Printing
Imports System.IO
Imports PrintEnvelopeVisual
Imports PrintEnvelopeVisual.clsReportObalky

' The envelope window's ViewModelObalky touches WPF and cannot load under Mono: these tests drive
' what lies below it, the templates' store and C_ReportObalky, the way its commands do.
Public Class EnvelopeTests

    Private Shared ReadOnly StoreFile As String = Path.Combine(System.Windows.Forms.Application.StartupPath, "Envelopes.xml")

    Private Shared Function NewAddress(name As String, surname As String) As C_Address
        ' An empty ID_STATE gives the layout without a country, so no database is read.
        Dim a As New C_Address With {.ID_STATE = ""}
        a.NAME = name
        a.SURNAME = surname
        a.STREET_NAME = "Main Street"
        a.HOUSE_NUMBER = "1"
        a.POSTAL_CODE = "12345"
        a.LOCALITY = "Town"
        Return a
    End Function

    ' Prints the template to the group as ViewModelObalky does: ExecutePrint's page settings,
    ' report_BeginPrint's C_ReportObalky, report_PrintPage drawing each page.
    Private Shared Function PrintEnvelope(envelope As C_Envelope, group As C_AddressGroup, logoFile As String, app As Order.clsApplication) As List(Of Bitmap)
        Dim report As New ReportDocument
        Dim cReportObalky As C_ReportObalky = Nothing
        report.DefaultPageSettings.Landscape = envelope.Rotate
        report.DefaultPageSettings.PaperSize = New PaperSize With {.PaperName = envelope.Page_ID, .RawKind = PaperKind.Custom,
                                                                   .Width = envelope.PrintPageWidth, .Height = envelope.PrintPageHeight}
        AddHandler report.BeginPrint,
            Sub(sender, e)
                cReportObalky = New C_ReportObalky
                cReportObalky.Sender = envelope.Sender
                cReportObalky.Receivers = group
                cReportObalky.LeftMarginSender = envelope.Sender_Left
                cReportObalky.TopMarginSender = envelope.Sender_Top
                cReportObalky.LeftMarginReciever = envelope.Receiver_Left
                cReportObalky.TopMarginReciever = envelope.Receiver_Top
                cReportObalky.FontReciever = envelope.Receiver_Font
                cReportObalky.FontSender = envelope.Sender_Font
                cReportObalky.PrintSenderYes = envelope.PrintSender
                If envelope.PrintImage Then
                    If app.Registered = True Or e.PrintAction = PrintAction.PrintToPreview Then
                        cReportObalky.PrintImage = True
                        cReportObalky.ImageLogo = System.Drawing.Image.FromFile(logoFile)
                        cReportObalky.ImageLogoLeft = envelope.ImageLogoLeft
                        cReportObalky.ImageLogoTop = envelope.ImageLogoTop
                        cReportObalky.ImageLogoWidth = envelope.ImageLogoWidth
                        cReportObalky.ImageLogoHeight = envelope.ImageLogoHeight
                    End If
                End If
                cReportObalky.ReportDokument = report
            End Sub
        AddHandler report.PrintPage, Sub(sender, e) cReportObalky.PrintPage(e)
        Dim recorder As New PageRecorder
        report.PrintController = recorder
        report.Print()
        Return recorder.Pages
    End Function

    <Fact>
    Public Sub TemplatesStoreStartsWithDLAndKeepsNewEditedAndDeletedTemplates()
        File.Delete(StoreFile)
        Try
            ' The first start writes the usual sizes; the window opens the settings' default template.
            Dim cfg As New clsCfgEnvelopeDB
            cfg.LoadDefaultSettings()
            Dim seznam = New C_EnvelopesEng().GetEnvelopesAll()
            Dim dl = seznam(cfg.Last_Used_ID)
            Assert.Equal({866, 433}, {dl.PageSizeWidth, dl.PageSizeHeight})
            Assert.False(dl.Dirty)
            Dim pocet = seznam.Count

            ' New as ExecuteAddEnvelope makes it: a copy of the selected one, renamed and resized in frmEnvelope.
            Dim nova = dl.DeepCopy
            nova.IsNew = True
            nova.IsEdit = False
            nova.Page_ID = "Test"
            nova.PageSizeWidth = 900
            nova.PageSizeHeight = 450
            seznam.Add(nova)
            Assert.True(nova.Update())
            Assert.False(nova.Dirty)

            ' A second template of the same name is refused and not stored.
            Dim dvojnik = nova.DeepCopy
            dvojnik.Page_ID = "Test"
            dvojnik.IsNew = True
            dvojnik.IsEdit = False
            Assert.False(dvojnik.Update())

            ' Edited and saved as ExecuteSave saves, then read back with its fonts.
            Dim znovu = New C_EnvelopesEng().GetEnvelopesAll()
            Assert.Equal(pocet + 1, znovu.Count)
            Dim test = znovu("Test")
            Assert.Equal({900, 450, dl.Sender_Left}, {test.PageSizeWidth, test.PageSizeHeight, test.Sender_Left})
            Assert.Equal(dl.Sender_Font.SizeInPoints, test.Sender_Font.SizeInPoints)
            test.Receiver_Left = 500
            test.Receiver_Font = New Font(dl.Receiver_Font.FontFamily, 14, FontStyle.Italic)
            znovu.Update()
            test = New C_EnvelopesEng().GetEnvelopesAll()("Test")
            Assert.Equal(500, test.Receiver_Left)
            Assert.Equal(14, test.Receiver_Font.SizeInPoints)
            Assert.Equal(FontStyle.Italic, test.Receiver_Font.Style)

            ' Deleted as ExecuteDeleteEnvelope deletes: it leaves the list and the file.
            test.IsEdit = False
            test.Delete()
            Assert.True(test.Update())
            Assert.DoesNotContain(test, test.Parent)
            Dim posledni = New C_EnvelopesEng().GetEnvelopesAll()
            Assert.Equal(pocet, posledni.Count)
            Assert.Null(posledni("Test"))
        Finally
            File.Delete(StoreFile)
        End Try
    End Sub

    <Fact>
    Public Sub EnvelopeToAGroupPrintsAPagePerAddressAtTheMarginsAndTheLiteVersionWithoutLogo()
        File.Delete(StoreFile)
        Dim logo = Path.GetTempFileName()
        Try
            Using black As New Bitmap(20, 10)
                Graphics.FromImage(black).Clear(Color.Black)
                black.Save(logo, Imaging.ImageFormat.Png)
            End Using
            Dim dl = New C_EnvelopesEng().GetEnvelopesAll()("DL")
            dl.PrintImage = True
            Dim group As New C_AddressGroup With {.GroupName = "Friends"}
            group.SeznamAdres.Add(NewAddress("Ann", "Lee"))
            group.SeznamAdres.Add(NewAddress("Bartholomew", "Montgomery-Smithson"))
            group.SeznamAdres.Add(NewAddress("Cy", "Ng"))

            Dim registered As New Order.clsApplication With {.Registered = True}
            Dim pages = PrintEnvelope(dl, group, logo, registered)

            Assert.Equal(3, pages.Count)
            Dim logoArea As New Rectangle(dl.ImageLogoLeft, dl.ImageLogoTop, dl.ImageLogoWidth, dl.ImageLogoHeight)
            Dim widths As New List(Of Integer)
            For Each page In pages
                Assert.Equal(New Size(866, 433), page.Size)
                ' The sender starts at its margins, above the logo; the recipient at its own.
                Dim sender = PageRecorder.Ink(page, New Rectangle(0, 0, dl.Receiver_Left, dl.ImageLogoTop))
                Assert.InRange(sender.Left, dl.Sender_Left, dl.Sender_Left + 5)
                Assert.InRange(sender.Top, dl.Sender_Top, dl.Sender_Top + 8)
                Dim recipient = PageRecorder.Ink(page, New Rectangle(dl.Receiver_Left - 30, dl.Receiver_Top - 30, 866, 433))
                Assert.InRange(recipient.Left, dl.Receiver_Left, dl.Receiver_Left + 5)
                Assert.InRange(recipient.Top, dl.Receiver_Top, dl.Receiver_Top + 8)
                widths.Add(recipient.Width)
                Assert.Equal(logoArea, PageRecorder.Ink(page, Rectangle.Inflate(logoArea, 5, 5)))
            Next
            ' Each page carries the next address: the long name is the widest, the short one the narrowest.
            Assert.True(widths(1) > widths(0) AndAlso widths(0) > widths(2), String.Join(",", widths))

            ' An unregistered copy's real print leaves the logo out.
            Dim lite = PrintEnvelope(dl, group, logo, New Order.clsApplication)
            Assert.Equal(3, lite.Count)
            Assert.True(PageRecorder.Ink(lite(0), Rectangle.Inflate(logoArea, 5, 5)).IsEmpty)
            Assert.False(PageRecorder.Ink(lite(0), New Rectangle(0, 0, dl.Receiver_Left, dl.ImageLogoTop)).IsEmpty)
        Finally
            File.Delete(StoreFile)
            File.Delete(logo)
        End Try
    End Sub
End Class
