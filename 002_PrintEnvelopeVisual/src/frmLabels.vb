Imports System.Drawing.Printing
Imports SoltaTix

''' <summary>
''' The labels window: the label sheet formats (C_PageLabelsEng), the address book and the sheet's
''' cells (LabelsSelection), printed through C_ReportLabels. The last used format and the default
''' text are kept in labelsCFG.xml beside the program (clsCfgLabels).
''' </summary>
Public Class frmLabels

    ''' <summary>
    ''' The settings are loaded in New and written back in FormClosing.
    ''' </summary>
    Private oCfgLabels As New clsCfgLabels
    Private CfgFile As String = IO.Path.Combine(System.Windows.Forms.Application.StartupPath, "labelsCFG.xml")
    ''' <summary>
    ''' Holds the same C_PageLabels objects that cbPages lists. Edits change these objects in
    ''' memory, and btnSave writes them out through Update.
    ''' </summary>
    Private oSeznamPagesLabels As C_SeznamPagesLabels

    ' While the controls are filled from a format, or before any is chosen, their changes are no edits.
    Private Nacitani As Boolean

    ''' <summary>
    ''' One document serves the form's whole life. Its handlers are attached once in New, and
    ''' NastavPapir sets its paper before each print.
    ''' </summary>
    Friend report As New ReportDocument
    Private cReportLabels As C_ReportLabels

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' BeginPrint runs before the first PrintPage of a run, so by the time PrintPage delegates,
        ' cReportLabels has already been built.
        AddHandler report.PrintPage, AddressOf report_PrintPage
        AddHandler report.BeginPrint, AddressOf report_BeginPrint

        For Each oLenght As ucLenght In {ulPageWidth, ulPageHeight, ulLeftCorner, ulUpCorner, ulColumnsDistanc, ulRowsDistanc}
            If UserUnit = SystemUnits.MM Then oLenght.SelectedUnit = ucLenght.UnitsLenght.mm
            ' 5000 hundredths of an inch allows a length of up to 50 inches.
            oLenght.Maximum_Inch_x_100 = 5000
        Next

        ' The settings are loaded before the list is read, so Last_Used_ID is known when a format
        ' is chosen below.
        oCfgLabels.Load(CfgFile)
        txtDefaultText.Text = oCfgLabels.Address

        oSeznamPagesLabels = New C_PageLabelsEng().GetPagesLabelsAll
        For Each oPage As C_PageLabels In oSeznamPagesLabels
            cbPages.Items.Add(oPage)
        Next
        cbPages.DisplayMember = "Page_ID"
        ' If the saved ID finds no format, the first one is taken. An empty list leaves nothing
        ' selected. Either selection raises SelectedIndexChanged, which fills the controls.
        If oSeznamPagesLabels(oCfgLabels.Last_Used_ID) IsNot Nothing Then
            cbPages.SelectedItem = oSeznamPagesLabels(oCfgLabels.Last_Used_ID)
        ElseIf cbPages.Items.Count > 0 Then
            cbPages.SelectedIndex = 0
        End If

    End Sub

    Friend ReadOnly Property SelectedPage As C_PageLabels
        Get
            Return cbPages.SelectedItem
        End Get
    End Property

    Private Sub cbPages_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbPages.SelectedIndexChanged
        ' Without this flag, each box set below would call ZmenaFormatu and copy the half-loaded
        ' boxes back into the format. For example, after the width is set, the old height would
        ' still be written, and the format would be marked edited.
        Nacitani = True
        With SelectedPage
            ulPageWidth.Value_Inch_x_100 = .PageSizeWidth
            ulPageHeight.Value_Inch_x_100 = .PageSizeHeight
            ulLeftCorner.Value_Inch_x_100 = .LeftCornerDistanc
            ulUpCorner.Value_Inch_x_100 = .UpCornerDistanc
            ulColumnsDistanc.Value_Inch_x_100 = .ColumnsDistanc
            ulRowsDistanc.Value_Inch_x_100 = .RowsDistanc
            nudColumnsCount.Value = .ColumnsCount
            nudRowsCount.Value = .RowsCount
        End With
        Nacitani = False
        ' Runs after the flag is cleared, so the cells are built once, from the complete new
        ' format.
        ZobrazPismo()
        VytvorStitky()
    End Sub

    Private Sub ZobrazPismo()
        If SelectedPage.PageLabelsFont Is Nothing Then
            lblFontName.Text = ""
        Else
            ' Shown as, for example, "Arial, 10 pt".
            lblFontName.Text = SelectedPage.PageLabelsFont.Name & ", " & SelectedPage.PageLabelsFont.SizeInPoints & " pt"
        End If
    End Sub

    Private Sub VytvorStitky()
        With LabelsSelection1
            .ColumnsCount = SelectedPage.ColumnsCount
            .RowsCount = SelectedPage.RowsCount
            ' The step from one label to the next serves as the label's size, which a dropped
            ' image is fitted to.
            .LabelWidth = SelectedPage.ColumnsDistanc
            .LabelHeight = SelectedPage.RowsDistanc
            ' DefaultText is set before CreateCells so the new cells show it at once.
            .DefaultText = txtDefaultText.Text
            ' Rebuilding discards every mark and every dropped address or image.
            .CreateCells()
        End With
    End Sub

    Private Sub Lenght_ValueChanged(ByRef sender As Object, ByRef e As EventArgs) Handles ulPageWidth.ValueChanged, ulPageHeight.ValueChanged,
            ulLeftCorner.ValueChanged, ulUpCorner.ValueChanged, ulColumnsDistanc.ValueChanged, ulRowsDistanc.ValueChanged
        ' A length change edits the format but keeps the cells, so marks and dropped items stay.
        ' Only the size that images are fitted to changes.
        ZmenaFormatu()
    End Sub

    Private Sub Count_ValueChanged(sender As Object, e As EventArgs) Handles nudColumnsCount.ValueChanged, nudRowsCount.ValueChanged
        If Nacitani OrElse SelectedPage Is Nothing Then Exit Sub
        ZmenaFormatu()
        ' A count change alters the grid's shape, so the cells are rebuilt and their marks are
        ' lost.
        VytvorStitky()
    End Sub

    ''' <summary>
    ''' Writes the shown numbers into the chosen format and marks it edited, so Save stores it.
    ''' </summary>
    Private Sub ZmenaFormatu()
        If Nacitani OrElse SelectedPage Is Nothing Then Exit Sub
        With SelectedPage
            ' Edit is called only once per format; later changes find IsEdit already set.
            If Not .IsEdit Then .Edit()
            ' CInt rounds half to even: 150.5 gives 150 and 151.5 gives 152.
            .PageSizeWidth = CInt(ulPageWidth.Value_Inch_x_100)
            .PageSizeHeight = CInt(ulPageHeight.Value_Inch_x_100)
            .LeftCornerDistanc = CInt(ulLeftCorner.Value_Inch_x_100)
            .UpCornerDistanc = CInt(ulUpCorner.Value_Inch_x_100)
            .ColumnsDistanc = CInt(ulColumnsDistanc.Value_Inch_x_100)
            .RowsDistanc = CInt(ulRowsDistanc.Value_Inch_x_100)
            ' The Decimal values of the NumericUpDown boxes are narrowed to Integer here.
            .ColumnsCount = nudColumnsCount.Value
            .RowsCount = nudRowsCount.Value
        End With
        LabelsSelection1.LabelWidth = SelectedPage.ColumnsDistanc
        LabelsSelection1.LabelHeight = SelectedPage.RowsDistanc
    End Sub

    Private Sub btnFont_Click(sender As Object, e As EventArgs) Handles btnFont.Click
        If SelectedPage.PageLabelsFont IsNot Nothing Then FontDialog1.Font = SelectedPage.PageLabelsFont
        ' A cancelled dialog leaves the format unedited.
        If FontDialog1.ShowDialog() = DialogResult.OK Then
            If Not SelectedPage.IsEdit Then SelectedPage.Edit()
            SelectedPage.PageLabelsFont = FontDialog1.Font
            ZobrazPismo()
        End If
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' Only formats marked with Edit are expected to change. Unsaved edits last only for this
        ' run, apart from the chosen format's numbers, which FormClosing copies into
        ' labelsCFG.xml.
        oSeznamPagesLabels.Update()
    End Sub

    Private Sub txtDefaultText_TextChanged(sender As Object, e As EventArgs) Handles txtDefaultText.TextChanged
        ' Every cell without a dropped item redraws with the new text.
        LabelsSelection1.DefaultText = txtDefaultText.Text
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Keeps the chosen format and the default text for the next start.
    ''' </summary>
    Private Sub frmLabels_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        With oCfgLabels
            .Address = txtDefaultText.Text
            ' With no format chosen, only the text is saved, and Last_Used_ID keeps the value it
            ' was loaded with.
            If SelectedPage IsNot Nothing Then
                .Last_Used_ID = SelectedPage.Page_ID
                .PageSizeWidth = SelectedPage.PageSizeWidth
                .PageSizeHeight = SelectedPage.PageSizeHeight
                .LeftCornerDistanc = SelectedPage.LeftCornerDistanc
                .UpCornerDistanc = SelectedPage.UpCornerDistanc
                .ColumnsDistanc = SelectedPage.ColumnsDistanc
                .RowsDistanc = SelectedPage.RowsDistanc
                .ColumnsCount = SelectedPage.ColumnsCount
                .RowsCount = SelectedPage.RowsCount
                .PageLabelsFont = SelectedPage.PageLabelsFont
            End If
            .Save(CfgFile)
        End With
    End Sub

