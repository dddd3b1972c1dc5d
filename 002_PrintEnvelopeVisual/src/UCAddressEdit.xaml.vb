' Code-behind for an address-book editor: a tree of address groups and addresses, a text box whose
' content feeds PrintText, and a recipient font picker. The host binds SeznamAddressGroup in and
' reads SelectedAddressGroup, SelectedAddress, PrintText and FontAdresyRecipient out through
' dependency properties. Each action is a lazily created RelayCommand whose CanExecute checks the
' current selection. Most Execute methods open a modal dialog and, on OK, flag the data object
' (IsNew, IsEdit or IsDeleted) and call its Update. Selecting an address in the tree sets
' SelectedAddress and clears SelectedAddressGroup, and selecting a group does the reverse.
' GetTreeViewItem maps a data object back to its TreeViewItem so code can select it in the tree.
Imports System
Imports System.ComponentModel
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Input
Imports System.Diagnostics.CodeAnalysis
Imports System.Windows.Media

Public Class UCAddressEdit
    Inherits UserControl

#Region "Property"
    ''' <summary>
    ''' Registered as SelectedAddressGroup, the CLR property's name rather than the field's, so
    ''' bindings use that name. TreeView1_SelectedItemChanged clears it while an address is
    ''' selected, which disables the commands whose CanExecute checks it.
    ''' </summary>
    Public Shared ReadOnly AddressGroupProperty As DependencyProperty = DependencyProperty.Register("SelectedAddressGroup", GetType(C_AddressGroup), GetType(UCAddressEdit))
    Public Property SelectedAddressGroup() As C_AddressGroup
        Get
            Return GetValue(AddressGroupProperty)
        End Get
        Set(ByVal value As C_AddressGroup)
            SetValue(AddressGroupProperty, value)
        End Set
    End Property
    ''' <summary>
    ''' The full list of groups shown in the tree. ExecuteManagerAddress replaces it with a freshly
    ''' loaded list instead of editing it in place.
    ''' </summary>
    Public Shared ReadOnly SeznamAddressGroupProperty As DependencyProperty = DependencyProperty.Register("SeznamAddressGroup", GetType(C_SeznamAddressGroup), GetType(UCAddressEdit))
    Public Property SeznamAddressGroup() As C_SeznamAddressGroup
        Get
            Return GetValue(SeznamAddressGroupProperty)
        End Get
        Set(ByVal value As C_SeznamAddressGroup)
            SetValue(SeznamAddressGroupProperty, value)
        End Set
    End Property
    Public Shared ReadOnly SelectedAddressProperty As DependencyProperty = DependencyProperty.Register("SelectedAddress", GetType(C_Address), GetType(UCAddressEdit))
    Public Property SelectedAddress() As C_Address
        Get
            Return GetValue(SelectedAddressProperty)
        End Get
        Set(ByVal value As C_Address)
            SetValue(SelectedAddressProperty, value)
        End Set
    End Property
    ''' <summary>
    ''' Text published to the host. It is refreshed on typing in txtAddressView, on selecting an
    ''' address, and after editing one.
    ''' </summary>
    Public Shared ReadOnly PrintTextProperty As DependencyProperty = DependencyProperty.Register("PrintText", GetType(String), GetType(UCAddressEdit))
    Public Property PrintText() As String
        Get
            Return GetValue(PrintTextProperty)
        End Get
        Set(ByVal value As String)
            SetValue(PrintTextProperty, value)
        End Set
    End Property
    ''' <summary>
    ''' A System.Drawing (GDI+) font, not a WPF font, for the recipient address. It is changed here
    ''' only through btnFont_Click.
    ''' </summary>
    Public Shared ReadOnly FontAdresyRecipientProperty As DependencyProperty = DependencyProperty.Register("FontAdresyRecipient", GetType(System.Drawing.Font), GetType(UCAddressEdit))
    Public Property FontAdresyRecipient() As System.Drawing.Font
        Get
            Return GetValue(FontAdresyRecipientProperty)
        End Get
        Set(ByVal value As System.Drawing.Font)
            SetValue(FontAdresyRecipientProperty, value)
        End Set
    End Property
#End Region

#Region "Command"
#Region "NewGroup"
    ''' <summary>
    ''' Created on first read and cached, so every binding gets the same command instance. The other
    ''' command regions follow the same pattern.
    ''' </summary>
    Private _NewGroup As RelayCommand
    Public ReadOnly Property NewGroup() As RelayCommand
        Get
            If (_NewGroup Is Nothing) Then
                _NewGroup = New RelayCommand(AddressOf ExecuteNewGroup, AddressOf CanNewGroup)
            End If
            Return _NewGroup
        End Get
    End Property
    ''' <summary>
    ''' The new group joins SeznamAddressGroup and is saved via Update only after the dialog returns
    ''' OK; on cancel it is dropped. The dialog receives the current group list alongside the new
    ''' group.
    ''' </summary>
    Sub ExecuteNewGroup()
        Dim tmpNewGroup As New C_AddressGroup
        Dim frm As New frmAddressGroup
        tmpNewGroup.IsNew = True
        frm.oAddressGroup = tmpNewGroup
        frm.ModeForm = frmAddressGroup.mode.Add
        frm.oSeznamAddressGroup = SeznamAddressGroup
        If frm.ShowDialog = Forms.DialogResult.OK Then
            SeznamAddressGroup.Add(tmpNewGroup)
            tmpNewGroup.Parent = SeznamAddressGroup
            tmpNewGroup.Update()
        End If
        frm.Dispose()
    End Sub
    Function CanNewGroup() As Boolean
        Return True
    End Function
