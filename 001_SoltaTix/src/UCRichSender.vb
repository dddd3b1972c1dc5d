''' <summary>
''' A user control that collects settings for printing a sender block: whether to print it, its
''' text, its font and its left and top position. Most properties pass straight through to child
''' controls, so the only state of its own is the selected unit. The font is held by FontDialog1,
''' and txtFontSender only shows its description.
''' </summary>
Public Class UCRichSender
    ''' <summary>
    ''' This starting value is not pushed to the length controls; only the SelectedUnit setter
    ''' applies a unit to them.
    ''' </summary>
    Dim mvarSelectedUnit As UnitsLenght = UnitsLenght.inch


    Public Enum UnitsLenght As Byte
        inch
        mm
    End Enum

    Public Property SelectedUnit() As UnitsLenght
        Get
            Return mvarSelectedUnit
        End Get
        Set(value As UnitsLenght)
            mvarSelectedUnit = value
            Me.ucLenghtLeftSender.SelectedUnit = value
            Me.ucLenghtTopSender.SelectedUnit = value
            ' Millimetres are shown as whole numbers, while inches are shown to two decimal
            ' places.
            If value = UnitsLenght.mm Then
                Me.ucLenghtLeftSender.DecimalPlaces = 0
                Me.ucLenghtTopSender.DecimalPlaces = 0
            Else
                Me.ucLenghtLeftSender.DecimalPlaces = 2
                Me.ucLenghtTopSender.DecimalPlaces = 2
            End If
        End Set
    End Property

    Public Property SenderEnabled() As Boolean
        Get
            Return Me.chkPrintSender.Checked
        End Get
        Set(value As Boolean)
            Me.chkPrintSender.Checked = value
        End Set
    End Property

    Public Property SenderText() As String
        Get
            Return Me.txtSender.Text
        End Get
        Set(value As String)
            Me.txtSender.Text = value
        End Set
    End Property

    Public Property SenderFont() As Font
        Get
            Return Me.FontDialog1.Font
        End Get
        Set(value As Font)
            Me.FontDialog1.Font = value
            ' A Nothing font would throw here, when its display text is built.
            Me.txtFontSender.Text = value.ToString
        End Set
    End Property

    Public Property MarginLeft() As Integer
        Get
            ' Always read as Value_Inch_x_100, whatever unit is selected, so a unit change does
            ' not change the stored number.
            Return Me.ucLenghtLeftSender.Value_Inch_x_100
        End Get
        Set(value As Integer)
            Me.ucLenghtLeftSender.Value_Inch_x_100 = value
        End Set
    End Property

    Public Property MarginTop() As Integer
        Get
            Return Me.ucLenghtTopSender.Value_Inch_x_100
        End Get
        Set(value As Integer)
            Me.ucLenghtTopSender.Value_Inch_x_100 = value
        End Set
    End Property


    Private Sub btnSelectFontSender_Click(sender As System.Object, e As System.EventArgs) Handles btnSelectFontSender.Click
        ' On Cancel, both the font and its displayed text stay as they were.
        If Me.FontDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.txtFontSender.Text = Me.FontDialog1.Font.ToString
        End If
    End Sub
End Class
