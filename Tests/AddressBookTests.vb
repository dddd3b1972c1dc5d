Imports System.IO
Imports System.Reflection
Imports System.Text
Imports PrintEnvelopeVisual

' The address book (addreesEdit and its dialogs) on a fresh copy of the built ENVELOPE.FDB in a temporary working
' folder, after the program's start (mdlGlobal.Init) has seeded it: groups Office 0001, Friends 0002 and Customers 0003,
' which holds Brown (USA) and Novák (CZE). The dialogs are shown modeless and driven through their handlers; what
' addreesEdit does after a dialog's OK follows it here step by step.
Public Class AddressBookTests
    Inherits FreshDatabase

    Private ReadOnly hosts As New List(Of Form)

    Public Sub New()
        mdlGlobal.Init()
    End Sub

    Public Overrides Sub Dispose()
        For Each host As Form In hosts
            host.Dispose()
        Next
        MyBase.Dispose()
    End Sub

    ' The address book control as frmObalky and frmAddressMove hold it, shown so that it loads its tree.
    Private Function ShowBook() As addreesEdit
        Dim host As New Form With {.ClientSize = New Size(270, 560)}
        Dim book As New addreesEdit
        host.Controls.Add(book)
        host.Show()
        System.Windows.Forms.Application.DoEvents()
        hosts.Add(host)
        Return book
    End Function

    Private Shared Function CallPrivate(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, args)
    End Function

    ' frmImport's drop of a grid column header (the column index) on an address field.
    Private Shared Sub DropColumn(ByVal frm As frmImport, ByVal field As TextBox, ByVal column As Integer)
        CallPrivate(frm, "txtField_DragDrop", field, New DragEventArgs(New DataObject(column), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
    End Sub

    <Fact>
    Public Sub GroupsAreAddedRenamedAndDeleted()
        ' btnAddGroup_Click: a new group named in frmAddressGroup joins the loaded list and is saved.
        Dim groups = New C_AddressGroupEng().GetAddressGroupAll()
        Dim group As New C_AddressGroup With {.IsNew = True}
        Using dlg As New frmAddressGroup With {.oAddressGroup = group, .ModeForm = frmAddressGroup.mode.Add}
            dlg.Show()
            dlg.txtGroupName.Text = "Suppliers"
            dlg.btnOK.PerformClick()
        End Using
        groups.Add(group)
        group.Parent = groups
        group.Update()
        Assert.Equal("0004", Scalar("select GROUP_ID from ""AddressGroup"" where ""GroupName"" = 'Suppliers'"))

        ' btnRenameGroup_Click on the group as the book loads it: the dialog shows the name, OK saves the new one.
        Dim book = ShowBook()
        book.TreeView1.SelectedNode = book.TreeView1.Nodes("0004")
        Dim loaded = book.SelectedFolder
        Using dlg As New frmAddressGroup With {.oAddressGroup = loaded, .ModeForm = frmAddressGroup.mode.Edit}
            dlg.Show()
            Assert.Equal("Suppliers", dlg.txtGroupName.Text)
            dlg.txtGroupName.Text = "Vendors"
            dlg.btnOK.PerformClick()
        End Using
        loaded.IsEdit = True
        loaded.Update()
        Assert.Equal("Vendors", Scalar("select ""GroupName"" from ""AddressGroup"" where GROUP_ID = '0004'"))

        ' An empty group goes without a question, from the tree and from the database.
        book.btnDeleteGroup.PerformClick()
        Assert.Null(book.TreeView1.Nodes("0004"))
        Assert.Equal("0", Scalar("select count(*) from ""AddressGroup"" where GROUP_ID = '0004'"))
    End Sub

    <Fact>
    Public Sub AddressIsAddedInTheDefaultCountryEditedAndDeleted()
        ' btnAddAddress_Click on Customers: a new address in the default country (en-US gives USA), filled in frmAddress.
        Dim customers = New C_AddressGroupEng().GetAddressGroupAll()(3)
        Dim item As New C_Address("")
        item.IsNew = True
        item.State = New C_StateEng().GetStateAll().VychoziZeme
        item.PRINT_COUNTRY = mdlGlobal.oApplicationSettings.Default_print_country
        Using dlg As New frmAddress With {.ModeForm = frmAddress.mode.Add, .oItem = item, .oSeznam = customers.SeznamAdres}
            dlg.Show()
            Assert.Equal("USA", dlg.StateSelection1.SelectState.ID_STATE)
            Assert.True(dlg.aiPROVINCE_ABBREVIATION.Visible)
            Assert.False(dlg.aiDEPENDENT_LOCALITY.Visible)
            dlg.aiNAME.TextField = "Jane"
            dlg.aiSURNAME.TextField = "Miller"
            dlg.aiHOUSE_NUMBER.TextField = "12"
            dlg.aiSTREET_NAME.TextField = "Main Street"
            dlg.aiLOCALITY.TextField = "Springfield"
            dlg.aiPROVINCE_ABBREVIATION.TextField = "IL"
            dlg.aiPOSTAL_CODE.TextField = "62701"
            dlg.btnOK.PerformClick()
        End Using
        customers.SeznamAdres.Add(item)
        item.ParentList = customers.SeznamAdres
        customers.SeznamAdres.UpdateItems()
        Assert.Equal("USA|Miller|0003", Scalar("select trim(ID_STATE) || '|' || trim(SURNAME) || '|' || trim(GROUP_ID) from ""Address"" where ID = " & item.Address_ID))
        ' The US format without salutation and company: their [ ] parts are dropped, the country is not printed.
        Assert.Equal("Jane  Miller" & vbCrLf & "12  Main Street" & vbCrLf & "Springfield  IL  62701" & vbCrLf, item.Text)

        ' btnEditAddress_Click on the address as the book loads it; picking another country in StateSelection lays the
        ' fields out by that country's format.
        Dim book = ShowBook()
        book.TreeView1.SelectedNode = book.TreeView1.Nodes("0003").Nodes(item.Address_ID)
        Dim loaded = book.SelectedAddress
        Assert.Equal("Miller Jane", book.TreeView1.SelectedNode.Text)
        Using dlg As New frmAddress With {.ModeForm = frmAddress.mode.Edit, .oItem = loaded}
            dlg.Show()
            Assert.Equal("Miller", dlg.aiSURNAME.TextField)
            Dim gbr = dlg.StateSelection1.DataSource("GBR")
            dlg.StateSelection1.ComboBox1.SelectedItem = gbr
            Assert.Same(gbr, dlg.StateSelection1.SelectState)
            Assert.False(dlg.aiPROVINCE_ABBREVIATION.Visible)
            Assert.True(dlg.aiDEPENDENT_LOCALITY.Visible)
            dlg.aiLOCALITY.TextField = "London"
            dlg.aiPOSTAL_CODE.TextField = "SW1A 1AA"
            dlg.btnOK.PerformClick()
        End Using
        loaded.IsEdit = True
        loaded.Update()
        Assert.Equal("GBR|London|SW1A 1AA", Scalar("select trim(ID_STATE) || '|' || trim(LOCALITY) || '|' || trim(POSTAL_CODE) from ""Address"" where ID = " & item.Address_ID))

        ' btnDeleteAddress_Click on the selected address.
        book.btnDeleteAddress.PerformClick()
        Assert.Null(book.TreeView1.Nodes("0003").Nodes(item.Address_ID))
        Assert.Equal("0", Scalar("select count(*) from ""Address"" where ID = " & item.Address_ID))
    End Sub

    <Fact>
    Public Sub AddressAddedToANewGroupIsInThatGroupAfterReload()
        Dim groups = New C_AddressGroupEng().GetAddressGroupAll()
        Dim group As New C_AddressGroup With {.IsNew = True, .GroupName = "Suppliers"}
        groups.Add(group)
        group.Parent = groups
        group.Update()
        Dim item As New C_Address("") With {.IsNew = True, .State = New C_StateEng().GetStateAll().VychoziZeme}
        item.SURNAME = "Miller"
        group.SeznamAdres.Add(item)
        item.ParentList = group.SeznamAdres
        group.SeznamAdres.UpdateItems()

        Dim reloaded = New C_AddressGroupEng().GetAddressGroupAll()(4)
        Assert.Equal("Miller", Assert.Single(reloaded.SeznamAdres).SURNAME)
    End Sub

    <Fact>
    Public Sub MoveDialogMovesAnAddressToAnotherGroup()
        Using frm As New frmAddressMove
            frm.Show()
            System.Windows.Forms.Application.DoEvents()
            Dim left = frm.AddreesEdit1.TreeView1
            Dim right = frm.AddreesEdit2.TreeView1
            Dim brownId = Scalar("select ID from ""Address"" where SURNAME = 'Brown'")
            left.SelectedNode = left.Nodes("0003").Nodes(brownId)
            ' Not into its own group, nor to the left side, where no group is chosen.
            right.SelectedNode = right.Nodes("0003")
            Assert.False(frm.btnLeftToRight.Enabled)
            Assert.False(frm.btnRigtToLeft.Enabled)
            right.SelectedNode = right.Nodes("0001")
            Assert.True(frm.btnLeftToRight.Enabled)

            frm.btnLeftToRight.PerformClick()

            Assert.Equal("0001", Scalar("select GROUP_ID from ""Address"" where ID = " & brownId))
            Assert.Null(left.Nodes("0003").Nodes(brownId))
            Assert.Equal("Sample Company... Brown", left.Nodes("0001").Nodes(brownId).Text)
            Assert.NotNull(right.Nodes("0001").Nodes(brownId))

            ' The group Brown left keeps its own: Novák moves out of it as well, and not into it.
            Dim novakId = Scalar("select ID from ""Address"" where SURNAME starting with 'Nov'")
            left.SelectedNode = left.Nodes("0003").Nodes(novakId)
            right.SelectedNode = right.Nodes("0003")
            Assert.False(frm.btnLeftToRight.Enabled)
            right.SelectedNode = right.Nodes("0001")
            frm.btnLeftToRight.PerformClick()
            Assert.Equal("0001", Scalar("select GROUP_ID from ""Address"" where ID = " & novakId))
            Assert.Equal(0, left.Nodes("0003").Nodes.Count)
        End Using
        Assert.Equal(2, New C_AddressGroupEng().GetAddressGroupAll()(1).SeznamAdres.Count)
    End Sub

    <Fact>
    Public Sub SearchFiltersAddressesOfAllGroupsAndSelectsOne()
        Using frm As New frmAddressSearch With {.oSeznamAddressGroup = New C_AddressGroupEng().GetAddressGroupAll()}
            frm.Show()
            System.Windows.Forms.Application.DoEvents()
            Assert.Equal(2, frm.DataGridView1.Rows.Count)
            ' Any case, in locality or street among other fields.
            frm.txtSearchField.Text = "FRESNO"
            Assert.Equal("Brown", Assert.Single(frm.DataGridView1.Rows.Cast(Of DataGridViewRow)).Cells("clmSurname").Value)
            frm.txtSearchField.Text = "lipo"
            frm.btnSelect.PerformClick()
            Assert.Equal("Novák", frm.SelectedAddress.SURNAME)
            ' Nothing found: Select gives no address.
            frm.txtSearchField.Text = "zzz"
            Assert.Equal(0, frm.DataGridView1.Rows.Count)
            frm.btnSelect.PerformClick()
            Assert.Null(frm.SelectedAddress)
            frm.txtSearchField.Text = ""
            Assert.Equal(2, frm.DataGridView1.Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub CsvFileIsImportedIntoAGroup()
        Dim csv = Path.Combine(folder, "people.csv")
        File.WriteAllText(csv, "Name;Surname;City" & vbCrLf & """Anna"";""Černá"";Brno" & vbCrLf & vbCrLf & "Petr;Dvořák;""Plzeň""" & vbCrLf, Encoding.GetEncoding("Windows-1250"))
        Dim friends = New C_AddressGroupEng().GetAddressGroupAll()(2)
        Using frm As New frmImport With {.FileName = csv, .GROUP = friends}
            frm.Show()
            ' Read as btnReadFile_Click does, in the chosen code page.
            frm.cbCodePage.SelectedIndex = 2
            frm.DataGridView1.DataSource = CallPrivate(frm, "BuildDataTable", csv, ";")
            Assert.Equal(3, frm.DataGridView1.Rows.Count)
            Assert.False(frm.btnNext1.Enabled)
            DropColumn(frm, frm.txtSURNAME, 1)
            DropColumn(frm, frm.txtNAME, 0)
            Assert.Equal("Field1;Surname", frm.txtSURNAME.Text)
            Assert.True(frm.btnNext1.Enabled)

            frm.btnNext1.PerformClick()
            ' The header row is left out.
            Assert.Equal(2, frm.DataGridView2.Rows.Count)
            frm.DataGridView2.SelectAll()
            frm.btnNext2.PerformClick()
            Assert.Equal("2 records were added to the group Friends.", frm.txtReport.Text)
        End Using
        Assert.Equal("Anna Černá USA,Petr Dvořák USA", Scalar("select list(t, ',') from (select trim(NAME) || ' ' || trim(SURNAME) || ' ' || trim(ID_STATE) t from ""Address"" where GROUP_ID = '0002' order by 1)"))
    End Sub

    <Fact>
    Public Sub GroupIsExportedToACsvFile()
        Dim csv = Path.Combine(folder, "customers.csv")
        Using frm As New frmExport With {.oSeznamAdres = New C_AddressGroupEng().GetAddressGroupAll()(3)}
            frm.Show()
            System.Windows.Forms.Application.DoEvents()
            Assert.Equal(2, frm.DataGridView1.SelectedRows.Count)
            frm.cbComma.Text = ";"
            frm.SaveFileDialog1.FileName = csv
            ' Mono's save dialog is a modal form of its own: a timer presses its Save button with the name set above.
            Dim answered As Boolean = False
            Using press As New System.Windows.Forms.Timer With {.Interval = 100}
                AddHandler press.Tick, Sub()
                                           For Each f As Form In System.Windows.Forms.Application.OpenForms
                                               If f.Modal Then
                                                   If answered Then f.Close() Else answered = True : f.AcceptButton.PerformClick()
                                                   Exit For
                                               End If
                                           Next
                                       End Sub
                press.Start()
                frm.btnExport.PerformClick()
            End Using
            Assert.True(answered)
        End Using
        Dim lines = File.ReadAllLines(csv, Encoding.UTF8)
        Assert.Equal(4, lines.Length)
        Assert.Equal(String.Join(";", New C_Address().PolePrvku.ToArray) & ";", lines(0))
        Assert.Equal("", lines(1))
        Assert.StartsWith("Sample Company;Dear Sir;John;Brown;3264a;", lines.Single(Function(l) l.Contains("Brown")))
        Assert.StartsWith(";Pan.;Jan;Novák;2;", lines.Single(Function(l) l.Contains("Novák")))
    End Sub

    <Fact>
    Public Sub CopiedAddressIsEditedAndStoredWithoutChangingTheOriginal()
        Dim customers = New C_AddressGroupEng().GetAddressGroupAll()(3)
        Dim brown = customers.SeznamAdres.First(Function(a) a.SURNAME = "Brown")
        Dim changed As New List(Of String)
        AddHandler brown.PropertyChanged, Sub(s, e) changed.Add(e.PropertyName)
        Dim copy = brown.DeepCopy
        copy.SURNAME = "Smith"
        Assert.Equal("Brown", brown.SURNAME)
        Assert.Empty(changed)
        customers.SeznamAdres.Add(copy)
        customers.SeznamAdres.UpdateItems()
        Assert.Equal("Brown,Novák,Smith", Scalar("select list(trim(SURNAME), ',') from (select SURNAME from ""Address"" where GROUP_ID = '0003' order by 1)"))
    End Sub

    <Fact>
    Public Sub NestedGroupOfACountryFormatDropsOnlyItsOwnBrackets()
        Dim state = New C_StateEng().GetStateAll().VychoziZeme
        state.FORMAT = "[<NAME>[<SPACE><SURNAME>]<BR>]<LOCALITY>"
        Dim item As New C_Address With {.State = state}
        item.NAME = "Jane"
        item.SURNAME = "Miller"
        item.LOCALITY = "Springfield"
        Assert.Equal("Jane  Miller" & vbCrLf & "Springfield", item.Text)
    End Sub

    <Fact>
    Public Sub AddressFromTypedLinesStoresEachLineInItsRow()
        ' As UCAddressEdit's new address starts from the lines typed in its text box.
        Dim customers = New C_AddressGroupEng().GetAddressGroupAll()(3)
        Dim item As New C_Address("Jane Miller" & vbCrLf & "12 Main Street" & vbCrLf & "Springfield")
        item.IsNew = True
        item.ParentList = customers.SeznamAdres
        item.State = New C_StateEng().GetStateAll().VychoziZeme
        customers.SeznamAdres.Add(item)
        customers.SeznamAdres.UpdateItems()
        Assert.Equal("Jane Miller|12 Main Street|Springfield", Scalar("select trim(ADDRESSROW1) || '|' || trim(ADDRESSROW2) || '|' || trim(ADDRESSROW3) from ""Address"" where ID = " & item.Address_ID))
    End Sub

    ' A street type given to a new address is stored and prints by the country's format.
    <Fact>
    Public Sub NewAddressKeepsItsStreetType()
        Dim customers = New C_AddressGroupEng().GetAddressGroupAll()(3)
        Dim item As New C_Address("") With {.IsNew = True, .State = New C_StateEng().GetStateAll()("USA")}
        item.SURNAME = "Miller"
        item.HOUSE_NUMBER = "12"
        item.STREET_NAME = "Main"
        item.STREET_TYPE = "Avenue"
        customers.SeznamAdres.Add(item)
        item.ParentList = customers.SeznamAdres
        customers.SeznamAdres.UpdateItems()

        Dim reloaded = New C_AddressEng().GetAddressAll().Single(Function(a) a.SURNAME = "Miller")
        Assert.Equal("Avenue", reloaded.STREET_TYPE)
        Assert.Contains("12  Main  Avenue", reloaded.Text)
    End Sub

    ' A country's changed salutation options are stored with its other fields.
    <Fact>
    Public Sub ChangedCountryKeepsItsSalutationOptions()
        Dim usa = New C_StateEng().GetStateAll()("USA")
        usa.OPTION_SALUTATION = "Mr.;Mister|Ms.;Miss"
        usa.IsEdit = True
        usa.Update()

        Assert.Equal("Mr.;Mister|Ms.;Miss", New C_StateEng().GetStateAll()("USA").OPTION_SALUTATION)
    End Sub

End Class
