''' <summary>
''' An address group record that tracks its pending database work in the IsNew, IsEdit and IsDeleted
''' flags, which Dirty combines. Update writes that work through DBAddressGroup in the order insert,
''' update, delete. The group owns an address list whose ParentGroup the constructor points back at
''' this group. Parent links it to the owning group list and can be set only once. Only GroupName
''' raises PropertyChanged, so bindings hear of name changes alone.
''' </summary>
Public Class C_AddressGroup
    Implements System.ComponentModel.INotifyPropertyChanged

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    Protected Sub OnPropertyChanged(ByVal name As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(name))
    End Sub

    Private mvarAddressGroup_ID As String           'lokální kopie
    Private mvarGroupName As String = "" 'lokální kopie
    ''' <summary>
    ''' Created by the field initializer, which runs before the constructor body, so New can already
    ''' set the list's back reference.
    ''' </summary>
    Private _SeznamAdres As New C_SeznamAddress 'lokální kopie
    Private mvarIsNew As Boolean    'lokální kopie
    Private mvarIsEdit As Boolean    'lokální kopie
    Private mvarIsDeleted As Boolean    'lokální kopie

    Private mvarParent As C_SeznamAddressGroup
    Public Property Parent() As C_SeznamAddressGroup

        Get
            Return mvarParent
        End Get
        Set(ByVal value As C_SeznamAddressGroup)
            ' The first assignment wins; any later one, even with the same list, raises an error.
            If mvarParent Is Nothing Then
                mvarParent = value
            Else
                Err.Raise(vbObjectError + 32144, , "Parent property is read-only")
            End If
        End Set
    End Property

    Public ReadOnly Property Dirty() As Boolean
        Get
            If mvarIsEdit = True Or mvarIsNew = True Or mvarIsDeleted = True Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    Public Property IsEdit() As Boolean


        Get
            IsEdit = mvarIsEdit

        End Get

        Set(ByVal vData As Boolean)
            mvarIsEdit = vData

        End Set

    End Property

    Public Property IsNew() As Boolean


        Get
            IsNew = mvarIsNew

        End Get

        Set(ByVal vData As Boolean)
            mvarIsNew = vData

        End Set

    End Property


    Public Property IsDeleted() As Boolean
        Get
            IsDeleted = mvarIsDeleted
        End Get

        Set(ByVal vData As Boolean)
            mvarIsDeleted = vData
        End Set
    End Property

    Public Property AddressGroup_ID() As String

        Get
            Return mvarAddressGroup_ID
        End Get
        Set(ByVal vData As String)
            mvarAddressGroup_ID = vData
        End Set
    End Property

    ''' <summary>
    ''' The ID returned by Insert is zero-padded to four characters, so 7 becomes "0007". Each
    ''' handled flag is cleared, so a second call does nothing. The result is True whenever no
    ''' exception escapes.
    ''' </summary>
    Public Function Update() As Boolean
        Dim DB As New DBAddressGroup
        If Me.Dirty Then
            If Me.IsNew Then
                Me.AddressGroup_ID = DB.Insert(GroupName).ToString.PadLeft(4, "0"c)
                Me.IsNew = False
            End If

            If Me.IsEdit Then
                DB.Update(Me.AddressGroup_ID, _
                                Me.GroupName)
                Me.IsEdit = False
            End If

            If Me.IsDeleted Then
                DB.Delete(Me.AddressGroup_ID)
                Me.IsDeleted = False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Needs Parent set, since Parent.Remove is called on it; the database row is deleted only when
    ''' Update later runs on this object.
    ''' </summary>
    Public Function Delete() As Boolean
        Parent.Remove(Me) 'Odstraní z kolekce, ale ne z databáze
        mvarIsDeleted = True
        Return True

    End Function

    Public Property GroupName() As String
        Get
            GroupName = mvarGroupName
        End Get
        Set(ByVal Value As String)
            ' Does not set IsEdit, so Update saves a rename only if IsEdit is also set.
            mvarGroupName = Value
            OnPropertyChanged("GroupName")
        End Set
    End Property

    Public Property SeznamAdres() As C_SeznamAddress
        Get
            SeznamAdres = _SeznamAdres
        End Get
        Set(ByVal Value As C_SeznamAddress)
            _SeznamAdres = Value
        End Set

    End Property

    Public Sub New()
        _SeznamAdres.ParentGroup = Me
    End Sub
End Class
