''' <summary>
''' Shows a new-version notice. The caller sets the public fields before the form loads, the load
''' handler fills both boxes by appending each version to ProgramName, and the download button
''' passes Link to OpenUrl.
''' </summary>
Public Class frmNovaVerze

#Region "PUBLIC"
    Public ProgramName As String
    Public AktualniVerze As String
    Public NovaVerze As String
    Public Link As String
#End Region

    Private Sub btnDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDownload.Click
        OpenUrl(Link)
    End Sub

    Private Sub frmNovaVerze_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtProgram.Text = ProgramName + AktualniVerze
        txtUpdate.Text = ProgramName + NovaVerze
    End Sub
End Class
