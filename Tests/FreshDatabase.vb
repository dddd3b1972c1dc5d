Imports System.Globalization
Imports System.IO
Imports System.Threading
Imports FirebirdSql.Data.FirebirdClient
Imports Microsoft.Win32
Imports PrintEnvelopeVisual

' A fresh copy of the built ENVELOPE.FDB in a temporary working folder, where the program's start (mdlGlobal.Init)
' opens it; the working folder, the culture and the registry are put back after each test.
Public MustInherit Class FreshDatabase
    Implements IDisposable

    ''' <summary>
    ''' Captured when the instance is built, before the constructor changes anything, so Dispose can
    ''' put back the working folder and both cultures.
    ''' </summary>
    Private ReadOnly savedDirectory As String = Environment.CurrentDirectory
    Private ReadOnly savedCulture As CultureInfo = Thread.CurrentThread.CurrentCulture
    Private ReadOnly savedUICulture As CultureInfo = Thread.CurrentThread.CurrentUICulture
    ''' <summary>
    ''' Each instance gets its own GUID-named folder, so every test works on its own copy of the
    ''' database.
    ''' </summary>
    Protected ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "PrintEnvelope" & Guid.NewGuid.ToString("N"))

    Protected Sub New()
        Directory.CreateDirectory(folder)
        ' The file is copied from the test output folder; File.Copy throws if ENVELOPE.FDB is not
        ' there, and the test fails before it runs.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ENVELOPE.FDB"), Path.Combine(folder, "ENVELOPE.FDB"))
        Environment.CurrentDirectory = folder
        ' Makes sure HKCU\SOFTWARE exists before the program writes its own key under it.
        Registry.CurrentUser.CreateSubKey("SOFTWARE").Close()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
    End Sub

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        ' The connection is closed before the folder, and the database file in it, is deleted at
        ' the end.
        mdlGlobal.oFbConnection.Close()
        ' False: a key that was never written is not an error.
        Registry.CurrentUser.DeleteSubKeyTree("Software\" & mdlGlobal.oApplication.AplikaceRegName, False)
        Environment.CurrentDirectory = savedDirectory
        Thread.CurrentThread.CurrentCulture = savedCulture
        Thread.CurrentThread.CurrentUICulture = savedUICulture
        Directory.Delete(folder, True)
    End Sub

    ''' <summary>
    ''' Returns the first column of the first row with surrounding spaces trimmed; CStr throws on a
    ''' DBNull result, so use it for queries that return a value.
    ''' </summary>
    Protected Shared Function Scalar(ByVal sql As String) As String
        Using cmd As New FbCommand(sql, mdlGlobal.oFbConnection)
            Return Trim(CStr(cmd.ExecuteScalar()))
        End Using
    End Function

End Class
