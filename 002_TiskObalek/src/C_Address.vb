''' <summary>
''' Represents one postal address whose fields live in a string dictionary, and renders it as
''' envelope text. The constructor fixes the set of field keys. The typed properties, the default
''' Vlastnost indexer, the loader in C_AddressEng and the Text builder all read and write that same
''' dictionary, while ID_STATE and the print-country flag are kept apart from it. Text fills a
''' FORMAT template from the lazily loaded State, or falls back to a fixed layout when there is no
''' ID_STATE. The IsNew, IsEdit and IsDeleted flags tell Update which of insert, update and delete
''' to send through DBAddress. Parent supplies the group ID, the uniqueness check and the removal
''' that those steps need.
''' </summary>
Public Class C_Address
    ''' <summary>
    ''' Cached state object, filled on the first read of State from ID_STATE; once it is filled,
    ''' changing ID_STATE does not reload it.
    ''' </summary>
    Private mvarState As C_state
    Private mvarID_STATE As String
    ''' <summary>
    ''' Defaults to True, so the country is printed unless a caller or the loaded PRINT_COUNTRY
    ''' column turns it off.
    ''' </summary>
    Private mvarPrintCountry As Boolean = True
    ''' <summary>
    ''' Every address field, keyed by an upper-case name. The same names appear as &lt;KEY&gt;
    ''' placeholders in the state format and as column names when loading. Values start as empty
    ''' strings, so the Length checks in Text work on a freshly built object.
    ''' </summary>
    Public MemoryCollection As Dictionary(Of String, String) = New Dictionary(Of String, String)
    ''' <summary>
    ''' Snapshot of the dictionary keys taken in the constructor. Text and the loader iterate it, so
    ''' a key added later through the indexer is ignored by both.
    ''' </summary>
    Public PolePrvku As New ArrayList
    ''' <summary>
    ''' Database key; it stays Nothing on a new address until something assigns it or Update stores
    ''' the ID returned by the insert.
    ''' </summary>
    Private mvarAddress_ID As String
    'Příprava pro práci s obsahem
    Private mvarIsNew As Boolean
    Private mvarIsEdit As Boolean
    Private mvarIsDeleted As Boolean
    Private mvarParent As C_AddressGroup

    Public Sub New()
        ' A field exists only if its key is added here. Reading an absent key through the
        ' properties or the indexer throws, and the loader and Text see only the keys present when
        ' PolePrvku is built below.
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
        MemoryCollection.Add("URBANISATION", "")
        MemoryCollection.Add("STREET_NUMBER", "")
        MemoryCollection.Add("STREET_DIRECTION", "")
        MemoryCollection.Add("CIVIC_NUMBER", "")
        MemoryCollection.Add("UNIT_NUMBER", "")

        For Each Prvek In MemoryCollection
            PolePrvku.Add(Prvek.Key)
        Next

    End Sub

    Property Parent() As C_AddressGroup
        Get
            Parent = mvarParent
        End Get
        Set(ByVal Value As C_AddressGroup)
            mvarParent = Value
        End Set
    End Property

    ''' <summary>
    ''' True while any of the three change flags is set; the group's UpdateItems uses it to decide
    ''' which addresses to save.
    ''' </summary>
    ReadOnly Property Dirty() As Boolean
        Get
            If mvarIsEdit Or mvarIsNew Or mvarIsDeleted Then
                Dirty = True
            Else
                Dirty = False
            End If
        End Get
    End Property

    Property IsEdit() As Boolean
        Get
            IsEdit = mvarIsEdit
        End Get
        Set(ByVal Value As Boolean)
            mvarIsEdit = Value
        End Set
    End Property

    Property IsNew() As Boolean
        Get
            IsNew = mvarIsNew
        End Get
        Set(ByVal Value As Boolean)
            mvarIsNew = Value
        End Set
    End Property

    Property IsDeleted() As Boolean
        Get
            IsDeleted = mvarIsDeleted
        End Get
        Set(ByVal Value As Boolean)
            mvarIsDeleted = Value
        End Set
    End Property

    Property Address_ID() As String
        Get
            Address_ID = mvarAddress_ID
        End Get
        Set(ByVal Value As String)
            mvarAddress_ID = Value
        End Set
    End Property

    Property [COMPANY]() As String
        Get
            Return MemoryCollection("COMPANY")
        End Get
        Set(ByVal value As String)
            MemoryCollection("COMPANY") = value
        End Set
    End Property

    Property [SALUTATION]() As String
        Get
            [SALUTATION] = MemoryCollection("SALUTATION")
        End Get
        Set(ByVal Value As String)
            MemoryCollection("SALUTATION") = Value
        End Set
    End Property

    Property [NAME]() As String
        Get
            Return MemoryCollection("NAME")
        End Get
        Set(ByVal Value As String)
            MemoryCollection("NAME") = Value
        End Set
    End Property

    Property [SURNAME]() As String
        Get
            Return MemoryCollection("SURNAME")
        End Get
        Set(ByVal value As String)
            MemoryCollection("SURNAME") = value
        End Set
    End Property

    Property [HOUSE_NUMBER]() As String
        Get
            HOUSE_NUMBER = MemoryCollection("HOUSE_NUMBER")
        End Get
        Set(ByVal Value As String)
            MemoryCollection("HOUSE_NUMBER") = Value
        End Set
    End Property

    Property [OFFICE_BOX_NUMBER]() As String
        Get
            Return MemoryCollection("OFFICE_BOX_NUMBER")
        End Get
        Set(ByVal value As String)
            MemoryCollection("OFFICE_BOX_NUMBER") = value
        End Set
    End Property

    Property [BUILDING]() As String
        Get
            Return MemoryCollection("BUILDING")
        End Get
        Set(ByVal Value As String)
            MemoryCollection("BUILDING") = Value
        End Set
    End Property

    Property [SUB_BUILDING]() As String
        Get
            Return MemoryCollection("SUB_BUILDING")
        End Get
        Set(ByVal Value As String)
            MemoryCollection("SUB_BUILDING") = Value
        End Set
    End Property

    Property [APARTMENT]() As String
        Get
            APARTMENT = MemoryCollection("APARTMENT")
        End Get
        Set(ByVal Value As String)
            MemoryCollection("APARTMENT") = Value
        End Set
    End Property

    Property [FLOOR]() As String
        Get
            FLOOR = MemoryCollection("FLOOR")
        End Get
        Set(ByVal Value As String)
            MemoryCollection("FLOOR") = Value
        End Set
    End Property

    Property [STREET_NAME]() As String
        Get
            STREET_NAME = MemoryCollection("STREET_NAME")
        End Get
        Set(ByVal Value As String)
            MemoryCollection("STREET_NAME") = Value
        End Set
    End Property

    Property [STREET_TYPE]() As String
        Get
            STREET_TYPE = MemoryCollection("STREET_TYPE")
        End Get
        Set(ByVal Value As String)
            MemoryCollection("STREET_TYPE") = Value
        End Set
    End Property

    Property [BUILDING_NUMBER]() As String
        Get
            BUILDING_NUMBER = MemoryCollection("BUILDING_NUMBER")
        End Get
        Set(ByVal Value As String)
            MemoryCollection("BUILDING_NUMBER") = Value
        End Set
    End Property
    Property [POSTAL_CODE]() As String
        Get
            POSTAL_CODE = MemoryCollection("POSTAL_CODE")
        End Get
        Set(ByVal Value As String)
            MemoryCollection("POSTAL_CODE") = Value
        End Set
    End Property
    Property [DEPENDENT_LOCALITY]() As String
        Get
            DEPENDENT_LOCALITY = MemoryCollection("DEPENDENT_LOCALITY")
        End Get
        Set(ByVal Value As String)
            MemoryCollection("DEPENDENT_LOCALITY") = Value
        End Set
    End Property

    Property [DOUBLE_DEPENDENT_LOCALITY]() As String
        Get
            DOUBLE_DEPENDENT_LOCALITY = MemoryCollection("DOUBLE_DEPENDENT_LOCALITY")
        End Get
        Set(ByVal Value As String)
            MemoryCollection("DOUBLE_DEPENDENT_LOCALITY") = Value
        End Set
    End Property
    Property [LOCALITY]() As String
        Get
            LOCALITY = MemoryCollection("LOCALITY")
        End Get
        Set(ByVal Value As String)
            MemoryCollection("LOCALITY") = Value
        End Set
    End Property
    Property [PROVINCE_ABBREVIATION]() As String
        Get
            PROVINCE_ABBREVIATION = MemoryCollection("PROVINCE_ABBREVIATION")
        End Get
        Set(ByVal Value As String)
            MemoryCollection("PROVINCE_ABBREVIATION") = Value
        End Set
    End Property
    Property [PROVINCE]() As String
        Get
            PROVINCE = MemoryCollection("PROVINCE")
        End Get
        Set(ByVal Value As String)
            MemoryCollection("PROVINCE") = Value
        End Set
    End Property

    ''' <summary>
    ''' Kept outside MemoryCollection, so it is not a Text placeholder and not part of PolePrvku;
    ''' the loader writes it separately.
    ''' </summary>
    Property [ID_STATE]() As String
        Get
            ID_STATE = mvarID_STATE
        End Get
        Set(ByVal Value As String)
            mvarID_STATE = Value
        End Set
    End Property


    Property [PRINT_COUNTRY]() As Boolean
        Get
            PRINT_COUNTRY = mvarPrintCountry
        End Get
        Set(ByVal Value As Boolean)
            mvarPrintCountry = Value
        End Set
    End Property

    Property State() As C_state
        Get
            'na základě ID_STATE lze načíst 
            If mvarState Is Nothing Then

                ' An empty ID_STATE gives Nothing, and because nothing is cached, the lookup is
                ' tried again on the next read.
                If ID_STATE = "" Then
                    mvarState = Nothing
                Else
                    Dim Provider As New C_StateEng
                    mvarState = Provider.GetSTATE_ID(ID_STATE)

                End If

            End If
            Return mvarState
        End Get
        Set(value As C_state)
            ' Setting a state also copies its ID_STATE, so Update and Text see an ID that matches
            ' the cached object.
            mvarState = value
            ID_STATE = value.ID_STATE
        End Set

    End Property

    ''' <summary>
    ''' Generic access by key name, used by the loader and by Text. Getting an unknown key throws
    ''' KeyNotFoundException. Setting an unknown key adds it to the dictionary but not to PolePrvku.
    ''' </summary>
    Default Public Property Vlastnost(ByVal parametr As String) As String
        Get
            Return MemoryCollection(parametr)
        End Get
        Set(ByVal value As String)
            MemoryCollection(parametr) = value
        End Set
    End Property

    ''' <summary>
    ''' Builds the envelope text. With an ID_STATE it fills the state's FORMAT template, in which
    ''' square brackets mark optional sections and &lt;KEY&gt; marks a field. Otherwise it uses a
    ''' fixed name, company, street and town layout.
    ''' </summary>
    ReadOnly Property Text() As String
        Get
            Dim item As String
            If ID_STATE.Length > 0 Then

                item = State.FORMAT

                ' Each pass settles one innermost bracket section, so nested sections are resolved
                ' from the inside out; the loop ends when no '[' is left.
                Do While item.Contains("[")

                    Dim zacatek As Integer, konec As Integer
                    Dim Zapis As Boolean = True
                    Dim Nalezeno As Boolean = False
                    Dim Posun As Integer = 0
                    ' Finds the first '[' that has no other '[' before its closing ']'. If the
                    ' text between the found '[' and the first following ']' holds another '[',
                    ' the search restarts just after the found one. Example: in '[<NAME>
                    ' [<SURNAME>]]' the first try spans '<NAME> [<SURNAME>' and contains '[', so
                    ' Posun becomes 1 and the next try selects '[<SURNAME>]'.
                    Do While Not Nalezeno
                        zacatek = item.Substring(Posun).IndexOf("[") + Posun
                        konec = item.Substring(Posun).IndexOf("]") + Posun
                        If item.Substring(zacatek + 1, konec - zacatek - 1).Contains("[") Then
                            Posun = zacatek + 1
                        Else
                            Nalezeno = True
                        End If
                    Loop

                    Dim Radek As String = item.Substring(zacatek, (konec - zacatek) + 1)
                    ' A section survives only if at least one field placeholder inside it has a
                    ' non-empty value. Placeholders outside PolePrvku, such as <COUNTRY_NAME>,
                    ' <BR> or <SPACE>, never keep a section. Continuing the example with NAME
                    ' 'Jan' and SURNAME empty: '[<SURNAME>]' is dropped, then '[<NAME> ]' keeps
                    ' its content and becomes '<NAME> '.
                    For Each Prvek As String In PolePrvku
                        If Radek.Contains("<" & Prvek & ">") Then
                            If Me(Prvek).Length > 0 Then
                                Zapis = False
                            End If
                        End If
                    Next
                    If Zapis Then
                        item = item.Replace(Radek, "")
                    Else
                        ' Keeps the content, removing only this section's "[" at zacatek and "]" at
                        ' konec, so an outer section keeps its brackets for a later pass.
                        item = item.Remove(konec, 1).Remove(zacatek, 1)
                    End If
                Loop
                ' Line breaks and field values are substituted only after every optional section
                ' is settled, so brackets inside a value never take part in section removal.
                item = item.Replace("<BR>", vbCrLf)

                For Each Prvek As String In PolePrvku
                    item = item.Replace("<" & Prvek & ">", Me(Prvek))
                Next

                ' The country name is upper-cased; when printing is off, the placeholder is
                ' blanked rather than left in the text.
                If mvarPrintCountry Then
                    item = item.Replace("<COUNTRY_NAME>", State.COUNTRY_NAME.ToUpper)
                Else
                    item = item.Replace("<COUNTRY_NAME>", "")
                End If

                ' Each pass merges non-overlapping pairs of line breaks, so two passes collapse up
                ' to four consecutive breaks into one, closing gaps left by empty fields or
                ' removed sections.
                item = item.Replace(vbCrLf & vbCrLf, vbCrLf)
                item = item.Replace(vbCrLf & vbCrLf, vbCrLf)

                ' <SPACE> expands to two spaces, after all field values are already in place.
                item = item.Replace("<SPACE>", "  ")
            Else
                ' Fallback layout: a name line only when SURNAME is set, and a company line only
                ' when COMPANY is set. The street with house number and the postal code with
                ' locality are always written, even when they are empty.
                item = ""
                If Me.SURNAME.Length > 0 Then
                    If Me.SALUTATION.Length > 0 Then item = item & Me.SALUTATION & " "
                    If Me.NAME.Length > 0 Then item = item & Me.NAME & " "
                    item = item & Me.SURNAME & " "
                    item = item & vbCrLf
                End If
                If Me.COMPANY.Length > 0 Then
                    item = item & Me.COMPANY
                    item = item & vbCrLf
                End If

                item = item & Me.STREET_NAME & " " & Me.HOUSE_NUMBER & vbCrLf
                item = item & Trim(Me.POSTAL_CODE) & "   " & Me.LOCALITY & vbCrLf

                ' When State is Nothing, reading COUNTRY_NAME throws, and the exception is
                ' swallowed so the country is simply omitted.
                Try
                    If mvarPrintCountry Then
                        item = item & Me.State.COUNTRY_NAME
                    End If
                Catch ex As Exception

                End Try



            End If
            Return item
        End Get
    End Property

    ''' <summary>
    ''' Saves pending changes in the order edit, insert, delete. Each step is guarded by its own
    ''' flag and clears that flag only on success. Returns True if any step succeeded. Provider
    ''' exceptions are rethrown unchanged. A provider returning False shows a message and leaves the
    ''' flag set, so a later call tries again.
    ''' </summary>
    Public Function Update() As Boolean
        Dim ProviderAddress As New DBAddress

        Dim _OK As Boolean = False


        If Me.IsEdit Then
            Try

                ' The argument order must match the provider's Update parameters. The five keys
                ' that have no typed property are read straight from the dictionary.
                If Not (ProviderAddress.Update _
                (Me.Address_ID _
                , Me.ID_STATE _
                , Me.COMPANY _
                , Me.SALUTATION _
                , Me.NAME _
                , Me.SURNAME _
                , Me.HOUSE_NUMBER _
                , Me.OFFICE_BOX_NUMBER _
                , Me.BUILDING _
                , Me.SUB_BUILDING _
                , Me.APARTMENT _
                , Me.FLOOR _
                , Me.STREET_NAME _
                , Me.STREET_TYPE _
                , Me.BUILDING_NUMBER _
                , Me.POSTAL_CODE _
                , Me.DEPENDENT_LOCALITY _
                , Me.DOUBLE_DEPENDENT_LOCALITY _
                , Me.LOCALITY _
                , Me.PROVINCE_ABBREVIATION _
                , Me.PROVINCE _
                , Me.MemoryCollection("URBANISATION") _
                , Me.MemoryCollection("STREET_NUMBER") _
                , Me.MemoryCollection("STREET_DIRECTION") _
                , Me.MemoryCollection("CIVIC_NUMBER") _
                , Me.MemoryCollection("UNIT_NUMBER") _
                 , Me.mvarPrintCountry _
                )) Then
                    MsgBox("Změna údajů se nezdařila.", MsgBoxStyle.Exclamation, "Chyba aplikace !")
                Else
                    Me.IsEdit = False
                    _OK = True
                End If

            Catch
                Throw
            End Try
        End If


        ' Needs Parent to be set; the group's Add sets it when it is missing.
        If Me.IsNew Then
            ' Uniqueness is checked by Address_ID against the other members of the parent group. A
            ' clash returns False at once, which also skips the delete step below.
            If Me.Parent.IsUnique(Me) Then
                Try
                    ' The insert returns the new database key, which replaces Address_ID so that
                    ' later edits and deletes target that row.
                    Me.Address_ID = ProviderAddress.Insert _
                    (Me.Parent.AddressGroup_ID _
                     , Me.ID_STATE _
                    , Me.COMPANY _
                    , Me.SALUTATION _
                    , Me.NAME _
                    , Me.SURNAME _
                    , Me.HOUSE_NUMBER _
                    , Me.OFFICE_BOX_NUMBER _
                    , Me.BUILDING _
                    , Me.SUB_BUILDING _
                    , Me.APARTMENT _
                    , Me.FLOOR _
                    , Me.STREET_NAME _
                    , Me.STREET_TYPE _
                    , Me.BUILDING_NUMBER _
                    , Me.POSTAL_CODE _
                    , Me.DEPENDENT_LOCALITY _
                    , Me.DOUBLE_DEPENDENT_LOCALITY _
                    , Me.LOCALITY _
                    , Me.PROVINCE_ABBREVIATION _
                    , Me.PROVINCE _
                    , Me.MemoryCollection("URBANISATION") _
                    , Me.MemoryCollection("STREET_NUMBER") _
                    , Me.MemoryCollection("STREET_DIRECTION") _
                    , Me.MemoryCollection("CIVIC_NUMBER") _
                    , Me.MemoryCollection("UNIT_NUMBER") _
                    , Me.mvarPrintCountry _
                    )
                    Me.IsNew = False
                    _OK = True
                Catch
                    Throw
                End Try

            Else
                Return False
            End If

        End If


        If Me.IsDeleted Then
            Try
                If Not (ProviderAddress.Delete(Me.Address_ID)) Then
                    MsgBox("Změna údajů se nezdařila.", MsgBoxStyle.Exclamation, "Chyba aplikace !")
                Else
                    ' The address leaves its parent group only after the database delete reports
                    ' success.
                    Me.Parent.Remove(Me)
                    Me.IsDeleted = False
                    _OK = True
                End If
            Catch
                Throw
            End Try
        End If

        Return _OK

    End Function

End Class
