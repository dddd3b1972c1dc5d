Imports System.Drawing.Printing
Imports System.ComponentModel
Imports System.Collections.ObjectModel
Imports PrintEnvelopeVisual.clsReportObalky
Imports System.Linq
Imports System.Threading
Imports Microsoft.Win32
Imports System.Windows.Forms
Imports PrintEnvelopeVisual.mdlGlobal
Imports System.Windows.Media.Imaging
Imports SoltaTix
Imports SoltaTixWPF

Namespace ViewModels
Public Class ViewModelObalky
    Implements INotifyPropertyChanged
    ''' <summary>
    ''' The print handlers are attached once per view model. Settings load after the lists because
    ''' the logo fallback and the last used id both come from them.
    ''' </summary>
    Public Sub New()

        AddHandler report.PrintPage, AddressOf report_PrintPage
        AddHandler report.BeginPrint, AddressOf report_BeginPrint

        Dim CsGenerator As C_EnvelopesEng = New C_EnvelopesEng
        Dim CsGeneratorAddress As C_AddressGroupEng = New C_AddressGroupEng

        _SeznamEnvelopes = CsGenerator.GetEnvelopesAll
        _SeznamAddressGroup = CsGeneratorAddress.GetAddressGroupAll

        _setting.Load(System.Windows.Forms.Application.StartupPath & "\envelopeCFG.xml")

        ' PrirozenyPomerStranObrazku later opens the file at PathLogoFile. A missing logo is
        ' therefore replaced by a bundled placeholder, chosen by whether the current culture is
        ' cs-CZ.
        If System.IO.File.Exists(_setting.PathLogoFile) = False Then
            If Thread.CurrentThread.CurrentCulture.Name = "cs-CZ" Then
                _setting.PathLogoFile = System.Windows.Forms.Application.StartupPath & "\no_image_cz.jpg"
            Else
                _setting.PathLogoFile = System.Windows.Forms.Application.StartupPath & "\no_image_en.jpg"
            End If
        End If

        ' This assigns the field, not the property. No PropertyChanged is raised and Last_Used_ID
        ' is not rewritten, so the view picks up the initial values when it binds.
        _selectedEnvelope = _SeznamEnvelopes.ItemName(_setting.Last_Used_ID)


    End Sub

#Region "CMD ViewModel"
    ' ViewModel 

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Protected Sub OnPropertyChanged(ByVal name As String)

        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(name))

    End Sub
#End Region


