''' <summary>
''' The country choice of the address dialog: ComboBox1 lists the C_state items of DataSource by
''' country name, and SelectState is the chosen one.
''' </summary>
Public Class StateSelection

    Private mvarDataSource As C_SeznamStatu
    Private mvarAdminMode As Boolean = False

    ''' <summary>
    ''' Raised when another country is chosen in ComboBox1.
    ''' </summary>
    Public Event SelectedIndexChanged(ByRef sender As Object, ByRef e As EventArgs)

    Public Property AdminMode() As Boolean
        Get
            Return mvarAdminMode
        End Get
        Set(ByVal value As Boolean)
            mvarAdminMode = value
        End Set
    End Property

    Public Property DataSource() As C_SeznamStatu
        Get
            Return mvarDataSource
        End Get
        Set(ByVal value As C_SeznamStatu)
            mvarDataSource = value
            ComboBox1.Items.Clear()
            If value IsNot Nothing Then
                For Each oState As C_state In value
                    ComboBox1.Items.Add(oState)
                Next
            End If
        End Set
    End Property

    ''' <summary>
    ''' The country chosen in ComboBox1. A country given here is found in the list by its
    ''' ID_STATE, as it may be a copy loaded on its own; Nothing clears the choice.
    ''' </summary>
    Public Property SelectState() As C_state
        Get
            Return CType(ComboBox1.SelectedItem, C_state)
        End Get
        Set(ByVal value As C_state)
            If value Is Nothing Then
                ComboBox1.SelectedIndex = -1
                Exit Property
            End If
            For Each oState As C_state In ComboBox1.Items
                If oState.ID_STATE = value.ID_STATE Then
                    ComboBox1.SelectedItem = oState
                    Exit Property
                End If
            Next
        End Set
    End Property

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        RaiseEvent SelectedIndexChanged(Me, e)
    End Sub

End Class
