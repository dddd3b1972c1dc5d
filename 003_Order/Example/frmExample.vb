' The example's window: the state of the trial and a button for each dialog of Order.
Public Class frmExample
    Inherits Form

    Private lblState As New Label
    Private WithEvents btnAbout As New Button
    Private WithEvents btnOrder As New Button
    Private WithEvents btnMessage As New Button
    Private WithEvents btnAdvert As New Button

    Public Sub New()
        ' The title reads the shared oApplication, so this form must be created only after
        ' Program.Main has assigned it; otherwise this line throws a null reference.
        Text = "Order example - " & oApplication.AplikaceName & " " & oApplication.Verze
        ClientSize = New Size(360, 170)
        FormBorderStyle = FormBorderStyle.FixedSingle
        MaximizeBox = False
        StartPosition = FormStartPosition.CenterScreen

        ' Fixed pixel layout inside the 360-wide client area: two 165-wide columns, 12 from the
        ' left and 183 from the left, so 12 + 165 + 6 = 183 and 183 + 165 = 348 leave a 12-pixel
        ' margin on each side.
        lblState.SetBounds(12, 12, 336, 40)
        btnAbout.SetBounds(12, 64, 165, 36)
        btnOrder.SetBounds(183, 64, 165, 36)
        btnMessage.SetBounds(12, 110, 165, 36)
        btnAdvert.SetBounds(183, 110, 165, 36)
        btnAbout.Text = "About the program..."
        btnOrder.Text = "Order..."
        btnMessage.Text = "Message to the author..."
        btnAdvert.Text = "Advert..."
        Controls.AddRange(New Control() {lblState, btnAbout, btnOrder, btnMessage, btnAdvert})
        ShowState()
    End Sub

    ''' <summary>
    ''' Registered copies show the trimmed company name; otherwise the label shows the expiry date
    ''' in short format and the ZobrazeniReklamy value.
    ''' </summary>
    Private Sub ShowState()
        If oApplication.Registered Then
            lblState.Text = "Registered to " & oApplication.RegisteredCompany.Trim
        Else
            lblState.Text = "Unregistered trial, expires " & oApplication.RegisterExpiration.ToShortDateString &
                            " (advert days: " & oApplication.ZobrazeniReklamy & ")"
        End If
    End Sub

    Private Sub btnAbout_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAbout.Click
        Dim frm As New Order.frmOProgramu
        ' Each dialog gets the same module-level oApplication instance before the blocking
        ' ShowDialog call.
        frm.oApplication = oApplication
        frm.ShowDialog()
        ' Refreshing here shows any registration change the about dialog made to oApplication; the
        ' message and advert handlers skip this refresh.
        ShowState()
    End Sub

    Private Sub btnOrder_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOrder.Click
        Dim frm As New Order.frmObjednavka
        frm.oApplication = oApplication
        frm.ShowDialog()
        ShowState()
    End Sub

    Private Sub btnMessage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMessage.Click
        Dim frm As New Order.frmMessage
        frm.oApplication = oApplication
        frm.ShowDialog()
    End Sub

    Private Sub btnAdvert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAdvert.Click
        Dim frm As New Order.frmReklama
        frm.oApplication = oApplication
        frm.ShowDialog()
    End Sub

End Class
