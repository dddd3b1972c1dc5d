Imports Microsoft.Win32
Imports System.Globalization
Imports System.Threading

' The tests share the process's forms, registry, web proxy and working folder: one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Checks clsApplication's trial registration, advert day count and order address, with no windows
''' shown.
''' </summary>
Public Class OrderTests

    ' The application as PrintEnvelopeVisual's mdlGlobal.Init sets it up, under a name no earlier run has used.
    Private Shared Function NewApplication() As Order.clsApplication
        Dim app As New Order.clsApplication
        app.AplikaceRegName = "PrintEnvelopesVisualTest" & Guid.NewGuid.ToString("N")
        app.AplikaceName = "PrintEnvelopeVisual"
        app.Verze = "4.0.1.0"
        ' HKCU\SOFTWARE must exist for CheckRegistering to write the trial's key.
        Registry.CurrentUser.CreateSubKey("SOFTWARE").Close()
        Return app
    End Function

    <Fact>
    Public Sub FreshRegistryGivesUnregisteredTrialForAMonth()
        Dim app = NewApplication()
        Try
            app.CheckRegistering()
            Assert.False(app.Registered)
            Assert.False(app.PokusHack)
            ' Expiry is the date one month from today, with no time of day.
            Assert.Equal(DateAdd("m", 1, Now).Date, app.RegisterExpiration)
            Assert.Equal("Unregistered", app.RegisteredCompany.Trim)
            ' Before expiry the count is negative, the days left: between -28 and -31, depending
            ' on the month's length.
            Assert.InRange(app.ZobrazeniReklamy, -31, -28)

            ' A second start reads the code written by the first.
            Dim again As New Order.clsApplication With {.AplikaceRegName = app.AplikaceRegName}
            ' A new instance with the same registry name reads the stored code back rather than
            ' starting a new trial.
            again.CheckRegistering()
            Assert.Equal(app.RegisterExpiration, again.RegisterExpiration)
            Assert.False(again.Registered)
        Finally
            Registry.CurrentUser.DeleteSubKeyTree("Software\" & app.AplikaceRegName, False)
        End Try
    End Sub

    <Fact>
    Public Sub ExpiredTrialCountsDaysPastExpiryAndRegisteredCountsNone()
        Dim app As New Order.clsApplication With {.RegisterExpiration = Now.AddDays(-65)}
        ' 65 days past expiry counts 65; once registered, it counts 0.
        Assert.Equal(65, app.ZobrazeniReklamy)
        app.Registered = True
        Assert.Equal(0, app.ZobrazeniReklamy)
    End Sub

    <Fact>
    Public Sub WebOrderUrlFollowsProgramAndCulture()
        Dim saved = Thread.CurrentThread.CurrentCulture
        Try
            Dim app As New Order.clsApplication With {.AplikaceName = "TiskObalek"}
            Thread.CurrentThread.CurrentCulture = New CultureInfo("cs-CZ")
            ' Under cs-CZ the address asks for the Czech language and adds CZK; en-US asks for
            ' English and adds no currency; PrintEnvelopeVisual drops mySelect=1.
            Assert.Equal("http://www.lanvitix.cz/modules.php?name=Prodej&mySelect=1&newlang=czech&currency=CZK", app.GetURLObjednawkaWEB)
            Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
            Assert.Equal("http://www.lanvitix.cz/modules.php?name=Prodej&mySelect=1&newlang=english", app.GetURLObjednawkaWEB)
            app.AplikaceName = "PrintEnvelopeVisual"
            Assert.Equal("http://www.lanvitix.cz/modules.php?name=Prodej&newlang=english", app.GetURLObjednawkaWEB)
        Finally
            ' Restored in Finally, so a failed assertion does not leave cs-CZ on the thread.
            Thread.CurrentThread.CurrentCulture = saved
        End Try
    End Sub

End Class
