' Holds one postal address as a dictionary of named string fields and turns it into envelope text.
' Typed properties and the default indexer read and write the same dictionary, and each setter
' raises change notifications for its field and also for Text and NahledName, so bound views
' refresh the two computed values. Text fills the country's FORMAT template taken from State and
' drops bracketed groups whose fields are all empty; while no country is set, it falls back to a
' fixed layout. The IsNew, IsEdit and IsDeleted flags tell Update which DBAddress calls to make,
' and DeepCopy prepares a copy to be stored as a new row.
Imports System.ComponentModel

Public Class C_Address
    Implements INotifyPropertyChanged
    ''' <summary>
    ''' Cached country object, filled lazily by the State getter from ID_STATE and kept until State
    ''' is set again.
    ''' </summary>
    Private mvarState As C_state
    Private mvarID_STATE As String
    ''' <summary>
    ''' Starts as True, so a new address prints its country line until PRINT_COUNTRY is cleared.
    ''' </summary>
    Private mvarPrintCountry As Boolean = True
    ''' <summary>
    ''' Backing store for the address fields, keyed by the upper-case names added in the
    ''' constructor; every value starts as an empty string.
    ''' </summary>
    Public MemoryCollection As New Dictionary(Of String, String)
    ''' <summary>
    ''' Field keys in the order MemoryCollection enumerates them; Text uses them as &lt;KEY&gt;
    ''' placeholder names and C_AddressEng reads a database column for each.
    ''' </summary>
    Public PolePrvku As New ArrayList()
    Private mvarAddress_ID As String
    Private mvarIsNew As Boolean
    Private mvarIsEdit As Boolean
    Private mvarIsDeleted As Boolean
    ''' <summary>
    ''' List that holds this address; Update takes the group ID for an insert from it and removes
    ''' the address from it after a delete.
    ''' </summary>
    Private mvarParentList As C_SeznamAddress

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    Protected Sub OnPropertyChanged(ByVal name As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(name))
    End Sub

    Public Sub New(Optional ByVal ObsahTextBoxu As String = "") 'OSOBA (pro nově vznikající osobu)
        MemoryCollection.Add("COMPANY", "")
        MemoryCollection.Add("SALUTATION", "")
        MemoryCollection.Add("NAME", "")
        MemoryCollection.Add("SURNAME", "")
        MemoryCollection.Add("HOUSE_NUMBER", "")
        MemoryCollection.Add("OFFICE_BOX_NUMBER", "")
        MemoryCollection.Add("BUILDING", "")
        MemoryCollection.Add("SUB_BUILDING", "")
        MemoryCollection.Add("APARTMENT", "")
        MemoryCollection.Add("FLOOR", "")
        MemoryCollection.Add("STREET_NAME", "")
        MemoryCollection.Add("STREET_TYPE", "")
        MemoryCollection.Add("BUILDING_NUMBER", "")
        MemoryCollection.Add("POSTAL_CODE", "")
        MemoryCollection.Add("DEPENDENT_LOCALITY", "")
        MemoryCollection.Add("DOUBLE_DEPENDENT_LOCALITY", "")
        MemoryCollection.Add("LOCALITY", "")
        MemoryCollection.Add("PROVINCE_ABBREVIATION", "")
        MemoryCollection.Add("PROVINCE", "")
        ' URBANISATION through UNIT_NUMBER have no typed property; they are reached only through
        ' the default indexer Vlastnost or MemoryCollection itself.
        MemoryCollection.Add("URBANISATION", "")
        MemoryCollection.Add("STREET_NUMBER", "")
        MemoryCollection.Add("STREET_DIRECTION", "")
        MemoryCollection.Add("CIVIC_NUMBER", "")
        MemoryCollection.Add("UNIT_NUMBER", "")
        '-------COLLECTION URCENA K UPGRADU TVARU ADRESY--------
        MemoryCollection.Add("ADDRESSROW1", "")
        MemoryCollection.Add("ADDRESSROW2", "")
        MemoryCollection.Add("ADDRESSROW3", "")
        MemoryCollection.Add("ADDRESSROW4", "")
        MemoryCollection.Add("ADDRESSROW5", "")

        ' Every key, the five ADDRESSROW keys included, becomes a placeholder name; a key added to
        ' MemoryCollection after this loop is not in PolePrvku, so it never reaches Text or the
        ' database load.
        For Each item As KeyValuePair(Of String, String) In MemoryCollection
            PolePrvku.Add(item.Key)
        Next
        ' Must run after the Add calls: setting a row before its key exists would create that key,
        ' and the later Add of the same key would throw. An empty argument leaves every field
        ' empty.
        If ObsahTextBoxu.Length > 0 Then
            AdresaZTextu(ObsahTextBoxu)
        End If
    End Sub

#Region "Základní vlastnosti"

    Public Property ParentList() As C_SeznamAddress
        Get
            Return mvarParentList
        End Get
        Set(ByVal value As C_SeznamAddress)
            mvarParentList = value
        End Set
    End Property
    ''' <summary>
    ''' True while any of the three pending-change flags is set, that is while Update still has a
    ''' step to run for this address.
    ''' </summary>
    Public ReadOnly Property Dirty() As Boolean
        Get
            If mvarIsEdit Or mvarIsNew Or mvarIsDeleted Then
                Dirty = True
            Else : Dirty = False
            End If
        End Get
    End Property
    Public Property IsEdit() As Boolean
        Get
            Return mvarIsEdit
        End Get
        Set(ByVal value As Boolean)
            mvarIsEdit = value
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
    Public Property Address_ID() As String
        Get
            Address_ID = mvarAddress_ID
        End Get
        Set(ByVal value As String)
            mvarAddress_ID = value
        End Set
    End Property

    ''' <summary>
    ''' Clears Address_ID and sets IsNew so that Update stores the copy as a new row instead of
    ''' overwriting the source. IsEdit and IsDeleted keep the source's values. The copy has its own
    ''' field values and keys, and none of the source's listeners.
    ''' </summary>
    Public Function DeepCopy() As C_Address
        'zkopírování adresního výpisu na nový záznam
        Dim f As C_Address = DirectCast(Me.MemberwiseClone(), C_Address)
        ' MemberwiseClone shares reference fields, so the dictionary and key list are replaced
        ' with copies here; ParentList and the cached State still point to the source's objects.
        f.MemoryCollection = New Dictionary(Of String, String)(MemoryCollection)
        f.PolePrvku = DirectCast(PolePrvku.Clone(), ArrayList)
        f.PropertyChangedEvent = Nothing
        f.Address_ID = ""
        f.IsNew = True
        Return f
    End Function
    Public Property COMPANY() As String
        Get
            Return MemoryCollection("COMPANY")
        End Get
        Set(ByVal Value As String)
            'zpracování údajů
            MemoryCollection("COMPANY") = Value
            ' Text and NahledName are computed from the fields, so every setter also announces
            ' them; the same three notifications follow in each setter below.
            Call OnPropertyChanged("COMPANY")
            Call OnPropertyChanged("Text")
            Call OnPropertyChanged("NahledName")
        End Set
    End Property
    Public Property SALUTATION() As String
        Get
            Return MemoryCollection("SALUTATION")
        End Get
        Set(ByVal Value As String)
            'zpracování údajů
            MemoryCollection("SALUTATION") = Value
            Call OnPropertyChanged("SALUTATION")
            Call OnPropertyChanged("Text")
            Call OnPropertyChanged("NahledName")
        End Set
    End Property
    Public Property NAME() As String
        Get
            Return MemoryCollection("NAME")
        End Get
        Set(ByVal Value As String)
            'zpracování údajů
            MemoryCollection("NAME") = Value
            Call OnPropertyChanged("NAME")
            Call OnPropertyChanged("Text")
            Call OnPropertyChanged("NahledName")
        End Set
    End Property
    Public Property SURNAME() As String
        Get
            Return MemoryCollection("SURNAME")
        End Get
        Set(ByVal Value As String)
            'zpracování údajů
            MemoryCollection("SURNAME") = Value
            Call OnPropertyChanged("SURNAME")
            Call OnPropertyChanged("Text")
            Call OnPropertyChanged("NahledName")
        End Set
    End Property
    Public Property HOUSE_NUMBER() As String
        Get
            Return MemoryCollection("HOUSE_NUMBER")
        End Get
        Set(ByVal Value As String)
            'zpracování údajů
            MemoryCollection("HOUSE_NUMBER") = Value
            Call OnPropertyChanged("HOUSE_NUMBER")
            Call OnPropertyChanged("Text")
            Call OnPropertyChanged("NahledName")
        End Set
    End Property
    Public Property OFFICE_BOX_NUMBER() As String
        Get
            Return MemoryCollection("OFFICE_BOX_NUMBER")
        End Get
        Set(ByVal Value As String)
            'zpracování údajů
            MemoryCollection("OFFICE_BOX_NUMBER") = Value
            Call OnPropertyChanged("OFFICE_BOX_NUMBER")
            Call OnPropertyChanged("Text")
            Call OnPropertyChanged("NahledName")
        End Set
    End Property
    Public Property BUILDING() As String
        Get
            Return MemoryCollection("BUILDING")
        End Get
        Set(ByVal Value As String)
            'zpracování údajů
            MemoryCollection("BUILDING") = Value
            Call OnPropertyChanged("BUILDING")
            Call OnPropertyChanged("Text")
            Call OnPropertyChanged("NahledName")
        End Set
    End Property
    Public Property SUB_BUILDING() As String
        Get
            Return MemoryCollection("SUB_BUILDING")
        End Get
        Set(ByVal Value As String)
            'zpracování údajů
            MemoryCollection("SUB_BUILDING") = Value
            Call OnPropertyChanged("SUB_BUILDING")
            Call OnPropertyChanged("Text")
            Call OnPropertyChanged("NahledName")
        End Set
    End Property
    Public Property APARTMENT() As String
        Get
            Return MemoryCollection("APARTMENT")
        End Get
        Set(ByVal Value As String)
            'zpracování údajů
            MemoryCollection("APARTMENT") = Value
            Call OnPropertyChanged("APARTMENT")
            Call OnPropertyChanged("Text")
            Call OnPropertyChanged("NahledName")
        End Set
    End Property
    Public Property FLOOR() As String
        Get
            Return MemoryCollection("FLOOR")
        End Get
        Set(ByVal Value As String)
            'zpracování údajů
            MemoryCollection("FLOOR") = Value
            Call OnPropertyChanged("FLOOR")
            Call OnPropertyChanged("Text")
            Call OnPropertyChanged("NahledName")
        End Set
    End Property
    Public Property STREET_NAME() As String
        Get
            Return MemoryCollection("STREET_NAME")
        End Get
        Set(ByVal Value As String)
            'zpracování údajů
            MemoryCollection("STREET_NAME") = Value
            Call OnPropertyChanged("STREET_NAME")
            Call OnPropertyChanged("Text")
            Call OnPropertyChanged("NahledName")
        End Set
    End Property
    Public Property STREET_TYPE() As String
        Get
            Return MemoryCollection("STREET_TYPE")
        End Get
        Set(ByVal Value As String)
            'zpracování údajů
            MemoryCollection("STREET_TYPE") = Value
            Call OnPropertyChanged("STREET_TYPE")
            Call OnPropertyChanged("Text")
            Call OnPropertyChanged("NahledName")
        End Set
    End Property
    Public Property BUILDING_NUMBER() As String
        Get
            Return MemoryCollection("BUILDING_NUMBER")
        End Get
        Set(ByVal Value As String)
            'zpracování údajů
            MemoryCollection("BUILDING_NUMBER") = Value
            Call OnPropertyChanged("BUILDING_NUMBER")
            Call OnPropertyChanged("Text")
            Call OnPropertyChanged("NahledName")
        End Set
    End Property
    Public Property POSTAL_CODE() As String
        Get
            Return MemoryCollection("POSTAL_CODE")
        End Get
        Set(ByVal Value As String)
            'zpracování údajů
            MemoryCollection("POSTAL_CODE") = Value
            Call OnPropertyChanged("POSTAL_CODE")
            Call OnPropertyChanged("Text")
            Call OnPropertyChanged("NahledName")
        End Set
    End Property
    Public Property DEPENDENT_LOCALITY() As String
        Get
            Return MemoryCollection("DEPENDENT_LOCALITY")
        End Get
        Set(ByVal Value As String)
            'zpracování údajů
            MemoryCollection("DEPENDENT_LOCALITY") = Value
            Call OnPropertyChanged("DEPENDENT_LOCALITY")
            Call OnPropertyChanged("Text")
            Call OnPropertyChanged("NahledName")
        End Set
    End Property
    Public Property DOUBLE_DEPENDENT_LOCALITY() As String
        Get
            Return MemoryCollection("DOUBLE_DEPENDENT_LOCALITY")
        End Get
        Set(ByVal Value As String)
            'zpracování údajů
            MemoryCollection("DOUBLE_DEPENDENT_LOCALITY") = Value
            Call OnPropertyChanged("DOUBLE_DEPENDENT_LOCALITY")
            Call OnPropertyChanged("Text")
            Call OnPropertyChanged("NahledName")
        End Set
    End Property
    Public Property LOCALITY() As String
        Get
            Return MemoryCollection("LOCALITY")
        End Get
        Set(ByVal Value As String)
            'zpracování údajů
            MemoryCollection("LOCALITY") = Value
            Call OnPropertyChanged("LOCALITY")
            Call OnPropertyChanged("Text")
            Call OnPropertyChanged("NahledName")
        End Set
    End Property
    Public Property PROVINCE_ABBREVIATION() As String
        Get
            Return MemoryCollection("PROVINCE_ABBREVIATION")
        End Get
        Set(ByVal Value As String)
            'zpracování údajů
            MemoryCollection("PROVINCE_ABBREVIATION") = Value
            Call OnPropertyChanged("PROVINCE_ABBREVIATION")
            Call OnPropertyChanged("Text")
            Call OnPropertyChanged("NahledName")
        End Set
    End Property
    Public Property PROVINCE() As String
        Get
            Return MemoryCollection("PROVINCE")
        End Get
        Set(ByVal Value As String)
            'zpracování údajů
            MemoryCollection("PROVINCE") = Value
            Call OnPropertyChanged("PROVINCE")
            Call OnPropertyChanged("Text")
            Call OnPropertyChanged("NahledName")
        End Set
    End Property
    ''' <summary>
    ''' The ADDRESSROW fields hold free-form lines that the constructor fills from pasted text;
    ''' NahledName falls back to rows 1 to 3.
    ''' </summary>
    Public Property ADDRESSROW1() As String
        Get
            Return MemoryCollection("ADDRESSROW1")
        End Get
        Set(ByVal Value As String)
            'zpracování údajů
            MemoryCollection("ADDRESSROW1") = Value
            Call OnPropertyChanged("ADDRESSROW1")
            Call OnPropertyChanged("Text")
            Call OnPropertyChanged("NahledName")
        End Set
    End Property
    Public Property ADDRESSROW2() As String
        Get
            Return MemoryCollection("ADDRESSROW2")
        End Get
        Set(ByVal Value As String)
            'zpracování údajů
            MemoryCollection("ADDRESSROW2") = Value
            Call OnPropertyChanged("ADDRESSROW2")
            Call OnPropertyChanged("Text")
            Call OnPropertyChanged("NahledName")
        End Set
    End Property
    Public Property ADDRESSROW3() As String
        Get
            Return MemoryCollection("ADDRESSROW3")
        End Get
        Set(ByVal Value As String)
            'zpracování údajů
            MemoryCollection("ADDRESSROW3") = Value
            Call OnPropertyChanged("ADDRESSROW3")
            Call OnPropertyChanged("Text")
            Call OnPropertyChanged("NahledName")
        End Set
    End Property
    Public Property ADDRESSROW4() As String
        Get
            Return MemoryCollection("ADDRESSROW4")
        End Get
        Set(ByVal Value As String)
            'zpracování údajů
            MemoryCollection("ADDRESSROW4") = Value
            Call OnPropertyChanged("ADDRESSROW4")
            Call OnPropertyChanged("Text")
            Call OnPropertyChanged("NahledName")
        End Set
    End Property
    Public Property ADDRESSROW5() As String
        Get
            Return MemoryCollection("ADDRESSROW5")
        End Get
        Set(ByVal Value As String)
            'zpracování údajů
            MemoryCollection("ADDRESSROW5") = Value
            Call OnPropertyChanged("ADDRESSROW5")
            Call OnPropertyChanged("Text")
            Call OnPropertyChanged("NahledName")
        End Set
    End Property
    ''' <summary>
    ''' Setting the ID alone does not clear the cached State, so State keeps its earlier object
    ''' until State is set; Text checks this backing value for Nothing to decide whether to apply
    ''' the default country.
    ''' </summary>
    Public Property ID_STATE() As String
        Get
            Return mvarID_STATE
        End Get
        Set(ByVal Value As String)
            'zpracování údajů
            mvarID_STATE = Value
            Call OnPropertyChanged("ID_STATE")
            Call OnPropertyChanged("Text")
            Call OnPropertyChanged("NahledName")
        End Set
    End Property
    Public Property PRINT_COUNTRY() As Boolean
        Get
            Return mvarPrintCountry
        End Get
        Set(ByVal Value As Boolean)
            'zpracování údajů
            mvarPrintCountry = Value
            Call OnPropertyChanged("PRINT_COUNTRY")
            Call OnPropertyChanged("Text")
            Call OnPropertyChanged("NahledName")
        End Set
    End Property
    Public Property State() As C_state
        Get
            ' The country is looked up only while the cache is empty; with an empty ID_STATE the
            ' result stays Nothing.
            If mvarState Is Nothing Then
                If ID_STATE = "" Then
                    mvarState = Nothing
                Else
                    Dim oStateEng As New C_StateEng
                    mvarState = oStateEng.GetSTATE_ID(ID_STATE)
                End If
            End If
            State = mvarState
        End Get
        Set(ByVal Value As C_state)
            'zpracování údajů
            mvarState = Value
            ' Value must not be Nothing, since its ID_STATE is read; this keeps ID_STATE in step
            ' with the cached object and also raises ID_STATE's own notifications.
            ID_STATE = Value.ID_STATE
            Call OnPropertyChanged("State")
            Call OnPropertyChanged("Text")
            Call OnPropertyChanged("NahledName")
        End Set
    End Property

#End Region

#Region "Read only vlastnosti"
    ''' <summary>
    ''' Gets or sets any field by key. Reading a missing key throws KeyNotFoundException; writing
    ''' one adds it to MemoryCollection but not to PolePrvku, so Text ignores it.
    ''' </summary>
    Default Public Property Vlastnost(ByVal parametr As String) As String
        Get
            Return MemoryCollection.Item(parametr)
        End Get
        Set(ByVal Value As String)
            MemoryCollection.Item(parametr) = Value
            Call OnPropertyChanged("Vlastnost")
            Call OnPropertyChanged("Text")
            Call OnPropertyChanged("NahledName")
        End Set
    End Property

    Public ReadOnly Property Text() As String
        Get
            Dim MuzeTisknout As Boolean
            Dim hranaS As String
            Dim PoziceHranaS As Integer
            Dim PoziceHranaZ As Integer
            Dim HranaZBezS As String
            Dim TextAdresy As String

            'kontrola emergency
            If mvarID_STATE Is Nothing Then
                Dim oStateEng As New C_StateEng
                Dim oSeznamStatu As C_SeznamStatu = oStateEng.GetStateAll
                State = oSeznamStatu.VychoziZeme
            End If

            If ID_STATE.Length > 0 Then 'Dokud nevyplníme alespoň 1 prvek ze země nevypsáním tukato-Adresu se ptát nebudeme
                TextAdresy = State.FORMAT

                ' Each pass resolves exactly one innermost [...] group, either removing it with
                ' its contents or removing only its two brackets, so the loop ends once no [ is
                ' left.
                While TextAdresy.Contains("[")
                    MuzeTisknout = True

                    Dim uplneOK As Boolean = False
                    Dim fromPos As Integer = 0

                    ' Finds an innermost group: it takes the first [ and the first ] from fromPos
                    ' and, if another [ lies between them, moves past the first [ and tries again.
                    ' In "[X[<NAME>]Y]" the first try spans "[X[<NAME>]", the second starts at
                    ' index 1 and settles on "[<NAME>]"; the outer group is handled in a later
                    ' pass.
                    While uplneOK = False
                        PoziceHranaS = TextAdresy.Substring(fromPos).IndexOf("[") + fromPos
                        PoziceHranaZ = TextAdresy.Substring(fromPos).IndexOf("]") + fromPos
                        If TextAdresy.Substring(PoziceHranaS + 1, PoziceHranaZ - PoziceHranaS - 1).Contains("[") Then
                            'vyskytuje se vnořena [] závorka
                            fromPos = PoziceHranaS + 1 'už bude užita
                        Else
                            uplneOK = True
                        End If
                    End While

                    ' hranaS is the whole group, brackets included.
                    hranaS = TextAdresy.Substring(PoziceHranaS, PoziceHranaZ - PoziceHranaS + 1)

                    ' A group is kept when at least one of its placeholders has a value; a group
                    ' with no placeholder from PolePrvku (only <BR>, <SPACE> or <COUNTRY_NAME>,
                    ' say) counts as empty and is dropped.
                    For Each reference As String In PolePrvku
                        If hranaS.Contains("<" & reference & ">") Then
                            If Me.Vlastnost(reference).Length > 0 Then
                                MuzeTisknout = False
                            End If
                        End If
                    Next reference

                    If MuzeTisknout Then 'vypustí znaky od levé [ až do pravé]
                        ' Replace drops every occurrence of the same group text at once, not only
                        ' this one. Continuing the nested example, an empty NAME turns
                        ' "[X[<NAME>]Y]" into "[XY]", which the next pass drops as a group without
                        ' placeholders.
                        TextAdresy = TextAdresy.Replace(hranaS, "")
                    Else ' tiskne formát pro daný stát, když nejsou čtvercové závorky
                        ' Keeps the content: cuts out the group's own [ and its ].
                        HranaZBezS = TextAdresy.Substring(0, PoziceHranaZ).Remove(PoziceHranaS, 1)
                        ' For example, "[<COMPANY><BR>]" with COMPANY set becomes "<COMPANY><BR>".
                        TextAdresy = HranaZBezS & TextAdresy.Substring(PoziceHranaZ + 1)
                    End If
                End While

                'Formátování hodnot
                TextAdresy = TextAdresy.Replace("<BR>", vbCrLf)

                ' Placeholders are filled only after all groups are resolved, so a field value
                ' that itself contains [ or ] is never taken for a group.
                For Each reference As String In PolePrvku
                    TextAdresy = TextAdresy.Replace("<" & reference & ">", Vlastnost(reference))
                Next
                If PRINT_COUNTRY Then
                    ' COUNTRY_NAME is not a MemoryCollection key, so it is filled here from State
                    ' in upper case, or removed when PRINT_COUNTRY is False.
                    TextAdresy = TextAdresy.Replace("<COUNTRY_NAME>", State.COUNTRY_NAME.ToUpper)
                Else
                    TextAdresy = TextAdresy.Replace("<COUNTRY_NAME>", "")
                End If

                TextAdresy = TextAdresy.Replace("<SPACE>", "  ") 'vyřeší se až při tisku

                'Jak se chovat k odřádkování

                TextAdresy = TextAdresy.Replace(vbLf & vbLf, vbLf) 'jestli je odřádkování nebo není
                ' Together with the pass above, these collapse pairs from left to right, so a run
                ' of n bare line feeds becomes about n/2 per pass and runs of up to 16 end as one.
                ' CRLF pairs are untouched here, because the CR sits between their line feeds.
                TextAdresy = TextAdresy.Replace(vbLf & vbLf, vbLf) 'jestli je odřádkování nebo není
                TextAdresy = TextAdresy.Replace(vbLf & vbLf, vbLf) 'jestli je odřádkování nebo není
                TextAdresy = TextAdresy.Replace(vbLf & vbLf, vbLf) 'jestli je odřádkování nebo není

                ' Removes lines holding only 1 to 12 spaces, such as a line whose fields were all
                ' empty but whose template kept spaces. A match consumes its closing CRLF, so of
                ' two such lines in a row only the first goes in one pass.
                TextAdresy = TextAdresy.Replace(vbCrLf & " " & vbCrLf, vbCrLf)
                TextAdresy = TextAdresy.Replace(vbCrLf & "  " & vbCrLf, vbCrLf)
                TextAdresy = TextAdresy.Replace(vbCrLf & "   " & vbCrLf, vbCrLf)
                TextAdresy = TextAdresy.Replace(vbCrLf & "    " & vbCrLf, vbCrLf)
                TextAdresy = TextAdresy.Replace(vbCrLf & "     " & vbCrLf, vbCrLf)
                TextAdresy = TextAdresy.Replace(vbCrLf & "      " & vbCrLf, vbCrLf)
                TextAdresy = TextAdresy.Replace(vbCrLf & "       " & vbCrLf, vbCrLf)
                TextAdresy = TextAdresy.Replace(vbCrLf & "        " & vbCrLf, vbCrLf)
                TextAdresy = TextAdresy.Replace(vbCrLf & "         " & vbCrLf, vbCrLf)
                TextAdresy = TextAdresy.Replace(vbCrLf & "          " & vbCrLf, vbCrLf)
                TextAdresy = TextAdresy.Replace(vbCrLf & "           " & vbCrLf, vbCrLf)
                TextAdresy = TextAdresy.Replace(vbCrLf & "            " & vbCrLf, vbCrLf)


                ' Three passes shrink a run of up to 8 line breaks to one, for example 5 to 3 to 2
                ' to 1.
                TextAdresy = TextAdresy.Replace(vbCrLf & vbCrLf, vbCrLf)
                TextAdresy = TextAdresy.Replace(vbCrLf & vbCrLf, vbCrLf)
                TextAdresy = TextAdresy.Replace(vbCrLf & vbCrLf, vbCrLf)

                ' Second sweep for lines of 1 to 4 spaces that the first sweep skipped because
                ' they were adjacent, or that the collapse above brought together.
                TextAdresy = TextAdresy.Replace(vbCrLf & " " & vbCrLf, vbCrLf)
                TextAdresy = TextAdresy.Replace(vbCrLf & "  " & vbCrLf, vbCrLf)
                TextAdresy = TextAdresy.Replace(vbCrLf & "   " & vbCrLf, vbCrLf)
                TextAdresy = TextAdresy.Replace(vbCrLf & "    " & vbCrLf, vbCrLf)
                Text = TextAdresy
            Else

                ' Fixed layout when no country is set. The name line appears only when SURNAME is
                ' set: SALUTATION empty, NAME "A" and SURNAME "B" give "A B " followed by CRLF,
                ' while NAME without SURNAME prints nothing.
                Text = ""
                If SURNAME.Length > 0 Then
                    If SALUTATION.Length > 0 Then
                        Text += SALUTATION & " "
                    End If
                    If NAME.Length > 0 Then
                        Text += NAME & " "
                    End If
                    Text += SURNAME & " "
                    Text += vbCrLf
                End If
                If COMPANY.Length > 0 Then
                    Text += COMPANY
                    Text += vbCrLf
                End If

                ' The street and city lines are always written, so empty fields leave a line of
                ' one space and a line of three spaces.
                Text = Text & STREET_NAME & " " & HOUSE_NUMBER & vbCrLf
                Text = Text & Trim(POSTAL_CODE) & "   " & LOCALITY & vbCrLf

                ' When State is Nothing, as it is for an empty ID_STATE with nothing cached,
                ' reading COUNTRY_NAME throws, and the Catch leaves the text without a country
                ' line.
                Try
                    If mvarPrintCountry Then
                        Text += State.COUNTRY_NAME
                    End If
                Catch ex As Exception
                    'on error - nothing
                End Try
            End If
        End Get
    End Property

#End Region

#Region "Kódování znaků"
    ''' <summary>
    ''' Lists each character as its code, its 1-based position in brackets and the character itself,
    ''' so "AB" gives "65(1)A; 66(2)B; ".
    ''' </summary>
    Private Function AscEncode(ByVal str)
        Dim str1 = "", i
        For i = 1 To Len(str)
            str1 = str1 & Asc(Mid(str, i, 1)) & "(" & i.ToString & ")" & Mid(str, i, 1) & "; "
        Next i
        AscEncode = CStr(str1)
    End Function
#End Region
    ''' <summary>
    ''' Vrátí náhled, který je hodnotou s největší prioritou
    ''' </summary>
    Public ReadOnly Property NahledName() As String
        Get
            'tento řetězec se bude používat do "Nahled" v seznamech
            'řeší chování zobrazování jména na základě termínového zadání
            'očekávají se čtyři úrovně jména společnost, titul příjmení křestní jméno je řazen dle priority 
            'soukromé osoby předpokládají titul příjmení křestní jméno
            'instituce mají společnosti na čtvrtém řádku

            Dim vraceny As String = ""
            ' The priority is company, then surname with first name, then the first non-blank of
            ' ADDRESSROW1 and ADDRESSROW2, else the trimmed ADDRESSROW3. Any non-empty COMPANY
            ' wins, even one of spaces only: COMPANY "X" with an empty SURNAME gives "X..." after
            ' the trim, and SURNAME "B" with an empty NAME gives "B".
            If Trim(COMPANY.Length) > 0 Then
                vraceny = Trim(COMPANY & "... " & SURNAME)
            ElseIf Trim(SURNAME & " " & NAME).Length > 0 Then
                vraceny = Trim(SURNAME & " " & NAME)
            ElseIf Trim(ADDRESSROW1).Length > 0 Then
                vraceny = Trim(ADDRESSROW1)
            ElseIf Trim(ADDRESSROW2).Length > 0 Then
                vraceny = Trim(ADDRESSROW2)
            Else
                vraceny = Trim(ADDRESSROW3)
            End If
            Return vraceny
        End Get
    End Property

    Private Sub AdresaZTextu(ByVal Text As String)
        Dim isr As Integer = 1
        Dim ss As String
        For Each ss In Text.Replace(vbCrLf, vbCr).Split(vbCr)
            If isr = 1 Then
                ADDRESSROW1 = ss
            ElseIf isr = 2 Then
                ADDRESSROW2 = ss
            ElseIf isr = 3 Then
                ADDRESSROW3 = ss
            ElseIf isr = 4 Then
                ADDRESSROW4 = ss
            ElseIf isr = 5 Then
                ADDRESSROW5 = ss
            Else
                ADDRESSROW5 += vbCrLf & ss
            End If
            isr += 1
        Next
    End Sub

    ''' <summary>
    ''' Runs up to three independent steps in a fixed order (edit, then insert, then delete), each
    ''' only when its flag is set, and returns True if any step succeeded. A record with both IsEdit
    ''' and IsNew, such as a DeepCopy of an edited address, goes through DB.Update and then
    ''' DB.Insert. Exceptions from DBAddress reach the caller with the failing step's flag still
    ''' set.
    ''' </summary>
    Public Function Update() As Boolean
        'Provedení aktualizace prvku seznamu adresy
        Dim DB As New DBAddress
        Dim vraceny As Boolean = False

        If IsEdit Then
            Try
                ' A False result shows a message and leaves IsEdit set, so a later Update tries
                ' again; the fields without typed properties are passed straight from
                ' MemoryCollection.
                If Not DB.Update(Address_ID, ID_STATE, COMPANY, SALUTATION, NAME, SURNAME, HOUSE_NUMBER, _
                                 OFFICE_BOX_NUMBER, BUILDING, SUB_BUILDING, APARTMENT, FLOOR, STREET_NAME, _
                                 STREET_TYPE, BUILDING_NUMBER, POSTAL_CODE, DEPENDENT_LOCALITY, _
                                 DOUBLE_DEPENDENT_LOCALITY, LOCALITY, PROVINCE_ABBREVIATION, PROVINCE, _
                                 MemoryCollection("URBANISATION"), MemoryCollection("STREET_NUMBER"), _
                                 MemoryCollection("STREET_DIRECTION"), MemoryCollection("CIVIC_NUMBER"), _
                                 MemoryCollection("UNIT_NUMBER"), MemoryCollection("ADDRESSROW1"), _
                                 MemoryCollection("ADDRESSROW2"), MemoryCollection("ADDRESSROW3"), _
                                 MemoryCollection("ADDRESSROW4"), MemoryCollection("ADDRESSROW5"), mvarPrintCountry) Then
                    MsgBox("Změna údajů se nezdařila.", MsgBoxStyle.Exclamation, Title:="Chyba aplikace !")
                    Exit Try
                End If
                IsEdit = False
                vraceny = True
            Catch
                Throw
            Finally
            End Try
        End If

        If IsNew Then

            Try
                ' Needs ParentList and its ParentGroup to be set; the value DB.Insert returns
                ' becomes Address_ID, and later edits and deletes are sent with that ID.
                Address_ID = DB.Insert(ParentList.ParentGroup.AddressGroup_ID, ID_STATE, COMPANY, SALUTATION, NAME, SURNAME, HOUSE_NUMBER, _
                         OFFICE_BOX_NUMBER, BUILDING, SUB_BUILDING, APARTMENT, FLOOR, STREET_NAME, _
                         STREET_TYPE, BUILDING_NUMBER, POSTAL_CODE, DEPENDENT_LOCALITY, _
                         DOUBLE_DEPENDENT_LOCALITY, LOCALITY, PROVINCE_ABBREVIATION, PROVINCE, _
                         MemoryCollection("URBANISATION"), MemoryCollection("STREET_NUMBER"), _
                         MemoryCollection("STREET_DIRECTION"), MemoryCollection("CIVIC_NUMBER"), _
                         MemoryCollection("UNIT_NUMBER"), MemoryCollection("ADDRESSROW1"), _
                         MemoryCollection("ADDRESSROW2"), MemoryCollection("ADDRESSROW3"), _
                         MemoryCollection("ADDRESSROW4"), MemoryCollection("ADDRESSROW5"), mvarPrintCountry)
                IsNew = False
                vraceny = True
            Catch
                Throw
            Finally
            End Try
        End If


        If IsDeleted Then
            Try
                ' On success the address removes itself from ParentList; on a False result it
                ' stays in the list with IsDeleted still set.
                If Not DB.Delete(Address_ID) Then
                    MsgBox("Změna údajů se nezdařila.", MsgBoxStyle.Exclamation, Title:="Chyba aplikace !")
                    Exit Try
                End If
                Me.ParentList.Remove(Me)
                IsDeleted = False
                vraceny = True
            Catch
                Throw
            Finally
            End Try
        End If

        Update = vraceny
    End Function

End Class
