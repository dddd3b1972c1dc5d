' Holds one label-sheet layout: page size, corner offsets, row and column spacing and counts, an
' address and a font. It also carries the edit state that decides how Update writes the record
' through DBPagesLabel. Setters of layout fields raise PropertyChanged, but the flag setters do
' not. Edit snapshots the fields and Cancel restores them. AddNew, Edit and Delete set the flags
' that Dirty reports and that Update acts on. Update needs Parent to be set for new and deleted
' records, because it asks the owning C_SeznamPagesLabels about uniqueness and removes itself from
' it.
Imports System.ComponentModel

Public Class C_PageLabels
    Implements INotifyPropertyChanged

    ''' <summary>
    ''' Raises the event with the given property name so bindings refresh that one property. Only
    ''' the layout setters call it.
    ''' </summary>
    Protected Sub OnPropertyChanged(name As String)

        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(name))
    End Sub

    Public Event PropertyChanged As PropertyChangedEventHandler _
        Implements INotifyPropertyChanged.PropertyChanged


    ''' <summary>
    ''' Parent can be written once. A second assignment raises error vbObjectError + 32144, even if
    ''' it passes the same list. C_SeznamPagesLabels.AddNew checks for Nothing first for this
    ''' reason.
    ''' </summary>
    Public Property Parent() As C_SeznamPagesLabels
        Get
            Parent = mvarParent
        End Get
        Set(value As C_SeznamPagesLabels)
            If mvarParent Is Nothing Then
                mvarParent = value
            Else
                'Can't set value!
                Err.Raise(vbObjectError + 32144, Nothing, "Parent property is read-only")
            End If
        End Set
    End Property

    ''' <summary>
    ''' True if any one flag is set. For example, IsNew True with IsEdit and IsDeleted False still
    ''' gives True.
    ''' </summary>
    Public ReadOnly Property Dirty As Boolean
        Get
            'return true if record should be added or updated, 
            'false otherwise
            If mvarIsEdit Or mvarIsNew Or mvarIsDeleted Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property


    ''' <summary>
    ''' Určuje, zda je objekt editován.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property IsEdit() As Boolean
        Get
            IsEdit = mvarIsEdit
        End Get
        Set(value As Boolean)
            ' Setting IsEdit here takes no snapshot. If it is set True without calling Edit,
            ' Cancel restores whatever the old_ fields last held.
            mvarIsEdit = value
        End Set
    End Property

    Private mvarIsEdit As Boolean


    ''' <summary>
    ''' Určuje, zda objekt vznikl nově 
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property IsNew() As Boolean
        Get
            IsNew = mvarIsNew
        End Get
        Set(value As Boolean)
            ' Plain flag. Update reads it to choose an insert, and clears it after a successful
            ' insert.
            mvarIsNew = value
        End Set
    End Property

    Private mvarIsNew As Boolean


    Public Property Page_ID() As String
        Get
            Page_ID = mvarPage_ID
        End Get
        Set(value As String)
            mvarPage_ID = value
            ' Each layout setter stores the value and then raises PropertyChanged with its own
            ' name, including when the value has not changed.
            OnPropertyChanged("Page_ID")
        End Set
    End Property

    Private mvarPage_ID As String


    Public Property Address() As String
        Get
            Address = mvarAddress
        End Get
        Set(value As String)
            mvarAddress = value
            OnPropertyChanged("Address")
        End Set
    End Property

    Private mvarAddress As String


    Public Property PageSizeWidth() As Integer
        Get
            PageSizeWidth = mvarPageSizeWidth
        End Get
        Set(value As Integer)
            mvarPageSizeWidth = value
            OnPropertyChanged("PageSizeWidth")
        End Set
    End Property

    Private mvarPageSizeWidth As Integer


    Public Property PageSizeHeight() As Integer
        Get
            PageSizeHeight = mvarPageSizeHeight
        End Get
        Set(value As Integer)
            mvarPageSizeHeight = value
            OnPropertyChanged("PageSizeHeight")
        End Set
    End Property

    Private mvarPageSizeHeight As Integer

    ''' <summary>
    ''' Odsazení leveho horního rohu etikety od leveho horního rohu listu
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property LeftCornerDistanc() As Integer
        Get
            LeftCornerDistanc = mvarLeftCornerDistanc
        End Get
        Set(value As Integer)
            mvarLeftCornerDistanc = value
            OnPropertyChanged("LeftCornerDistanc")
        End Set
    End Property

    Private mvarLeftCornerDistanc As Integer

    ''' <summary>
    ''' Odsazení leveho horního rohu etikety od leveho horního rohu listu
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property UpCornerDistanc() As Integer
        Get
            UpCornerDistanc = mvarUpCornerDistanc
        End Get
        Set(value As Integer)
            mvarUpCornerDistanc = value
            OnPropertyChanged("UpCornerDistanc")
        End Set
    End Property

    Private mvarUpCornerDistanc As Integer

    ''' <summary>
    ''' Vzdálenost mezi sloupci
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ColumnsDistanc() As Integer
        Get
            ColumnsDistanc = mvarColumnsDistanc
        End Get
        Set(value As Integer)
            mvarColumnsDistanc = value
            OnPropertyChanged("ColumnsDistanc")
        End Set
    End Property

    Private mvarColumnsDistanc As Integer

    ''' <summary>
    ''' Vzdálenost mezi radky
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property RowsDistanc() As Integer
        Get
            RowsDistanc = mvarRowsDistanc
        End Get
        Set(value As Integer)
            mvarRowsDistanc = value
            OnPropertyChanged("RowsDistanc")
        End Set
    End Property

    Private mvarRowsDistanc As Integer

    ''' <summary>
    ''' Pocet sloupcu na listu
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ColumnsCount() As Integer
        Get
            ColumnsCount = mvarColumnsCount
        End Get
        Set(value As Integer)
            mvarColumnsCount = value
            OnPropertyChanged("ColumnsCount")
        End Set
    End Property

    Private mvarColumnsCount As Integer

    ''' <summary>
    ''' Pocet radku na listu
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property RowsCount() As Integer
        Get
            RowsCount = mvarRowsCount
        End Get
        Set(value As Integer)
            mvarRowsCount = value
            OnPropertyChanged("RowsCount")
        End Set
    End Property

    Private mvarRowsCount As Integer

    ''' <summary>
    ''' font popisku etikety
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property PageLabelsFont() As Font
        Get
            PageLabelsFont = mvarPageLabelsFont
        End Get
        Set(value As Font)
            mvarPageLabelsFont = value
            OnPropertyChanged("PageLabelsFont")
        End Set
    End Property

    Private mvarPageLabelsFont As Font

    ''' <summary>
    ''' Snapshot taken by Edit and read back only by Cancel. Calling Edit twice replaces the earlier
    ''' snapshot.
    ''' </summary>
    Private old_mvarPage_ID As String
    Private old_mvarAddress As String
    Private old_mvarPageSizeWidth As Integer
    Private old_mvarPageSizeHeight As Integer
    Private old_mvarLeftCornerDistanc As Integer
    Private old_mvarUpCornerDistanc As Integer
    Private old_mvarColumnsDistanc As Integer
    Private old_mvarRowsDistanc As Integer
    Private old_mvarColumnsCount As Integer
    Private old_mvarRowsCount As Integer
    Private old_mvarPageLabelsFont As Font

    ''' <summary>
    ''' The font is stored by reference. If the same Font object is later changed elsewhere, the
    ''' snapshot sees the change.
    ''' </summary>
    Public Sub Edit()
        'Save all values in case Cancel is called during edit
        old_mvarPage_ID = mvarPage_ID
        old_mvarAddress = mvarAddress
        old_mvarPageSizeWidth = mvarPageSizeWidth
        old_mvarPageSizeHeight = mvarPageSizeHeight
        old_mvarLeftCornerDistanc = mvarLeftCornerDistanc
        old_mvarUpCornerDistanc = mvarUpCornerDistanc
        old_mvarColumnsDistanc = mvarColumnsDistanc
        old_mvarRowsDistanc = mvarRowsDistanc
        old_mvarColumnsCount = mvarColumnsCount
        old_mvarRowsCount = mvarRowsCount
        old_mvarPageLabelsFont = mvarPageLabelsFont

        'Set editing flag for this record only
        mvarIsEdit = True
    End Sub


    ''' <summary>
    ''' Only marks the record. Nothing is removed until Update succeeds in deleting it from the
    ''' database.
    ''' </summary>
    Public Sub Delete()
        mvarIsDeleted = True
    End Sub


    ''' <summary>
    ''' Only sets the flag. Update later checks Page_ID for uniqueness before inserting.
    ''' </summary>
    Public Sub AddNew()
        mvarIsNew = True
    End Sub


    ''' <summary>
    ''' IsDeleted and IsNew are always cleared, but fields come back only if an edit is in progress.
    ''' </summary>
    Public Sub Cancel()
        mvarIsDeleted = False
        ' The fields are restored directly, so PropertyChanged is not raised and bound views keep
        ' showing the edited values until they refresh.
        If mvarIsEdit Then
            mvarPage_ID = old_mvarPage_ID
            mvarAddress = old_mvarAddress
            mvarPageSizeWidth = old_mvarPageSizeWidth
            mvarPageSizeHeight = old_mvarPageSizeHeight
            mvarLeftCornerDistanc = old_mvarLeftCornerDistanc
            mvarUpCornerDistanc = old_mvarUpCornerDistanc
            mvarColumnsDistanc = old_mvarColumnsDistanc
            mvarRowsDistanc = old_mvarRowsDistanc
            mvarColumnsCount = old_mvarColumnsCount
            mvarRowsCount = old_mvarRowsCount
            mvarPageLabelsFont = old_mvarPageLabelsFont
            mvarIsEdit = False
        End If
        mvarIsNew = False
    End Sub


    Public Property IsDeleted() As Boolean
        Get
            IsDeleted = mvarIsDeleted
        End Get
        Set(value As Boolean)
            mvarIsDeleted = value
        End Set
    End Property

    Private mvarIsDeleted As Boolean

    Private mvarParent As C_SeznamPagesLabels

    ''' <summary>
    ''' The edit, new and deleted branches are checked in that order, and more than one can run in a
    ''' single call. The result becomes True on any successful branch and is not set back to False
    ''' by a later failing branch. Database exceptions are rethrown unchanged, while a reported
    ''' failure only shows a message and leaves its flag set.
    ''' </summary>
    Public Function Update() As Boolean
        Dim DB As New DBPagesLabel
        Update = False
        If Me.IsEdit Then
            With DB
                Try
                    If Not .UpdatePage(Page_ID, Address, PageSizeWidth, PageSizeHeight, LeftCornerDistanc, UpCornerDistanc, ColumnsDistanc, RowsDistanc, ColumnsCount, RowsCount, PageLabelsFont) Then
                        MsgBox("Změna údajů se nezdařila.", MsgBoxStyle.Exclamation, "Chyba aplikace !")
                    Else
                        Me.IsEdit = False
                        Update = True
                    End If
                Catch
                    Throw
                End Try

            End With
        End If
        ' A record with a Page_ID already used by another item in Parent is not inserted. The
        ' early Return also skips the delete branch.
        If Me.IsNew Then
            'Make sure value is unique
            If Me.Parent.IsUnique(Me) Then
                With DB
                    Try
                        If Not .InsertPage(Page_ID, Address, PageSizeWidth, PageSizeHeight, LeftCornerDistanc, UpCornerDistanc, ColumnsDistanc, RowsDistanc, ColumnsCount, RowsCount, PageLabelsFont) Then
                            MsgBox("Změna údajů se nezdařila.", MsgBoxStyle.Exclamation, "Chyba aplikace !")
                        Else
                            Me.IsNew = False
                            Update = True
                        End If

                    Catch
                        Throw
                    End Try
                End With
            Else
                Return False
            End If
        End If
        If Me.IsDeleted Then
            With DB
                Try
                    If Not .DeletePage(Page_ID) Then
                        MsgBox("Změna údajů se nezdařila.", MsgBoxStyle.Exclamation, "Chyba aplikace !")
                    Else
                        ' After the database row is gone, the object leaves its parent collection,
                        ' and IsDeleted is cleared so Dirty no longer reports it.
                        Me.Parent.Remove(Me)
                        Me.IsDeleted = False
                        Update = True
                    End If
                Catch
                    Throw
                End Try
            End With
        End If

    End Function

End Class