#Region "Property o Obalce"
    Private _SeznamEnvelopes As C_SeznamEnvelopes


    Public Property SeznamObalek As ObservableCollection(Of C_Envelope)
        Get
            Return _SeznamEnvelopes
        End Get
        Set(value As ObservableCollection(Of C_Envelope))
            _SeznamEnvelopes = value
        End Set
    End Property

    Private _SeznamAddressGroup As C_SeznamAddressGroup

    Public Property SeznamAddressGroup As ObservableCollection(Of C_AddressGroup)
        Get
            Return _SeznamAddressGroup
        End Get
        Set(value As ObservableCollection(Of C_AddressGroup))
            _SeznamAddressGroup = value
        End Set
    End Property


    Private _selectedEnvelope As C_Envelope

    ''' <summary>
    ''' Every preview property that depends on the envelope is re-raised here. A new
    ''' envelope-dependent property needs its name added to this list. Setting Nothing fails at
    ''' Page_ID.
    ''' </summary>
    Public Property SelectedEnvelope() As C_Envelope
        Get
            Return _selectedEnvelope
        End Get
        Set(ByVal value As C_Envelope)
            _selectedEnvelope = value
            ' This is held only in memory. It reaches envelopeCFG.xml on Save, on Close or after a
            ' delete.
            _setting.Last_Used_ID = _selectedEnvelope.Page_ID

            OnPropertyChanged("SelectedEnvelope")
            OnPropertyChanged("VyskaObalky_nahled")
            OnPropertyChanged("SirkaObalky_nahled")
            OnPropertyChanged("Velikost_mrizky")
            OnPropertyChanged("KonverzeVzdalenostiPrijemce_Top")
            OnPropertyChanged("KonverzeVzdalenostiPrijemce_Left")
            OnPropertyChanged("KonverzeVzdalenostiOdesilatel_Top")
            OnPropertyChanged("KonverzeVzdalenostiOdesilatel_Left")
            OnPropertyChanged("KonverzeVzdalenostiImageLogo_Left")
            OnPropertyChanged("KonverzeVzdalenostiImageLogo_Top")
            OnPropertyChanged("Velikost_Obrazku")
            OnPropertyChanged("SirkaObrazku_nahled")
            OnPropertyChanged("PageSizeWidth")
            OnPropertyChanged("PageSizeHeight")

            ' Tisknout is left as it is: it holds the group, address or text chosen last, and
            ' BeginPrint chooses the receiver by its runtime type.

        End Set
    End Property

    Private _setting As New clsCfgEnvelopeDB

    Public ReadOnly Property Setting() As clsCfgEnvelopeDB
        Get
            Return _setting
        End Get
    End Property
    Public ReadOnly Property SystemUnit() As ucLenghtWPF.Units
        Get
            ' Only two units map: MM becomes Milimeters, and any other UserUnit becomes Inch.
            Return IIf(UserUnit = SystemUnits.MM, SoltaTixWPF.ucLenghtWPF.Units.Milimeters, SoltaTixWPF.ucLenghtWPF.Units.Inch)
        End Get
    End Property

#End Region

#Region "Property o adrese"

    Private _selectedAddressGroup As C_AddressGroup
    Public Property SelectedAddressGroup() As C_AddressGroup
        Get
            Return _selectedAddressGroup
        End Get
        Set(value As C_AddressGroup)
            _selectedAddressGroup = value
            OnPropertyChanged("SelectedAddressGroup")

            ' Clearing the group selection leaves Tisknout as it was, so printing still uses the
            ' previous choice.
            If value IsNot Nothing Then Tisknout = value

        End Set
    End Property

    Private _selectedAddress As C_Address
    Public Property SelectedAddress() As C_Address
        Get
            Return _selectedAddress
        End Get
        Set(value As C_Address)
            _selectedAddress = value
            OnPropertyChanged("SelectedAddress")
            If value IsNot Nothing Then Tisknout = value

        End Set
    End Property

    Private _PrintText As String = ""
    Public Property PrintText() As String
        Get
            Return _PrintText
        End Get
        Set(value As String)
            _PrintText = value
            OnPropertyChanged("PrintText")

            ' This runs even for an empty string. Clearing the text box therefore makes Tisknout
            ' an empty String, and printing then uses an empty text address.
            Tisknout = value
        End Set
    End Property



#End Region


#Region " Property  konverze editu měření"

#Region "Property týkající se tisku"

    ''' <summary>
    ''' The preview uses the same scale as KonverzeObalkaNaMarginSender. Example: 2200 x 1100 gives
    ''' 0.2045, so the preview is 450 wide and Math.Round(0.2045 * 1100) = 225 high.
    ''' </summary>
    Private ReadOnly Property Meritko_obalky As Double
        Get
            Dim SizeMer As Integer
            If Me.SelectedEnvelope.PageSizeWidth > Me.SelectedEnvelope.PageSizeHeight Then
                SizeMer = Me.SelectedEnvelope.PageSizeWidth
            Else
                SizeMer = Me.SelectedEnvelope.PageSizeHeight
            End If
            Return 450 / SizeMer
        End Get
    End Property

    Public ReadOnly Property VyskaObalky_nahled As Integer
        Get
            ' The Double product is narrowed to Integer, which rounds to the nearest value, halves
            ' to even.
            Return Meritko_obalky * Me.SelectedEnvelope.PageSizeHeight
        End Get
    End Property
    Public ReadOnly Property SirkaObalky_nahled As Integer
        Get
            Return Meritko_obalky * Me.SelectedEnvelope.PageSizeWidth
        End Get
    End Property

    'Velikosti obrázku log
    Public Property Velikost_Obrazku As Integer
        Get

            ' The logo size is a percentage of the envelope's height when the envelope is
            ' proportionally wider than the image, and of its width otherwise. Example: envelope
            ' 2200 x 1100 (ratio 2) with an image ratio of 1.5 uses height, so a logo 220 high
            ' reads as 20.
            If Me.SelectedEnvelope.PageSizeWidth / Me.SelectedEnvelope.PageSizeHeight > PrirozenyPomerStranObrazku Then
                Return Math.Round(Me.SelectedEnvelope.ImageLogoHeight / Me.SelectedEnvelope.PageSizeHeight * 100)
            Else
                Return Math.Round(Me.SelectedEnvelope.ImageLogoWidth / Me.SelectedEnvelope.PageSizeWidth * 100)

            End If

        End Get
        Set(value As Integer)
            ' The same branch as the getter turns the percentage back into one side and derives
            ' the other from the image ratio, so the logo keeps its proportions. Example: 20 on an
            ' envelope 1100 high gives height 220 and width Math.Round(220 * 1.5) = 330.
            If Me.SelectedEnvelope.PageSizeWidth / Me.SelectedEnvelope.PageSizeHeight > PrirozenyPomerStranObrazku Then

                Me.SelectedEnvelope.ImageLogoHeight = Math.Round(value * Me.SelectedEnvelope.PageSizeHeight / 100)
                Me.SelectedEnvelope.ImageLogoWidth = Math.Round(Me.SelectedEnvelope.ImageLogoHeight * PrirozenyPomerStranObrazku)
            Else
                Me.SelectedEnvelope.ImageLogoWidth = Math.Round(value * Me.SelectedEnvelope.PageSizeWidth / 100)
                Me.SelectedEnvelope.ImageLogoHeight = Math.Round(Me.SelectedEnvelope.ImageLogoWidth / PrirozenyPomerStranObrazku)
            End If
            ' An oversized logo is kept on the envelope by moving it, not by shrinking it.
            ' Example: top 950 plus height 220 exceeds 1100, so top becomes 880.
            If Me.SelectedEnvelope.ImageLogoHeight + Me.SelectedEnvelope.ImageLogoTop > Me.SelectedEnvelope.PageSizeHeight Then
                Me.SelectedEnvelope.ImageLogoTop = Me.SelectedEnvelope.PageSizeHeight - Me.SelectedEnvelope.ImageLogoHeight
            End If
            If Me.SelectedEnvelope.ImageLogoWidth + Me.SelectedEnvelope.ImageLogoLeft > Me.SelectedEnvelope.PageSizeWidth Then
                Me.SelectedEnvelope.ImageLogoLeft = Me.SelectedEnvelope.PageSizeWidth - Me.SelectedEnvelope.ImageLogoWidth
            End If

            OnPropertyChanged("SirkaObrazku_nahled")
            OnPropertyChanged("VyskaObrazku_nahled")
            OnPropertyChanged("KonverzeVzdalenostiImageLogo_Left")
            OnPropertyChanged("KonverzeVzdalenostiImageLogo_Top")
        End Set
    End Property
    Public ReadOnly Property SirkaObrazku_nahled As Integer
        Get
            Return Math.Round(Meritko_obalky * Me.SelectedEnvelope.ImageLogoWidth)
        End Get
    End Property
    Private _PrirozenyPomerStranObrazku As Double = 0.0
    ''' <summary>
    ''' The image's pixel width over its height is read once and cached, and 0 marks "not loaded
    ''' yet". ExecuteImageSelection resets it to 0 so the next read opens the new file. New Uri
    ''' needs an absolute path.
    ''' </summary>
    Public ReadOnly Property PrirozenyPomerStranObrazku() As Double
        Get
            If _PrirozenyPomerStranObrazku = 0 Then
                Dim OrigImage = New BitmapImage()

                OrigImage.BeginInit()
                OrigImage.UriSource = New Uri(Setting.PathLogoFile)


                OrigImage.EndInit()
                _PrirozenyPomerStranObrazku = OrigImage.PixelWidth / OrigImage.PixelHeight

            End If
            Return _PrirozenyPomerStranObrazku

        End Get
    End Property

    Private Function GetImage(ByRef path As String) As System.Drawing.Image


        ' The image is read from Setting.PathLogoFile; the path argument is not used.
        'From File
        Return System.Drawing.Image.FromFile(Setting.PathLogoFile)
    End Function
    'Image Pozice

    Public Property KonverzeVzdalenostiImageLogo_Left As Double
        Get

            ' Each preview position property is the envelope value times the scale, rounded. Its
            ' setter divides by the scale without rounding. Example: preview 41 / 0.2045 ≈ 200.5.
            Return Math.Round(Meritko_obalky * Me.SelectedEnvelope.ImageLogoLeft)


        End Get
        Set(value As Double)
            Me.SelectedEnvelope.ImageLogoLeft = value / Meritko_obalky
        End Set
    End Property
    Public Property KonverzeVzdalenostiImageLogo_Top As Double
        Get
            Return Math.Round(Meritko_obalky * Me.SelectedEnvelope.ImageLogoTop)
        End Get
        Set(value As Double)
            Me.SelectedEnvelope.ImageLogoTop = value / Meritko_obalky
        End Set
    End Property

    ''' <summary>
    ''' The setters raise no PropertyChanged. A value written here shows in other bindings only
    ''' after a later notification for the same name, such as a new selection.
    ''' </summary>
    Public Property KonverzeVzdalenostiOdesilatel_Left As Double
        Get

            Return Math.Round(Meritko_obalky * Me.SelectedEnvelope.Sender_Left)


        End Get
        Set(value As Double)
            Me.SelectedEnvelope.Sender_Left = value / Meritko_obalky
        End Set
    End Property
    Public Property KonverzeVzdalenostiOdesilatel_Top As Double
        Get
            Return Math.Round(Meritko_obalky * Me.SelectedEnvelope.Sender_Top)
        End Get
        Set(value As Double)
            Me.SelectedEnvelope.Sender_Top = value / Meritko_obalky
        End Set
    End Property

    'Train ve X = 589000 / 80 = 7362,5
    'Train v Y = 458000 / 55 = 8327,2

    Public ReadOnly Property Velikost_mrizky As Double
        Get
            Dim hodnota As Integer
            If Me.SelectedEnvelope.PageSizeWidth > Me.SelectedEnvelope.PageSizeHeight Then
                hodnota = Me.SelectedEnvelope.PageSizeWidth
            Else
                hodnota = Me.SelectedEnvelope.PageSizeHeight
            End If
            ' The grid size shrinks as the envelope's longer side grows. Example: a longer side of
            ' 2200 gives 589000 / 2200 ≈ 267.7.
            Return 589000 / hodnota
        End Get
    End Property


    'Properties pro mřížku pravítka
    Public Property KonverzeVzdalenostiPrijemce_Left As Double
        Get
            Return Math.Round(Meritko_obalky * Me.SelectedEnvelope.Receiver_Left)
        End Get
        Set(value As Double)
            Me.SelectedEnvelope.Receiver_Left = value / Meritko_obalky
        End Set
    End Property
    Public Property KonverzeVzdalenostiPrijemce_Top As Double
        Get
            Return Math.Round(Meritko_obalky * Me.SelectedEnvelope.Receiver_Top)
        End Get
        Set(value As Double)
            Me.SelectedEnvelope.Receiver_Top = value / Meritko_obalky
        End Set
    End Property

    ''' <summary>
    ''' This is a pack URI to a resource in this assembly. Every unit other than Inch uses the
    ''' metric grid.
    ''' </summary>
    Public ReadOnly Property PodkladovyObrazekMrizky() As String
        Get
            If UserUnit = SystemUnits.Inch Then
                Return "/PrintEnvelopeVisual;component/Images/pravitka_grid_inch.png"
            Else
                Return "/PrintEnvelopeVisual;component/Images/pravitka_grid_metric.png"
            End If

        End Get
    End Property


