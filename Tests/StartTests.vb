Imports System.Globalization
Imports System.IO
Imports System.Threading
Imports FirebirdSql.Data.FirebirdClient
Imports Microsoft.Win32
Imports PrintEnvelopeVisual

' The program's start (mdlGlobal.Init) on a fresh copy of the built ENVELOPE.FDB in a temporary working folder.
' Init works on shared state (the working folder, mdlGlobal's connection and settings, the thread culture), so the
' tests that open the database share one collection and never run side by side.
<Collection("Database")>
Public Class StartTests
    Implements IDisposable

    Private ReadOnly savedDirectory As String = Environment.CurrentDirectory
    Private ReadOnly savedCulture As CultureInfo = Thread.CurrentThread.CurrentCulture
    Private ReadOnly savedUICulture As CultureInfo = Thread.CurrentThread.CurrentUICulture
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "PrintEnvelopeStart" & Guid.NewGuid.ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(folder)
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ENVELOPE.FDB"), Path.Combine(folder, "ENVELOPE.FDB"))
        Environment.CurrentDirectory = folder
        Registry.CurrentUser.CreateSubKey("SOFTWARE").Close()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mdlGlobal.oFbConnection.Close()
        Environment.CurrentDirectory = savedDirectory
        Thread.CurrentThread.CurrentCulture = savedCulture
        Thread.CurrentThread.CurrentUICulture = savedUICulture
        Directory.Delete(folder, True)
    End Sub

    Private Shared Function Scalar(ByVal sql As String) As String
        Using cmd As New FbCommand(sql, mdlGlobal.oFbConnection)
            Return Trim(CStr(cmd.ExecuteScalar()))
        End Using
    End Function

    <Fact>
    Public Sub FirstStartSeedsTheDatabaseAndSecondStartDoesNot()
        mdlGlobal.Init()

        Assert.Equal("Customers,Friends,Office", Scalar("select list(trim(""GroupName""), ',') from (select ""GroupName"" from ""AddressGroup"" order by 1)"))
        Assert.Equal("Brown,Novák", Scalar("select list(trim(SURNAME), ',') from (select SURNAME from ""Address"" where GROUP_ID = '0003' order by 1)"))
        Assert.Equal("ostra", Scalar("select STATUS from VERSION"))
        Assert.Equal("4.0.1.0", Scalar("select APPVERSION from VERSION"))
        Assert.Equal("en-US|inch|0", Scalar("select trim(LANG) || '|' || trim(UNIT) || '|' || DEFAULT_PRINT_COUNTRY from SETTING"))
        Assert.Equal("en-US", mdlGlobal.oApplicationSettings.lang)
        Assert.Equal(mdlGlobal.SystemUnits.Inch, mdlGlobal.UserUnit)
        Assert.False(mdlGlobal.oApplication.Registered)

        ' The program ends and starts again on the same database.
        mdlGlobal.oFbConnection.Close()
        mdlGlobal.Init()

        Assert.Equal("3", Scalar("select count(*) from ""AddressGroup"""))
        Assert.Equal("2", Scalar("select count(*) from ""Address"""))
        Assert.Equal("1", Scalar("select count(*) from SETTING"))
    End Sub

End Class
