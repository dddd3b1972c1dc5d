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

    ' Statements on the database between two starts, in an attachment of their own.
    Private Shared Sub Execute(ByVal ParamArray sqls() As String)
        mdlGlobal.oFbConnection.Close()
        mdlGlobal.oFbConnection.Open()
        For Each statement In sqls
            Using cmd As New FirebirdSql.Data.FirebirdClient.FbCommand(statement, mdlGlobal.oFbConnection)
                cmd.ExecuteNonQuery()
            End Using
        Next
        mdlGlobal.oFbConnection.Close()
    End Sub

    ' A database from before 3.1.0.3: no VERSION table, no countries and no settings, addresses with a PSC column and
    ' group IDs without leading zeros. One start walks every step to 4.0.1.0 and the address stays in its group.
    <Fact>
    Public Sub DatabaseWithoutVersionTableIsUpgradedToTheLastVersion()
        mdlGlobal.Init()
        Execute("drop table VERSION", "drop table STATES", "drop table SETTING", "drop table ""Address""",
                "create table ""Address"" (ID Integer NOT NULL, GROUP_ID Char(20) NOT NULL, TITUL_ZA Char(1), COMPANY Char(40), SALUTATION Char(20), NAME Char(20), SURNAME Char(20), HOUSE_NUMBER Char(15), STREET_NAME Char(50), LOCALITY Char(50), PSC Char(6))",
                "insert into ""Address"" (ID, GROUP_ID, NAME, SURNAME, LOCALITY, PSC) values (1, '3', 'John', 'Brown', 'Fresno', '93650')",
                "update ""AddressGroup"" set GROUP_ID = trim(leading '0' from GROUP_ID)")

        Using boxes As New OrderDialogsTests.ModalAnswer
            mdlGlobal.Init()
            ' Firebird 3 refuses the rebuild's change of the character set; every other statement goes through.
            Assert.Equal("Update RDB$DATABASE", Assert.Single(boxes.Boxes).Substring(0, 19))
        End Using

        Assert.Equal("4.0.1.0", Scalar("select APPVERSION from VERSION"))
        Assert.Equal("111", Scalar("select count(*) from STATES"))
        Assert.Equal("en-US|inch|0", Scalar("select trim(LANG) || '|' || trim(UNIT) || '|' || DEFAULT_PRINT_COUNTRY from SETTING"))
        Dim customers = New C_AddressGroupEng().GetAddressGroupAll().Cast(Of C_AddressGroup).Single(Function(g) g.GroupName = "Customers")
        Assert.Equal("0003", customers.AddressGroup_ID)
        Dim brown = Assert.Single(customers.SeznamAdres)
        Assert.Equal("Brown|93650", brown.SURNAME & "|" & brown.POSTAL_CODE)
    End Sub

    ' The 4.0.0.4 step copies every table, drops and recreates it, and writes the rows back.
    <Fact>
    Public Sub Utf8RebuildKeepsEveryAddressField()
        mdlGlobal.Init()
        Execute("update ""Address"" set STREET_TYPE = 'Avenue', TITUL_ZA = 'x' where SURNAME = 'Brown'", "update VERSION set APPVERSION = '4.0.0.4'")

        Using boxes As New OrderDialogsTests.ModalAnswer
            mdlGlobal.Init()
            Assert.Equal("Update RDB$DATABASE", Assert.Single(boxes.Boxes).Substring(0, 19))
        End Using

        Assert.Equal("4.0.1.0|ostra", Scalar("select trim(APPVERSION) || '|' || STATUS from VERSION"))
        Assert.Equal("2|3|1", Scalar("select (select count(*) from ""Address"") || '|' || (select count(*) from ""AddressGroup"") || '|' || (select count(*) from SETTING) from RDB$DATABASE"))
        Dim brown = New C_AddressEng().GetAddressAll().Single(Function(a) a.SURNAME = "Brown")
        Assert.Equal("Avenue", brown.STREET_TYPE)
        Assert.Equal("x", Scalar("select TITUL_ZA from ""Address"" where SURNAME = 'Brown'"))
    End Sub

End Class