#End Region

#Region "DeleteGroup"
    Private _DeleteGroup As RelayCommand
    Public ReadOnly Property DeleteGroup() As RelayCommand
        Get
            If (_DeleteGroup Is Nothing) Then
                _DeleteGroup = New RelayCommand(AddressOf ExecuteDeleteGroup, AddressOf CanDeleteGroup)
            End If
            Return _DeleteGroup
        End Get
    End Property
    ''' <summary>
    ''' Only reachable with a group selected, see CanDeleteGroup. A non-empty group asks for
    ''' confirmation and then deletes each address before the group itself. Cancel leaves everything
    ''' untouched.
    ''' </summary>
    Sub ExecuteDeleteGroup()
        Dim G As C_AddressGroup
        G = SelectedAddressGroup
        If G.SeznamAdres.Count > 0 Then
            If MsgBox(My.Resources.texty.folder_address_not_empty_sure_delete_all, MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                ' The loop ends only if each Update takes the address out of G.SeznamAdres,
                ' because it always re-reads First.
                While G.SeznamAdres.Count > 0
                    Dim tmpAddress As C_Address
                    tmpAddress = G.SeznamAdres.First
                    tmpAddress.IsDeleted = True
                    tmpAddress.Update()
                End While
                G.Delete()
                G.Update()
            End If
        Else
            G.Delete()
            G.Update()
        End If

    End Sub
    Function CanDeleteGroup() As Boolean
        If SelectedAddressGroup Is Nothing Then Return False
        Return True
    End Function
#End Region

#Region "RenameGroup"
    Private _RenameGroup As RelayCommand
    Public ReadOnly Property RenameGroup() As RelayCommand
        Get
            If (_RenameGroup Is Nothing) Then
                _RenameGroup = New RelayCommand(AddressOf ExecuteRenameGroup, AddressOf CanRenameGroup)
            End If
            Return _RenameGroup
        End Get
    End Property
    ''' <summary>
    ''' Edits the selected group through the dialog. IsEdit and Update are applied only when the
    ''' dialog returns OK.
    ''' </summary>
    Sub ExecuteRenameGroup()
        Dim frm As New frmAddressGroup
        frm.ModeForm = frmAddressGroup.mode.Edit
        frm.oAddressGroup = SelectedAddressGroup
        frm.oSeznamAddressGroup = SeznamAddressGroup
        If frm.ShowDialog = Forms.DialogResult.OK Then
            SelectedAddressGroup.IsEdit = True
            SelectedAddressGroup.Update()
        End If
        frm.Dispose()
    End Sub
    Function CanRenameGroup() As Boolean
        If SelectedAddressGroup Is Nothing Then Return False
        Return True
    End Function
#End Region

#Region "NewAddress"
    Private _NewAddress As RelayCommand
    Public ReadOnly Property NewAddress() As RelayCommand
        Get
            If (_NewAddress Is Nothing) Then
                _NewAddress = New RelayCommand(AddressOf ExecuteNewAddress, AddressOf CanNewAddress)
            End If
            Return _NewAddress
        End Get
    End Property
    ''' <summary>
    ''' Seeds the new address from the text currently in txtAddressView and gives it a default
    ''' country when needed. It is added to the selected group only after the dialog returns OK.
    ''' </summary>
    Sub ExecuteNewAddress()
        Dim frm As New frmAddress
        Dim tmpAddress As New C_Address(txtAddressView.Text)
        tmpAddress.IsNew = True
        tmpAddress.ParentList = SelectedAddressGroup.SeznamAdres
        ' When the constructor leaves State empty, fall back to VychoziZeme from the full state
        ' list.
        If tmpAddress.State Is Nothing Then
            Dim tmpStateEng As New C_StateEng
            Dim tmpSeznamState As C_SeznamStatu
            tmpSeznamState = tmpStateEng.GetStateAll
            tmpAddress.State = tmpSeznamState.VychoziZeme
        End If
        tmpAddress.PRINT_COUNTRY = mdlGlobal.oApplicationSettings.Default_print_country
        frm.ModeForm = frmAddress.mode.Add
        frm.oItem = tmpAddress
        frm.oSeznam = SelectedAddressGroup.SeznamAdres
        If frm.ShowDialog = Forms.DialogResult.OK Then
            ' The address must be in the bound list before GetTreeViewItem can find its container
            ' by reference. Selecting that tree item then raises SelectedItemChanged, which clears
            ' SelectedAddressGroup and sets PrintText.
            SelectedAddressGroup.SeznamAdres.Add(tmpAddress)
            SelectedAddressGroup.SeznamAdres.UpdateItems()
            SelectedAddress = tmpAddress
            Dim tmpTreeViewItem As TreeViewItem = GetTreeViewItem(TreeView1, SelectedAddress)
            tmpTreeViewItem.IsSelected = True
        End If
        frm.Dispose()
    End Sub
    Function CanNewAddress() As Boolean
        If SelectedAddressGroup Is Nothing Then Return False
        Return True
    End Function
#End Region

#Region "DeleteAddress"
    Private _DeleteAddress As RelayCommand
    Public ReadOnly Property DeleteAddress() As RelayCommand
        Get
            If (_DeleteAddress Is Nothing) Then
                _DeleteAddress = New RelayCommand(AddressOf ExecuteDeleteAddress, AddressOf CanDeleteAddress)
            End If
            Return _DeleteAddress
        End Get
    End Property
    ''' <summary>
    ''' No confirmation: the selected address is flagged deleted and Update is called straight away.
    ''' </summary>
    Sub ExecuteDeleteAddress()
        SelectedAddress.IsDeleted = True
        SelectedAddress.Update()
    End Sub
    Function CanDeleteAddress() As Boolean
        If SelectedAddress Is Nothing Then Return False
        Return True
    End Function
