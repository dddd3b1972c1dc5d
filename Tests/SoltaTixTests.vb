Imports System.Drawing.Printing
Imports System.IO
Imports System.Reflection
Imports SoltaTix

''' <summary>
''' Each control is shown on its own host form so that its Load runs before the checks.
''' </summary>
Public Class SoltaTixTests

    ' Shows the control on a form, so that its Load runs and its buttons take clicks.
    Private Shared Function Host(control As Control) As Form
        Dim form As New Form With {.ClientSize = New Size(640, 480)}
        form.Controls.Add(control)
        ' Show creates the handle and raises Load; the Using around Host disposes the form
        ' together with the control it holds.
        form.Show()
        Return form
    End Function

    ' A mouse click as Windows Forms raises it on the control.
    Private Shared Sub Click(control As Control)
        ' OnMouseClick is virtual, so looking it up on Control still runs an override in the
        ' panel's own class.
        GetType(Control).GetMethod("OnMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
    End Sub

    ' Closes the next message box as soon as it shows; returns how many were closed.
    Private Shared Function CloseMessageBoxes() As Func(Of Integer)
        ' Captured by both lambdas: the ticks raise it and the returned function reads it.
        Dim closed = 0
        ' A Windows Forms timer ticks on this thread only while messages are pumped, which happens
        ' inside the message box's modal loop.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   ' Every open form whose type name contains "MessageBox" is
                                   ' closed on each tick, so the count can grow by more than one.
                                   For Each box In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType.Name.Contains("MessageBox")).ToList
                                       box.Close()
                                       closed += 1
                                   Next
                               End Sub
        timer.Start()
        Return Function()
                   ' Calling the function stops the timer and gives back the count; until it is
                   ' called, the timer keeps closing boxes.
                   timer.Dispose()
                   Return closed
               End Function
    End Function

    ' A document for the PDF queue of stubs/pdf-printer.sh. Without a printer the dialog stops on a box, so it must be there.
    Private Shared Function PdfDocument(required As PaperSize) As PrintDocument
        ' Fails the test at once if no printer named "PDF" is installed, rather than leaving the
        ' dialog stuck on a box.
        Assert.Contains("PDF", PrinterSettings.InstalledPrinters.Cast(Of String))
        Dim doc As New PrintDocument
        doc.PrinterSettings.PrinterName = "PDF"
        ' The required paper that the dialog matches the printer's sizes against.
        doc.DefaultPageSettings.PaperSize = required
        Return doc
    End Function

    <Fact>
    Public Sub CalendarDrawsOneTilePerDayInItsWeekdayColumn()
        Dim calendar As New UCDaysInMonthSelector
        Using Host(calendar)
            ' February 2024 has 29 days and starts on a Thursday.
            calendar.DrawMonthCalendar(2024 * 12 + 2)
            ' The same list is filled again by the next draw, so days already holds December
            ' further down.
            Dim days = calendar.DaysArray
            Dim w = days(0).Width, h = days(0).Height
            Assert.Equal(29, days.Count)
            Assert.Equal(29, calendar.Controls.OfType(Of DayOfMonth).Count)
            Assert.Equal(New Date(2024, 2, 1), days(0).Day)
            ' Counting Monday as column 0, Thursday is column 3. Tiles start at 8, 14.
            Assert.Equal(New Point(8 + 3 * w, 14), days(0).Location)
            ' Tile 4 is Monday 5 February, the first column of the second row.
            Assert.Equal(New Point(8, 14 + h), days(4).Location)
            For Each tile As DayOfMonth In days
                ' Weekdays start selected and weekend days do not.
                Assert.Equal(tile.Day.DayOfWeek <> DayOfWeek.Saturday AndAlso tile.Day.DayOfWeek <> DayOfWeek.Sunday, tile.Selected)
            Next

            ' December stays in its year, and a Sunday first sits in the last column.
            calendar.DrawMonthCalendar(2024 * 12 + 12)
            Assert.Equal(31, days.Count)
            Assert.Equal(New Date(2024, 12, 31), days(30).Day)
            ' 1 December 2024 is a Sunday, so it sits in column 6 and starts unselected.
            Assert.Equal(New Point(8 + 6 * w, 14), days(0).Location)
            Assert.False(days(0).Selected)

            ' A click toggles that tile only.
            Click(days(1).PanelDay)
            Assert.False(days(1).Selected)
            Assert.True(days(2).Selected)
            Click(days(1).PanelDay)
            Assert.True(days(1).Selected)
        End Using
    End Sub

    <Fact>
    Public Sub NavigatorEnablesButtonsAtTheEndsAndAddsAPage()
        Dim nav As New UCNavigateCount
        Using Host(nav)
            Dim events As New List(Of String)
            AddHandler nav.ValueChanged, Sub() events.Add("value " & nav.Value)
            AddHandler nav.ButtonGoToPage, Sub(page) events.Add("go " & page)
            AddHandler nav.ButtonAddPage, Sub() events.Add("add")
            ' Three records show position 1 of 3, with the first and previous buttons disabled.
            nav.RecordCount = 3
            Assert.Equal("1 / 3", nav.txtShow.Text)
            Assert.Equal({False, False, True, True}, {nav.btnFirst.Enabled, nav.btnPrev.Enabled, nav.btnNext.Enabled, nav.btnLast.Enabled})

            ' Last sets the value to 3 and raises ValueChanged, then ButtonGoToPage.
            nav.btnLast.PerformClick()
            Assert.Equal("3 / 3", nav.txtShow.Text)
            Assert.Equal({True, True, False, False}, {nav.btnFirst.Enabled, nav.btnPrev.Enabled, nav.btnNext.Enabled, nav.btnLast.Enabled})

            nav.btnPrev.PerformClick()
            ' Previous goes to 2. Add raises the count to 4 and moves to it, raising ValueChanged
            ' and then ButtonAddPage, with no go-to event.
            nav.btnAdd.PerformClick()
            Assert.Equal(4.0, nav.RecordCount)
            Assert.Equal("4 / 4", nav.txtShow.Text)
            Assert.Equal({"value 3", "go 3", "value 2", "go 2", "value 4", "add"}, events)
        End Using
    End Sub

    <Fact>
    Public Sub NavigatorRefusesAValuePastRecordCount()
        ' The navigator is not hosted; the message box it shows is closed by the timer from inside
        ' the box's own modal loop.
        Dim nav As New UCNavigateCount With {.RecordCount = 3, .Value = 2}
        Dim changed = 0
        AddHandler nav.ValueChanged, Sub() changed += 1
        Dim boxes = CloseMessageBoxes()
        nav.Value = 4
        ' Exactly one box. The value stays 2, the display is unchanged and no event is raised.
        Assert.Equal(1, boxes())
        Assert.Equal(2.0, nav.Value)
        Assert.Equal("2 / 3", nav.txtShow.Text)
        Assert.Equal(0, changed)
    End Sub

    <Fact>
    Public Sub LengthKeptAcrossUnitsAndClampedToTheMaximum()
        Dim length As New ucLenght
        length.Value_Inch_x_100 = 150
        length.SelectedUnit = ucLenght.UnitsLenght.mm
        Assert.Equal("mm", length.lblUnit.Text)
        ' 150 hundredths is 1.5 inches, times 25.4 gives 38.1 mm.
        Assert.Equal(38.1D, length.NumericUpDown1.Value)
        ' Compared to 6 decimal places.
        Assert.Equal(150, length.Value_Inch_x_100, 6)

        ' 2 inches are 50.8 mm; 3 inches are cut to that.
        length.Maximum_Inch_x_100 = 200
        length.Value_Inch_x_100 = 300
        Assert.Equal(50.8D, length.NumericUpDown1.Value)
        Assert.Equal(200, length.Value_Inch_x_100, 6)

        length.SelectedUnit = ucLenght.UnitsLenght.inch
        Assert.Equal("Inch", length.lblUnit.Text)
        ' Switching back to inches keeps the clamped 200.
        Assert.Equal(200, length.Value_Inch_x_100, 6)
    End Sub

    <Fact>
    Public Sub LengthSwitchedToMmKeepsItsMaximumAndTellsListenersTheSameLength()
        ' As the labels window sets it up: a 50 inch maximum and a 30 inch page.
        Dim length As New ucLenght With {.Maximum_Inch_x_100 = 5000, .Value_Inch_x_100 = 3000}
        Dim heard As New List(Of Double)
        AddHandler length.ValueChanged, Sub() heard.Add(length.Value_Inch_x_100)
        length.SelectedUnit = ucLenght.UnitsLenght.mm
        ' 30 inches times 25.4 is 762 mm, within the 5000 maximum.
        Assert.Equal(762D, length.NumericUpDown1.Value)
        Assert.Equal(3000, length.Value_Inch_x_100, 6)
        Assert.Equal(5000, length.Maximum_Inch_x_100, 6)
        ' Exactly one ValueChanged, carrying the same length in hundredths.
        Assert.Equal(3000, heard.Single, 6)

        length.SelectedUnit = ucLenght.UnitsLenght.inch
        Assert.Equal(5000, length.Maximum_Inch_x_100, 6)
        Assert.Equal(3000, heard.Last, 6)
    End Sub

    <Fact>
    Public Sub SenderAndRecipientGiveBackTheSettingsTheyAreGiven()
        Dim sender As New UCRichSender With {.SenderEnabled = True}
        Assert.True(sender.SenderEnabled)
        Dim recipient As New UCRichRecipient With {.RecipientEnabled = True, .SelectedUnit = UCRichRecipient.UnitsLenght.mm}
        Assert.True(recipient.RecipientEnabled)
        Assert.Equal(UCRichRecipient.UnitsLenght.mm, recipient.SelectedUnit)
    End Sub

    <Fact>
    Public Sub PrinterDialogChoosesTheClosestPaperAndRatesIt()
        ' 500 x 1000 hundredths is 5 x 10 inches; the text shows height before width.
        Dim doc = PdfDocument(New PaperSize("Custom", 500, 1000))
        Using dialog As New frmMyPrinterDialog With {.printDoc = doc, .Metric = False}
            dialog.Show()
            Assert.Equal("PDF", dialog.cbPrinters.Text)
            Assert.Equal("Custom ( 10 X 5 )", dialog.txtRequiredFormat.Text)
            ' Envelope #10 (412 x 950) is 88 + 50 away, the least of the PDF printer's sizes.
            Assert.Equal("Envelope #10", CType(dialog.cbPageSizes.SelectedItem, PaperSize).PaperName)
            Assert.Equal("Envelope #10 ( 9.5 X 4.12 )", dialog.txtSelectedFormat.Text)
            Assert.Equal("Envelope #10", doc.DefaultPageSettings.PaperSize.PaperName)
            ' The grid's current row is the chosen paper.
            Assert.Equal("Envelope #10", dialog.DataGridView1.CurrentRow.Cells(0).Value)
            ' 100 - 138 / (1500 / 100) = 90.8: olive, and the help button instead of the picture.
            Assert.Equal(91, dialog.pbCompliance.Value)
            Assert.Equal("91 %", dialog.lblComplianceProgress.Text)
            Assert.Equal(Color.Olive, dialog.lblComplianceProgress.BackColor)
            ' Below 100 %, the help button is shown in place of the picture.
            Assert.True(dialog.btnHelp.Visible)
            Assert.False(dialog.PictureBox1.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub EnvelopePrintedThroughThePrinterDialogLandsAsPdf()
        Dim doc = PdfDocument(New PaperSize("Envelope C5", 637, 901))
        Dim mark = "SoltaTix " & Date.Now.Ticks.ToString ' digits: pdftotext would give "ff" back as a ligature
        AddHandler doc.PrintPage, Sub(sender, e) e.Graphics.DrawString(mark, New Font("Arial", 10), Brushes.Black, 50, 50)
        Using dialog As New frmMyPrinterDialog With {.printDoc = doc}
            dialog.Show()
            ' The printer lists C5 and Envelope C5 with one size; on a tie the first is kept.
            Assert.Equal("C5 ( 228.854 X 161.798 )", dialog.txtSelectedFormat.Text)
            Assert.Equal("100 %", dialog.lblComplianceProgress.Text)
            Assert.False(dialog.btnHelp.Visible)
            dialog.nudCount.Value = 2
            dialog.btnOK.PerformClick()
        End Using
        ' OK writes the count into the document's copies.
        Assert.Equal(2, doc.PrinterSettings.Copies)

        ' A 2 second slack for the file system's time stamps.
        Dim started = Date.Now.AddSeconds(-2)
        doc.Print()
        Dim folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Dim pdf As String = Nothing
        ' Polls for up to 120 x 0.5 s, a minute, for a new PDF whose text contains the mark.
        For wait = 1 To 120
            pdf = If(Directory.Exists(folder), Directory.GetFiles(folder, "*.pdf").FirstOrDefault(Function(f) File.GetLastWriteTime(f) >= started AndAlso Poppler("pdftotext", f, "-").Contains(mark)), Nothing)
            If pdf IsNot Nothing Then Exit For
            Threading.Thread.Sleep(500)
        Next
        Assert.NotNull(pdf)
        ' A C5 page (162 x 229 mm), once per copy.
        Dim info = Poppler("pdfinfo", pdf, "")
        Assert.Contains("Pages:           2", info)
        ' 162 mm is 459.2 pt and 229 mm is 649.1 pt (mm / 25.4 * 72); the pattern accepts 458 or
        ' 459 by 648 or 649.
        Assert.Matches("Page size: +45[89](\.\d+)? x 64[89](\.\d+)? pts", info)
    End Sub

    ''' <summary>
    ''' Runs a command-line tool on the quoted file plus an extra argument and returns its standard
    ''' output; "-" makes pdftotext write to standard output.
    ''' </summary>
    Private Shared Function Poppler(tool As String, file As String, output As String) As String
        Dim start As New ProcessStartInfo(tool, """" & file & """ " & output) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using p = Process.Start(start)
            Dim text = p.StandardOutput.ReadToEnd
            ' Standard output is read to the end before waiting, so a full pipe cannot block the
            ' tool.
            p.WaitForExit()
            Return text
        End Using
    End Function

End Class
