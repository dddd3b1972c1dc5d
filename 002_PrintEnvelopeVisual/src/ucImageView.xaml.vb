''' <summary>
''' Code-behind that only loads the XAML-defined layout and adds no behaviour.
''' </summary>
Public Class ucImageView
    Sub New()
        InitializeComponent()
    End Sub
End Class
