' Start window that opens the envelope, label, message and settings dialogs modally and launches a
' tutorial video chosen by culture. Before the envelope or label dialog, a ZobrazeniReklamy()
' result above 30 first shows frmReklama modally with the shared oApplication.
Imports System.ComponentModel
Imports System.Windows

Partial Public Class frmStart

#Region "ButtonClick"

	Private Sub btnEnvelopes_Click(sender As Object, e As EventArgs) Handles btnEnvelopes.Click
		Dim oForm As New frmObalky
		' Logo printing is unchecked and disabled before the form is shown, so an unregistered
		' user cannot turn it on.
		If Not oApplication.Registered Then
			oForm.chkPrintLogo.IsEnabled = False
			oForm.chkPrintLogo.IsChecked = False
			oForm.Title = oForm.Title & " - Lite Version"
		End If
		' Strictly greater: 31 shows frmReklama, 30 does not, and the envelope form opens only
		' after it closes.
		If oApplication.ZobrazeniReklamy() > 30 Then
			Dim oFormR As New Order.frmReklama
			oFormR.oApplication = oApplication
			oFormR.ShowDialog()
		End If

		oForm.ShowDialog()
	End Sub

	Private Sub btnLabels_Click(sender As Object, e As EventArgs) Handles btnLabels.Click
		Dim oForm As New frmLabels
		If oApplication.ZobrazeniReklamy() > 30 Then
			Dim oFormR As New Order.frmReklama
			oFormR.oApplication = oApplication
			oFormR.ShowDialog()
		End If

		oForm.ShowDialog()
	End Sub
#End Region


#Region " ''' constructor/destructor "

	Public Sub New()
		If System.Threading.Thread.CurrentThread.CurrentCulture.Name.Substring(0, 2) = "cs" Then
		End If

		' Init runs before InitializeComponent, so XAML controls do not exist yet.
		Init()

		' This call is required by the designer.
		InitializeComponent()
	End Sub

#End Region

	Private Sub btnMessage_Click(sender As Object, e As EventArgs) Handles btnMessage.Click
		Dim oFormM As New Order.frmMessage
		oFormM.oApplication = oApplication

		oFormM.ShowDialog()
	End Sub

	Private Sub btnTutorial_Click(sender As Object, e As RoutedEventArgs) Handles btnTutorial.Click
		' Exact match, so any other culture gets the second video.
		If (System.Threading.Thread.CurrentThread.CurrentCulture.Name = "cs-CZ") Then
			OpenUrl("https://www.youtube.com/watch?v=mAQVMyTjGdU")
		Else
			OpenUrl("https://www.youtube.com/watch?v=DWYdFbyXgiw")
		End If
	End Sub

	''' <summary>
	''' Returns True when Process.Start does not throw; only a Win32Exception with this error code
	''' is caught and reported; any other exception propagates.
	''' </summary>
	Function OpenUrl(ByVal url As String) As Boolean
		Try
			Process.Start(url)
			Return True
		Catch ex As Win32Exception When ex.ErrorCode = -2147467259
			MsgBox(String.Format(My.Application.Culture, My.Resources.texty.nedostupny_soubor_url, url), , My.Application.Info.ProductName)
			Return False
		End Try
	End Function

	Private Sub btnSetting_Click(sender As Object, e As RoutedEventArgs) Handles btnSetting.Click

		Dim oForm As New frmSetting
		oForm.ShowDialog()


	End Sub
End Class
