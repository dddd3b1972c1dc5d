''' <summary>
''' A user control that holds the print settings for a recipient block: whether it is printed, its
''' text, its font, and its left and top margins. Each property reads and writes a child control
''' directly, so the control itself stores only the selected unit. Margins are passed in and out as
''' hundredths of an inch, while SelectedUnit sets which unit and precision both length controls
''' display. The font is kept in the font dialog, and the text box naming it is updated when the
''' font is set or a dialog choice is confirmed.
''' </summary>
Public Class UCRichRecipient
    Public Enum UnitsLenght As Byte
        inch
        mm
    End Enum
    ''' <summary>
    ''' Assigning this field directly leaves the length controls unchanged.
    ''' </summary>
    Dim mvarSelectedUnit As UnitsLenght = UnitsLenght.inch
    Public Property SelectedUnit() As UnitsLenght
        Get
            Return mvarSelectedUnit
        End Get
        Set(ByVal value As UnitsLenght)
            mvarSelectedUnit = value
            ucLenghtLeft.SelectedUnit = value
            ucLenghtTop.SelectedUnit = value
            ' Millimetres are shown as whole numbers and inches with two decimals, for both
            ' margins.
            If value = UnitsLenght.mm Then
                ucLenghtLeft.DecimalPlaces = 0
                ucLenghtTop.DecimalPlaces = 0
            Else
                ucLenghtLeft.DecimalPlaces = 2
                ucLenghtTop.DecimalPlaces = 2
            End If
        End Set
    End Property
    Public Property RecipientEnabled As Boolean
        Get
            Return chkPrintRecipient.Checked
        End Get
        Set(ByVal value As Boolean)
            chkPrintRecipient.Checked = value
        End Set
    End Property
    Public Property RecipientText As String
        Get
            Return txtRecipient.Text
        End Get
        Set(ByVal value As String)
            txtRecipient.Text = value
        End Set
    End Property
    Public Property RecipientFont As Font
        Get
            Return FontDialog1.Font
        End Get
        Set(ByVal value As Font)
            FontDialog1.Font = value
            txtFontRecipient.Text = value.ToString
        End Set
    End Property
    Public Property MarginLeft() As Integer
        Get
            ' The value stays in hundredths of an inch whatever unit is shown, so 1.5 inches reads
            ' as 150.
            Return CInt(ucLenghtLeft.Value_Inch_x_100)
        End Get
        Set(ByVal value As Integer)
            ucLenghtLeft.Value_Inch_x_100 = value
        End Set
    End Property
    Public Property MarginTop() As Integer
        Get
            Return CInt(ucLenghtTop.Value_Inch_x_100)
        End Get
        Set(ByVal value As Integer)
            ucLenghtTop.Value_Inch_x_100 = value
        End Set
    End Property

    Private Sub btnSelectFontRecipient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectFont.Click
        ' Only a confirmed choice updates the font's text box.
        If FontDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

            txtFontRecipient.Text = FontDialog1.Font.ToString
        End If
    End Sub
End Class
