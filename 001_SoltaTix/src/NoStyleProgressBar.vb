''' <summary>
''' Creates the progress bar's native window with visual styles switched off for the application,
''' then puts back the previous style state, so this bar is drawn unthemed.
''' </summary>
Public Class NoStyleProgressBar
    Inherits ProgressBar

    Protected Overrides Sub CreateHandle()
        If Application.RenderWithVisualStyles Then
            Dim oldState As System.Windows.Forms.VisualStyles.VisualStyleState =
                Application.VisualStyleState
            Application.VisualStyleState = System.Windows.Forms.VisualStyles.VisualStyleState.NoneEnabled
            MyBase.CreateHandle()
            Application.VisualStyleState = oldState
        Else
            MyBase.CreateHandle()
        End If
    End Sub
End Class
