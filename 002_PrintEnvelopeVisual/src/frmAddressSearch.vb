' Lets the user search the addresses of every supplied address group and pick one. On load it
' gathers all groups' addresses into one private list, sorted by company and then surname. Filtruj
' copies the matching entries into a BindingList bound to the grid, and it runs again after every
' edit of the search box. The caller must set oSeznamAddressGroup before the form loads. Selecting
' reads the grid's current row into SelectedAddress, and a double click also closes the dialog
' with OK.
Imports System.ComponentModel

Public Class frmAddressSearch

    ''' <summary>
    ''' Must be assigned before Load runs, because Load loops over it directly.
    ''' </summary>
    Public oSeznamAddressGroup As C_SeznamAddressGroup
    Private tmpList As New List(Of C_Address)
    Private pList As New BindingList(Of C_Address)
    ''' <summary>
    ''' Stays Nothing when no current row could be read.
    ''' </summary>
    Public SelectedAddress As C_Address


    Private Sub frmAddressSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim oAddressEng As New C_AddressEng()
        DataGridView1.AutoGenerateColumns = False

        ' collect the addresses of all groups into one list
        tmpList.Clear()
        For Each oGroup As C_AddressGroup In oSeznamAddressGroup
            For Each oAddress As C_Address In oGroup.SeznamAdres
                tmpList.Add(oAddress)
            Next oAddress
        Next oGroup

        ' sort by company and surname
        tmpList.Sort(Function(x, y) (x.COMPANY & x.SURNAME).CompareTo(y.COMPANY & y.SURNAME))

        ' Fills pList before it is bound. Later calls only clear and refill this same BindingList,
        ' so the grid updates through its change notifications.
        Filtruj()
        DataGridView1.DataSource = pList

    End Sub

    ''' <summary>
    ''' Rebuilds pList from tmpList in sorted order. A row matches if the search text appears
    ''' anywhere in any of ten fields, ignoring case; for example, "nov" matches the surname
    ''' "Novak".
    ''' </summary>
    Private Sub Filtruj()
        pList.Clear()
        For Each oAddress As C_Address In tmpList
            ' a search pattern has been typed into the text box
            If Me.txtSearchField.Text.Length > 0 Then

                ' case insensitive search
                If oAddress.COMPANY.IndexOf(Me.txtSearchField.Text, 0, StringComparison.CurrentCultureIgnoreCase) > -1 _
                Or oAddress.NAME.IndexOf(Me.txtSearchField.Text, 0, StringComparison.CurrentCultureIgnoreCase) > -1 _
                Or oAddress.SURNAME.IndexOf(Me.txtSearchField.Text, 0, StringComparison.CurrentCultureIgnoreCase) > -1 _
                Or oAddress.STREET_NAME.IndexOf(Me.txtSearchField.Text, 0, StringComparison.CurrentCultureIgnoreCase) > -1 _
                Or oAddress.ADDRESSROW1.IndexOf(Me.txtSearchField.Text, 0, StringComparison.CurrentCultureIgnoreCase) > -1 _
                Or oAddress.ADDRESSROW2.IndexOf(Me.txtSearchField.Text, 0, StringComparison.CurrentCultureIgnoreCase) > -1 _
                Or oAddress.ADDRESSROW3.IndexOf(Me.txtSearchField.Text, 0, StringComparison.CurrentCultureIgnoreCase) > -1 _
                Or oAddress.ADDRESSROW4.IndexOf(Me.txtSearchField.Text, 0, StringComparison.CurrentCultureIgnoreCase) > -1 _
                Or oAddress.ADDRESSROW5.IndexOf(Me.txtSearchField.Text, 0, StringComparison.CurrentCultureIgnoreCase) > -1 _
                Or oAddress.LOCALITY.IndexOf(Me.txtSearchField.Text, 0, StringComparison.CurrentCultureIgnoreCase) > -1 Then
                    pList.Add(oAddress)
                End If

            Else
                ' empty search pattern, show everything
                pList.Add(oAddress)

            End If
        Next oAddress

    End Sub

    Private Sub txtSearchField_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearchField.TextChanged
        Filtruj()
    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click

        ' Asks the grid's BindingContext for the manager of the same source, so Current is the
        ' C_Address at the selected position.
        Dim bManager As BindingManagerBase = DataGridView1.BindingContext(DataGridView1.DataSource, DataGridView1.DataMember)
        Try
            SelectedAddress = CType(bManager.Current, C_Address)
        Catch ex As Exception
            ' With an empty list, reading Current throws, so no address is chosen.
            SelectedAddress = Nothing
        End Try

    End Sub


    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        btnSelect_Click(sender, e)
        ' Setting DialogResult closes a form that was shown modally, returning OK.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
End Class