#End Region

#Region "EditAddress"
    Private _EditAddress As RelayCommand
    Public ReadOnly Property EditAddress() As RelayCommand
        Get
            If (_EditAddress Is Nothing) Then
                _EditAddress = New RelayCommand(AddressOf ExecuteEditAddress, AddressOf CanEditAddress)
            End If
            Return _EditAddress
        End Get
    End Property
    Sub ExecuteEditAddress()
        Dim frm As New frmAddress
        frm.ModeForm = frmAddress.mode.Edit
        frm.oItem = SelectedAddress
        If frm.ShowDialog = Forms.DialogResult.OK Then
            SelectedAddress.IsEdit = True
            SelectedAddress.Update()
            ' Re-reads Text after the edit so the host sees the changed address without
            ' reselecting it.
            PrintText = SelectedAddress.Text
        End If
        frm.Dispose()
    End Sub
    Function CanEditAddress() As Boolean
        If SelectedAddress Is Nothing Then Return False
        Return True
    End Function
#End Region

#Region "HledejAdresu"
    Private _HledejAdresu As RelayCommand
    Public ReadOnly Property HledejAdresu() As RelayCommand
        Get
            If (_HledejAdresu Is Nothing) Then
                _HledejAdresu = New RelayCommand(AddressOf ExecuteHledejAdresu, AddressOf CanHledejAdresu)
            End If
            Return _HledejAdresu
        End Get
    End Property
    ''' <summary>
    ''' Searches across all groups. A chosen address becomes SelectedAddress, and its tree item is
    ''' expanded into view and selected, which in turn runs TreeView1_SelectedItemChanged.
    ''' </summary>
    Sub ExecuteHledejAdresu()
        Dim frm As New frmAddressSearch
        frm.oSeznamAddressGroup = SeznamAddressGroup
        If frm.ShowDialog = Forms.DialogResult.OK Then
            If Not frm.SelectedAddress Is Nothing Then
                SelectedAddress = frm.SelectedAddress
                Dim tmpTreeViewItem As TreeViewItem = GetTreeViewItem(TreeView1, SelectedAddress)
                tmpTreeViewItem.IsSelected = True
            End If

        End If
        frm.Dispose()
    End Sub
    Function CanHledejAdresu() As Boolean
        Return True
    End Function
