Imports SoltaTix

''' <summary>
''' Every value printed comes from the controls at the moment of printing, so edits made after
''' loading still reach the envelope without being stored first.
''' </summary>
Public Class frmExample

    Private Sub frmExample_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        UcRichSender1.SenderText = "Jan Novak" & vbCrLf & "Main Street 1" & vbCrLf & "110 00 Prague"
        UcRichSender1.SenderFont = New Font("Microsoft Sans Serif", 10)
        UcRichRecipient1.RecipientText = "Mary Smith" & vbCrLf & "High Street 22" & vbCrLf & "London SW1A 1AA"
        UcRichRecipient1.RecipientFont = New Font("Microsoft Sans Serif", 12, FontStyle.Bold)
        UcRichSender1.MarginLeft = 40
        UcRichSender1.MarginTop = 40
        UcRichRecipient1.MarginLeft = 450
        UcRichRecipient1.MarginTop = 220
        ' 150 hundredths of an inch is 1.50 inch, which the control shows as about 38 mm (150 *
        ' 25.4 / 100 = 38.1) in millimetre mode.
        UcLenght1.Value_Inch_x_100 = 150
        UcNavigateCount1.RecordCount = 3
        ' The month names come from the library's months resource.
        lblMonth.Text = SoltaTix.Resources.months.ResourceManager.GetString(
            Globalization.CultureInfo.InvariantCulture.DateTimeFormat.GetMonthName(Now.Month)) & " " & Now.Year
        ' Called directly so the progress bar is filled from the starting Value and RecordCount at
        ' once, without waiting for a ValueChanged event.
        ShowPage()
    End Sub

    Private Sub chkMM_CheckedChanged(sender As Object, e As EventArgs) Handles chkMM.CheckedChanged
        ' Each control has its own UnitsLenght enum, so each one is set from its own type.
        If chkMM.Checked Then
            UcRichSender1.SelectedUnit = UCRichSender.UnitsLenght.mm
            UcRichRecipient1.SelectedUnit = UCRichRecipient.UnitsLenght.mm
            UcLenght1.SelectedUnit = ucLenght.UnitsLenght.mm
        Else
            UcRichSender1.SelectedUnit = UCRichSender.UnitsLenght.inch
            UcRichRecipient1.SelectedUnit = UCRichRecipient.UnitsLenght.inch
            UcLenght1.SelectedUnit = ucLenght.UnitsLenght.inch
        End If
    End Sub

    Private Sub ShowPage() Handles UcNavigateCount1.ValueChanged
        ' The "/" operator divides as Double: Value 2 of RecordCount 3 gives 66.67, which CInt
        ' rounds to 67.
        NoStyleProgressBar1.Value = CInt(UcNavigateCount1.Value / UcNavigateCount1.RecordCount * 100)
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        Dim doc As New PrintDocument
        doc.DocumentName = "SoltaTix example"
        ' An envelope-sized paper (DL, 110 x 220 mm) printed in landscape.
        doc.DefaultPageSettings.PaperSize = New PaperSize("Envelope DL", 433, 866)
        doc.DefaultPageSettings.Landscape = True
        AddHandler doc.PrintPage, AddressOf PrintEnvelope

        Dim dialog As New frmMyPrinterDialog
        dialog.printDoc = doc
        dialog.Metric = chkMM.Checked
        ' If the dialog is cancelled, the document is not printed.
        If dialog.ShowDialog(Me) = DialogResult.OK Then
            doc.Print()
        End If
    End Sub

    Private Sub PrintEnvelope(sender As Object, e As PrintPageEventArgs)
        ' Margins are in hundredths of an inch, the unit of the print graphics.
        If UcRichSender1.SenderEnabled Then
            e.Graphics.DrawString(UcRichSender1.SenderText, UcRichSender1.SenderFont, Brushes.Black, UcRichSender1.MarginLeft, UcRichSender1.MarginTop)
        End If
        If UcRichRecipient1.RecipientEnabled Then
            e.Graphics.DrawString(UcRichRecipient1.RecipientText, UcRichRecipient1.RecipientFont, Brushes.Black, UcRichRecipient1.MarginLeft, UcRichRecipient1.MarginTop)
        End If
        ' Each print run makes exactly one page, one envelope.
        e.HasMorePages = False
    End Sub

End Class
