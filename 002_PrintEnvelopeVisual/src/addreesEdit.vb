''' <summary>
''' A control that shows address groups and their addresses as a two-level tree and lets the user
''' add, rename, delete, edit, move, import and export them. Load reads every group through
''' C_AddressGroupEng into oSeznamAddressGroup. Each handler then finds a group by converting a root
''' node's Name with CInt, and finds an address in that group's SeznamAdres by its child node's
''' Name. Changes go through modal dialogs; on OK the handler sets IsNew, IsEdit or IsDeleted, calls
''' Update, and mirrors the change in the tree. Import and the address browser rebuild the whole
''' tree by clearing it and rerunning the load handler. Every selection change resets the buttons
''' and raises ZmenaVyberu.
''' </summary>
Public Class addreesEdit
    ''' <summary>
    ''' Groups read at load time; the tree's root node keys are these groups' AddressGroup_ID
    ''' values, so the list and the tree must change together.
    ''' </summary>
    Dim oSeznamAddressGroup As C_SeznamAddressGroup
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' The list is replaced with a fresh read of all groups, but CreateAddressGroup only appends
    ''' nodes, so any caller that reloads must clear TreeView1 first, as the import and browser
    ''' handlers do.
    ''' </summary>
    Private Sub addreesEdit_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim oAddressGroupEng As New C_AddressGroupEng
        oSeznamAddressGroup = oAddressGroupEng.GetAddressGroupAll

        CreateAddressGroup()
    End Sub

    ''' <summary>
    ''' Builds one root node per group, keyed by AddressGroup_ID, and one child per address, keyed
    ''' by Address_ID with image index 1; it returns True in every case.
    ''' </summary>
    Private Function CreateAddressGroup() As Boolean

        Dim oAddress As C_Address
        Dim oAddressGroup As C_AddressGroup
        For Each oAddressGroup In oSeznamAddressGroup
            TreeView1.Nodes.Add(oAddressGroup.AddressGroup_ID, oAddressGroup.GroupName)

            For Each oAddress In oAddressGroup.SeznamAdres
                ' The child is attached by looking up the root through the key just added, so the
                ' group ID string serves both as node Name and as lookup key.
                TreeView1.Nodes(oAddressGroup.AddressGroup_ID).Nodes.Add(oAddress.Address_ID, NazevAdresy(oAddress), 1)
            Next
        Next
        Return True
    End Function

    ''' <summary>
    ''' A new group flagged IsNew is edited in Add mode; only on OK is it added to the list, given
    ''' its Parent and saved. The node is added after Update, using AddressGroup_ID as it stands at
    ''' that point.
    ''' </summary>
    Private Sub btnAddGroup_Click(sender As System.Object, e As System.EventArgs) Handles btnAddGroup.Click
        Dim oNewGroup As New C_AddressGroup
        Dim fNewGroup As New frmAddressGroup
        oNewGroup.IsNew = True
        fNewGroup.oAddressGroup = oNewGroup
        fNewGroup.ModeForm = frmAddressGroup.mode.Add
        fNewGroup.oSeznamAddressGroup = oSeznamAddressGroup
        If fNewGroup.ShowDialog() = DialogResult.OK Then
            oSeznamAddressGroup.Add(oNewGroup)
            oNewGroup.Parent = oSeznamAddressGroup
            oNewGroup.Update()
            TreeView1.Nodes.Add(oNewGroup.AddressGroup_ID, oNewGroup.GroupName)
        End If
        fNewGroup.Dispose()
    End Sub

    Private Sub btnRenameGroup_Click(sender As System.Object, e As System.EventArgs) Handles btnRenameGroup.Click
        Dim frmg As New frmAddressGroup
        If TreeView1.SelectedNode Is Nothing Then
            MsgBox(My.Resources.texty.please_select_folder)
            Exit Sub
        End If

        ' For a root node, its Name holds the group ID; CInt turns it into the value used to index
        ' oSeznamAddressGroup.
        Dim oAddressGroup As C_AddressGroup = oSeznamAddressGroup(CInt(TreeView1.SelectedNode.Name))

        frmg.ModeForm = frmAddressGroup.mode.Edit
        frmg.oAddressGroup = oAddressGroup
        frmg.oSeznamAddressGroup = oSeznamAddressGroup
        If frmg.ShowDialog() = DialogResult.OK Then
            oAddressGroup.IsEdit = True
            oAddressGroup.Update()
        End If
        frmg.Dispose()
        ' The node text is refreshed whether or not the dialog returned OK.
        TreeView1.SelectedNode.Text = oAddressGroup.GroupName
    End Sub

    Private Sub btnDeleteGroup_Click(sender As System.Object, e As System.EventArgs) Handles btnDeleteGroup.Click
        If TreeView1.SelectedNode Is Nothing Then
            MsgBox(My.Resources.texty.please_select_folder)
            Exit Sub
        End If

        Dim oAddressGroup As C_AddressGroup = oSeznamAddressGroup(CInt(TreeView1.SelectedNode.Name))

        ' A group that still holds addresses needs confirmation; Cancel leaves the group, its
        ' addresses and the tree untouched.
        If oAddressGroup.SeznamAdres.Count > 0 Then
            If MsgBox(My.Resources.texty.folder_address_not_empty_sure_delete_all, MsgBoxStyle.OkCancel) <> MsgBoxResult.Ok Then
                Exit Sub
            End If
            ' The loop always works on the first entry and repeats until SeznamAdres is empty,
            ' marking each address deleted and saving it before the group itself goes.
            While oAddressGroup.SeznamAdres.Count > 0
                Dim oA As C_Address = oAddressGroup.SeznamAdres.First
                oA.IsDeleted = True
                oA.Update()
            End While
            ' Delete followed by Update saves the group's removal; only then is its node taken out
            ' of the tree.
            oAddressGroup.Delete()
            oAddressGroup.Update()
            TreeView1.SelectedNode.Remove()
        Else
            oAddressGroup.Delete()
            oAddressGroup.Update()
            TreeView1.SelectedNode.Remove()
        End If

    End Sub

    Private Sub btnAddAddress_Click(sender As System.Object, e As System.EventArgs) Handles btnAddAddress.Click
        Dim oNewItem As New C_Address("")
        Dim fItemEdit As New frmAddress
        If TreeView1.SelectedNode Is Nothing Then
            MsgBox(My.Resources.texty.please_select_folder)
            Exit Sub
        End If

        ' When an address is selected, the selection moves to its group, so the new address goes
        ' into that group and its node is added under it.
        If TreeView1.SelectedNode.Level = 1 Then
            TreeView1.SelectedNode = TreeView1.SelectedNode.Parent
        End If
        Dim oFolder As C_AddressGroup = oSeznamAddressGroup(CInt(TreeView1.SelectedNode.Name))

        oNewItem.IsNew = True


        Dim oStateEng As New C_StateEng
        Dim oStateAll As C_SeznamStatu
        oStateAll = oStateEng.GetStateAll

        ' A new address starts with the default state from the full state list and the
        ' print-country setting from oApplicationSettings.
        oNewItem.State = oStateAll.VychoziZeme

        oNewItem.PRINT_COUNTRY = oApplicationSettings.Default_print_country

        fItemEdit.ModeForm = frmAddress.mode.Add
        fItemEdit.oItem = oNewItem
        fItemEdit.oSeznam = oFolder.SeznamAdres
        ' On OK the address joins the group's list, gets that list as ParentList, and UpdateItems
        ' saves the list; the group node is then expanded to show the new child.
        If fItemEdit.ShowDialog = DialogResult.OK Then
            oFolder.SeznamAdres.Add(oNewItem)
            oNewItem.ParentList = oFolder.SeznamAdres
            oFolder.SeznamAdres.UpdateItems()
            TreeView1.SelectedNode.Nodes.Add(oNewItem.Address_ID, NazevAdresy(oNewItem), 1)
            TreeView1.SelectedNode.Expand()
        End If
        fItemEdit.Dispose()

    End Sub

    ''' <summary>
    ''' Button rules: with nothing selected, only adding a group is possible; on an address node
    ''' (level 1), the address commands; on a group node (level 0), the group commands plus import
    ''' and export. Adding an address stays enabled whenever anything is selected.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(sender As System.Object, e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        If TreeView1.SelectedNode Is Nothing Then
            btnAddAddress.Enabled = False
            btnAddGroup.Enabled = True
            btnDeleteAddress.Enabled = False
            btnDeleteGroup.Enabled = False
            btnImport.Enabled = False
            btnExport.Enabled = False
            btnEditAddress.Enabled = False
            btnRenameGroup.Enabled = False
            txtAddressView.Text = ""
        Else
            If TreeView1.SelectedNode.Level = 1 Then
                btnAddAddress.Enabled = True
                btnAddGroup.Enabled = True
                btnDeleteAddress.Enabled = True
                btnDeleteGroup.Enabled = False
                btnImport.Enabled = False
                btnExport.Enabled = False
                btnEditAddress.Enabled = True
                btnRenameGroup.Enabled = False
                ' If the address cannot be resolved, the exception is swallowed and the view keeps
                ' its previous text.
                Try
                txtAddressView.Text = SelectedAddress.Text
                Catch ex As Exception

                End Try

            Else
                btnAddAddress.Enabled = True
                btnAddGroup.Enabled = True
                btnDeleteAddress.Enabled = False
                btnDeleteGroup.Enabled = True
                btnImport.Enabled = True
                btnExport.Enabled = True
                btnEditAddress.Enabled = False
                btnRenameGroup.Enabled = True
                txtAddressView.Text = SelectedFolder.GroupName
            End If
            btnAddAddress.Enabled = True
        End If
        RaiseEvent ZmenaVyberu()
    End Sub

    Private Sub btnDeleteAddress_Click(sender As System.Object, e As System.EventArgs) Handles btnDeleteAddress.Click

        If TreeView1.SelectedNode Is Nothing Then
            MsgBox(My.Resources.texty.please_select_address)
            Exit Sub
        End If

        ' The parent node's Name gives the group and the selected node's Name gives the address;
        ' it is deleted without confirmation.
        Dim oFolder As C_AddressGroup = oSeznamAddressGroup(CInt(TreeView1.SelectedNode.Parent.Name))
        Dim oItem As C_Address = oFolder.SeznamAdres(TreeView1.SelectedNode.Name)

        oItem.IsDeleted = True
        oItem.Update()

        TreeView1.SelectedNode.Remove()

    End Sub

    ''' <summary>
    ''' Moves an address between groups in both the lists and the tree. IDs arrive as strings
    ''' because they are node keys; group IDs are converted with CInt for the list lookup. No Update
    ''' is called here.
    ''' </summary>
    Sub PresunAdresuDoSlozky(Address_ID As String, SourceFolder_ID As String, DestinFolder_ID As String)
        Dim oSourceFolder As C_AddressGroup = oSeznamAddressGroup(CInt(SourceFolder_ID))
        Dim oDestinFolder As C_AddressGroup = oSeznamAddressGroup(CInt(DestinFolder_ID))

        Dim oItem As C_Address = oSourceFolder.SeznamAdres(Address_ID)
        Dim oSourceF As TreeNode = TreeView1.Nodes(SourceFolder_ID)
        Dim oDestinF As TreeNode = TreeView1.Nodes(DestinFolder_ID)
        Dim oNode As TreeNode = oSourceF.Nodes(Address_ID)

        oSourceFolder.SeznamAdres.Remove(oItem)
        oDestinFolder.SeznamAdres.Add(oItem)
        oItem.ParentList = oDestinFolder.SeznamAdres
        oNode.Remove()
        ' The node is recreated under the destination group rather than moved, with its text
        ' rebuilt by NazevAdresy.
        oDestinF.Nodes.Add(oItem.Address_ID, NazevAdresy(oItem), 1)


    End Sub

    ''' <summary>
    ''' Assumes an address node is selected; the button is enabled only at level 1, and double-click
    ''' calls this handler only at level 1.
    ''' </summary>
    Private Sub btnEditAddress_Click(sender As System.Object, e As System.EventArgs) Handles btnEditAddress.Click
        Dim fItemEdit As New frmAddress
        Dim oFolder As C_AddressGroup = oSeznamAddressGroup(CInt(TreeView1.SelectedNode.Parent.Name))
        Dim oItem As C_Address = oFolder.SeznamAdres(TreeView1.SelectedNode.Name)


        fItemEdit.ModeForm = frmAddress.mode.Edit
        fItemEdit.oItem = oItem
        If fItemEdit.ShowDialog = DialogResult.OK Then
            oItem.IsEdit = True
            oItem.Update()
        End If
        fItemEdit.Dispose()
        ' The node text and the view are refreshed whether or not the edit was confirmed.
        TreeView1.SelectedNode.Text = NazevAdresy(oItem)

        txtAddressView.Text = SelectedAddress.Text
    End Sub

    ''' <summary>
    ''' Picks the tree label. COMPANY wins, e.g. COMPANY "Shop" and SURNAME "Lee" give "Shop...
    ''' Lee". Otherwise SURNAME and NAME are joined when either is non-empty, so NAME "Ann" alone
    ''' gives " Ann". Then ADDRESSROW1, then the dash placeholder. Each field is read with .Length,
    ''' so none may be Nothing.
    ''' </summary>
    Private Function NazevAdresy(ByRef oAdresa As C_Address) As String
        Dim sNazevAdresy As String
        If oAdresa.COMPANY.Length > 0 Then
            sNazevAdresy = oAdresa.COMPANY & "... " & oAdresa.SURNAME
        ElseIf (oAdresa.SURNAME & oAdresa.NAME).Length > 0 Then
            sNazevAdresy = oAdresa.SURNAME & " " & oAdresa.NAME
        ElseIf oAdresa.ADDRESSROW1.Length > 0 Then
            sNazevAdresy = oAdresa.ADDRESSROW1
        Else
            sNazevAdresy = "--------" 'pro adresu, kde je neco ve sloupcich
        End If
        Return sNazevAdresy
    End Function

    ''' <summary>
    ''' Any failure, such as no selection, a root node with no parent, or a missing key, is caught
    ''' and the property returns Nothing.
    ''' </summary>
    Public ReadOnly Property SelectedAddress As C_Address
        Get
            Try
                Dim oFolder As C_AddressGroup = oSeznamAddressGroup(CInt(TreeView1.SelectedNode.Parent.Name))
                Dim oItem As C_Address = oFolder.SeznamAdres(TreeView1.SelectedNode.Name)
                Return oItem
            Catch ex As Exception

            End Try
        End Get
    End Property

    ''' <summary>
    ''' Returns Nothing unless a level 0 node is selected and its group lookup succeeds.
    ''' </summary>
    Public ReadOnly Property SelectedFolder As C_AddressGroup
        Get
            If Not TreeView1.SelectedNode Is Nothing Then
                If TreeView1.SelectedNode.Level = 0 Then
                    Try
                        Dim oFolder As C_AddressGroup = oSeznamAddressGroup(CInt(TreeView1.SelectedNode.Name))
                        Return oFolder
                    Catch ex As Exception

                    End Try
                End If
            End If
        End Get
    End Property

    ''' <summary>
    ''' Double-click edits an address node and renames a group node.
    ''' </summary>
    Private Sub TreeView1_DoubleClick(sender As System.Object, e As System.EventArgs) Handles TreeView1.DoubleClick
        If TreeView1.SelectedNode Is Nothing Then Exit Sub
        If TreeView1.SelectedNode.Level = 1 Then
            btnEditAddress_Click(sender, e)
        Else
            btnRenameGroup_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Every folder is searched for the dragged node's key. A folder node drags nothing. Only
    ''' Copy is offered.
    ''' </summary>
    Private Sub TreeView1_ItemDrag(sender As System.Object, e As System.Windows.Forms.ItemDragEventArgs) Handles TreeView1.ItemDrag
        Dim oAddress As C_Address
        Dim oAddressGroup As C_AddressGroup

        If e.Item.Level <> 1 Then Exit Sub

        For Each oAddressGroup In oSeznamAddressGroup
            For Each oAddress In oAddressGroup.SeznamAdres
                If oAddress.Address_ID = e.Item.Name Then
                    ' The C_Address object itself is the drag data, so a drop target receives the
                    ' object; DoDragDrop returns only when the drag ends.
                    DoDragDrop(oAddress, DragDropEffects.Copy)
                    Exit Sub
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' The chosen CSV path and the selected group go to frmImport; only when that dialog returns OK
    ''' is the tree cleared and reloaded.
    ''' </summary>
    Private Sub btnImport_Click(sender As System.Object, e As System.EventArgs) Handles btnImport.Click
        Dim oFImport As New frmImport
        Dim Vysl As DialogResult
       
        Me.OpenFileDialog1.Filter = "csv files|; *.csv"
        Me.OpenFileDialog1.Title = "Select a csv file"
        Me.OpenFileDialog1.FileName = ""

        'Show the dialog.
        Vysl = OpenFileDialog1.ShowDialog(Me)

        If Vysl = DialogResult.OK Then

            oFImport.FileName = OpenFileDialog1.FileName
            ' SelectedFolder is Nothing unless a group node is selected; the import button is
            ' enabled only for group nodes.
            oFImport.GROUP = SelectedFolder
            If oFImport.ShowDialog = DialogResult.OK Then
                Me.TreeView1.Nodes.Clear()
                ' The load handler is reused for the reload, with the import form passed as
                ' sender.
                addreesEdit_Load(oFImport, e)
            End If
        End If
        oFImport.Dispose()
    End Sub

    Private Sub btnExport_Click(sender As System.Object, e As System.EventArgs) Handles btnExport.Click
        Dim oFExport As New frmExport
        ' The selected group is passed as the export source; the dialog's result is not used.
        oFExport.oSeznamAdres = SelectedFolder
        If oFExport.ShowDialog = DialogResult.OK Then

        End If
        oFExport.Dispose()
    End Sub

    Dim mvarSelectionOnly As Boolean = False

    ''' <summary>
    ''' Setting True hides both command boxes and the import and export buttons, leaving the tree
    ''' for browsing and selection.
    ''' </summary>
    Public Property SelectionOnly As Boolean
        Get
            Return mvarSelectionOnly
        End Get
        Set(value As Boolean)
            mvarSelectionOnly = value
            gbCommandsAddress.Visible = Not value
            gbCommandsGroup.Visible = Not value
            btnExport.Visible = Not value
            btnImport.Visible = Not value
        End Set
    End Property

    Private Sub btnAddressBrowser_Click(sender As System.Object, e As System.EventArgs) Handles btnAddressBrowser.Click
        Dim frm As New frmAddressMove
        frm.ShowDialog()
        frm.Dispose()
        ' The tree is rebuilt from a fresh read whatever the browser dialog returned.
        Me.TreeView1.Nodes.Clear()
        addreesEdit_Load(frm, e)

    End Sub
    ''' <summary>
    ''' Raised with no arguments at the end of every AfterSelect, after the buttons and the view
    ''' text are updated.
    ''' </summary>
    Public Event ZmenaVyberu As Action

End Class