#End Region

    ''' <summary>
    ''' Depth-first search from container for the TreeViewItem whose DataContext is the same
    ''' instance as item. Containers are expanded on the way down so their children get generated,
    ''' and any subtree that does not hold the item is collapsed again. Returns Nothing when nothing
    ''' matches. A match on the TreeView root also yields Nothing, because the root is not a
    ''' TreeViewItem.
    ''' </summary>
    Private Function GetTreeViewItem(ByVal container As ItemsControl, ByVal item As Object) As TreeViewItem
        If container IsNot Nothing Then
            If container.DataContext Is item Then
                Return TryCast(container, TreeViewItem)
            End If

            ' Expand the current container
            If TypeOf container Is TreeViewItem AndAlso Not DirectCast(container, TreeViewItem).IsExpanded Then
                container.SetValue(TreeViewItem.IsExpandedProperty, True)
            End If

            ' Try to generate the ItemsPresenter and the ItemsPanel.
            ' by calling ApplyTemplate.  Note that in the
            ' virtualizing case even if the item is marked
            ' expanded we still need to do this step in order to
            ' regenerate the visuals because they may have been virtualized away.

            container.ApplyTemplate()

            Dim itemsPresenter As ItemsPresenter = DirectCast(container.Template.FindName("ItemsHost", container), ItemsPresenter)
            If itemsPresenter IsNot Nothing Then
                itemsPresenter.ApplyTemplate()
            Else
                ' The Tree template has not named the ItemsPresenter, so walk the descendents and find the child.
                itemsPresenter = FindVisualChild(Of ItemsPresenter)(container)
                If itemsPresenter Is Nothing Then
                    container.UpdateLayout()

                    itemsPresenter = FindVisualChild(Of ItemsPresenter)(container)
                End If
            End If


            ' The host panel is the ItemsPresenter's first visual child.
            Dim itemsHostPanel As Panel = DirectCast(VisualTreeHelper.GetChild(itemsPresenter, 0), Panel)


            ' Ensure that the generator for this panel has been created.
            Dim children As UIElementCollection = itemsHostPanel.Children


            ' Nothing unless the host panel is MyVirtualizingStackPanel; in that case each item is
            ' scrolled into view by index before its container is requested.
            Dim myVirtualizingPanel As MyVirtualizingStackPanel = TryCast(itemsHostPanel, MyVirtualizingStackPanel)

            ' Example: with groups A and B under the root and the item in B, A is expanded,
            ' searched without success and collapsed, then B is expanded and the address's
            ' container is returned.
            For i As Integer = 0 To container.Items.Count - 1

                Dim subContainer As TreeViewItem
                If myVirtualizingPanel IsNot Nothing Then
                    ' Bring the item into view so 
                    ' that the container will be generated.
                    myVirtualizingPanel.BringIntoView(i)


                    subContainer = DirectCast(container.ItemContainerGenerator.ContainerFromIndex(i), TreeViewItem)
                Else
                    subContainer = DirectCast(container.ItemContainerGenerator.ContainerFromIndex(i), TreeViewItem)

                    ' Bring the item into view to maintain the 
                    ' same behavior as with a virtualizing panel.

                    subContainer.BringIntoView()
                End If

                If subContainer IsNot Nothing Then
                    ' Search the next level for the object.
                    Dim resultContainer As TreeViewItem = GetTreeViewItem(subContainer, item)
                    If resultContainer IsNot Nothing Then
                        Return resultContainer
                    Else
                        ' The object is not under this TreeViewItem
                        ' so collapse it.
                        subContainer.IsExpanded = False
                    End If
                End If
            Next
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' Depth-first and pre-order: each child is tested before its own descendants are searched.
    ''' Later siblings are tried only when the earlier subtree had no match. Returns Nothing if no
    ''' visual of type T exists.
    ''' </summary>
    Private Function FindVisualChild(Of T As Visual)(ByVal visual As Visual) As T
        For i As Integer = 0 To VisualTreeHelper.GetChildrenCount(visual) - 1

            Dim child As Visual = DirectCast(VisualTreeHelper.GetChild(visual, i), Visual)
            If child IsNot Nothing Then
                Dim correctlyTyped As T = TryCast(child, T)
                If correctlyTyped IsNot Nothing Then
                    Return correctlyTyped
                End If

                Dim descendent As T = FindVisualChild(Of T)(child)
                If descendent IsNot Nothing Then
                    Return descendent
                End If
            End If
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' Makes the protected BringIndexIntoView callable from GetTreeViewItem, so items not yet
    ''' realized by virtualization get containers.
    ''' </summary>
    Public Class MyVirtualizingStackPanel
        Inherits VirtualizingStackPanel

        Public Sub BringIntoView(ByVal index As Integer)
            Me.BringIndexIntoView(index)
        End Sub
    End Class
