' Sender-address editor that exposes its text and font to the host as the AdresaText and
' FontAdresy dependency properties. Every change in the AddressSender text box is copied to
' AdresaText. btnFont_Click starts the font dialog from the current font and replaces FontAdresy
' only when the dialog returns OK.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Diagnostics.CodeAnalysis

Public Class UCSenderEdit
    Inherits UserControl

    ''' <summary>
    ''' Holds a System.Drawing (GDI+) font rather than a WPF font. It is null until the host or the
    ''' dialog sets it.
    ''' </summary>
    Public Shared ReadOnly FontAdresyProperty As DependencyProperty = DependencyProperty.Register("FontAdresy", GetType(System.Drawing.Font), GetType(UCSenderEdit))
    Public Property FontAdresy() As System.Drawing.Font
        Get
            Return GetValue(FontAdresyProperty)
        End Get
        Set(ByVal value As System.Drawing.Font)
            SetValue(FontAdresyProperty, value)
        End Set
    End Property

    Public Shared ReadOnly AdresaTextProperty As DependencyProperty = DependencyProperty.Register("AdresaText", GetType(String), GetType(UCSenderEdit))
    Public Property AdresaText() As String
        Get
            Return GetValue(AdresaTextProperty)
        End Get
        Set(ByVal value As String)
            SetValue(AdresaTextProperty, value)
        End Set
    End Property

    Sub New()
        InitializeComponent()
    End Sub

    Private Sub btnFont_Click(sender As Object, e As RoutedEventArgs) Handles btnFont.Click

        Dim oFontDialog As New FontDialog()
        oFontDialog.Font = FontAdresy
        If oFontDialog.ShowDialog() = Forms.DialogResult.OK Then
            FontAdresy = oFontDialog.Font
        End If
    End Sub

    Private Sub AddressSender_TextChanged(sender As Object, e As TextChangedEventArgs) Handles AddressSender.TextChanged
        AdresaText = AddressSender.Text
    End Sub
End Class
