' OrderExample - a small example of the Order library. It sets up clsApplication as PrintEnvelopeVisual's
' mdlGlobal.Init does (names, CheckRegistering, CheckUpdate) and opens the about, order, message and
' advert dialogs. The vendor's server is the stand-in in stubs/VendorServer (see README).
Imports Microsoft.Win32

Module Program

    Public oApplication As Order.clsApplication

    <STAThread>
    Sub Main()
        Application.EnableVisualStyles()

        ' Windows always has HKCU\SOFTWARE, which CheckRegistering opens; a fresh Mono registry has not.
        Registry.CurrentUser.CreateSubKey("SOFTWARE").Close()

        oApplication = New Order.clsApplication
        oApplication.AplikaceRegName = "OrderExample" & Assembly.GetExecutingAssembly().GetName().Version.Major.ToString
        oApplication.AplikaceName = Assembly.GetExecutingAssembly().GetName().Name
        oApplication.Verze = Assembly.GetExecutingAssembly().GetName().Version.ToString

        oApplication.CheckRegistering()
        oApplication.CheckUpdate()

        Application.Run(New frmExample)
    End Sub

End Module