#End Region
#End Region

#Region "Command"

#Region "Ulož Nastavení"
    Private _SaveCommand As RelayCommand
    ''' <summary>
    ''' Each command is created on first read and the same instance is returned afterwards.
    ''' </summary>
    Public ReadOnly Property SaveCommand() As RelayCommand
        Get
            If _SaveCommand Is Nothing Then
                _SaveCommand = New RelayCommand(AddressOf ExecuteSave, AddressOf CanSave)
            End If
            Return _SaveCommand
        End Get
    End Property

    ''' <summary>
    ''' The settings file is written first, including Last_Used_ID and the logo path. Update on the
    ''' list then stores the templates.
    ''' </summary>
    Public Sub ExecuteSave()
        _setting.Save(System.Windows.Forms.Application.StartupPath & "\envelopeCFG.xml")
        _SeznamEnvelopes.Update()

    End Sub

    Public Function CanSave() As Boolean
        Return True
    End Function
#End Region

    Private _CloseCommand As RelayCommand
    Public ReadOnly Property CloseCommand() As RelayCommand
        Get
            If _CloseCommand Is Nothing Then
                _CloseCommand = New RelayCommand(AddressOf ExecuteClose, AddressOf CanClose)
            End If
            Return _CloseCommand
        End Get
    End Property

    ''' <summary>
    ''' Closing stores exactly what Save stores.
    ''' </summary>
    Public Sub ExecuteClose()
        _setting.Save(System.Windows.Forms.Application.StartupPath & "\envelopeCFG.xml")
        _SeznamEnvelopes.Update()
    End Sub

    Public Function CanClose() As Boolean
        Return True
    End Function

