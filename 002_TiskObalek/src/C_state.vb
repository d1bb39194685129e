''' <summary>
''' Holds one row of the STATES table: address-format fields, IsNew/IsEdit/IsDeleted flags recording
''' what must be written back, and the Parent list it belongs to. FORMAT is a template in which tags
''' such as &lt;NAME&gt; or &lt;POSTAL_CODE&gt; appear and square-bracketed sections mark optional
''' parts. ViditelnePolozky reports which known tags occur anywhere in the template, and
''' NepovinnePolozky reports which occur inside brackets. Update sends pending changes to the
''' database through DBStates. For new records it checks uniqueness against Parent; after a delete
''' it removes the object from Parent. It clears each flag only when that step succeeds.
''' </summary>
Public Class C_state


#Region " Data "

    ''' <summary>
    ''' Key of the row; Update passes it to DBStates for update, insert and delete.
    ''' </summary>
    Private mvarID_STATE As String

    Private mvarCODE As String

    Private mvarCOUNTRY_NAME As String

    Private mvarSTATE_NAME As String

    ''' <summary>
    ''' Address template holding tags in angle brackets and optional parts in square brackets.
    ''' </summary>
    Private mvarFORMAT As String

    Private mvarOPTION_SALUTATION As String

    Private mvarOPTION_STREET_TYPE As String

    Private mvarOPTION_STREET_NAME As String

    Private mvarOPTION_PROVINCE_ABBREVIATION As String

    Private mvarOPTION_PROVINCE As String


#End Region 'Data

#Region " Edit informace "
    ''' <summary>
    ''' Marks an object not yet in the table; Update inserts it and then clears this flag.
    ''' </summary>
    Private mvarIsNew As Boolean
    ''' <summary>
    ''' Marks changed fields; Update writes them with dbo.Update only while this is True.
    ''' </summary>
    Private mvarIsEdit As Boolean
    ''' <summary>
    ''' Marks the row for removal; Update deletes it from the table and from Parent.
    ''' </summary>
    Private mvarIsDeleted As Boolean

    ''' <summary>
    ''' List this object belongs to. Update calls IsUnique and Remove on it, so it must be set
    ''' before updating a new or deleted object.
    ''' </summary>
    Private mvarParent As C_SeznamStatu
#End Region 'Edit informace

