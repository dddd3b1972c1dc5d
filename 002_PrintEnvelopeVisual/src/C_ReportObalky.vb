' Prints envelopes, one envelope per page, from a PrintDocument page handler. PrintPage can draw a
' logo and a sender block, then draws the recipient address. When a C_AddressGroup is assigned to
' Receivers, each call takes the next address from its SeznamAdres list and sets e.HasMorePages so
' the printing framework keeps calling back until the list is used up. The list position is kept
' in poradiAdresyVeSlozce and only moves forward, so one instance serves one pass through the
' list. Every position and font comes from properties the caller sets beforehand.
Imports System.Drawing
Imports System.Drawing.Printing
Namespace clsReportObalky
Public Class C_ReportObalky
    ' Tato třída se používá pro sestavení tiskové sestavy
    Private PageCount As Integer = 0
    Private Structure Kursor
        Dim X As Integer
        Dim Y As Integer
    End Structure
    ' Kurzor udává umístění textového kurzoru v tiskové sestavě
    Private mKursor As Kursor

    ''' <summary>
    ''' 1-based position in Receivers.SeznamAdres of the address for the next page; PrintPage reads
    ''' item poradiAdresyVeSlozce - 1 and then increments it, and nothing in this class resets it.
    ''' </summary>
    Dim poradiAdresyVeSlozce As Integer = 1

    ' Proměnná AktualIDInReport udává ID záznamu, na kterém se nchází, podle stránky v sestavě
    Private AktualIDInReport As Integer = 0

    ' Proměnná ItIsLastPage se používá k rozhodnutí o ukončení tisku výstupní sestavy
    Private ItIsLastPage = True

    ' Nastavení okrajů tiskové sestavy
    Const c_TopMargin As Integer = 50
    Const c_BottomMargin As Integer = 50
    Const c_LeftMargin As Integer = 40
    Const c_RightMargin As Integer = 0

    ' Nastavení pozic levého okraje dat v jednotlivých sloupcích
    Const ColumnPohybLeftMargin As Integer = 60
    Const ColumnOdDataLeftMargin As Integer = 260
    Const ColumnOdDataRightMargin As Integer = 280
    Const ColumnOdCasuLeftMargin As Integer = 370
    Const ColumnOdCasuRightMargin As Integer = 390
    Const ColumnDoDataRightMargin As Integer = 550
    Const ColumnDoCasuRightMargin As Integer = 660
    ' Nastavení hodnoty Delka stránky
    Private DelkaStranky As Integer

    Private FontStyleHeader As FontStyle = FontStyle.Bold Or FontStyle.Underline
    Private FontHeader As New Font("Arial", 16, FontStyleHeader)
    Private FontName As New Font("Arial", 12, FontStyle.Bold)
    Private FontBodyReport As New Font("Arial", 10)
    Private FontColumnTitle As New Font("Arial", 10, FontStyle.Italic)

    Private mvarReport As ReportDocument

    Private LinePen As New Pen(Color.Black)

    ' Členění v jednotlivých částech
    Dim CelkemOtec As Double
    Dim CelkemMatka As Double
    Dim CelkemPridavky As Double
    Dim CelkemKnizka As Double
    Dim PlatbyCount As Double

    ''' <summary>
    ''' When Receivers holds addresses, PrintPage overwrites mvarReciever with the current list
    ''' entry on every page; otherwise the single Receiver set by the caller is printed.
    ''' </summary>
    Private mvarSender As String
    Private mvarReciever As C_Address
    Private mvarRecievers As C_AddressGroup
    ''' <summary>
    ''' The sender and recipient margins are absolute page positions, independent of each other, so
    ''' either block can be placed anywhere on the envelope.
    ''' </summary>
    Private mvarPrintSender As Boolean
    Private mvarLeftMarginSender As Integer
    Private mvarTopMarginSender As Integer
    Private mvarLeftMarginReciever As Integer
    Private mvarTopMarginReciever As Integer

    Private mvarFontSender As Font
    Public Property FontSender As Font
        Get
            Return mvarFontSender
        End Get
        Set(value As Font)
            mvarFontSender = value
        End Set
    End Property
    Private mvarFontReciever As Font
    Public Property FontReciever As Font
        Get
            Return mvarFontReciever
        End Get
        Set(value As Font)
            mvarFontReciever = value
        End Set
    End Property

    Public Property Sender As String
        Get
            Return mvarSender
        End Get
        Set(value As String)
            mvarSender = value
        End Set
    End Property
    Public Property Receiver As C_Address
        Get
            Return mvarReciever
        End Get
        Set(value As C_Address)
            mvarReciever = value
        End Set
    End Property
    Public Property Receivers As C_AddressGroup
        Get
            Return mvarRecievers
        End Get
        Set(value As C_AddressGroup)
            mvarRecievers = value
        End Set
    End Property
    Public Property PrintSenderYes As Boolean
        Get
            Return mvarPrintSender
        End Get
        Set(value As Boolean)
            mvarPrintSender = value
        End Set
    End Property
    Public Property LeftMarginSender As Integer
        Get
            Return mvarLeftMarginSender
        End Get
        Set(value As Integer)
            mvarLeftMarginSender = value
        End Set
    End Property
    Public Property TopMarginSender As Integer
        Get
            Return mvarTopMarginSender
        End Get
        Set(value As Integer)
            mvarTopMarginSender = value
        End Set
    End Property
    Public Property LeftMarginReciever As Integer
        Get
            Return mvarLeftMarginReciever
        End Get
        Set(value As Integer)
            mvarLeftMarginReciever = value
        End Set
    End Property
    Public Property TopMarginReciever As Integer
        Get
            Return mvarTopMarginReciever
        End Get
        Set(value As Integer)
            mvarTopMarginReciever = value
        End Set
    End Property
    Private mvarPrintImage As Boolean
    Public Property PrintImage As Boolean
        Get
            Return mvarPrintImage
        End Get
        Set(value As Boolean)
            mvarPrintImage = value
        End Set
    End Property
    Private mvarImageLogo As System.Drawing.Image
    Public Property ImageLogo As System.Drawing.Image
        Get
            Return mvarImageLogo
        End Get
        Set(value As System.Drawing.Image)
            mvarImageLogo = value
        End Set
    End Property
    Private mvarImageLogoTop As Integer
    Public Property ImageLogoTop As Integer
        Get
            Return mvarImageLogoTop
        End Get
        Set(value As Integer)
            mvarImageLogoTop = value
        End Set
    End Property
    Private mvarImageLogoLeft As Integer
    Public Property ImageLogoLeft As Integer
        Get
            Return mvarImageLogoLeft
        End Get
        Set(value As Integer)
            mvarImageLogoLeft = value
        End Set
    End Property

    Private mvarImageLogoHeight As Integer
    Public Property ImageLogoHeight As Integer
        Get
            Return mvarImageLogoHeight
        End Get
        Set(value As Integer)
            mvarImageLogoHeight = value
        End Set
    End Property

    Private mvarImageLogoWidth As Integer
    Public Property ImageLogoWidth As Integer
        Get
            Return mvarImageLogoWidth
        End Get
        Set(value As Integer)
            mvarImageLogoWidth = value
        End Set
    End Property

    Public WriteOnly Property ReportDokument()
        Set(ByVal value)
            mvarReport = value
        End Set
    End Property

    ''' <summary>
    ''' The whole sender string is drawn in one DrawString call at the sender margins, so line
    ''' breaks inside the string produce separate lines.
    ''' </summary>
    Public Sub PrintSender(ByRef e As System.Drawing.Printing.PrintPageEventArgs)
        ' Do kurzoru nastaví souřadnice odesílatele
        mKursor.X = LeftMarginSender
        mKursor.Y = TopMarginSender
        Dim Text As String = Me.mvarSender
        e.Graphics.DrawString(Text, Me.FontSender, Brushes.Black, mKursor.X, mKursor.Y)
    End Sub
    ''' <summary>
    ''' Draws the Text of whatever C_Address is in Receiver at that moment, so Receiver must already
    ''' be set, either directly or by PrintPage from Receivers.
    ''' </summary>
    Public Sub PrintReceiver(ByRef e As System.Drawing.Printing.PrintPageEventArgs)
        ' Do kurzoru nastaví souřadnice příjemce
        mKursor.X = LeftMarginReciever
        mKursor.Y = TopMarginReciever
        Dim Text As String = Me.mvarReciever.Text
        e.Graphics.DrawString(Text, Me.FontReciever, Brushes.Black, mKursor.X, mKursor.Y)
    End Sub
    ''' <summary>
    ''' Skipped when no image is assigned; otherwise the image is stretched into the box
    ''' ImageLogoWidth by ImageLogoHeight at ImageLogoLeft, ImageLogoTop, whatever its own size.
    ''' </summary>
    Public Sub PrintLogo(ByRef e As System.Drawing.Printing.PrintPageEventArgs)
        If ImageLogo IsNot Nothing Then
            e.Graphics.DrawImage(ImageLogo, ImageLogoLeft, ImageLogoTop, ImageLogoWidth, ImageLogoHeight)
        End If
    End Sub
    ''' <summary>
    ''' Called once per page. The order matters: logo and sender first, then the current address is
    ''' selected before PrintReceiver draws it, and only after that is the counter advanced for the
    ''' next page.
    ''' </summary>
    Public Sub PrintPage(ByRef e As System.Drawing.Printing.PrintPageEventArgs)
        PageCount += 1

        mKursor.Y = 0
        If PrintImage Then PrintLogo(e)
        If PrintSenderYes Then PrintSender(e)
        If Receivers IsNot Nothing Then
            ' An empty group is discarded by setting Receivers to Nothing, which the caller also
            ' sees through the property; the page then prints the Receiver already set and
            ' requests no further pages.
            If Receivers.SeznamAdres.Count = 0 Then
                Receivers = Nothing
            Else
                ' With three addresses, the first call reads index 0, the second index 1 and the
                ' third index 2.
                Receiver = Receivers.SeznamAdres.Item(poradiAdresyVeSlozce - 1)
            End If
        End If
        PrintReceiver(e)
        If Receivers IsNot Nothing Then
            ' More pages are requested while unread addresses remain. With three addresses the
            ' checks are 3 > 1 and 3 > 2 (true) on pages one and two, and 3 > 3 (false) on page
            ' three, which ends the job with the counter at 4.
            If Receivers.SeznamAdres.Count > poradiAdresyVeSlozce Then
                ' Set More Pages True
                e.HasMorePages = True
                ItIsLastPage = False
            Else
                ' Set More Pages False
                e.HasMorePages = False
            End If
            poradiAdresyVeSlozce += 1
        End If
    End Sub


End Class
End Namespace
