''' <summary>
''' The label sheet as RowsCount by ColumnsCount cells, which C_ReportLabels reads through
''' TisknoutStitek and PrvekKTisku (rows and columns from 1). A click marks a cell for printing or
''' unmarks it; a cell prints the address or image dropped on it, otherwise DefaultText.
''' </summary>
Public Class LabelsSelection
    Inherits System.Windows.Forms.UserControl

    Private mvarBunky(,) As LabelCell

    Public Property ColumnsCount As Integer
    Public Property RowsCount As Integer

    ''' <summary>
    ''' The label's size in hundredths of an inch, which a dropped image is fitted to.
    ''' </summary>
    Public Property LabelWidth As Integer
    Public Property LabelHeight As Integer

    Private mvarDefaultText As String = ""
    Public Property DefaultText As String
        Get
            Return mvarDefaultText
        End Get
        Set(value As String)
            mvarDefaultText = value
            If mvarBunky IsNot Nothing Then
                For Each oBunka As LabelCell In mvarBunky
                    oBunka.Zobraz()
                Next
            End If
        End Set
    End Property

    ''' <summary>
    ''' Lays out new empty, unmarked cells for RowsCount and ColumnsCount over the control.
    ''' </summary>
    Public Sub CreateCells()
        Me.Controls.Clear()
        If mvarBunky IsNot Nothing Then
            For Each oBunka As LabelCell In mvarBunky
                oBunka.Dispose()
            Next
        End If
        ReDim mvarBunky(RowsCount - 1, ColumnsCount - 1)
        Dim Sirka As Integer = Me.ClientSize.Width \ ColumnsCount
        Dim Vyska As Integer = Me.ClientSize.Height \ RowsCount
        For Radek As Integer = 0 To RowsCount - 1
            For Sloupec As Integer = 0 To ColumnsCount - 1
                Dim oBunka As New LabelCell(Me)
                oBunka.SetBounds(Sloupec * Sirka, Radek * Vyska, Sirka, Vyska)
                mvarBunky(Radek, Sloupec) = oBunka
                Me.Controls.Add(oBunka)
            Next
        Next
    End Sub

    Friend ReadOnly Property Bunka(Radek As Integer, Sloupec As Integer) As LabelCell
        Get
            Return mvarBunky(Radek - 1, Sloupec - 1)
        End Get
    End Property

    Public Function TisknoutStitek(Radek As Integer, Sloupec As Integer) As Boolean
        Return Bunka(Radek, Sloupec).Selected
    End Function

    Public Function PrvekKTisku(Radek As Integer, Sloupec As Integer) As Object
        If Bunka(Radek, Sloupec).Prvek Is Nothing Then
            Return DefaultText
        End If
        Return Bunka(Radek, Sloupec).Prvek
    End Function

End Class

''' <summary>
''' One label of LabelsSelection: white when marked for printing, as SoltaTix's DayOfMonth tiles.
''' It takes a dropped C_Address from the address book's tree, or an image file.
''' </summary>
Friend Class LabelCell
    Inherits System.Windows.Forms.Label

    Private ReadOnly Vlastnik As LabelsSelection

    Sub New(oVlastnik As LabelsSelection)
        Vlastnik = oVlastnik
        Me.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Font = New Font("Microsoft Sans Serif", 7.0!)
        Me.TextAlign = ContentAlignment.TopLeft
        Me.AllowDrop = True
        Me.Selected = False
        Zobraz()
    End Sub

    Private mvarSelected As Boolean
    Public Property Selected As Boolean
        Get
            Return mvarSelected
        End Get
        Set(value As Boolean)
            mvarSelected = value
            If value Then
                Me.BackColor = Color.White
                Me.ForeColor = Color.Black
            Else
                Me.BackColor = SystemColors.ActiveBorder
                Me.ForeColor = SystemColors.GrayText
            End If
        End Set
    End Property

    Private mvarPrvek As Object
    ''' <summary>
    ''' A C_Address or a C_ImageLabel; Nothing prints the owner's DefaultText.
    ''' </summary>
    Public Property Prvek As Object
        Get
            Return mvarPrvek
        End Get
        Set(value As Object)
            mvarPrvek = value
            Zobraz()
        End Set
    End Property

    Friend Sub Zobraz()
        If TypeOf mvarPrvek Is C_ImageLabel Then
            Dim oObrazek As C_ImageLabel = mvarPrvek
            Dim Vyska As Integer = Math.Max(1, Me.ClientSize.Height - 4)
            Me.Image = New Bitmap(oObrazek.Obrazek, Math.Max(1, CInt(Vyska * oObrazek.Sirka / oObrazek.Vyska)), Vyska)
            Me.ImageAlign = ContentAlignment.MiddleLeft
            Me.Text = ""
        Else
            Me.Image = Nothing
            If TypeOf mvarPrvek Is C_Address Then
                Me.Text = CType(mvarPrvek, C_Address).Text
            Else
                Me.Text = Vlastnik.DefaultText
            End If
        End If
    End Sub

    Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
        MyBase.OnMouseClick(e)
        Me.Selected = Not Me.Selected
    End Sub

    Protected Overrides Sub OnDragEnter(drgevent As DragEventArgs)
        MyBase.OnDragEnter(drgevent)
        If drgevent.Data.GetDataPresent(GetType(C_Address)) Or drgevent.Data.GetDataPresent(DataFormats.FileDrop) Then
            drgevent.Effect = DragDropEffects.Copy
        End If
    End Sub

    Protected Overrides Sub OnDragDrop(drgevent As DragEventArgs)
        MyBase.OnDragDrop(drgevent)
        VlozData(drgevent.Data)
    End Sub

    ''' <summary>
    ''' An address is kept as it is; an image file becomes a C_ImageLabel as high as the label, or
    ''' lower when it would be wider than the label. Either marks the cell for printing.
    ''' </summary>
    Friend Sub VlozData(Data As IDataObject)
        If Data.GetDataPresent(GetType(C_Address)) Then
            Me.Prvek = Data.GetData(GetType(C_Address))
        ElseIf Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim Soubory As String() = Data.GetData(DataFormats.FileDrop)
            Dim Obrazek As Image = Image.FromFile(Soubory(0))
            Dim oImageLabel As New C_ImageLabel
            oImageLabel.VlozObrazek(Obrazek, Math.Min(Vlastnik.LabelHeight, CInt(Vlastnik.LabelWidth * Obrazek.Height / Obrazek.Width)), Vlastnik.LabelHeight)
            Me.Prvek = oImageLabel
        Else
            Exit Sub
        End If
        Me.Selected = True
    End Sub

End Class
