Imports System.Threading
Imports PrintEnvelopeVisual

' The program's start (mdlGlobal.Init) on a fresh copy of the built ENVELOPE.FDB.
Public Class StartTests
    Inherits FreshDatabase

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

    <Fact>
    Public Sub SettingDialogOkWritesTheSettingRowThatLoadReadsBack()
        mdlGlobal.Init()

        Using frm As New frmSetting
            frm.Show()
            System.Windows.Forms.Application.DoEvents()
            ' The dialog shows what the first start stored: en-US in inches, country printing off.
            Assert.True(frm.rb_lang_en.Checked)
            Assert.True(frm.rb_inch.Checked)
            Assert.False(frm.chkDefaultPrintCountry.Checked)

            frm.rb_lang_sk.Checked = True
            frm.rb_mm.Checked = True
            frm.chkDefaultPrintCountry.Focus()
            frm.chkDefaultPrintCountry.Checked = True
            frm.btnOK.Focus()
            frm.btnOK.PerformClick()
        End Using

        Assert.Equal(mdlGlobal.SystemUnits.MM, mdlGlobal.UserUnit)
        Assert.Equal("sk-SK", Thread.CurrentThread.CurrentCulture.Name)
        Dim stored As New C_ApplicationSetting
        stored.Load()
        Assert.Equal("sk-SK", stored.lang)
        Assert.Equal("mm", stored.unit)
        Assert.True(stored.Default_print_country)
    End Sub

    ' Every country row of the built database prints through C_Address.Text with all its groups resolved, and the
    ' seeded American sample comes out in that country's order.
    <Fact>
    Public Sub CountryFormatsPrintTheSeededAndFilledAddresses()
        mdlGlobal.Init()

        Dim sample = New C_AddressEng().GetAddressAll().First(Function(a) a.SURNAME = "Brown")
        Assert.Equal(String.Join(vbCrLf, "Dear Sir", "John  Brown", "Sample Company", "3264a  Elizabeth", "Fresno  CA  93650", "UNITED STATES OF AMERICA"), sample.Text)

        Dim states = New C_StateEng().GetStateAll()
        Assert.Equal(111, states.Count)
        For Each country As C_state In states
            Dim filled As New C_Address
            For Each key As String In filled.PolePrvku
                filled(key) = "x" & key.ToLower
            Next
            filled.State = country
            Dim text = filled.Text
            Assert.False(text.IndexOfAny("<>[]".ToCharArray) >= 0, country.ID_STATE & ": " & text)
            Assert.Contains("xlocality", text)
            Assert.EndsWith(country.COUNTRY_NAME.ToUpper, text)
        Next
    End Sub

    <Fact>
    Public Sub UnitSavedInTheSettingsHoldsAfterARestart()
        mdlGlobal.Init()
        ' OK on the dialog as it opens: inches, and English, which it stores as "en".
        Using frm As New frmSetting
            frm.Show()
            System.Windows.Forms.Application.DoEvents()
            frm.btnOK.PerformClick()
        End Using

        mdlGlobal.oFbConnection.Close()
        mdlGlobal.Init()
        Assert.Equal("en", Thread.CurrentThread.CurrentCulture.Name)
        Assert.Equal(mdlGlobal.SystemUnits.Inch, mdlGlobal.UserUnit)
    End Sub

End Class
