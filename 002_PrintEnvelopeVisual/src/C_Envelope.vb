' An envelope print layout holds page size and margin, sender and receiver text with positions and
' fonts, and an optional logo, all exposed to data binding through PropertyChanged. Each layout
' setter also sets IsEdit. Edit snapshots every layout field into the old_ fields and Cancel
' restores them, so only changes made after Edit can be undone. Update saves pending work through
' DBEnvelopes in the order update, insert, delete. It relies on Parent, the owning
' C_SeznamEnvelopes, for the uniqueness check and for removal after a delete.
Imports System.Windows.Forms
Public Class C_Envelope
Implements System.ComponentModel.INotifyPropertyChanged
    Private mvarPageSizeHeight As Integer 'lokální kopie
    Private mvarPageLeftMargin As Integer 'lokální kopie
    Private mvarReceiver As String    'lokální kopie
    Private mvarSender As String           'lokální kopie
    Private mvarPrintSender As Boolean    'lokální kopie
    Private mvarSender_Left As Integer     'lokální kopie
    Private mvarSender_Top As Integer    'lokální kopie
    Private mvarReceiver_Left As Integer    'lokální kopie
    Private mvarReceiver_Top As Integer    'lokální kopie
    Private mvarRotate As Boolean 'lokální kopie
    ''' <summary>
    ''' Fonts are held by reference, and Edit snapshots the reference rather than a copy of the
    ''' font.
    ''' </summary>
    Private mvarSender_Font As System.Drawing.Font 'lokální kopie
    Private mvarReceiver_Font As System.Drawing.Font 'lokální kopie

    Private mvarPrintImage As Boolean 'lokální kopie
    Private mvarImageLogoTop As Integer 'lokální kopie
    Private mvarImageLogoLeft As Integer 'lokální kopie
    Private mvarImageLogoHeight As Integer 'lokální kopie
    Private mvarImageLogoWidth As Integer 'lokální kopie

    Private old_mvarAddress As String

    ''' <summary>
    ''' Snapshot written by Edit and read back by Cancel; until Edit first runs these hold the type
    ''' defaults (0, False, Nothing).
    ''' </summary>
    Private old_mvarPageSizeHeight As Integer
    Private old_mvarPageLeftMargin As Integer
    Private old_mvarReceiver As String
    Private old_mvarSender As String
    Private old_mvarPrintSender As Boolean
    Private old_mvarSender_Left As Integer
    Private old_mvarSender_Top As Integer
    Private old_mvarReceiver_Left As Integer
    Private old_mvarReceiver_Top As Integer
    Private old_mvarRotate As Boolean
    Private old_mvarSender_Font As System.Drawing.Font
    Private old_mvarReceiver_Font As System.Drawing.Font
    Private old_mvarPrintImage As Boolean
    Private old_mvarImageLogoTop As Integer
    Private old_mvarImageLogoLeft As Integer
    Private old_mvarImageLogoHeight As Integer
    Private old_mvarImageLogoWidth As Integer
    ''' <summary>
    ''' IsNew is set by AddNew, IsDeleted by Delete, and IsEdit by Edit and by every layout setter.
    ''' Update clears each one only when its database step succeeds.
    ''' </summary>
    Private mvarIsNew As Boolean    'lokální kopie
    Private mvarIsEdit As Boolean    'lokální kopie
    Private mvarIsDeleted As Boolean    'lokální kopie

    ''' <summary>
    ''' Owning list, set once through Parent and used by Update for IsUnique and Remove.
    ''' </summary>
    Private mvarParent As C_SeznamEnvelopes 'lokální kopie

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    Protected Sub OnPropertyChanged(ByVal name As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(name))
    End Sub

    Public Property Parent() As C_SeznamEnvelopes

        Get
            Return mvarParent
        End Get
        Set(ByVal value As C_SeznamEnvelopes)
            ' Can be assigned once; any later assignment raises an error, so an envelope stays
            ' tied to the list it was first given.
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
    ''' <summary>
    ''' MemberwiseClone copies every field shallowly, so the copy shares the same Font objects and
    ''' Parent, and holds the same snapshot, state flags and PropertyChanged handlers. Only Page_ID
    ''' differs: "DL" becomes "DL_copy". Setting it raises PropertyChanged to the handlers copied
    ''' from the original.
    ''' </summary>
    Public Function DeepCopy() As C_Envelope
        Dim other As C_Envelope = DirectCast(Me.MemberwiseClone(), C_Envelope)
        other.Page_ID = Me.Page_ID & "_copy"
        Return other
    End Function

    Private mvarPage_ID As String    'lokální kopie
    Private old_mvarPage_ID As String
    Public Property Page_ID() As String

        Get
            Page_ID = mvarPage_ID
        End Get

        Set(ByVal Value As String)
            ' Does not set IsEdit, so changing the ID alone does not make Dirty True.
            mvarPage_ID = Value
            OnPropertyChanged("Page_ID")
        End Set

    End Property
    Private mvarPageSizeWidth As Integer 'lokální kopie
    Private old_mvarPageSizeWidth As Integer
    Public Property PageSizeWidth() As Integer
        Get
            PageSizeWidth = mvarPageSizeWidth
        End Get
        Set(ByVal Value As Integer)
            ' Every layout setter follows this pattern: store the value, set IsEdit, then raise
            ' PropertyChanged with the property name.
            mvarPageSizeWidth = Value
            mvarIsEdit = True
            OnPropertyChanged("PageSizeWidth")
        End Set
    End Property

    Public ReadOnly Property PrintPageWidth() As Integer

        Get
            ' Swaps the stored sizes when Rotate is set: a 220 by 110 page gives PrintPageWidth
            ' 110 and PrintPageHeight 220. IIf returns Object, which is converted back to Integer
            ' on return.
            Return IIf(Rotate, PageSizeHeight, PageSizeWidth)
        End Get

    End Property

    Public ReadOnly Property PrintPageHeight() As Integer

        Get
            Return IIf(Rotate, PageSizeWidth, PageSizeHeight)
        End Get

    End Property

    Public Property PageSizeHeight() As Integer
        Get
            PageSizeHeight = mvarPageSizeHeight
        End Get
        Set(ByVal Value As Integer)
            mvarPageSizeHeight = Value
            mvarIsEdit = True
            OnPropertyChanged("PageSizeHeight")

        End Set

    End Property

    Public Property PageLeftMargin() As Integer
        Get
            PageLeftMargin = mvarPageLeftMargin
        End Get
        Set(ByVal Value As Integer)
            mvarPageLeftMargin = Value
            mvarIsEdit = True
            OnPropertyChanged("PageLeftMargin")
        End Set
    End Property

    Public Property Receiver() As String
        Get
            Receiver = mvarReceiver
        End Get
        Set(ByVal Value As String)
            mvarReceiver = Value
            mvarIsEdit = True
            OnPropertyChanged("Receiver")
        End Set
    End Property

    Public Property Sender() As String
        Get
            Sender = mvarSender
        End Get
        Set(ByVal Value As String)
            mvarSender = Value
            mvarIsEdit = True
            OnPropertyChanged("Sender")
        End Set
    End Property

    Public Property PrintSender() As Boolean
        Get
            PrintSender = mvarPrintSender
        End Get
        Set(ByVal Value As Boolean)
            mvarPrintSender = Value
            mvarIsEdit = True
            OnPropertyChanged("PrintSender")
        End Set
    End Property

    Public Property Sender_Left() As Integer
        Get
            Sender_Left = mvarSender_Left
        End Get
        Set(ByVal Value As Integer)
            mvarSender_Left = Value
            mvarIsEdit = True
            OnPropertyChanged("Sender_Left")
        End Set
    End Property

    Public Property Sender_Top() As Integer
        Get
            Sender_Top = mvarSender_Top
        End Get
        Set(ByVal Value As Integer)
            mvarSender_Top = Value
            mvarIsEdit = True
            OnPropertyChanged("Sender_Top")
        End Set
    End Property

    Public Property Receiver_Left() As Integer
        Get
            Receiver_Left = mvarReceiver_Left
        End Get
        Set(ByVal Value As Integer)
            mvarReceiver_Left = Value
            mvarIsEdit = True
            OnPropertyChanged("Receiver_Left")
        End Set
    End Property

    Public Property Receiver_Top() As Integer
        Get
            Receiver_Top = mvarReceiver_Top
        End Get
        Set(ByVal Value As Integer)
            mvarReceiver_Top = Value
            mvarIsEdit = True
            OnPropertyChanged("Receiver_Top")
        End Set
    End Property

    Public Property Rotate() As Boolean
        Get
            Rotate = mvarRotate
        End Get
        Set(ByVal Value As Boolean)
            mvarRotate = Value
            mvarIsEdit = True
            OnPropertyChanged("Rotate")
        End Set
    End Property

    Public Property Sender_Font() As System.Drawing.Font
        Get
            Sender_Font = mvarSender_Font
        End Get
        Set(ByVal Value As System.Drawing.Font)
            mvarSender_Font = Value
            mvarIsEdit = True
            OnPropertyChanged("Sender_Font")
        End Set
    End Property

    Public Property Receiver_Font() As System.Drawing.Font
        Get
            Receiver_Font = mvarReceiver_Font
        End Get
        Set(ByVal Value As System.Drawing.Font)
            mvarReceiver_Font = Value
            mvarIsEdit = True
            OnPropertyChanged("Receiver_Font")
        End Set
    End Property

    Public Property PrintImage() As Boolean
        Get
            PrintImage = mvarPrintImage
        End Get
        Set(ByVal Value As Boolean)
            mvarPrintImage = Value
            mvarIsEdit = True
            OnPropertyChanged("PrintImage")
        End Set
    End Property

    Public Property ImageLogoTop() As Integer
        Get
            ImageLogoTop = mvarImageLogoTop
        End Get
        Set(ByVal Value As Integer)
            mvarImageLogoTop = Value
            mvarIsEdit = True
            OnPropertyChanged("ImageLogoTop")
        End Set
    End Property

    Public Property ImageLogoLeft() As Integer
        Get
            ImageLogoLeft = mvarImageLogoLeft
        End Get
        Set(ByVal Value As Integer)
            mvarImageLogoLeft = Value
            mvarIsEdit = True
            OnPropertyChanged("ImageLogoLeft")
        End Set
    End Property

    Public Property ImageLogoHeight() As Integer
        Get
            ImageLogoHeight = mvarImageLogoHeight
        End Get
        Set(ByVal Value As Integer)
            mvarImageLogoHeight = Value
            mvarIsEdit = True
            OnPropertyChanged("ImageLogoHeight")
        End Set
    End Property

    Public Property ImageLogoWidth() As Integer
        Get
            ImageLogoWidth = mvarImageLogoWidth
        End Get
        Set(ByVal Value As Integer)
            mvarImageLogoWidth = Value
            ' Raises PropertyChanged before setting IsEdit, so handlers for this property still
            ' see the earlier IsEdit value.
            OnPropertyChanged("ImageLogoWidth")
            mvarIsEdit = True
        End Set
    End Property

    ''' <summary>
    ''' Also sets IsEdit, so Dirty becomes True even if nothing changes afterwards. Calling it again
    ''' overwrites the snapshot with the current values.
    ''' </summary>
    Public Sub Edit()
        'Kopie dat
        old_mvarPage_ID = mvarPage_ID
        old_mvarPageSizeWidth = mvarPageSizeWidth
        old_mvarPageSizeHeight = mvarPageSizeHeight
        old_mvarPageLeftMargin = mvarPageLeftMargin
        old_mvarReceiver = mvarReceiver
        old_mvarSender = mvarSender
        old_mvarPrintSender = mvarPrintSender
        old_mvarSender_Left = mvarSender_Left
        old_mvarSender_Top = mvarSender_Top
        old_mvarReceiver_Left = mvarReceiver_Left
        old_mvarReceiver_Top = mvarReceiver_Top
        old_mvarRotate = mvarRotate
        old_mvarSender_Font = mvarSender_Font
        old_mvarReceiver_Font = mvarReceiver_Font
        old_mvarPrintImage = mvarPrintImage
        old_mvarImageLogoTop = mvarImageLogoTop
        old_mvarImageLogoLeft = mvarImageLogoLeft
        old_mvarImageLogoHeight = mvarImageLogoHeight
        old_mvarImageLogoWidth = mvarImageLogoWidth
        mvarIsEdit = True
    End Sub
    ''' <summary>
    ''' Only flags the envelope; the database row and the entry in Parent are removed by Update.
    ''' </summary>
    Public Sub Delete()
        mvarIsDeleted = True
    End Sub

    ''' <summary>
    ''' Marks the envelope for InsertPage on the next Update; Cancel clears the mark.
    ''' </summary>
    Public Sub AddNew()
        mvarIsNew = True
    End Sub

    ''' <summary>
    ''' Restores from the snapshot whenever IsEdit is set, whether that came from Edit or from a
    ''' setter. Without an earlier Edit, the fields fall back to the old_ defaults. Fields are
    ''' written directly, so no PropertyChanged is raised and bound controls keep showing the old
    ''' values. IsDeleted and IsNew are cleared in every case.
    ''' </summary>
    Public Sub Cancel()
        mvarIsDeleted = False
        If mvarIsEdit = True Then
            mvarPage_ID = old_mvarPage_ID
            mvarPageSizeWidth = old_mvarPageSizeWidth
            mvarPageSizeHeight = old_mvarPageSizeHeight
            mvarPageLeftMargin = old_mvarPageLeftMargin
            mvarReceiver = old_mvarReceiver
            mvarSender = old_mvarSender
            mvarPrintSender = old_mvarPrintSender
            mvarSender_Left = old_mvarSender_Left
            mvarSender_Top = old_mvarSender_Top
            mvarReceiver_Left = old_mvarReceiver_Left
            mvarReceiver_Top = old_mvarReceiver_Top
            mvarRotate = old_mvarRotate
            mvarSender_Font = old_mvarSender_Font
            mvarReceiver_Font = old_mvarReceiver_Font
            mvarPrintImage = old_mvarPrintImage
            mvarImageLogoTop = old_mvarImageLogoTop
            mvarImageLogoLeft = old_mvarImageLogoLeft
            mvarImageLogoHeight = old_mvarImageLogoHeight
            mvarImageLogoWidth = old_mvarImageLogoWidth
            mvarIsEdit = False
        End If

        mvarIsNew = False
    End Sub
    Public Property IsDeleted() As Boolean


        Get
            IsDeleted = mvarIsDeleted

        End Get

        Set(ByVal vData As Boolean)
            mvarIsDeleted = vData

        End Set

    End Property


    'Update
    Public Function Update() As Boolean
        ' Each DBEnvelopes call reports success as a Boolean. A False result shows a message box
        ' and jumps past that step instead of throwing.
        Dim DB As New DBEnvelopes()
        Dim blnChanged As Boolean = False

        ' A new envelope whose fields were set also has IsEdit; its row does not exist yet, so
        ' only InsertPage runs for it.
        If Me.IsEdit And Not Me.IsNew Then 'if Is Change then
            ' An exception from UpdatePage propagates unchanged, with IsEdit still set.
            Try
                If Not DB.UpdatePage(Page_ID, PageSizeWidth, PageSizeHeight, PageLeftMargin, Receiver, Sender, PrintSender, Sender_Left, Sender_Top, Receiver_Left, Receiver_Top, Rotate, Sender_Font, Receiver_Font, PrintImage, ImageLogoTop, ImageLogoLeft, ImageLogoHeight, ImageLogoWidth) Then
                    ' nic se neupdatnulo
                    MsgBox("Změna údajů se nezdařila.", MsgBoxStyle.Exclamation, "Chyba aplikace !")
                    ' A failed update keeps IsEdit set, so the next Update tries again; this call
                    ' still goes on to the insert and delete steps.
                    GoTo Neupdatnulo
                End If
                Me.IsEdit = False
                blnChanged = True
            Catch
                Throw
            End Try

        End If

Neupdatnulo:
        If Me.IsNew Then
            ' Parent must be set here. If IsUnique returns False, the method returns False at
            ' once: the delete step is skipped and IsNew stays set.
            If Me.Parent.IsUnique(Me) Then
                Try
                    If Not DB.InsertPage(Page_ID, PageSizeWidth, PageSizeHeight, PageLeftMargin, Receiver, Sender, PrintSender, Sender_Left, Sender_Top, Receiver_Left, Receiver_Top, Rotate, Sender_Font, Receiver_Font, PrintImage, ImageLogoTop, ImageLogoLeft, ImageLogoHeight, ImageLogoWidth) Then
                        ' nic se nevložilo
                        MsgBox("Změna údajů se nezdařila.", MsgBoxStyle.Exclamation, "Chyba aplikace !")
                        GoTo Nevlozil
                    End If
                    ' Clears IsEdit as well, since the inserted row already carries every current
                    ' field.
                    Me.IsNew = False
                    Me.IsEdit = False
                    blnChanged = True
                Catch
                    Throw
                End Try
            Else
                Return False
            End If
' Target of a failed insert: IsNew and IsEdit stay set and the delete step still runs.
Nevlozil:
        End If

        ' Also reached right after an insert, so an envelope flagged both new and deleted is
        ' inserted and then deleted in a single call.
        If Me.IsDeleted Then
            Try
                If Not DB.DeletePage(Page_ID) Then
                    ' nic se nesmazalo
                    MsgBox("Změna údajů se nezdařila.", MsgBoxStyle.Exclamation, "Chyba aplikace !")
                    GoTo Nesmazalo
                End If
                Me.Parent.Remove(Me)
                Me.IsDeleted = False
                blnChanged = True
            Catch
                Throw
            End Try
        End If
' Target of a failed delete: the envelope stays in Parent with IsDeleted still set.
Nesmazalo:

        ' True if at least one database step succeeded. False when nothing was pending or every
        ' attempted step failed.
        Return blnChanged
    End Function
End Class