#Region "ImportAddress"
    Private _ImportAddress As RelayCommand
    Public ReadOnly Property ImportAddress() As RelayCommand
        Get
            If (_ImportAddress Is Nothing) Then
                _ImportAddress = New RelayCommand(AddressOf ExecuteImportAddress, AddressOf CanImportAddress)
            End If
            Return _ImportAddress
        End Get
    End Property
    ''' <summary>
    ''' Cancelling the file picker skips the import dialog entirely. On OK, the selected group's
    ''' address list is cleared and refilled through GetAddressByGROUP, replacing the in-memory
    ''' items with those loaded for the group.
    ''' </summary>
    Sub ExecuteImportAddress()
        Dim frm As New frmImport
        Dim oFileDialog As New OpenFileDialog
        oFileDialog.Filter = "csv files|; *.csv"
        oFileDialog.Title = "Select a csv file"
        oFileDialog.FileName = ""
        If oFileDialog.ShowDialog() = Forms.DialogResult.OK Then
            frm.FileName = oFileDialog.FileName
            frm.GROUP = SelectedAddressGroup
            If frm.ShowDialog = Forms.DialogResult.OK Then
                Dim tmpEng As New C_AddressEng
                SelectedAddressGroup.SeznamAdres.Clear()
                tmpEng.GetAddressByGROUP(SelectedAddressGroup)
            End If
        End If
        frm.Dispose()

    End Sub
    Function CanImportAddress() As Boolean
        If SelectedAddressGroup Is Nothing Then Return False
        Return True
    End Function
#End Region

#Region "ExportAddress"
    Private _ExportAddress As RelayCommand
    Public ReadOnly Property ExportAddress() As RelayCommand
        Get
            If (_ExportAddress Is Nothing) Then
                _ExportAddress = New RelayCommand(AddressOf ExecuteExportAddress, AddressOf CanExportAddress)
            End If
            Return _ExportAddress
        End Get
    End Property
    Sub ExecuteExportAddress()
        Dim frm As New frmExport
        ' The dialog receives the whole selected group, not just its address list.
        frm.oSeznamAdres = SelectedAddressGroup
        If frm.ShowDialog = Forms.DialogResult.OK Then

        End If
        frm.Dispose()
    End Sub
    Function CanExportAddress() As Boolean
        If SelectedAddressGroup Is Nothing Then Return False
        Return True
    End Function
#End Region

#Region "ManagerAddress"
    Private _ManagerAddress As RelayCommand
    Public ReadOnly Property ManagerAddress() As RelayCommand
        Get
            If (_ManagerAddress Is Nothing) Then
                _ManagerAddress = New RelayCommand(AddressOf ExecuteManagerAddress, AddressOf CanManagerAddress)
            End If
            Return _ManagerAddress
        End Get
    End Property
    ''' <summary>
    ''' The dialog result is ignored, and the group list is always reloaded afterwards so the tree
    ''' shows whatever the dialog moved. SelectedAddressGroup and SelectedAddress are not reset here
    ''' and may still point into the old list.
    ''' </summary>
    Sub ExecuteManagerAddress()
        Dim frm As New frmAddressMove
        frm.ShowDialog()
        frm.Dispose()
        Dim tmpAddressGroupEng As New C_AddressGroupEng
        SeznamAddressGroup = tmpAddressGroupEng.GetAddressGroupAll
    End Sub
    Function CanManagerAddress() As Boolean
        Return True
    End Function
