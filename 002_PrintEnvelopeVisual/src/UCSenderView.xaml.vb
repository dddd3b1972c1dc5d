Imports System.Windows

Public Class ucSenderView
    Inherits System.Windows.Controls.UserControl


    ''' <summary>
    ''' Registered without metadata, so the default is null and there is no change callback.
    ''' </summary>
    Public Shared ReadOnly AdresaTextProperty As DependencyProperty = DependencyProperty.Register("AdresaText", GetType(String), GetType(ucSenderView))
    Public Property AdresaText As String
        Get
            Return CStr(Me.GetValue(ucSenderView.AdresaTextProperty))
        End Get
        Set(value As String)
            ' Bindings call SetValue directly and bypass this setter, so code added here won't
            ' run.
            Me.SetValue(ucSenderView.AdresaTextProperty, value)
        End Set
    End Property

    Public Sub New()

        ' This call is required by the designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

End Class
