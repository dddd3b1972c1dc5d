''' <summary>
''' Edits an address group's name: the caller assigns oAddressGroup before showing the form, Load
''' copies its name into the text box, and OK writes the edited text back.
''' </summary>
Public Class frmAddressGroup
    Public oSeznamAddressGroup As C_SeznamAddressGroup
    Public oAddressGroup As C_AddressGroup
    Public ModeForm As mode = mode.Show

    Public Enum mode As Short
        Add = 1
        Show = 2
        Edit = 3
        Delete = 4
    End Enum

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        oAddressGroup.GroupName = txtGroupName.Text
        Select Case ModeForm
            Case mode.Add

            Case mode.Delete

            Case Else

        End Select

    End Sub

    Private Sub frmAddressGroup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Throws if oAddressGroup was not assigned before the form loads.
        txtGroupName.Text = oAddressGroup.GroupName
    End Sub
End Class
