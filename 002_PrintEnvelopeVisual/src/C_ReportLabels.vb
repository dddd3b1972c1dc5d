' Draws one page of a label sheet laid out as a grid of CountRows by CountColumns cells. PrintPage
' is meant to run inside a PrintDocument page handler: it asks the LabelsSelection in
' odkazLabelsSelection which cells to fill and with what, and passes each chosen cell to
' PrintLabel. PrintLabel turns the cell's row and column into a page position using the margins
' and the two spacing properties, then draws an image or text there. The layout properties,
' FontReciever and odkazLabelsSelection must all be set before printing starts.
Imports System.Drawing
Imports System.Drawing.Printing
Public Class C_ReportLabels
    ' Tato třída se používá pro sestavení tiskové sestavy
    Private PageCount As Integer = 0
    Private Structure Kursor
        Dim X As Integer
        Dim Y As Integer
    End Structure
    ' Kurzor udává umístění textového kurzoru v tiskové sestavě
    Private mKursor As Kursor

    ' Proměnná AktualIDInReport udává ID záznamu, na kterém se nchází, podle stránky v sestavě
    Private AktualIDInReport As Integer = 0

    ' Proměnná ItIsLastPage se používá k rozhodnutí o ukončení tisku výstupní sestavy
    Private ItIsLastPage = True

    ' Nastavení okrajů tiskové sestavy
    Const c_TopMargin As Integer = 50
    Const c_LeftMargin As Integer = 40

    ' Nastavení hodnoty Delka stránky
    Private DelkaStranky As Integer

    Private FontStyleHeader As FontStyle = FontStyle.Bold Or FontStyle.Underline
    Private FontHeader As New Font("Arial", 16, FontStyleHeader)
    Private FontName As New Font("Arial", 12, FontStyle.Bold)
    Private FontBodyReport As New Font("Arial", 10)
    Private FontColumnTitle As New Font("Arial", 10, FontStyle.Italic)

    Private mvarReport As ReportDocument

    Private LinePen As New Pen(Color.Black)

    Private mvarImageLogo As System.Drawing.Image
    Private mvarImageLogoTop As Integer
    Private mvarImageLogoLeft As Integer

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

    ''' <summary>
    ''' Used for both text cases in PrintLabel, addresses and plain strings; it has no default value
    ''' here, so assign it before any text cell is printed.
    ''' </summary>
    Private mvarFontReciever As Font
    Public Property FontReciever As Font
        Get
            Return mvarFontReciever
        End Get
        Set(value As Font)
            mvarFontReciever = value
        End Set
    End Property
    Private mvarReciever As String
    Public Property Receiver As String
        Get
            Return mvarReciever
        End Get
        Set(value As String)
            mvarReciever = value
        End Set
    End Property

    Private mvarLeftMargin As Integer
    Public Property LeftMargin As Integer
        Get
            Return mvarLeftMargin
        End Get
        Set(value As Integer)
            mvarLeftMargin = value
        End Set
    End Property

    Private mvarTopMargin As Integer
    Public Property TopMargin As Integer
        Get
            Return mvarTopMargin
        End Get
        Set(value As Integer)
            mvarTopMargin = value
        End Set
    End Property
    Public WriteOnly Property ReportDokument()
        Set(ByVal value)
            mvarReport = value
        End Set
    End Property

    Private mvarCountRows As Integer
    Public Property CountRows As Integer
        Get
            Return mvarCountRows
        End Get
        Set(value As Integer)
            mvarCountRows = value
        End Set
    End Property
    Private mvarCountColumns As Integer
    Public Property CountColumns As Integer
        Get
            Return mvarCountColumns
        End Get
        Set(value As Integer)
            mvarCountColumns = value
        End Set
    End Property
    ''' <summary>
    ''' Step between the left edges of neighbouring columns: column n starts at LeftMargin plus (n -
    ''' 1) times this value, and VerticalDistanc does the same for rows from TopMargin.
    ''' </summary>
    Private mvarHorizontDistanc As Integer
    Public Property HorizontDistanc As Integer
        Get
            Return mvarHorizontDistanc
        End Get
        Set(value As Integer)
            mvarHorizontDistanc = value
        End Set
    End Property

    Private mvarVerticalDistanc As Integer
    Public Property VerticalDistanc As Integer
        Get
            Return mvarVerticalDistanc
        End Get
        Set(value As Integer)
            mvarVerticalDistanc = value
        End Set
    End Property

    ''' <summary>
    ''' Supplies the per-cell decisions used by PrintPage; it is a public field with no default, so
    ''' the caller must assign it before PrintPage runs.
    ''' </summary>
    Public odkazLabelsSelection As LabelsSelection

    ''' <summary>
    ''' Positions are 1-based, so row 1, column 1 lands exactly on TopMargin, LeftMargin. With
    ''' LeftMargin 20, HorizontDistanc 400, TopMargin 20 and VerticalDistanc 100, row 3, column 2 is
    ''' drawn at X = 20 + 400 * 1 = 420 and Y = 20 + 100 * 2 = 220.
    ''' </summary>
    Public Sub PrintLabel(poradiVert As Short, poradiHori As Short, ByRef e As System.Drawing.Printing.PrintPageEventArgs, ByRef Tisknuty_objekt As Object)
        ' Do kurzoru nastaví souřadnice posunuté o velikost odsazení a nasobky použité vzdálenosti
        mKursor.X = LeftMargin + (mvarHorizontDistanc * (poradiHori - 1))
        mKursor.Y = TopMargin + (mvarVerticalDistanc * (poradiVert - 1))
        ' Matching is on the exact runtime type, so a subclass of C_ImageLabel or C_Address falls
        ' through to Case Else and draws nothing.
        Select Case Tisknuty_objekt.GetType()
            Case GetType(C_ImageLabel)
                Dim myImageLabel As C_ImageLabel
                myImageLabel = CType(Tisknuty_objekt, C_ImageLabel)
                ' The image is scaled to the label's own Sirka and Vyska, not to the cell spacing.
                e.Graphics.DrawImage(myImageLabel.Obrazek, mKursor.X, mKursor.Y, myImageLabel.Sirka, myImageLabel.Vyska)
                Exit Sub
            Case GetType(C_Address)
                ' Read late-bound through the Object parameter, so C_Address must expose a Text
                ' member at run time.
                Dim Text As String = Tisknuty_objekt.text
                e.Graphics.DrawString(Text, Me.FontReciever, Brushes.Black, mKursor.X, mKursor.Y)
                Exit Sub
            Case GetType(System.String)
                Dim Text As String = Tisknuty_objekt
                e.Graphics.DrawString(Text, Me.FontReciever, Brushes.Black, mKursor.X, mKursor.Y)
                Exit Sub
            Case Else
                Exit Sub
        End Select
    End Sub

    ''' <summary>
    ''' Walks the grid row by row, left to right within a row, and prints only the cells
    ''' TisknoutStitek approves. It never sets e.HasMorePages, so the job ends after this one page.
    ''' </summary>
    Public Sub PrintPage(ByRef e As System.Drawing.Printing.PrintPageEventArgs)
        PageCount += 1
        Dim poradiRadky As Short
        Dim poradiSloupce As Short

        mKursor.Y = 0
        ' The row index goes to PrintLabel as the vertical position and the column index as the
        ' horizontal one; swapping them would transpose the sheet.
        For poradiRadky = 1 To mvarCountRows
            For poradiSloupce = 1 To mvarCountColumns
                If odkazLabelsSelection.TisknoutStitek(poradiRadky, poradiSloupce) Then
                    PrintLabel(poradiRadky, poradiSloupce, e, odkazLabelsSelection.PrvekKTisku(poradiRadky, poradiSloupce))
                End If
            Next
        Next
    End Sub
End Class
