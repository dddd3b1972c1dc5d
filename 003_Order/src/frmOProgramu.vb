Imports Microsoft.Win32
Public Class frmOProgramu

    ''' <summary>
    ''' Must be set by the caller before the form loads, because Load and every handler dereference
    ''' it.
    ''' </summary>
    Public oApplication As clsApplication

    Private Sub frmOProgramu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtVersion.Text = oApplication.Verze
        ' Environment.Version reports the version of the running common language runtime.
        txtFramework.Text = Environment.Version.ToString
        ReloadInfo()
    End Sub

    Private Sub btnRegistFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegistFile.Click
        ' The display is refreshed only when Register returns True.
        If oApplication.Register Then ReloadInfo()
    End Sub

    ''' <summary>
    ''' Switches the licence text, edition suffix and Unreg button between registered and
    ''' unregistered states; called on load and after each registration change.
    ''' </summary>
    Public Sub ReloadInfo()

        If oApplication.Registered Then
            txtOLicenci.Text = My.Resources.texty.about_licence_full & oApplication.RegisteredCompany
            txtProgramName.Text = oApplication.AplikaceName & " - Profi version"
            btnUnreg.Enabled = True
        Else
            txtOLicenci.Text = My.Resources.texty.about_licence_lite
            txtProgramName.Text = oApplication.AplikaceName & " - Lite version"
            btnUnreg.Enabled = False
        End If

    End Sub

    Private Sub btnObjednat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnObjednat.Click
        Dim objednavka As New frmObjednavka
        ' The order dialog shares this form's application object.
        objednavka.oApplication = oApplication
        objednavka.ShowDialog()
    End Sub

    Private Sub btnUnreg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnreg.Click
        If oApplication.Registered Then
            ' Opens HKEY_CURRENT_USER\Software as writable so the application's subtree can be
            ' deleted.
            Dim _r As RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software", True)
            _r.DeleteSubKeyTree(oApplication.AplikaceRegName)
            ' Runs before ReloadInfo, which reads Registered to rebuild the display.
            oApplication.CheckRegistering()
            Me.ReloadInfo()
        End If
    End Sub
End Class