#Region "Výběr obrázku"
    Private _ImageSelection As RelayCommand
    Public ReadOnly Property ImageSelection() As RelayCommand
        Get
            If _ImageSelection Is Nothing Then
                _ImageSelection = New RelayCommand(AddressOf ExecuteImageSelection, AddressOf CanImageSelection)
            End If
            Return _ImageSelection
        End Get
    End Property

    ''' <summary>
    ''' Cancelling the dialog changes nothing. On OK the cached ratio is cleared before the path
    ''' changes, so the loop below measures the new file. Every template's logo is then refitted: a
    ''' wide image (ratio above 1) keeps its width and gets a new height, and otherwise the height
    ''' is kept. Example: ratio 2 with width 300 gives height 150.
    ''' </summary>
    Public Sub ExecuteImageSelection()
        Dim dialog As Microsoft.Win32.OpenFileDialog = New Microsoft.Win32.OpenFileDialog()

        dialog.Title = "Select a picture"
        dialog.Filter = _
          "All supported graphics|*.jpg;*.jpeg;*.png|" & _
          "JPEG (*.jpg;*.jpeg)|*.jpg;*.jpeg|" & _
          "Portable Network Graphic (*.png)|*.png"
        If dialog.ShowDialog() = True Then
            _PrirozenyPomerStranObrazku = 0
            Setting.PathLogoFile = dialog.FileName

            For Each obalka In Me.SeznamObalek
                If PrirozenyPomerStranObrazku > 1 Then
                    obalka.ImageLogoHeight = Math.Round(obalka.ImageLogoWidth / PrirozenyPomerStranObrazku)
                Else
                    obalka.ImageLogoWidth = CInt(PrirozenyPomerStranObrazku * obalka.ImageLogoHeight)
                End If

            Next

        End If
    End Sub

    Public Function CanImageSelection() As Boolean
        ' Choosing a logo is enabled only while the selected template prints an image.
        Return Me.SelectedEnvelope.PrintImage
    End Function
