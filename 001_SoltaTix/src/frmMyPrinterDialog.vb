''' <summary>
''' Třída pro výběr tiskárny a formátu papíru. Modální dialog.
''' </summary>
Public Class frmMyPrinterDialog
    Dim mvarPrintDoc As System.Drawing.Printing.PrintDocument
    Dim mvarDostupneFormaty As New ArrayList()
    ''' <summary>
    ''' This is replaced in Load with the document's own paper size.
    ''' </summary>
    Dim mvarRequiredPaperSize As New System.Drawing.Printing.PaperSize()
    Private _Metric As Boolean = True

    ''' <summary>
    ''' Jestli se mají přepočítât rozměry tiskárny z palců na Metry. Hodí se pro modální dialogy, když bez 
    ''' přepočtů odměrů papíru neprojde kontrola.
    ''' </summary>
    ''' <history>17.06.2010</history>
    Public Property Metric() As Boolean
        Get
            Return _Metric
        End Get
        Set(ByVal value As Boolean)
            _Metric = value
        End Set
    End Property
    ''' <summary>
    ''' Příslušná tiskárna ze kterou se pracuje. Lze teroicky třeba předat i lokální tisková služba a 
    ''' je možné snažit se o převedení na PDF
    ''' </summary>
    ''' <history>04.04.2009</history>
    Public Property printDoc() As System.Drawing.Printing.PrintDocument
        Get
            Return mvarPrintDoc
        End Get
        Set(ByVal value As System.Drawing.Printing.PrintDocument)
            mvarPrintDoc = value
        End Set
    End Property
    ''' <summary>
    ''' Procedurka která najde tiskárny co byly již připojeny jak v Systémových proměných, tak mezi sítí.
    ''' </summary>
    Private Sub PopulateInstalledPrintersCombo()
        Dim defaultPrinterIndex As Integer
        Dim printer As String
        Dim index As Integer

        If System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count = 0 Then
            MsgBox("You have not connected printer !!!")

        Else
            For index = 0 To System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1
                printer = System.Drawing.Printing.PrinterSettings.InstalledPrinters(index)
                If printDoc.PrinterSettings.PrinterName = printer Then ' Test if the "default" printer
                    defaultPrinterIndex = index
                End If
                ' Add the printer to the combo box
                cbPrinters.Items.Add(printer)
            Next
            ' The combo starts at -1, so this assignment raises SelectedIndexChanged, which fills
            ' the paper sizes. If no name matches, the first printer is used.
            Me.cbPrinters.SelectedIndex = defaultPrinterIndex
        End If
    End Sub 'PopulateInstalledPrintersCombo 
    ''' <summary>
    ''' Procedura naplní cb s dostupnými formáty papíru v momentálně vybrané tiskárně
    ''' </summary>
    Private Sub comboInstalledPrinters_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbPrinters.SelectedIndexChanged
        Dim iSelectedDiff As Integer = 0
        Dim iSelectedIndex As Integer = -1

        If Me.cbPrinters.SelectedIndex <> -1 Then
            Dim sfParams As String()
            Dim iDiff As Integer
            Dim PrintSize As System.Drawing.Printing.PaperSize

            pbSearchFormat.Visible = True

            ' This changes the printer on the caller's document, not on a copy.
            printDoc.PrinterSettings.PrinterName = Me.cbPrinters.Text
            Me.cbPageSizes.Items.Clear()
            Me.cbPageSizes.DisplayMember = "PaperName"

            'Sám zjistil že někdy se musí čekat vyskytla se tato chyba: 
            'System.ArgumentOutOfRangeException was unhandled
            'Message: Out of range because of greater than the maximum greater than the minimum and less than the maximum

            'proto kdyz nastane chyba tak cekej

            Try
                ' With no paper sizes the maximum would be -1, which the progress bar rejects. If
                ' it fails twice, the handler returns before the size combo is filled, and the UI
                ' thread blocks during the wait.
                pbSearchFormat.Maximum = printDoc.PrinterSettings.PaperSizes.Count - 1
            Catch ex As Exception

                Try
                    System.Threading.Thread.Sleep(10000)
                    pbSearchFormat.Maximum = printDoc.PrinterSettings.PaperSizes.Count - 1
                Catch ex2 As Exception
                    MsgBox("Not Paper Formats !!!")
                    Exit Sub
                End Try
            End Try



            DataGridView1.Rows.Clear()
            sfParams = New String(2) {}
            For iPaperSize As Integer = 0 To printDoc.PrinterSettings.PaperSizes.Count - 1
                PrintSize = printDoc.PrinterSettings.PaperSizes(iPaperSize)
                Me.cbPageSizes.Items.Add(PrintSize)
                pbSearchFormat.Value = iPaperSize
                ' Sizes are in hundredths of an inch, and the distance is the sum of both side
                ' differences. Required A4 (827 x 1169) against Letter (850 x 1100) gives 23 + 69
                ' = 92.
                iDiff = Math.Abs(mvarRequiredPaperSize.Height - PrintSize.Height) + Math.Abs(mvarRequiredPaperSize.Width - PrintSize.Width)
                sfParams(0) = PrintSize.PaperName
                ' Hundredths of an inch divided by 100 and multiplied by 25.4 give millimetres,
                ' for example 827 gives 210.
                sfParams(1) = Math.Round(PrintSize.Height / 100 * 25.4).ToString + " X " + Math.Round(PrintSize.Width / 100 * 25.4).ToString 'Cm
                sfParams(2) = (PrintSize.Height / 100).ToString + " / " + (PrintSize.Width / 100).ToString 'Inch
                DataGridView1.Rows.Add(sfParams)
                ' The first size seeds the minimum. Later sizes win only when strictly closer, so
                ' on a tie the earlier size in the printer's list is kept.
                If iPaperSize > 0 Then
                    If iDiff < iSelectedDiff Then
                        iSelectedIndex = iPaperSize
                        iSelectedDiff = iDiff
                    End If
                Else
                    iSelectedIndex = iPaperSize
                    iSelectedDiff = iDiff
                End If
            Next
            Me.cbPageSizes.SelectedIndex = iSelectedIndex
            ' iSelectedIndex is a position in the printer's own list. The grid is sorted
            ' afterwards, so the grid row is found by name below, not by this index.
            PrintSize = printDoc.PrinterSettings.PaperSizes(iSelectedIndex)
            txtSelectedFormat.Text = PrintSize.PaperName

            If Metric Then
                With txtSelectedFormat
                    .Text &= " ( " & (PrintSize.Height / 100 * 25.4) & " X " & (PrintSize.Width / 100 * 25.4) & " )"
                End With
            Else
                With txtSelectedFormat
                    .Text &= " ( " & (PrintSize.Height / 100) & " X " & (PrintSize.Width / 100) & " )"
                End With
            End If

            printDoc.DefaultPageSettings.PaperSize = PrintSize

            pbSearchFormat.Visible = False

            DataGridView1.Sort(DataGridView1.Columns(1), System.ComponentModel.ListSortDirection.Ascending)

            'Získání celého řádku podle hodnot
            For Each dgvrRow As DataGridViewRow In DataGridView1.Rows
                ' Every row with this name is highlighted, and the last one becomes the current
                ' cell.
                If PrintSize.PaperName = dgvrRow.Cells.Item(0).Value Then
                    dgvrRow.DefaultCellStyle.BackColor = Color.LightGreen
                    dgvrRow.Selected = True
                    DataGridView1.CurrentCell = dgvrRow.Cells(0)

                End If
            Next

            'Čím menší číslo tím lépe.
            iDiff = Math.Abs(mvarRequiredPaperSize.Height - PrintSize.Height) + Math.Abs(mvarRequiredPaperSize.Width - PrintSize.Width)
            Dim Percent As Integer
            'Test jestli vypočítavat procenta z větší došlo by k porušení pravidla nebo z menší
            If mvarRequiredPaperSize.Height + mvarRequiredPaperSize.Width > PrintSize.Height + PrintSize.Width Then
                Percent = CInt(100 - (iDiff / ((mvarRequiredPaperSize.Height + mvarRequiredPaperSize.Width) / 100)))
            Else
                Percent = CInt(100 - (iDiff / ((PrintSize.Height + PrintSize.Width) / 100)))
            End If

            pbCompliance.Value = Percent

            'Z určitých mezí načíst barvu progeesbaru
            Select Case Percent
                Case 1 To 70
                    pbCompliance.ForeColor = Color.Red
                    lblComplianceProgress.BackColor = Color.Red
                Case 71 To 80
                    pbCompliance.ForeColor = Color.OrangeRed
                    lblComplianceProgress.BackColor = Color.OrangeRed
                Case 81 To 90
                    pbCompliance.ForeColor = Color.Orange
                    lblComplianceProgress.BackColor = Color.Orange
                Case 91 To 95
                    pbCompliance.ForeColor = Color.Olive
                    lblComplianceProgress.BackColor = Color.Olive
                Case Else
                    pbCompliance.ForeColor = Color.LightGreen
                    lblComplianceProgress.BackColor = Color.LightGreen
            End Select

            ' At exactly 95 the help button is hidden even though the colour is olive.
            If Percent < 95 Then
                btnHelp.Visible = True
                PictureBox1.Visible = False
            Else
                btnHelp.Visible = False
                PictureBox1.Visible = True

            End If

            lblComplianceProgress.Text = Percent.ToString & " %"

        End If
    End Sub
    Private Sub frmMyPrinterDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The required size must be read before the printer combo is filled, because selecting a
        ' printer overwrites DefaultPageSettings.PaperSize on this same document; mvarPrintDoc has
        ' to be set before the form loads.
        mvarRequiredPaperSize = mvarPrintDoc.DefaultPageSettings.PaperSize
        txtRequiredFormat.Text = mvarRequiredPaperSize.PaperName
        If Metric Then
            With txtRequiredFormat
                .Text &= " ( " & (mvarRequiredPaperSize.Height / 100 * 25.4) & " X " & (mvarRequiredPaperSize.Width / 100 * 25.4) & " )"
            End With
        Else
            With txtRequiredFormat
                .Text &= " ( " & (mvarRequiredPaperSize.Height / 100) & " X " & (mvarRequiredPaperSize.Width / 100) & " )"
            End With
        End If

        'Procedura PopulateInstalledPrintersCombo naplní combo Printers
        PopulateInstalledPrintersCombo()
    End Sub
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Dim URL_Help As String
        Dim HeightInCm As String
        Dim WidthInCm As String
        If Metric Then
            WidthInCm = CStr(mvarRequiredPaperSize.Width / 100 * 2.54) & " cm"
            HeightInCm = CStr(mvarRequiredPaperSize.Height / 100 * 2.54) & " cm"
        Else
            WidthInCm = CStr(mvarRequiredPaperSize.Width / 100) & " inch"
            HeightInCm = CStr(mvarRequiredPaperSize.Height / 100) & " inch"
        End If

        URL_Help = "http://www."
        If System.Threading.Thread.CurrentThread.CurrentCulture.Name = "cs-CZ" Then
            URL_Help &= "printhelp-cz.example"
        Else
            URL_Help &= "printhelp.example"
        End If
        URL_Help &= "/modules.php?name=ProgramsHelp" & _
            "&id=101" & _
            "&width=" & WidthInCm & _
            "&height=" & HeightInCm
        'newlang je nastaven automaticky podle jazyka co má nainstalován program a tím připočítá program
        'na konec toto setování.

        If System.Threading.Thread.CurrentThread.CurrentCulture.Name = "cs-CZ" Then
            URL_Help &= "&newlang=czech"
        Else
            URL_Help &= "&newlang=english"
        End If


        Help.ShowHelp(Me, URL_Help)
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Copies is a Short. nudCount is limited to 1–500, so the conversion always fits.
        Me.printDoc.DefaultPageSettings.PrinterSettings.Copies = Convert.ToInt16(Me.nudCount.Value)
    End Sub
End Class