#Region "Print"

    ''' <summary>
    ''' As the envelope window prints: the format's page as a custom paper size, the printer dialog,
    ''' then the print preview, from which the sheet is printed.
    ''' </summary>
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click

        ' With no printers installed, the form warns and stops before the paper is set.
        If PrinterSettings.InstalledPrinters.Count = 0 Then
            MsgBox(My.Resources.texty.not_printer, MsgBoxStyle.Exclamation)
            Return
        End If

        ' The paper is set before the printer dialog, so the dialog starts from the format's size.
        NastavPapir()

        Dim myPrintPreviewDialog As New PrintPreviewDialog
        myPrintPreviewDialog.Document = report
        myPrintPreviewDialog.WindowState = FormWindowState.Maximized
        myPrintPreviewDialog.Text = My.Resources.texty.oFrmDialogPreview_Text

        Dim frmPrinterDialog1 = New frmMyPrinterDialog
        frmPrinterDialog1.printDoc = report
        frmPrinterDialog1.Metric = (UserUnit = SystemUnits.MM)

        ' Cancelling the printer dialog skips the preview. The preview itself runs BeginPrint and
        ' PrintPage to draw the pages, and printing starts from it.
        If frmPrinterDialog1.ShowDialog() = DialogResult.OK Then
            myPrintPreviewDialog.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' A custom paper size named after the format, in hundredths of an inch.
    ''' </summary>
    Friend Sub NastavPapir()
        report.DocumentName = Me.Text
        ' Portrait, so the stored width and height are used unswapped.
        report.DefaultPageSettings.Landscape = False
        Dim paperSize1 As New PaperSize
        paperSize1.PaperName = SelectedPage.Page_ID
        ' RawKind is set to Custom before Width and Height, because PaperSize accepts those two
        ' only for a custom kind.
        paperSize1.RawKind = PaperKind.Custom
        ' For example, a width of 850 is 8.5 inches.
        paperSize1.Width = SelectedPage.PageSizeWidth
        paperSize1.Height = SelectedPage.PageSizeHeight
        report.DefaultPageSettings.PaperSize = paperSize1
    End Sub

    ''' <summary>
    ''' A fresh report for every preview or print run, from the format's numbers and the cells.
    ''' </summary>
    Private Sub report_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs)
        ' Each run, preview or print, gets a report built from the values at that moment, so no
        ' state from an earlier run carries over.
        cReportLabels = New C_ReportLabels
        With cReportLabels
            .ReportDokument = report
            .LeftMargin = SelectedPage.LeftCornerDistanc
            .TopMargin = SelectedPage.UpCornerDistanc
            .HorizontDistanc = SelectedPage.ColumnsDistanc
            .VerticalDistanc = SelectedPage.RowsDistanc
            .CountColumns = SelectedPage.ColumnsCount
            .CountRows = SelectedPage.RowsCount
            .FontReciever = SelectedPage.PageLabelsFont
            ' The cells are handed over by reference, so the marks and dropped items are read as
            ' they are when the pages are drawn.
            .odkazLabelsSelection = LabelsSelection1
        End With
    End Sub

    Private Sub report_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        ' Whether more pages follow is left to C_ReportLabels through the same event arguments.
        cReportLabels.PrintPage(e)
    End Sub

#End Region

End Class