#End Region
#Region "PŘidání obalky"
    Private _AddEnvelopeCommand As RelayCommand
    Public ReadOnly Property AddEnvelopeCommand() As RelayCommand
        Get
            If _AddEnvelopeCommand Is Nothing Then
                _AddEnvelopeCommand = New RelayCommand(AddressOf ExecuteAddEnvelope, AddressOf CanAddEnvelope)
            End If
            Return _AddEnvelopeCommand
        End Get
    End Property

    ''' <summary>
    ''' The new template starts as a copy of the current one, flagged as new. It is added, stored
    ''' and selected only if the dialog returns True, and selecting it re-raises all preview
    ''' notifications.
    ''' </summary>
    Public Sub ExecuteAddEnvelope()
        Dim newEnvelope As C_Envelope = Me.SelectedEnvelope.DeepCopy
        newEnvelope.IsNew = True
        newEnvelope.IsEdit = False

        Dim frm As frmEnvelope = New frmEnvelope
        frm.Obalka = newEnvelope

        frm.ShowDialog()

        If frm.DialogResult = True Then
            Me.SeznamObalek.Add(newEnvelope)
            newEnvelope.Update()
            Me.SelectedEnvelope = newEnvelope
        End If


    End Sub

    Public Function CanAddEnvelope() As Boolean
        Return True
    End Function

#End Region

#Region "Smazání obalky"
    Private _DeleteEnvelopeCommand As RelayCommand
    Public ReadOnly Property DeleteEnvelopeCommand() As RelayCommand
        Get
            If _DeleteEnvelopeCommand Is Nothing Then
                _DeleteEnvelopeCommand = New RelayCommand(AddressOf ExecuteDeleteEnvelope, AddressOf CanDeleteEnvelope)
            End If
            Return _DeleteEnvelopeCommand
        End Get
    End Property

    ''' <summary>
    ''' At least one template is always kept. The selection moves away from the doomed template
    ''' before the confirmation, so cancelling still leaves the other template selected.
    ''' </summary>
    Public Sub ExecuteDeleteEnvelope()
        Dim envDelete As C_Envelope = Me.SelectedEnvelope

        ' doplněný kontrol
        If (SeznamObalek.Count < 2) Then
            MsgBox("It is Last template !!!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' The first template is chosen unless it is the one being deleted, in which case the last
        ' is chosen. With two or more templates, the last is never the first.
        If Not envDelete.Equals(SeznamObalek.First) Then
            Me.SelectedEnvelope = SeznamObalek.First
        Else
            Me.SelectedEnvelope = SeznamObalek.Last
        End If

        If MsgBox("To delete a record " & envDelete.Page_ID & " ?", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
            envDelete.IsEdit = False
            envDelete.Delete()
            envDelete.Update()
            ' Saving here writes Last_Used_ID for the newly selected template, not the deleted
            ' one.
            _setting.Save(System.Windows.Forms.Application.StartupPath & "\envelopeCFG.xml")
        End If

    End Sub

    Public Function CanDeleteEnvelope() As Boolean
        Return True
    End Function

#End Region


#Region "Tisk"
    'Page Setup for printing 
    Private report As New ReportDocument
    Private cReportObalky As clsReportObalky.C_ReportObalky

    Private TiskSirka As Integer
    Private TiskVyska As Integer

    Private PrintDialog1 As New PrintDialog


    Private _PrintCommand As RelayCommand
    Public ReadOnly Property PrintCommand() As RelayCommand
        Get
            If _PrintCommand Is Nothing Then
                _PrintCommand = New RelayCommand(AddressOf ExecutePrint, AddressOf CanPrint)
            End If
            Return _PrintCommand
        End Get
    End Property
    Private Tisknout


    ''' <summary>
    ''' With no installed printer, a message is shown and nothing else happens. The preview opens
    ''' only if the custom printer dialog returns OK. The receiver, margins, fonts and logo are
    ''' loaded later, in report_BeginPrint, when the document starts rendering.
    ''' </summary>
    Public Sub ExecutePrint()

        If PrinterSettings.InstalledPrinters.Count = 0 Then
            MsgBox(My.Resources.texty.not_printer, MsgBoxStyle.Exclamation)
            Return
        End If

        With report

            .DocumentName = My.Resources.texty.print_envelope
            .DefaultPageSettings.Landscape = Me.SelectedEnvelope.Rotate

            Dim paperSize1 As PaperSize
            paperSize1 = New PaperSize
            paperSize1.PaperName = Me.SelectedEnvelope.Page_ID
            ' This is a custom paper named after the template id. PaperSize width and height are
            ' in hundredths of an inch.
            paperSize1.RawKind = PaperKind.Custom
            paperSize1.Width = Me.SelectedEnvelope.PrintPageWidth
            paperSize1.Height = Me.SelectedEnvelope.PrintPageHeight

            .DefaultPageSettings.PaperSize = paperSize1

        End With

        If (Setting.PathLogoFile.Length < 1) And (Me.SelectedEnvelope.PrintImage = True) Then
            MsgBox(My.Resources.texty.LogoPathEmpty, MsgBoxStyle.Exclamation)
            ' PrintImage is switched off on the template itself, so the change is stored on the
            ' next save.
            Me.SelectedEnvelope.PrintImage = False

        End If

        Dim myPrintPreviewDialog As New PrintPreviewDialog

        myPrintPreviewDialog.Document = report
        myPrintPreviewDialog.PrintPreviewControl.BackColor = Drawing.Color.Goldenrod
        myPrintPreviewDialog.PrintPreviewControl.ForeColor = Drawing.Color.WhiteSmoke

        Dim frmPrinterDialog1 = New frmMyPrinterDialog

        frmPrinterDialog1.printDoc = report

        PrintDialog1.Document = report

        myPrintPreviewDialog.WindowState = FormWindowState.Maximized

        ' PrintPreviewDialog is itself a Form, so FindForm returns it and the title and icon apply
        ' to the preview window.
        Dim myForm As Form = myPrintPreviewDialog.FindForm

        myForm.Text = My.Resources.texty.oFrmDialogPreview_Text
        myForm.Icon = My.Resources.Resources.PrinEnvelopeVisual4_8_export

        frmPrinterDialog1.Metric = (UserUnit = SystemUnits.MM)

        If frmPrinterDialog1.ShowDialog() = DialogResult.OK Then
            myPrintPreviewDialog.Document.DocumentName = My.Resources.texty.print_envelope
            myPrintPreviewDialog.Name = My.Resources.texty.print_envelope


            myPrintPreviewDialog.ShowDialog()

        End If

    End Sub

    ''' <summary>
    ''' Printing is enabled once an address, a group or non-empty text has been chosen. Tisknout is
    ''' only set by those choices, so BeginPrint does not see it empty while this holds.
    ''' </summary>
    Public Function CanPrint() As Boolean

        Dim ReturnValue As Boolean

        If Me.SelectedAddress Is Nothing And Me.SelectedAddressGroup Is Nothing And Me._PrintText.Length = 0 Then
            ReturnValue = False
        Else
            ReturnValue = True
        End If

        Return ReturnValue

    End Function

    ''' <summary>
    ''' BeginPrint fires before the first PrintPage and creates cReportObalky, so this handler
    ''' always has a report to draw.
    ''' </summary>
    Private Sub report_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        cReportObalky.PrintPage(e)

    End Sub

    'Load the report Data 
    ''' <summary>
    ''' This fires before the first page is printed. Load the report data here.
    ''' </summary>
    Private Sub report_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)

        ' A new report object for each print run keeps receivers from an earlier run from carrying
        ' over.
        cReportObalky = New clsReportObalky.C_ReportObalky

        'load the sender data

        cReportObalky.Sender = Me.SelectedEnvelope.Sender

        'load the reciever data

        Select Case Tisknout.GetType

            ' The cases compare exact runtime types. A String prints the typed text as one address
            ' without its country, a C_Address prints one receiver, and a C_AddressGroup prints
            ' its list of receivers.
            Case GetType(String)

                cReportObalky.Receiver = New C_Address(Me.PrintText)
                cReportObalky.Receiver.PRINT_COUNTRY = False

            Case GetType(C_Address)

                cReportObalky.Receiver = Tisknout

            Case GetType(C_AddressGroup)

                cReportObalky.Receivers = Tisknout
                ' An empty group falls back to the typed text, printed the same way as the String
                ' case.
                If cReportObalky.Receivers.SeznamAdres.Count = 0 Then
                    cReportObalky.Receivers = Nothing
                    cReportObalky.Receiver = New C_Address(Me.PrintText)
                    cReportObalky.Receiver.PRINT_COUNTRY = False
                End If

        End Select


        'load the Margins

        cReportObalky.LeftMarginSender = Me.SelectedEnvelope.Sender_Left
        cReportObalky.TopMarginSender = Me.SelectedEnvelope.Sender_Top

        cReportObalky.LeftMarginReciever = Me.SelectedEnvelope.Receiver_Left
        cReportObalky.TopMarginReciever = Me.SelectedEnvelope.Receiver_Top

        'load the font
        cReportObalky.FontReciever = Me.SelectedEnvelope.Receiver_Font
        cReportObalky.FontSender = Me.SelectedEnvelope.Sender_Font

        'load the data print from 
        cReportObalky.PrintSenderYes = Me.SelectedEnvelope.PrintSender


        'load the data print image

        If Me.SelectedEnvelope.PrintImage Then

            ' The logo is drawn when the application is registered or when rendering the preview.
            ' An unregistered real print shows a message and prints without it. The preview and
            ' the real print each fire BeginPrint.
            If oApplication.Registered = True Or e.PrintAction = PrintAction.PrintToPreview Then

                cReportObalky.PrintImage = True

                cReportObalky.ImageLogo = GetImage(Setting.PathLogoFile)

                'load the Margins 
                cReportObalky.ImageLogoLeft = Me.SelectedEnvelope.ImageLogoLeft
                cReportObalky.ImageLogoTop = Me.SelectedEnvelope.ImageLogoTop

                cReportObalky.ImageLogoWidth = Me.SelectedEnvelope.ImageLogoWidth
                cReportObalky.ImageLogoHeight = Me.SelectedEnvelope.ImageLogoHeight

            Else
                MsgBox(My.Resources.texty.lite_version_withoutLogo, MsgBoxStyle.Information)
            End If

        End If

        ' The report document is attached last, after all data it prints from is set.
        cReportObalky.ReportDokument = report

    End Sub

#End Region


#Region "About_Order"

    Private _AboutCommand As RelayCommand
    Public ReadOnly Property AboutCommand() As RelayCommand
        Get
            If _AboutCommand Is Nothing Then
                _AboutCommand = New RelayCommand(AddressOf ExecuteAbout, AddressOf CanAbout)
            End If
            Return _AboutCommand
        End Get
    End Property

    ''' <summary>
    ''' The About window gets the shared application object before it is shown modally.
    ''' </summary>
    Public Sub ExecuteAbout()
        Dim AboutWindow As Order.frmOProgramu = New Order.frmOProgramu
        AboutWindow.oApplication = oApplication
        AboutWindow.ShowDialog()
    End Sub

    Public Function CanAbout() As Boolean
        Return True
    End Function


#End Region
#End Region


End Class
End Namespace
