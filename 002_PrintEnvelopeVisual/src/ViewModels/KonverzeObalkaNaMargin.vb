' Three WPF value converters turn envelope coordinates into preview coordinates. The sender
' converter scales the envelope's sender position so that the envelope's longer side maps to 450.
' It returns the result as a "left,top,0,0" margin string and has no reverse conversion. The other
' two converters scale a number up and back down: one by the binding's converter parameter, the
' other by a fixed 2.85.
Imports System.Windows.Data
Imports System.Globalization

Namespace ViewModels
Public Class KonverzeObalkaNaMarginSender
    Implements IValueConverter

    ''' <summary>
    ''' The scale is 450 divided by the longer side, so a landscape or portrait envelope both fit.
    ''' Example: width 2200, height 1100 gives a scale of 450/2200 ≈ 0.2045, and Sender_Left 300
    ''' becomes Math.Round(61.36) = 61.
    ''' </summary>
    Public Function Convert(value As Object, targetType As System.Type, parameter As Object, culture As System.Globalization.CultureInfo) As Object Implements System.Windows.Data.IValueConverter.Convert
        Dim Meritko As Double
        Dim SizeMer As Integer
        ' The bound value must be a C_Envelope. Another type fails the cast, and Nothing fails at
        ' the first property read.
        Dim o As C_Envelope = value
        If o.PageSizeWidth > o.PageSizeHeight Then
            SizeMer = o.PageSizeWidth
        Else
            SizeMer = o.PageSizeHeight
        End If
        Meritko = 450 / SizeMer

        ' Right and bottom are always 0. Both numbers are rounded first, so the culture-dependent
        ' ToString never emits a decimal separator.
        Return Math.Round(Meritko * o.Sender_Left).ToString & "," & Math.Round(Meritko * o.Sender_Top).ToString & ",0,0"
    End Function

    Public Function ConvertBack(value As Object, targetType As System.Type, parameter As Object, culture As System.Globalization.CultureInfo) As Object Implements System.Windows.Data.IValueConverter.ConvertBack
        Return Nothing
    End Function
End Class


Public Class KonverzeDoSouradnicCanvas
    Implements IValueConverter

    Private Meritko As Double

    ''' <summary>
    ''' The factor comes from the binding's ConverterParameter. A string parameter from XAML is
    ''' converted to Double by VB late conversion using the current culture.
    ''' </summary>
    Public Function Convert(value As Object, targetType As System.Type, parameter As Object, culture As System.Globalization.CultureInfo) As Object Implements System.Windows.Data.IValueConverter.Convert
        Dim value_pom As Double
        Dim mj_Param As Double
        value_pom = value
        mj_Param = parameter
        Return Math.Round(mj_Param * value_pom).ToString

    End Function


    ''' <summary>
    ''' This is the inverse of Convert, dividing by the same parameter. A round trip returns the
    ''' original value to within one rounding step.
    ''' </summary>
    Public Function ConvertBack(value As Object, targetType As System.Type, parameter As Object, culture As System.Globalization.CultureInfo) As Object Implements System.Windows.Data.IValueConverter.ConvertBack
        Dim value_pom As Double
        Dim mj_Param As Double
        value_pom = value
        mj_Param = parameter
        Return Math.Round(value_pom / mj_Param).ToString
    End Function
End Class


Public Class KonverzePalcuDoNahledu
    Implements IValueConverter

    ''' <summary>
    ''' Both directions share this fixed divisor. Example: 570 converts to 200, and 200 converts
    ''' back to 570.
    ''' </summary>
    Private Pomer As Double = 2.85

    Public Function Convert(value As Object, targetType As System.Type, parameter As Object, culture As System.Globalization.CultureInfo) As Object Implements System.Windows.Data.IValueConverter.Convert
        Dim Hodnota As Integer
        ' The value is converted to Integer before dividing, so a fractional input is rounded
        ' first.
        Hodnota = value
        Return CInt(Math.Round(Hodnota / Pomer))
    End Function

    Public Function ConvertBack(value As Object, targetType As System.Type, parameter As Object, culture As System.Globalization.CultureInfo) As Object Implements System.Windows.Data.IValueConverter.ConvertBack
        ' Unlike Convert, the result is not rounded and comes back as a Double.
        Return value * Pomer

    End Function
End Class
End Namespace
