''' <summary>
''' Moves one address between groups using two editors side by side, AddreesEdit1 on the left and
''' AddreesEdit2 on the right, both set to selection only. Every selection change in either editor
''' reruns CheckVyber. It enables a direction button only when that button's source editor has a
''' selected address and its target editor has a selected folder other than the address's current
''' group. A click stores the new group in the database through ZmenaSkupiny, then passes the same
''' address, source and destination IDs to both editors so each view moves the address.
''' </summary>
Public Class frmAddressMove
    Private _SeznamAddresss As C_SeznamAddressGroup
    Public Property SeznamAddresss() As C_SeznamAddressGroup
        Get
            Return _SeznamAddresss
        End Get
        Set(ByVal value As C_SeznamAddressGroup)
            _SeznamAddresss = value
        End Set
    End Property

    Private Sub btnCancel_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
    Handles btnCancel.Click

        Me.Close()

    End Sub

    Private Sub frmAddressMove_Load(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) _
    Handles MyBase.Load
        AddreesEdit1.SelectionOnly = True
        AddreesEdit2.SelectionOnly = True
        CheckVyber()
    End Sub

    Private Sub AddreesEdit1_ZmenaVyberu() Handles AddreesEdit1.ZmenaVyberu
        CheckVyber()
    End Sub

    Private Sub AddreesEdit2_ZmenaVyberu() Handles AddreesEdit2.ZmenaVyberu
        CheckVyber()
    End Sub


    Public Sub CheckVyber()
        ' Both buttons start enabled, and the checks below can only disable them.
        btnRigtToLeft.Enabled = True
        btnLeftToRight.Enabled = True
        If AddreesEdit1.SelectedFolder Is Nothing Or AddreesEdit2.SelectedAddress Is Nothing Then 'zakaz prazdne
            btnRigtToLeft.Enabled = False
        Else
            ' Blocks moving an address into the group that already holds it: with left folder ID 5
            ' and a right-hand address in group 5, the right-to-left button stays disabled.
            If AddreesEdit1.SelectedFolder.AddressGroup_ID = AddreesEdit2.SelectedAddress.ParentList.ParentGroup.AddressGroup_ID Then 'nedovole zmenit stejnou skupinu
                btnRigtToLeft.Enabled = False
            End If
        End If

        If AddreesEdit2.SelectedFolder Is Nothing Or AddreesEdit1.SelectedAddress Is Nothing Then 'zakaz prazdne
            btnLeftToRight.Enabled = False
        Else
            If AddreesEdit2.SelectedFolder.AddressGroup_ID = AddreesEdit1.SelectedAddress.ParentList.ParentGroup.AddressGroup_ID Then 'nedovole zmenit stejnou skupinu
                btnLeftToRight.Enabled = False
            End If
        End If

    End Sub



    Private Sub btnLeftToRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLeftToRight.Click
        Dim psql As New PrintEnvelopeVisual.DBAddress
        Dim oAddress As C_Address
        Dim oDestinFolder As C_AddressGroup
        oAddress = AddreesEdit1.SelectedAddress
        oDestinFolder = AddreesEdit2.SelectedFolder
        Dim oSourceFolder As C_AddressGroup

        ' The source group is read from the address before anything is moved, so its ID is the
        ' group the address is leaving.
        oSourceFolder = oAddress.ParentList.ParentGroup


        ' The database is changed first, so if this call throws, neither editor is updated.
        psql.ZmenaSkupiny(oAddress.Address_ID, oDestinFolder.AddressGroup_ID)

        ' Both editors get the same IDs, whichever side the address was picked on.
        AddreesEdit1.PresunAdresuDoSlozky(oAddress.Address_ID, oSourceFolder.AddressGroup_ID, oDestinFolder.AddressGroup_ID)
        AddreesEdit2.PresunAdresuDoSlozky(oAddress.Address_ID, oSourceFolder.AddressGroup_ID, oDestinFolder.AddressGroup_ID)
    End Sub

    Private Sub btnRigtToLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRigtToLeft.Click
        Dim psql As New PrintEnvelopeVisual.DBAddress
        Dim oAddress As C_Address
        Dim oDestinFolder As C_AddressGroup
        oAddress = AddreesEdit2.SelectedAddress
        oDestinFolder = AddreesEdit1.SelectedFolder
        Dim oSourceFolder As C_AddressGroup

        oSourceFolder = oAddress.ParentList.ParentGroup


        psql.ZmenaSkupiny(oAddress.Address_ID, oDestinFolder.AddressGroup_ID)

        AddreesEdit1.PresunAdresuDoSlozky(oAddress.Address_ID, oSourceFolder.AddressGroup_ID, oDestinFolder.AddressGroup_ID)
        AddreesEdit2.PresunAdresuDoSlozky(oAddress.Address_ID, oSourceFolder.AddressGroup_ID, oDestinFolder.AddressGroup_ID)
    End Sub
End Class
