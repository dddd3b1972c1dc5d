''' <summary>
''' Holds one state's address-format record, its change flags and a link to the owning
''' C_SeznamStatu. The text setters raise PropertyChanged so that bound controls refresh.
''' ViditelnePolozky and NepovinnePolozky parse the FORMAT template: the first lists every known
''' &lt;TAG&gt; it contains, and the second lists the tags found inside [ ] groups. Update writes
''' the object back through DBStates. It chooses update, insert or delete from the IsEdit, IsNew and
''' IsDeleted flags and clears each flag once its step succeeds.
''' </summary>
Public Class C_state
    Implements ComponentModel.INotifyPropertyChanged

    Private mvarID_STATE As String
    Private mvarCODE As String
    Private mvarCOUNTRY_NAME As String
    Private mvarSTATE_NAME As String
    Private mvarFORMAT As String
    Private mvarOPTION_SALUTATION As String
    Private mvarOPTION_STREET_TYPE As String
    Private mvarOPTION_STREET_NAME As String
    Private mvarOPTION_PROVINCE_ABBREVIATION As String
    Private mvarOPTION_PROVINCE As String
    ''' <summary>
    ''' Change flags read by Dirty and Update; Update clears each one after its database step
    ''' succeeds.
    ''' </summary>
    Private mvarIsNew As Boolean
    Private mvarIsEdit As Boolean
    Private mvarIsDeleted As Boolean
    ''' <summary>
    ''' Owning list; it must be set before Update runs with IsNew or IsDeleted true, since Update
    ''' calls IsUnique and Remove on it.
    ''' </summary>
    Private mvarParent As C_SeznamStatu


    Public Event PropertyChanged(ByVal sender As Object,
    ByVal e As System.ComponentModel.PropertyChangedEventArgs) _
    Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    Protected Sub OnPropertyChanged(ByVal name As String)
        RaiseEvent PropertyChanged(Me,
        New System.ComponentModel.PropertyChangedEventArgs(name))
    End Sub

    Public Property Parent() As C_SeznamStatu
        Get
            Return mvarParent
        End Get
        Set(ByVal value As C_SeznamStatu)
            mvarParent = value
        End Set
    End Property

    ''' <summary>
    ''' True when any of the three flags is set; = binds tighter than Or in VB, so the comparison
    ''' touches only mvarIsDeleted and leaves the result the same.
    ''' </summary>
    Public ReadOnly Property Dirty() As Boolean
        Get
            If mvarIsEdit Or mvarIsNew Or mvarIsDeleted = True Then Return True Else Return False
        End Get
    End Property

    Public Property IsEdit() As Boolean
        Get
            Return mvarIsEdit
        End Get
        Set(ByVal Value As Boolean)
            mvarIsEdit = Value
        End Set
    End Property

    Public Property IsNew() As Boolean
        Get
            Return mvarIsNew
        End Get
        Set(ByVal value As Boolean)
            mvarIsNew = value
        End Set
    End Property

    Public Property IsDeleted() As Boolean
        Get
            Return mvarIsDeleted
        End Get
        Set(ByVal value As Boolean)
            mvarIsDeleted = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike the other text properties, setting ID_STATE raises no PropertyChanged, so bound
    ''' controls are not told of a new ID.
    ''' </summary>
    Public Property ID_STATE() As String
        Get
            Return mvarID_STATE
        End Get
        Set(ByVal value As String)
            mvarID_STATE = value
        End Set
    End Property

    Public Property CODE() As String
        Get
            Return mvarCODE
        End Get
        Set(ByVal value As String)
            mvarCODE = value
            OnPropertyChanged("CODE")
        End Set
    End Property

    Public Property COUNTRY_NAME() As String
        Get
            Return mvarCOUNTRY_NAME
        End Get
        Set(ByVal value As String)
            mvarCOUNTRY_NAME = value
            OnPropertyChanged("COUNTRY_NAME")
        End Set
    End Property

    Public Property STATE_NAME() As String
        Get
            Return mvarSTATE_NAME
        End Get
        Set(ByVal value As String)
            mvarSTATE_NAME = value
            OnPropertyChanged("STATE_NAME")
        End Set
    End Property

    Public Property FORMAT() As String
        Get
            Return mvarFORMAT
        End Get
        Set(ByVal value As String)
            mvarFORMAT = value
            OnPropertyChanged("FORMAT")
        End Set
    End Property

    Public Property OPTION_SALUTATION() As String
        Get
            Return mvarOPTION_SALUTATION
        End Get
        Set(ByVal value As String)
            mvarOPTION_SALUTATION = value
            OnPropertyChanged("OPTION_SALUTATION")
        End Set
    End Property

    Public Property OPTION_STREET_TYPE() As String
        Get
            Return mvarOPTION_STREET_TYPE
        End Get
        Set(ByVal value As String)
            mvarOPTION_STREET_TYPE = value
            OnPropertyChanged("OPTION_STREET_TYPE")
        End Set
    End Property

    Public Property OPTION_STREET_NAME() As String
        Get
            Return mvarOPTION_STREET_NAME
        End Get
        Set(ByVal value As String)
            mvarOPTION_STREET_NAME = value
            OnPropertyChanged("OPTION_STREET_NAME")
        End Set
    End Property

    Public Property OPTION_PROVINCE_ABBREVIATION() As String
        Get
            Return mvarOPTION_PROVINCE_ABBREVIATION
        End Get
        Set(ByVal value As String)
            mvarOPTION_PROVINCE_ABBREVIATION = value
            OnPropertyChanged("OPTION_PROVINCE_ABBREVIATION")
        End Set
    End Property

    Public Property OPTION_PROVINCE() As String
        Get
            Return mvarOPTION_PROVINCE
        End Get

        Set(ByVal value As String)
            mvarOPTION_PROVINCE = value
            OnPropertyChanged("OPTION_PROVINCE")
        End Set

    End Property

    ''' <summary>
    ''' Lists each known tag that appears anywhere in FORMAT, at most once, in the fixed order of
    ''' the checks below rather than the order in FORMAT. The angle brackets keep tags apart, so
    ''' "&lt;STREET_NAME&gt;" does not match "&lt;NAME&gt;". Example: FORMAT "&lt;SURNAME&gt;
    ''' &lt;NAME&gt;" gives {"&lt;NAME&gt;", "&lt;SURNAME&gt;"}. FORMAT must not be Nothing, or
    ''' Contains throws.
    ''' </summary>
    Public ReadOnly Property ViditelnePolozky() As ArrayList
        Get

            Dim vypis As ArrayList
            Dim puvodni As String
            puvodni = FORMAT

            vypis = New ArrayList

            If puvodni.Contains("<COMPANY>") Then vypis.Add("<COMPANY>")
            If puvodni.Contains("<NAME>") Then vypis.Add("<NAME>")
            If puvodni.Contains("<SALUTATION>") Then vypis.Add("<SALUTATION>")
            If puvodni.Contains("<SURNAME>") Then vypis.Add("<SURNAME>")
            If puvodni.Contains("<HOUSE_NUMBER>") Then vypis.Add("<HOUSE_NUMBER>")
            If puvodni.Contains("<OFFICE_BOX_NUMBER>") Then vypis.Add("<OFFICE_BOX_NUMBER>")
            If puvodni.Contains("<BUILDING>") Then vypis.Add("<BUILDING>")
            If puvodni.Contains("<SUB_BUILDING>") Then vypis.Add("<SUB_BUILDING>")
            If puvodni.Contains("<APARTMENT>") Then vypis.Add("<APARTMENT>")
            If puvodni.Contains("<FLOOR>") Then vypis.Add("<FLOOR>")
            If puvodni.Contains("<STREET_NAME>") Then vypis.Add("<STREET_NAME>")
            If puvodni.Contains("<STREET_TYPE>") Then vypis.Add("<STREET_TYPE>")
            If puvodni.Contains("<BUILDING_NUMBER>") Then vypis.Add("<BUILDING_NUMBER>")
            If puvodni.Contains("<POSTAL_CODE>") Then vypis.Add("<POSTAL_CODE>")
            If puvodni.Contains("<DEPENDENT_LOCALITY>") Then vypis.Add("<DEPENDENT_LOCALITY>")
            If puvodni.Contains("<DOUBLE_DEPENDENT_LOCALITY>") Then vypis.Add("<DOUBLE_DEPENDENT_LOCALITY>")
            If puvodni.Contains("<LOCALITY>") Then vypis.Add("<LOCALITY>")
            If puvodni.Contains("<PROVINCE_ABBREVIATION>") Then vypis.Add("<PROVINCE_ABBREVIATION>")
            If puvodni.Contains("<PROVINCE>") Then vypis.Add("<PROVINCE>")
            If puvodni.Contains("<URBANISATION>") Then vypis.Add("<URBANISATION>")
            If puvodni.Contains("<STREET_NUMBER>") Then vypis.Add("<STREET_NUMBER>")
            If puvodni.Contains("<STREET_DIRECTION>") Then vypis.Add("<STREET_DIRECTION>")
            If puvodni.Contains("<CIVIC_NUMBER>") Then vypis.Add("<CIVIC_NUMBER>")
            If puvodni.Contains("<UNIT_NUMBER>") Then vypis.Add("<UNIT_NUMBER>")

            If puvodni.Contains("<ADDRESSROW1>") Then vypis.Add("<ADDRESSROW1>")
            If puvodni.Contains("<ADDRESSROW2>") Then vypis.Add("<ADDRESSROW2>")
            If puvodni.Contains("<ADDRESSROW3>") Then vypis.Add("<ADDRESSROW3>")
            If puvodni.Contains("<ADDRESSROW4>") Then vypis.Add("<ADDRESSROW4>")
            If puvodni.Contains("<ADDRESSROW5>") Then vypis.Add("<ADDRESSROW5>")

            ' Here COUNTRY_NAME is checked after the address rows, while NepovinnePolozky checks
            ' it right after <PROVINCE>, so the two lists can place it differently.
            If puvodni.Contains("<COUNTRY_NAME>") Then vypis.Add("<COUNTRY_NAME>")

            Return vypis
        End Get

    End Property

    ''' <summary>
    ''' Collects the tags inside square-bracket groups of FORMAT, working from the innermost group
    ''' outward. Each pass finds one innermost group, reports its tags and deletes it from the
    ''' working copy, until no "[" is left. Tags are not de-duplicated across different groups:
    ''' "[&lt;NAME&gt;] [&lt;NAME&gt;&lt;SURNAME&gt;]" yields &lt;NAME&gt; twice.
    ''' </summary>
    Public ReadOnly Property NepovinnePolozky() As ArrayList
        Get
            Dim puvodni As String
            Dim posledni As String
            Dim p1 As Integer
            Dim p2 As Integer


            puvodni = FORMAT

            Dim vypis As ArrayList
            vypis = New ArrayList

            While puvodni.Contains("[")

                Dim nalezenaPosledniZavorka As Boolean = False

                Dim index As Integer = 0
                ' Takes the first "]" and moves right past each "[" until the text between them
                ' holds no "[", which leaves p1 at the "[" nearest before that "]". Example: in
                ' "[<FLOOR>[<APARTMENT>]]" the first try spans "<FLOOR>[<APARTMENT>", so index
                ' moves past the outer "[", and the second try gives "[<APARTMENT>]".
                While nalezenaPosledniZavorka = False
                    ' IndexOf searches the substring, so adding index turns its result back into a
                    ' position in puvodni. Every "[" needs a later "]"; otherwise p2 comes out
                    ' below p1 and Substring throws on the negative length.
                    p1 = puvodni.Substring(index).IndexOf("[") + index

                    p2 = puvodni.Substring(index).IndexOf("]") + index

                    Dim text As String
                    text = puvodni.Substring(p1 + 1, p2 - p1 - 1)

                    If text.Contains("[") Then
                        index = p1 + 1
                    Else
                        nalezenaPosledniZavorka = True
                    End If

                End While

                ' posledni includes both brackets, so removing it below also drops the brackets
                ' and exposes the enclosing group for the next pass.
                posledni = puvodni.Substring(p1, p2 - p1 + 1)

                If posledni.Contains("<COMPANY>") Then vypis.Add("<COMPANY>")
                If posledni.Contains("<NAME>") Then vypis.Add("<NAME>")
                If posledni.Contains("<SALUTATION>") Then vypis.Add("<SALUTATION>")
                If posledni.Contains("<SURNAME>") Then vypis.Add("<SURNAME>")
                If posledni.Contains("<HOUSE_NUMBER>") Then vypis.Add("<HOUSE_NUMBER>")
                If posledni.Contains("<OFFICE_BOX_NUMBER>") Then vypis.Add("<OFFICE_BOX_NUMBER>")
                If posledni.Contains("<BUILDING>") Then vypis.Add("<BUILDING>")
                If posledni.Contains("<SUB_BUILDING>") Then vypis.Add("<SUB_BUILDING>")
                If posledni.Contains("<APARTMENT>") Then vypis.Add("<APARTMENT>")
                If posledni.Contains("<FLOOR>") Then vypis.Add("<FLOOR>")
                If posledni.Contains("<STREET_NAME>") Then vypis.Add("<STREET_NAME>")
                If posledni.Contains("<STREET_TYPE>") Then vypis.Add("<STREET_TYPE>")
                If posledni.Contains("<BUILDING_NUMBER>") Then vypis.Add("<BUILDING_NUMBER>")
                If posledni.Contains("<POSTAL_CODE>") Then vypis.Add("<POSTAL_CODE>")
                If posledni.Contains("<DEPENDENT_LOCALITY>") Then vypis.Add("<DEPENDENT_LOCALITY>")
                If posledni.Contains("<DOUBLE_DEPENDENT_LOCALITY>") Then vypis.Add("<DOUBLE_DEPENDENT_LOCALITY>")
                If posledni.Contains("<LOCALITY>") Then vypis.Add("<LOCALITY>")
                If posledni.Contains("<PROVINCE_ABBREVIATION>") Then vypis.Add("<PROVINCE_ABBREVIATION>")
                If posledni.Contains("<PROVINCE>") Then vypis.Add("<PROVINCE>")
                If posledni.Contains("<COUNTRY_NAME>") Then vypis.Add("<COUNTRY_NAME>")
                If posledni.Contains("<URBANISATION>") Then vypis.Add("<URBANISATION>")
                If posledni.Contains("<STREET_NUMBER>") Then vypis.Add("<STREET_NUMBER>")
                If posledni.Contains("<STREET_DIRECTION>") Then vypis.Add("<STREET_DIRECTION>")
                If posledni.Contains("<CIVIC_NUMBER>") Then vypis.Add("<CIVIC_NUMBER>")
                If posledni.Contains("<UNIT_NUMBER>") Then vypis.Add("<UNIT_NUMBER>")

                If posledni.Contains("<ADDRESSROW1>") Then vypis.Add("<ADDRESSROW1>")
                If posledni.Contains("<ADDRESSROW2>") Then vypis.Add("<ADDRESSROW2>")
                If posledni.Contains("<ADDRESSROW3>") Then vypis.Add("<ADDRESSROW3>")
                If posledni.Contains("<ADDRESSROW4>") Then vypis.Add("<ADDRESSROW4>")
                If posledni.Contains("<ADDRESSROW5>") Then vypis.Add("<ADDRESSROW5>")

                ' Replace removes every identical copy of the group at once, so a group written
                ' twice is reported once; each pass removes at least this group's "[", so the
                ' outer loop ends.
                puvodni = puvodni.Replace(posledni, "")


            End While

            Return vypis
        End Get

    End Property


    ''' <summary>
    ''' Saves pending changes through DBStates in a fixed order of edit, insert, then delete, and
    ''' each step runs only when its flag is set. A state marked both new and deleted is therefore
    ''' inserted and then deleted. Exceptions from the data layer are rethrown unchanged. The result
    ''' is True if any step succeeded, except that a non-unique new state returns False at once.
    ''' </summary>
    Public Function Update() As Boolean

        Dim objDB As New DBStates
        Update = False

        If Me.IsEdit = True Then
            Try
                ' A False result shows a message and leaves IsEdit set, so a later call retries
                ' the change; the method still goes on to the other flags.
                If objDB.Update(ID_STATE, CODE, COUNTRY_NAME, STATE_NAME, FORMAT, OPTION_SALUTATION, mvarOPTION_STREET_TYPE, OPTION_PROVINCE_ABBREVIATION, OPTION_PROVINCE) = False Then
                    MsgBox("Změna údajů se nezdařila.", MsgBoxStyle.Exclamation, "Chyba aplikace !")
                    Exit Try
                Else
                    Me.IsEdit = False
                    Update = True
                End If
            Catch ex As Exception
                Throw
            End Try
        End If

        If Me.IsNew = True Then
            ' A non-unique new state ends the method with False: the delete step is skipped and a
            ' True from the edit step is not returned.
            If Me.Parent.IsUnique(Me) = True Then
                Try
                    ' IsNew clears as soon as Insert returns without throwing, whatever value it
                    ' returns.
                    objDB.Insert(ID_STATE, CODE, COUNTRY_NAME, STATE_NAME, FORMAT, OPTION_SALUTATION, mvarOPTION_STREET_TYPE, OPTION_PROVINCE_ABBREVIATION, OPTION_PROVINCE)
                    Me.IsNew = False
                    Update = True
                Catch ex As Exception
                    Throw

                End Try
            Else
                Return False
            End If


        End If

        If Me.IsDeleted = True Then
            Try
                If objDB.Delete(ID_STATE) = False Then
                    MsgBox("Změna údajů se nezdařila.", MsgBoxStyle.Exclamation, "Chyba aplikace !")
                    Exit Try
                Else
                    ' The state leaves its Parent list only after the database delete reports
                    ' success; on failure it stays listed with IsDeleted still set.
                    Me.Parent.Remove(Me)
                    Me.IsDeleted = False
                    Update = True
                End If
            Catch ex As Exception
                Throw
            End Try
        End If

        Return Update

    End Function


End Class
