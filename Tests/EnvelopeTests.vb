Imports System.Drawing.Printing
Imports System.IO
Imports PrintEnvelopeVisual
Imports PrintEnvelopeVisual.ViewModels
Imports SoltaTix

' The envelope window's jobs through its view model, ViewModelObalky, made after the program's start on a fresh
' database as frmObalky makes it.
Public Class EnvelopeTests
    Inherits FreshDatabase

    Private Shared ReadOnly StoreFile As String = Path.Combine(System.Windows.Forms.Application.StartupPath, "Envelopes.xml")

    Public Sub New()
        File.Delete(StoreFile)
        mdlGlobal.Init()
    End Sub

    Public Overrides Sub Dispose()
        File.Delete(StoreFile)
        MyBase.Dispose()
    End Sub

    Private Shared Function NewAddress(name As String, surname As String) As C_Address
        ' An empty ID_STATE gives the layout without a country.
        Dim a As New C_Address With {.ID_STATE = ""}
        a.NAME = name
        a.SURNAME = surname
        a.STREET_NAME = "Main Street"
        a.HOUSE_NUMBER = "1"
        a.POSTAL_CODE = "12345"
        a.LOCALITY = "Town"
        Return a
    End Function

    ' Prints as the window's print button does: OK in frmMyPrinterDialog, then the document that the preview shows
    ' is printed to a page recorder; the message boxes of that print come back in boxes.
    Private Shared Function PrintFromWindow(model As ViewModelObalky, Optional boxes As List(Of String) = Nothing) As List(Of Bitmap)
        Dim document As PrintDocument = Nothing
        Using answer As New OrderDialogsTests.ModalAnswer(Sub(frm)
                                                              If TypeOf frm Is frmMyPrinterDialog Then
                                                                  CType(frm, frmMyPrinterDialog).btnOK.PerformClick()
                                                              Else
                                                                  document = CType(frm, PrintPreviewDialog).Document
                                                                  frm.Close()
                                                              End If
                                                          End Sub)
            Assert.True(model.PrintCommand.CanExecute(Nothing))
            model.PrintCommand.Execute(Nothing)
            Dim recorder As New PageRecorder
            document.PrintController = recorder
            Dim shown = answer.Boxes.Count
            document.Print()
            If boxes IsNot Nothing Then boxes.AddRange(answer.Boxes.Skip(shown))
            Return recorder.Pages
        End Using
    End Function

    <Fact>
    Public Sub TemplatesStoreStartsWithDLAndKeepsNewEditedAndDeletedTemplates()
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
        ' Resized in frmEnvelope: the stored "Test" keeps its own size.
        dvojnik.PageSizeWidth = 1000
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
    End Sub

    <Fact>
    Public Sub TemplateChosenAfterTheGroupPrintsAPagePerAddressAtTheMarginsAndTheLiteVersionWithoutLogo()
        Dim logo = Path.GetTempFileName()
        Try
            Using black As New Bitmap(20, 10)
                Graphics.FromImage(black).Clear(Color.Black)
                black.Save(logo, Imaging.ImageFormat.Png)
            End Using
            Dim model As New ViewModelObalky
            model.Setting.PathLogoFile = logo
            Dim group As New C_AddressGroup With {.GroupName = "Friends"}
            group.SeznamAdres.Add(NewAddress("Ann", "Lee"))
            group.SeznamAdres.Add(NewAddress("Bartholomew", "Montgomery-Smithson"))
            group.SeznamAdres.Add(NewAddress("Cy", "Ng"))
            model.SelectedAddressGroup = group
            ' The template is chosen in the combo after the recipient, which it leaves as it is.
            Dim dl = model.SeznamObalek.First(Function(o) o.Page_ID = "DL")
            dl.PrintImage = True
            model.SelectedEnvelope = dl

            mdlGlobal.oApplication.Registered = True
            Dim pages = PrintFromWindow(model)

            Assert.Equal(3, pages.Count)
            Dim logoArea As New Rectangle(dl.ImageLogoLeft, dl.ImageLogoTop, dl.ImageLogoWidth, dl.ImageLogoHeight)
            Dim widths As New List(Of Integer)
            For Each page In pages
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

            ' An unregistered copy's real print leaves the logo out and says so. The same document prints the group
            ' again after its previews, all three addresses.
            mdlGlobal.oApplication.Registered = False
            Dim boxes As New List(Of String)
            Dim lite = PrintFromWindow(model, boxes)
            Assert.Equal({PrintEnvelopeVisual.My.Resources.texty.lite_version_withoutLogo}, boxes.ToArray)
            Assert.Equal(3, lite.Count)
            Assert.True(PageRecorder.Ink(lite(0), Rectangle.Inflate(logoArea, 5, 5)).IsEmpty)
            Assert.False(PageRecorder.Ink(lite(0), New Rectangle(0, 0, dl.Receiver_Left, dl.ImageLogoTop)).IsEmpty)
        Finally
            File.Delete(logo)
        End Try
    End Sub

    <Fact>
    Public Sub TypedTextAndOnePickedAddressPrintAllTheirLinesAtTheRecipientMargins()
        Dim model As New ViewModelObalky
        Dim dl = model.SelectedEnvelope
        Dim brown = model.SeznamAddressGroup.SelectMany(Function(g) g.SeznamAdres).First(Function(a) a.SURNAME = "Brown")

        ' Typed in the text box, then picked in the tree, which copies the address's text into PrintText.
        model.PrintText = "Mr Free Text" & vbCrLf & "Line Two 5" & vbCrLf & "12345 Town"
        Dim typed = Assert.Single(PrintFromWindow(model))
        model.SelectedAddress = brown
        model.PrintText = brown.Text
        Dim picked = Assert.Single(PrintFromWindow(model))

        For Each printed In {New With {.Page = typed, .Lines = 3}, New With {.Page = picked, .Lines = 6}}
            Dim recipient = PageRecorder.Ink(printed.Page, New Rectangle(dl.Receiver_Left - 30, dl.Receiver_Top - 30, 866, 433))
            Assert.InRange(recipient.Left, dl.Receiver_Left, dl.Receiver_Left + 5)
            Assert.InRange(recipient.Top, dl.Receiver_Top, dl.Receiver_Top + 8)
            Assert.Equal(printed.Lines, PageRecorder.TextLines(printed.Page, recipient))
        Next
    End Sub

    <Fact>
    Public Sub AddressPickedAgainAfterAGroupPrintsThatAddress()
        Dim model As New ViewModelObalky
        Dim customers = model.SeznamAddressGroup.First(Function(g) g.GroupName = "Customers")
        Dim brown = customers.SeznamAdres.First(Function(a) a.SURNAME = "Brown")
        Dim dl = model.SelectedEnvelope

        ' As UCAddressEdit's tree sets them: Brown, then the group, then Brown again, whose text PrintText
        ' already holds, so its binding does not set it again.
        model.SelectedAddress = brown
        model.SelectedAddressGroup = Nothing
        model.PrintText = brown.Text
        model.SelectedAddressGroup = customers
        model.SelectedAddress = Nothing
        model.SelectedAddress = brown
        model.SelectedAddressGroup = Nothing

        Dim page = Assert.Single(PrintFromWindow(model))
        Dim recipient = PageRecorder.Ink(page, New Rectangle(dl.Receiver_Left - 30, dl.Receiver_Top - 30, 866, 433))
        Assert.Equal(6, PageRecorder.TextLines(page, recipient))
    End Sub
End Class
