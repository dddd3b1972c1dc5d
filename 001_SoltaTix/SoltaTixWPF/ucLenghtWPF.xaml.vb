Imports System.Windows

''' <summary>
''' WPF counterpart of SoltaTix.ucLenght: Value_Inch_x_100 holds the length in hundredths of an
''' inch, the box shows it in SelectedUnit (millimetres as whole numbers, inches with two decimals).
''' </summary>
Public Class ucLenghtWPF

    Public Enum Units As Byte
        Milimeters
        Inch
    End Enum

    Public Shared ReadOnly Value_Inch_x_100Property As DependencyProperty = DependencyProperty.Register("Value_Inch_x_100", GetType(Double), GetType(ucLenghtWPF),
        New FrameworkPropertyMetadata(0.0, FrameworkPropertyMetadataOptions.BindsTwoWayByDefault, AddressOf ValueOrUnitChanged))
    Public Property Value_Inch_x_100() As Double
        Get
            Return GetValue(Value_Inch_x_100Property)
        End Get
        Set(ByVal value As Double)
            SetValue(Value_Inch_x_100Property, value)
        End Set
    End Property

    Public Shared ReadOnly SelectedUnitProperty As DependencyProperty = DependencyProperty.Register("SelectedUnit", GetType(Units), GetType(ucLenghtWPF),
        New FrameworkPropertyMetadata(Units.Inch, AddressOf ValueOrUnitChanged))
    Public Property SelectedUnit() As Units
        Get
            Return GetValue(SelectedUnitProperty)
        End Get
        Set(ByVal value As Units)
            SetValue(SelectedUnitProperty, value)
        End Set
    End Property

    ' Set while the box and the value write each other, so neither echoes back: the shown text
    ' is not rewritten under the caret, and showing a rounded text does not change the value.
    Private mvarUpdating As Boolean

    Public Sub New()
        InitializeComponent()
        ShowValue()
    End Sub

    Private Shared Sub ValueOrUnitChanged(d As DependencyObject, e As DependencyPropertyChangedEventArgs)
        Dim uc As ucLenghtWPF = d
        If Not uc.mvarUpdating Then uc.ShowValue()
    End Sub

    Private Sub ShowValue()
        mvarUpdating = True
        If SelectedUnit = Units.Milimeters Then
            lblUnit.Text = "mm"
            txtValue.Text = Math.Round(Value_Inch_x_100 * 25.4 / 100).ToString("0")
        Else
            lblUnit.Text = "Inch"
            txtValue.Text = (Value_Inch_x_100 / 100).ToString("0.00")
        End If
        mvarUpdating = False
    End Sub

    Private Sub txtValue_TextChanged(sender As Object, e As Controls.TextChangedEventArgs) Handles txtValue.TextChanged
        Dim hodnota As Double
        If Not mvarUpdating AndAlso Double.TryParse(txtValue.Text, hodnota) Then
            mvarUpdating = True
            If SelectedUnit = Units.Milimeters Then
                Value_Inch_x_100 = hodnota / 25.4 * 100
            Else
                Value_Inch_x_100 = hodnota * 100
            End If
            mvarUpdating = False
        End If
    End Sub
End Class