#End Region
#End Region
    ''' <summary>
    ''' Double-click edits the selected address. When only a group is selected, it opens the group's
    ''' rename dialog instead.
    ''' </summary>
    Private Sub TreeView1_MouseDoubleClick(sender As Object, e As Input.MouseButtonEventArgs) Handles TreeView1.MouseDoubleClick
        If Not SelectedAddress Is Nothing Then
            ExecuteEditAddress()
        ElseIf Not SelectedAddressGroup Is Nothing Then
            ExecuteRenameGroup()
        End If
    End Sub
    ''' <summary>
    ''' Keeps the two selection properties mutually exclusive. A new value of any other type leaves
    ''' both unchanged.
    ''' </summary>
    Private Sub TreeView1_SelectedItemChanged(sender As Object, e As RoutedPropertyChangedEventArgs(Of Object)) Handles TreeView1.SelectedItemChanged
        If TypeOf (e.NewValue) Is C_Address Then
            SelectedAddress = e.NewValue
            SelectedAddressGroup = Nothing
            PrintText = SelectedAddress.Text
        ElseIf TypeOf (e.NewValue) Is C_AddressGroup Then
            SelectedAddressGroup = e.NewValue
            SelectedAddress = Nothing
        End If
    End Sub
    Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Typing overrides PrintText directly, so it can differ from the selected address's Text until
    ''' another address is selected or edited.
    ''' </summary>
    Private Sub txtAddressView_TextChanged(sender As Object, e As TextChangedEventArgs) Handles txtAddressView.TextChanged
        PrintText = txtAddressView.Text
    End Sub

    ''' <summary>
    ''' The current recipient font seeds the dialog. The property changes only when the user
    ''' confirms with OK.
    ''' </summary>
    Private Sub btnFont_Click(sender As Object, e As RoutedEventArgs) Handles btnFont.Click
        Dim oFontDialog As FontDialog
        oFontDialog = New FontDialog()
        oFontDialog.Font = FontAdresyRecipient
        If oFontDialog.ShowDialog() = DialogResult.OK Then
            FontAdresyRecipient = oFontDialog.Font
        End If
    End Sub
End Class
