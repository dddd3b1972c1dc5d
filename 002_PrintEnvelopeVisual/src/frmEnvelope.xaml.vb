''' <summary>
''' Edits a new envelope template's name and size; OK closes with DialogResult True.
''' </summary>
Public Class frmEnvelope

    Private mvarObalka As C_Envelope
    Public Property Obalka As C_Envelope
        Get
            Return mvarObalka
        End Get
        Set(value As C_Envelope)
            mvarObalka = value
            DataContext = value
        End Set
    End Property

    Public Sub New()
        InitializeComponent()
        If UserUnit = SystemUnits.MM Then
            ucWidth.SelectedUnit = SoltaTixWPF.ucLenghtWPF.Units.Milimeters
            ucHeight.SelectedUnit = SoltaTixWPF.ucLenghtWPF.Units.Milimeters
        End If
    End Sub

    Private Sub btnOK_Click(sender As Object, e As System.Windows.RoutedEventArgs) Handles btnOK.Click
        DialogResult = True
    End Sub
End Class
