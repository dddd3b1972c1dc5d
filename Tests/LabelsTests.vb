Imports System.Drawing.Printing
Imports System.IO
Imports System.Reflection
Imports PrintEnvelopeVisual

''' <summary>
''' Each test builds the labels window over the settings files next to the program, then checks the
''' printed sheet or what the files hold afterwards.
''' </summary>
Public Class LabelsTests
    Implements IDisposable

    ' The label sheets' file and the window's settings live beside the program; every test starts without them.
    Private Shared ReadOnly Soubory As String() = {"PagesLabelsInch.xml", "PagesLabels.xml", "labelsCFG.xml"}

    Public Sub New()
        ' Clearing before the test also removes files that an earlier, interrupted run left
        ' behind.
        Uklid()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Uklid()
    End Sub

    ''' <summary>
    ''' File.Delete does nothing for a file that is not there, so this also works on a folder that
    ''' is already clean.
    ''' </summary>
    Private Shared Sub Uklid()
        For Each Soubor In Soubory
            File.Delete(Path.Combine(System.Windows.Forms.Application.StartupPath, Soubor))
        Next
    End Sub

    ''' <summary>
    ''' OnClick is protected, so it is reached by reflection; unlike PerformClick, this does not
    ''' depend on the button being visible and enabled.
    ''' </summary>
    Private Shared Sub Klik(Button As Button)
        GetType(Button).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Button, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' The method is looked up on the cell's runtime type, so an override in the cell's own class
    ''' is the one that runs; the point 5,5 lies inside the cell.
    ''' </summary>
    Private Shared Sub Klik(Bunka As Control)
        Bunka.GetType().GetMethod("OnMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Bunka, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
    End Sub

    <Fact>
    Public Sub SheetPrintsTheThreeMarkedCellsAtTheirOffsets()
        ' A 40 x 20 PNG in solid black, a 2:1 image whose every pixel counts as ink for
        ' PageRecorder.Ink.
        Dim Obrazek = Path.Combine(Path.GetTempPath, "label" & Guid.NewGuid.ToString("N") & ".png")
        Using b As New Bitmap(40, 20)
            Using g = Graphics.FromImage(b)
                g.Clear(Color.Black)
            End Using
            b.Save(Obrazek, Imaging.ImageFormat.Png)
        End Using
        Try
            Using f As New frmLabels
                ' The first start opens A4: two columns 400 apart, ten rows 100 apart, from 20, 20.
                Assert.Equal("A4", f.SelectedPage.Page_ID)
                ' Two columns times ten rows.
                Assert.Equal(20, f.LabelsSelection1.RowsCount * f.LabelsSelection1.ColumnsCount)
                f.txtDefaultText.Text = "Sender Ltd" & vbCrLf & "Main Street 1"

                Dim Adresa As New C_Address With {.ID_STATE = "", .NAME = "Jan", .SURNAME = "Novak", .STREET_NAME = "Long", .HOUSE_NUMBER = "7", .POSTAL_CODE = "11000", .LOCALITY = "Praha"}
                ' VlozData gets what a drop would carry, here the address object itself.
                f.LabelsSelection1.Bunka(1, 1).VlozData(New DataObject(Adresa))
                ' A clicked cell that holds no data is expected to print the default text, as
                ' checked below.
                Klik(f.LabelsSelection1.Bunka(2, 2))
                ' The file-drop format with the image's path, as Explorer would hand it over.
                f.LabelsSelection1.Bunka(3, 1).VlozData(New DataObject(DataFormats.FileDrop, New String() {Obrazek}))
                ' A click marks a cell and a second click unmarks it.
                Klik(f.LabelsSelection1.Bunka(5, 2))
                Assert.True(f.LabelsSelection1.TisknoutStitek(5, 2))
                Klik(f.LabelsSelection1.Bunka(5, 2))

                ' The very same object, not a copy. Cell 1,2 below still reports the default text,
                ' but it is not marked, so it must stay blank on the sheet.
                Assert.Same(Adresa, f.LabelsSelection1.PrvekKTisku(1, 1))
                Assert.Equal(f.txtDefaultText.Text, f.LabelsSelection1.PrvekKTisku(2, 2))
                Assert.Equal(f.txtDefaultText.Text, f.LabelsSelection1.PrvekKTisku(1, 2))
                Assert.False(f.LabelsSelection1.TisknoutStitek(1, 2))

                Dim Controller As New PageRecorder
                ' The paper is set before printing, so the recorded page has the sheet's size.
                f.NastavPapir()
                f.report.PrintController = Controller
                f.report.Print()

                ' All twenty cells fit on one page.
                Dim Sheet = Assert.Single(Controller.Pages)
                ' At 100 dpi, the page bitmap's pixels are hundredths of an inch.
                Assert.Equal(New Size(830, 1170), Sheet.Size)
                For Radek = 1 To 10
                    For Sloupec = 1 To 2
                        ' For example, row 3, column 1 is the rectangle 20, 220, 400 x 100.
                        Dim Bunka As New Rectangle(20 + 400 * (Sloupec - 1), 20 + 100 * (Radek - 1), 400, 100)
                        Dim Inkoust = PageRecorder.Ink(Sheet, Bunka)
                        If (Radek = 1 And Sloupec = 1) Or (Radek = 2 And Sloupec = 2) Then
                            ' Text starts at the cell's corner.
                            Assert.False(Inkoust.IsEmpty, $"text in {Radek},{Sloupec}")
                            ' A small slack for the blank space the font leaves before its first
                            ' stroke and above its tallest letter.
                            Assert.InRange(Inkoust.Left - Bunka.Left, 0, 8)
                            Assert.InRange(Inkoust.Top - Bunka.Top, 0, 12)
                        ElseIf Radek = 3 And Sloupec = 1 Then
                            ' The 2:1 image fills the label's height, 100, and so is 200 wide.
                            Assert.False(Inkoust.IsEmpty, "image in 3,1")
                            ' Cell 3,1 starts at 20, 220. The ±1 slack covers the grey edge pixels
                            ' that stretching the image adds.
                            Assert.InRange(Inkoust.Left, 19, 21)
                            Assert.InRange(Inkoust.Top, 219, 221)
                            Assert.InRange(Inkoust.Width, 199, 201)
                            Assert.InRange(Inkoust.Height, 99, 101)
                        Else
                            ' This includes cell 1,2 (default text, unmarked) and cell 5,2
                            ' (clicked twice).
                            Assert.True(Inkoust.IsEmpty, $"nothing in {Radek},{Sloupec}")
                        End If
                    Next
                Next
                ' Nothing above or left of the first label.
                Assert.True(PageRecorder.Ink(Sheet, New Rectangle(0, 0, 830, 20)).IsEmpty)
                ' The left strip, for the whole height of the page.
                Assert.True(PageRecorder.Ink(Sheet, New Rectangle(0, 0, 20, 1170)).IsEmpty)
            End Using
        Finally
            File.Delete(Obrazek)
        End Try
    End Sub

    <Fact>
    Public Sub ChangedFormatIsSavedToTheFileAndReopened()
        Using f As New frmLabels
            ' Parent is the list that the selected page belongs to; picking A5 from it switches
            ' the window to that sheet.
            f.cbPages.SelectedItem = f.SelectedPage.Parent("A5")
            Assert.Equal(8, f.LabelsSelection1.RowsCount)
            ' 35 hundredths of an inch.
            f.ulLeftCorner.Value_Inch_x_100 = 35
            f.nudColumnsCount.Value = 3
            ' Changing the counts lays out new cells.
            Assert.Equal(3, f.LabelsSelection1.ColumnsCount)
            ' Saving writes A5 to the sheet file. The default text is changed only afterwards, so
            ' it can reach the disk only through the settings written on close.
            Klik(f.btnSave)
            f.txtDefaultText.Text = "Return address"
            ' Closing a window that has its handle saves the settings.
            Assert.NotEqual(IntPtr.Zero, f.Handle)
            f.Close()
        End Using

        ' A new engine reads the file again, rather than the list the window held in memory.
        Dim A5 = New C_PageLabelsEng().GetPagesLabelsAll()("A5")
        Assert.Equal(35, A5.LeftCornerDistanc)
        Assert.Equal(3, A5.ColumnsCount)
        ' The values left alone keep A5's own settings: 20 from the top and 8 rows.
        Assert.Equal(20, A5.UpCornerDistanc)
        Assert.Equal(8, A5.RowsCount)
        ' A4 still has 20, so only the edited format changed.
        Assert.Equal(20, New C_PageLabelsEng().GetPagesLabelsAll()("A4").LeftCornerDistanc)

        ' The window opens again on the format and text it was closed with.
        Using f As New frmLabels
            Assert.Equal("A5", f.SelectedPage.Page_ID)
            Assert.Equal(35, CInt(f.ulLeftCorner.Value_Inch_x_100))
            Assert.Equal("Return address", f.txtDefaultText.Text)
            Assert.Equal(3, f.LabelsSelection1.ColumnsCount)
        End Using
    End Sub

    <Fact>
    Public Sub CancelledEditGivesTheFontBackWithTheNumbers()
        Using f As New frmLabels
            Dim Stranka = f.SelectedPage
            Dim Pismo = Stranka.PageLabelsFont
            ' A changed count and then a font, as btnFont_Click sets it.
            f.nudColumnsCount.Value = 3
            Stranka.PageLabelsFont = New Font(FontFamily.GenericSerif, 20)
            ' Cancel must undo both the count set through the numeric box and the font, giving
            ' back the original font object rather than an equal one.
            Stranka.Cancel()
            Assert.Equal(2, Stranka.ColumnsCount)
            Assert.Same(Pismo, Stranka.PageLabelsFont)
        End Using
    End Sub

    ' A millimetre file of an older version is turned into the inch file on the first read.
    <Fact>
    Public Sub MillimetreFileIsConvertedToHundredthsOfAnInch()
        Dim Stary As New DataSet
        Dim Tabulka = Stary.Tables.Add("PagesLabels")
        ' Every column is an untyped string, as in a file the older version wrote.
        For Each Sloupec In {"Page_ID", "Address", "PageSizeWidth", "PageSizeHeight", "LeftCornerDistanc", "UpCornerDistanc", "ColumnsDistanc", "RowsDistanc", "ColumnsCount", "RowsCount", "PageLabelsFont"}
            Tabulka.Columns.Add(Sloupec)
        Next
        ' Millimetres: a 210 x 297 page, corners 5 and 10, gaps 105 and 254.
        Tabulka.Rows.Add("A4", "Address", 210, 297, 5, 10, 105, 254, 2, 1, "")
        Stary.WriteXml(Path.Combine(System.Windows.Forms.Application.StartupPath, "PagesLabels.xml"))

        Dim A4 = New C_PageLabelsEng().GetPagesLabelsAll()("A4")
        ' Each value is mm / 25.4 * 100, rounded: 210 gives 826.8, so 827; 297 gives 1169.3, so
        ' 1169; 5 gives 19.7, so 20; 10 gives 39.4, so 39; 105 gives 413.4, so 413; 254 gives
        ' exactly 1000.
        Assert.Equal({827, 1169, 20, 39, 413, 1000}, {A4.PageSizeWidth, A4.PageSizeHeight, A4.LeftCornerDistanc, A4.UpCornerDistanc, A4.ColumnsDistanc, A4.RowsDistanc})
    End Sub

    ' A new format that is edited before it is saved is written once, and the others stay as they were.
    <Fact>
    Public Sub NewFormatEditedBeforeSavingKeepsTheOtherFormatsOnce()
        Dim Seznam = New C_PageLabelsEng().GetPagesLabelsAll()
        ' 850 x 1100 hundredths is an 8.5 x 11 inch page.
        Dim Novy As New C_PageLabels With {.Page_ID = "Letter", .PageSizeWidth = 850, .PageSizeHeight = 1100, .ColumnsCount = 3, .RowsCount = 10, .PageLabelsFont = New Font("Arial", 10)}
        Seznam.AddNew(Novy)
        ' The new item goes through AddNew and then Edit before the list's Update, the path that
        ' must neither write it twice nor drop the other formats.
        Novy.AddNew()
        Novy.Edit()
        Novy.ColumnsDistanc = 275
        Seznam.Update()
        ' The two built-in formats come first, followed by the new one exactly once.
        Assert.Equal({"A4", "A5", "Letter"}, New C_PageLabelsEng().GetPagesLabelsAll().Select(Function(p) p.Page_ID).ToArray)
        Assert.Equal(275, New C_PageLabelsEng().GetPagesLabelsAll()("Letter").ColumnsDistanc)
    End Sub

End Class