#Region " Vlastnosti "

    Public Property Parent() As C_SeznamStatu
        Get
            Parent = mvarParent
        End Get
        Set(ByVal value As C_SeznamStatu)
            mvarParent = value
        End Set
    End Property

    ''' <summary>
    ''' True when any pending flag is set, meaning Update has work to do.
    ''' </summary>
    Public ReadOnly Property Dirty() As Boolean
        Get
            If mvarIsEdit Or mvarIsNew Or mvarIsDeleted Then
                Return True
            Else
                Return False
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


    Public Property ID_STATE() As String
        Get
            ID_STATE = mvarID_STATE
        End Get
        Set(ByVal value As String)
            mvarID_STATE = value
        End Set
    End Property

    Public Property CODE() As String
        Get
            CODE = mvarCODE
        End Get
        Set(ByVal value As String)
            mvarCODE = value
        End Set
    End Property

    Public Property COUNTRY_NAME() As String
        Get
            COUNTRY_NAME = mvarCOUNTRY_NAME
        End Get
        Set(ByVal value As String)
            mvarCOUNTRY_NAME = value
        End Set
    End Property

    Public Property STATE_NAME() As String
        Get
            STATE_NAME = mvarSTATE_NAME
        End Get
        Set(ByVal value As String)
            mvarSTATE_NAME = value
        End Set
    End Property

    Public Property FORMAT() As String
        Get
            FORMAT = mvarFORMAT
        End Get
        Set(ByVal value As String)
            mvarFORMAT = value
        End Set
    End Property

    Public Property OPTION_SALUTATION() As String
        Get
            OPTION_SALUTATION = mvarOPTION_SALUTATION
        End Get
        Set(ByVal value As String)
            mvarOPTION_SALUTATION = value
        End Set
    End Property

    Public Property OPTION_STREET_TYPE() As String
        Get
            OPTION_STREET_TYPE = mvarOPTION_STREET_TYPE
        End Get
        Set(ByVal value As String)
            mvarOPTION_STREET_TYPE = value
        End Set
    End Property

    Public Property OPTION_STREET_NAME() As String
        Get
            OPTION_STREET_NAME = mvarOPTION_STREET_NAME
        End Get
        Set(ByVal value As String)
            mvarOPTION_STREET_NAME = value
        End Set
    End Property

    Public Property OPTION_PROVINCE_ABBREVIATION() As String
        Get
            OPTION_PROVINCE_ABBREVIATION = mvarOPTION_PROVINCE_ABBREVIATION
        End Get
        Set(ByVal value As String)
            mvarOPTION_PROVINCE_ABBREVIATION = value
        End Set
    End Property

    Public Property OPTION_PROVINCE() As String
        Get
            OPTION_PROVINCE = mvarOPTION_PROVINCE
        End Get
        Set(ByVal value As String)
            mvarOPTION_PROVINCE = value
        End Set
    End Property

#End Region 'Vlastnosti

#Region " Pomocné property "

    ''' <summary>
    ''' Vrátí seznam položek použitých ve formátu
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property ViditelnePolozky() As ArrayList
        Get
            ' Builds the list with plain substring tests, in the fixed order below rather than the
            ' template's order, and adds each tag at most once. Each tag includes both angle
            ' brackets, so <NAME> is not matched by <STREET_NAME> and <LOCALITY> is not matched by
            ' <DEPENDENT_LOCALITY>.
            Dim list As ArrayList
            Dim m_radek As String
            ' FORMAT must not be Nothing here, because Contains is called on it; an empty template
            ' gives an empty list.
            m_radek = FORMAT
            list = New ArrayList()
            If m_radek.Contains("<COMPANY>") Then
                list.Add("<COMPANY>")
            End If
            If m_radek.Contains("<NAME>") Then
                list.Add("<NAME>")
            End If
            If m_radek.Contains("<SALUTATION>") Then
                list.Add("<SALUTATION>")
            End If
            If m_radek.Contains("<SURNAME>") Then
                list.Add("<SURNAME>")
            End If
            If m_radek.Contains("<HOUSE_NUMBER>") Then
                list.Add("<HOUSE_NUMBER>")
            End If
            If m_radek.Contains("<OFFICE_BOX_NUMBER>") Then
                list.Add("<OFFICE_BOX_NUMBER>")
            End If
            If m_radek.Contains("<BUILDING>") Then
                list.Add("<BUILDING>")
            End If
            If m_radek.Contains("<SUB_BUILDING>") Then
                list.Add("<SUB_BUILDING>")
            End If
            If m_radek.Contains("<APARTMENT>") Then
                list.Add("<APARTMENT>")
            End If
            If m_radek.Contains("<FLOOR>") Then
                list.Add("<FLOOR>")
            End If
            If m_radek.Contains("<STREET_NAME>") Then
                list.Add("<STREET_NAME>")
            End If
            If m_radek.Contains("<STREET_TYPE>") Then
                list.Add("<STREET_TYPE>")
            End If
            If m_radek.Contains("<BUILDING_NUMBER>") Then
                list.Add("<BUILDING_NUMBER>")
            End If
            If m_radek.Contains("<POSTAL_CODE>") Then
                list.Add("<POSTAL_CODE>")
            End If
            If m_radek.Contains("<DEPENDENT_LOCALITY>") Then
                list.Add("<DEPENDENT_LOCALITY>")
            End If
            If m_radek.Contains("<DOUBLE_DEPENDENT_LOCALITY>") Then
                list.Add("<DOUBLE_DEPENDENT_LOCALITY>")
            End If
            If m_radek.Contains("<LOCALITY>") Then
                list.Add("<LOCALITY>")
            End If
            If m_radek.Contains("<PROVINCE_ABBREVIATION>") Then
                list.Add("<PROVINCE_ABBREVIATION>")
            End If
            If m_radek.Contains("<PROVINCE>") Then
                list.Add("<PROVINCE>")
            End If
            'nove
            If m_radek.Contains("<URBANISATION>") Then
                list.Add("<URBANISATION>")
            End If
            If m_radek.Contains("<STREET_NUMBER>") Then
                list.Add("<STREET_NUMBER>")
            End If
            If m_radek.Contains("<STREET_DIRECTION>") Then
                list.Add("<STREET_DIRECTION>")
            End If
            If m_radek.Contains("<CIVIC_NUMBER>") Then
                list.Add("<CIVIC_NUMBER>")
            End If
            If m_radek.Contains("<UNIT_NUMBER>") Then
                list.Add("<UNIT_NUMBER>")
            End If
            ' Here <COUNTRY_NAME> comes last, but NepovinnePolozky adds it before <URBANISATION>,
            ' so the two lists should not be compared by position.
            If m_radek.Contains("<COUNTRY_NAME>") Then
                list.Add("<COUNTRY_NAME>")
            End If
            Return list
        End Get
    End Property

    ''' <summary>
    ''' Vraci nepovinne položky formátu
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property NepovinnePolozky() As ArrayList
        Get
            ' Works on a copy of FORMAT. It repeatedly cuts out one bracketed section that
            ' contains no further '[', collects the tags inside it, and stops when no '[' remains.
            ' Different sections holding the same tag each add it, so the list can contain
            ' duplicates.
            Dim list As ArrayList
            Dim m_radek As String
            Dim nepovinna_cast As String
            Dim pozice_prava_zavorka, pozice_leva_zavorka As Integer

            m_radek = FORMAT

            list = New ArrayList()

            'Odebrani nepovinne casti
            Do While m_radek.Contains("[")
                Dim nalezeno As Boolean = False
                Dim i As Integer = 0
                Do While nalezeno = False
                    ' Both searches start at offset i, so the ']' found is the first one at or
                    ' after i. This relies on every '[' having a later matching ']' (the pairing
                    ' CheckFormat in C_StateEng tests); otherwise the Substring length below turns
                    ' negative and throws ArgumentOutOfRangeException.
                    pozice_leva_zavorka = m_radek.Substring(i).IndexOf("[") + i
                    pozice_prava_zavorka = m_radek.Substring(i).IndexOf("]") + i
                    ' If another '[' lies between the pair, this '[' is not innermost and the
                    ' search restarts just past it. For "A[B[C]D]E": i=0 finds 1 and 5, and "B[C"
                    ' holds '[', so i=2. That finds 3 and 5, and "C" holds none.
                    If m_radek.Substring(pozice_leva_zavorka + 1, pozice_prava_zavorka - pozice_leva_zavorka - 1).Contains("[") Then
                        i = pozice_leva_zavorka + 1
                    Else
                        nalezeno = True
                    End If
                Loop
                ' The cut section includes its brackets; in the example it is "[C]".
                nepovinna_cast = m_radek.Substring(pozice_leva_zavorka, pozice_prava_zavorka - pozice_leva_zavorka + 1)

                If nepovinna_cast.Contains("<COMPANY>") Then
                    list.Add("<COMPANY>")
                End If
                If nepovinna_cast.Contains("<NAME>") Then
                    list.Add("<NAME>")
                End If
                If nepovinna_cast.Contains("<SALUTATION>") Then
                    list.Add("<SALUTATION>")
                End If
                If nepovinna_cast.Contains("<SURNAME>") Then
                    list.Add("<SURNAME>")
                End If
                If nepovinna_cast.Contains("<HOUSE_NUMBER>") Then
                    list.Add("<HOUSE_NUMBER>")
                End If
                If nepovinna_cast.Contains("<OFFICE_BOX_NUMBER>") Then
                    list.Add("<OFFICE_BOX_NUMBER>")
                End If
                If nepovinna_cast.Contains("<BUILDING>") Then
                    list.Add("<BUILDING>")
                End If
                If nepovinna_cast.Contains("<SUB_BUILDING>") Then
                    list.Add("<SUB_BUILDING>")
                End If
                If nepovinna_cast.Contains("<APARTMENT>") Then
                    list.Add("<APARTMENT>")
                End If
                If nepovinna_cast.Contains("<FLOOR>") Then
                    list.Add("<FLOOR>")
                End If
                If nepovinna_cast.Contains("<STREET_NAME>") Then
                    list.Add("<STREET_NAME>")
                End If
                If nepovinna_cast.Contains("<STREET_TYPE>") Then
                    list.Add("<STREET_TYPE>")
                End If
                If nepovinna_cast.Contains("<BUILDING_NUMBER>") Then
                    list.Add("<BUILDING_NUMBER>")
                End If
                If nepovinna_cast.Contains("<POSTAL_CODE>") Then
                    list.Add("<POSTAL_CODE>")
                End If
                If nepovinna_cast.Contains("<DEPENDENT_LOCALITY>") Then
                    list.Add("<DEPENDENT_LOCALITY>")
                End If
                If nepovinna_cast.Contains("<DOUBLE_DEPENDENT_LOCALITY>") Then
                    list.Add("<DOUBLE_DEPENDENT_LOCALITY>")
                End If
                If nepovinna_cast.Contains("<LOCALITY>") Then
                    list.Add("<LOCALITY>")
                End If
                If nepovinna_cast.Contains("<PROVINCE_ABBREVIATION>") Then
                    list.Add("<PROVINCE_ABBREVIATION>")
                End If
                If nepovinna_cast.Contains("<PROVINCE>") Then
                    list.Add("<PROVINCE>")
                End If
                If nepovinna_cast.Contains("<COUNTRY_NAME>") Then
                    list.Add("<COUNTRY_NAME>")
                End If
                'nove
                If nepovinna_cast.Contains("<URBANISATION>") Then
                    list.Add("<URBANISATION>")
                End If
                If nepovinna_cast.Contains("<STREET_NUMBER>") Then
                    list.Add("<STREET_NUMBER>")
                End If
                If nepovinna_cast.Contains("<STREET_DIRECTION>") Then
                    list.Add("<STREET_DIRECTION>")
                End If
                If nepovinna_cast.Contains("<CIVIC_NUMBER>") Then
                    list.Add("<CIVIC_NUMBER>")
                End If
                If nepovinna_cast.Contains("<UNIT_NUMBER>") Then
                    list.Add("<UNIT_NUMBER>")
                End If
                ' Replace removes every identical occurrence at once, so two identical sections
                ' add their tags only once. The example becomes "A[BD]E", then the next pass cuts
                ' "[BD]" and leaves "AE". Inner tags are therefore never counted again for the
                ' outer section.
                m_radek = m_radek.Replace(nepovinna_cast, "")
            Loop
            Return list
        End Get
    End Property

#End Region

#Region " Metody "

    ''' <summary>
    ''' Handles the flags in the order edit, new, deleted. The result starts False and each
    ''' successful step sets it True. A non-unique new record returns False at once, which also
    ''' skips the delete step. A failed delete leaves any earlier True in place.
    ''' </summary>
    Public Function Update() As Boolean
        Dim dbo As DBStates = New DBStates()
        Update = False

        If IsEdit Then
            Try
                ' Nine values are sent, and OPTION_STREET_NAME is not among them. A False result
                ' shows a message and leaves IsEdit set, so a later call tries again.
                If Not dbo.Update(ID_STATE, CODE, COUNTRY_NAME, STATE_NAME, FORMAT, OPTION_SALUTATION, mvarOPTION_STREET_TYPE, OPTION_PROVINCE_ABBREVIATION, OPTION_PROVINCE) Then
                    MsgBox("Změna údajů se nezdařila.", MsgBoxStyle.Exclamation, "Chyba aplikace !")
                Else
                    IsEdit = False
                    Update = True
                End If
            Catch
                Throw ' Predame chybu volajici procedure.
            End Try
        End If

        ' A new record needs Parent set. If IsUnique reports a clash, the method returns False
        ' with IsNew still set and nothing inserted.
        If IsNew Then
            'Musi se overit, ze novy zaznam neni duplicitni.
            If Parent.IsUnique(Me) Then
                Try
                    ' Success is judged only by the absence of an exception; the insert's return
                    ' value is not read before IsNew is cleared.
                    dbo.Insert(ID_STATE, CODE, COUNTRY_NAME, STATE_NAME, FORMAT, OPTION_SALUTATION, mvarOPTION_STREET_TYPE, OPTION_PROVINCE_ABBREVIATION, OPTION_PROVINCE)
                    IsNew = False
                    Update = True
                Catch
                    Throw ' Predame chybu volajici procedure.
                End Try

            Else
                Return False
            End If
        End If

        If IsDeleted Then
            Try
                If Not dbo.Delete(ID_STATE) Then
                    MsgBox("Změna údajů se nezdařila.", MsgBoxStyle.Exclamation, "Chyba aplikace !")
                Else
                    ' The object leaves Parent only after the database delete succeeds; a failed
                    ' delete keeps it in the list with IsDeleted still True.
                    Parent.Remove(Me)
                    IsDeleted = False
                    Update = True
                End If
            Catch
                Throw ' Predame chybu volajici procedure.
            End Try
        End If

    End Function
#End Region 'Metody
End Class
