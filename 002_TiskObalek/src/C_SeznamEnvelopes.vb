''' <summary>
''' Bindable list of envelopes. ListChanged is raised from the CollectionBase completion hooks, and
''' RecordsCountChanged only for new or deleted records.
''' </summary>
Public Class C_SeznamEnvelopes
    Inherits CollectionBase
    Implements System.ComponentModel.IBindingList
    Public Event RecordsCountChanged()
    Dim mvarEnvelope As C_Envelope

    Public Property Envelope() As C_Envelope
        Get
            Return mvarEnvelope
        End Get
        Set(ByVal value As C_Envelope)
            mvarEnvelope = value
        End Set
    End Property

    ''' <summary>
    ''' Sets itself as parent only when none is set yet. RecordsCountChanged fires only for records
    ''' flagged IsNew, so loading existing rows raises no event.
    ''' </summary>
    Public Sub Add(ByVal oPage As C_Envelope)
        ''předá odkaz na parent-object (tj. předá sám sebe - "MÝM děckům mně jste rodič")
        If oPage.Parent Is Nothing Then
            oPage.Parent = Me
        End If

        ''pokud se jedná o nový záznam
        ''přidávam příprava pro IBindingList
        If oPage.IsNew = True Then
            List.Add(oPage)
            ''při přidání nového prvku se vygeneruje událost
            RaiseEvent RecordsCountChanged()
        Else
            List.Add(oPage)
        End If

    End Sub

    ''' <summary>
    ''' An out-of-range index shows a message instead of throwing, and nothing is removed.
    ''' </summary>
    Public Sub Remove(ByVal index As Integer)
        ''proměnná index nesmí být větší než je počet záznamů v kolekci
        ''musí být větší nebo rovno nule
        If index > Count - 1 Or index < 0 Then
            MsgBox("Index not valid!")
        Else
            List.RemoveAt(index)
        End If

    End Sub

    ''při mazání záznamu v kolekci se smaže pomoci proměnné a zároveň se maže v databázni
    Public Sub Remove(ByVal oTemp As C_Envelope)

        ''definice objektu
        Dim oData As DBEnvelopes

        ' The database row is deleted before the list entry is removed. If oTemp is not in the
        ' list, IndexOf gives -1 and RemoveAt throws after the delete has already run.
        oData = New DBEnvelopes

        ''metody delete záznamu
        oData.DeletePage(oTemp.Page_ID)
        RemoveAt(List.IndexOf(oTemp))
        ' RecordsCountChanged fires only when the record was flagged as deleted.
        If oTemp.IsDeleted = True Then
            RaiseEvent RecordsCountChanged()
        End If
    End Sub

    ''ověřuje zda je záznam unikátní, záznam newID (<- z-vnějšku)
    Public Function IsUnique(ByRef tmpTested As C_Envelope) As Boolean

        ''definice proměnných
        Dim tmpChecked As C_Envelope

        'pokud se u newID objeví hledaná hodnota
        For Each tmpChecked In List
            ' Skipping the same instance by reference lets a record already in the list be checked
            ' without matching itself. An empty list gives True.
            If tmpChecked Is tmpTested Then
                Continue For
            End If
            If tmpChecked.Page_ID = tmpTested.Page_ID Then
                Return False
            End If
        Next
        ''nachází se v kolekci a je stejná hodnota "true"
        Return True
    End Function

    ''return record by index
    Default Public ReadOnly Property Item(ByVal index As Integer) As C_Envelope
        Get
            Return CType(List(index), C_Envelope)
        End Get
    End Property

    ''return record by name (primary key)
    Public ReadOnly Property ItemName(ByVal index As String) As C_Envelope
        Get
            ''definice promenné
            Dim oTemp As C_Envelope
            oTemp = Nothing
            For Each oenv As C_Envelope In List
                ' Returns the first record with a matching Page_ID, or Nothing when none matches.
                If oenv.Page_ID = index Then
                    oTemp = oenv
                    Exit For
                End If
            Next oenv

            Return oTemp
        End Get
    End Property

    ''níže se definují cyliky pro existující záznamy
    Function Update() As Boolean

        ''po každém záznamu se uloží 
        For Each oRecord As C_Envelope In InnerList  ''datová vrstva tabulky
            If oRecord.Dirty = True Then   ''jestliže existuje editace nebo novy zaznam
                ' The result of each record's Update is not checked; this method always returns
                ' True.
                oRecord.Update()
                ''pokud neexistuje ani edit ani novy zamzam tak for za-pokracuje
            End If
        Next oRecord
        Return True
    End Function

    Public Event ListChanged As System.ComponentModel.ListChangedEventHandler Implements System.ComponentModel.IBindingList.ListChanged

    ''zde se hazi vlastni hodnota == control se bude aktualizovat jakmile 
    ''bude tahle vlastnost nastavena na true
    Public ReadOnly Property SupportsChangeNotification() As Boolean Implements System.ComponentModel.IBindingList.SupportsChangeNotification
        Get
            ' Returning True makes bound controls rely on the ListChanged events raised below to
            ' refresh.
            Return True

        End Get
    End Property

    Public ReadOnly Property AllowNew() As Boolean Implements System.ComponentModel.IBindingList.AllowNew
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property AllowEdit() As Boolean Implements System.ComponentModel.IBindingList.AllowEdit
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property AllowRemove() As Boolean Implements System.ComponentModel.IBindingList.AllowRemove
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Returns Nothing, so bound controls cannot create rows themselves. New records come in
    ''' through Add.
    ''' </summary>
    Public Function AddNew() As Object Implements System.ComponentModel.IBindingList.AddNew
        ''zde nezpracovavame => nemusi cist se jedna o vicevrstvou architekturu
        Return Nothing
    End Function

    Public ReadOnly Property SupportsSearching() As Boolean Implements System.ComponentModel.IBindingList.SupportsSearching
        Get
            Return False
            ''pokud bychom povolily hledani zde vysledek bychom vraceli jako hodnotu Find
            ''metody z indexu
        End Get
    End Property

    Public ReadOnly Property SupportsSorting() As Boolean Implements System.ComponentModel.IBindingList.SupportsSorting
        Get
            ''pokud by se povolilo tak se dela v property SortProperty ktera definuje co vlastne chceme seradit
            Return False

        End Get
    End Property


    ''zjistuje zda je kolekce v jednom kusu v abecednim pořadí nebo v pořadí v jakém se nalezá v kolekci
    Public ReadOnly Property IsSorted() As Boolean Implements System.ComponentModel.IBindingList.IsSorted
        Get
            Return False
        End Get
    End Property

    Public Sub AddIndex(ByVal [property] As System.ComponentModel.PropertyDescriptor) Implements System.ComponentModel.IBindingList.AddIndex
        ''NOP
    End Sub

    Public Sub ApplySort(ByVal [property] As System.ComponentModel.PropertyDescriptor, ByVal direction As System.ComponentModel.ListSortDirection) Implements System.ComponentModel.IBindingList.ApplySort
        ''NOP
    End Sub

    ''' <summary>
    ''' Searching is not supported, so the returned 0 carries no meaning.
    ''' </summary>
    Public Overloads Function Find(ByVal [property] As System.ComponentModel.PropertyDescriptor, ByVal key As Object) As Integer Implements System.ComponentModel.IBindingList.Find
        ''NOP
        Return 0
    End Function

    Public Sub RemoveIndex(ByVal [property] As System.ComponentModel.PropertyDescriptor) Implements System.ComponentModel.IBindingList.RemoveIndex
        ''NOP
    End Sub

    Public Sub RemoveSort() Implements System.ComponentModel.IBindingList.RemoveSort
        ''NOP
    End Sub

    ''sestupně/vzestupně
    Public ReadOnly Property SortDirection() As System.ComponentModel.ListSortDirection Implements System.ComponentModel.IBindingList.SortDirection
        Get
            Return System.ComponentModel.ListSortDirection.Ascending
        End Get
    End Property

    ''definuje navěští (název property)
    Public ReadOnly Property SortProperty() As System.ComponentModel.PropertyDescriptor Implements System.ComponentModel.IBindingList.SortProperty
        Get
            Return Nothing
        End Get
    End Property


    ''' <summary>
    ''' A Reset tells bound controls to reload the whole list.
    ''' </summary>
    Protected Overrides Sub OnClearComplete()
        ''pošle zpráva - došlo ke změně v kolekci
        RaiseEvent ListChanged(Me, New System.ComponentModel.ListChangedEventArgs(System.ComponentModel.ListChangedType.Reset, 0))
    End Sub

    ''událost při klíkutí na Add
    Protected Overrides Sub OnInsertComplete(ByVal index As Integer, ByVal value As Object)
        RaiseEvent ListChanged(Me, New System.ComponentModel.ListChangedEventArgs(System.ComponentModel.ListChangedType.ItemAdded, index))
    End Sub

    Protected Overrides Sub OnRemoveComplete(ByVal index As Integer, ByVal value As Object)
        RaiseEvent ListChanged(Me, New System.ComponentModel.ListChangedEventArgs(System.ComponentModel.ListChangedType.ItemDeleted, index))
    End Sub

    ''' <summary>
    ''' This is raised only when a list slot is replaced. Changing a property of an envelope already
    ''' in the list does not raise it.
    ''' </summary>
    Protected Overrides Sub OnSetComplete(ByVal index As Integer, ByVal oldValue As Object, ByVal newValue As Object)
        RaiseEvent ListChanged(Me, New System.ComponentModel.ListChangedEventArgs(System.ComponentModel.ListChangedType.ItemChanged, index))
    End Sub

End Class
