''' <summary>
''' Shows a length in inches or millimetres in a NumericUpDown, while callers read and write the
''' value and maximum as hundredths of an inch whatever unit is shown. Switching SelectedUnit
''' rescales the box's value and maximum to the same length. Changes in the box are raised again as
''' this control's ValueChanged, with itself as sender.
''' </summary>
Public Class ucLenght
    Event ValueChanged(ByRef sender As Object, ByRef e As EventArgs)
    Private mvarSelectedUnit As UnitsLenght = UnitsLenght.inch

    Public Enum UnitsLenght As Byte
        inch
        mm
    End Enum

    Public Property Maximum_Inch_x_100() As Double
        Get
            Select Case mvarSelectedUnit
                Case UnitsLenght.mm
                    ' Converts back to hundredths of an inch, e.g. a 254 mm maximum gives 1000.
                    Maximum_Inch_x_100 = CDbl(NumericUpDown1.Maximum) / 25.4 * 100
                Case Else
                    Maximum_Inch_x_100 = CDbl(NumericUpDown1.Maximum * 100)
            End Select
        End Get
        Set(ByVal value As Double)
            Select Case mvarSelectedUnit
                Case UnitsLenght.mm
                    ' 1000 becomes 254 mm; in mm the maximum never drops below 1.
                    NumericUpDown1.Maximum = CDec(Math.Max(value * 25.4 / 100, 1))
                Case Else
                    NumericUpDown1.Maximum = CDec(value / 100)
            End Select
        End Set
    End Property

    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        RaiseEvent ValueChanged(Me, e)
    End Sub

    Public Property DecimalPlaces() As Short
        Get
            DecimalPlaces = NumericUpDown1.DecimalPlaces
        End Get
        Set(ByVal value As Short)
            NumericUpDown1.DecimalPlaces = value
        End Set
    End Property

    Public Property SelectedUnit() As UnitsLenght
        Get
            SelectedUnit = mvarSelectedUnit
        End Get
        Set(ByVal value As UnitsLenght)
            ' Setting the same unit again is ignored, so the value is never scaled twice.
            If value <> mvarSelectedUnit Then
                mvarSelectedUnit = value
                Select Case value
                    Case UnitsLenght.mm
                        Me.lblUnit.Text = "mm"
                        ' Keeps the same length and maximum in the new unit; ValueChanged raised
                        ' here fires after mvarSelectedUnit is updated.
                        NumericUpDown1.Maximum = CDec(NumericUpDown1.Maximum * 25.4)
                        ' Maximum is raised before Value because a Value above Maximum throws; 10
                        ' inches with maximum 12 becomes 254 under 304.8.
                        NumericUpDown1.Value = CDec(NumericUpDown1.Value * 25.4)
                    Case Else
                        Me.lblUnit.Text = "Inch"
                        ' Here Value is shrunk first, so the lowered Maximum never falls below it
                        ' and clips it.
                        NumericUpDown1.Value = CDec(NumericUpDown1.Value / 25.4)
                        NumericUpDown1.Maximum = CDec(NumericUpDown1.Maximum / 25.4)
                End Select
            End If

        End Set
    End Property

    Public Property Value_Inch_x_100() As Double
        Get
            Select Case mvarSelectedUnit
                Case UnitsLenght.mm
                    Value_Inch_x_100 = CDbl(NumericUpDown1.Value) / 25.4 * 100
                Case Else
                    Value_Inch_x_100 = CDbl(NumericUpDown1.Value * 100)
            End Select
        End Get
        Set(ByVal value As Double)
            Select Case mvarSelectedUnit
                Case UnitsLenght.mm
                    ' Capped at Maximum rather than throwing, e.g. 5000 under a 254 mm maximum
                    ' gives 254, not 1270.
                    NumericUpDown1.Value = CType(Math.Min(value * 25.4 / 100, NumericUpDown1.Maximum), Decimal)
                Case Else
                    NumericUpDown1.Value = CType(Math.Min(value / 100, NumericUpDown1.Maximum), Decimal)
            End Select
        End Set
    End Property
End Class
