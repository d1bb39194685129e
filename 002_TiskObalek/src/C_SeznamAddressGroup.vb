''' <summary>
''' A binding-aware collection of C_AddressGroup objects built on CollectionBase, so that a bound
''' control redraws whenever items are added, removed, replaced or cleared. Add makes the collection
''' the item's Parent if it has none, and Remove(object) deletes the database record through
''' DBAddressGroup before dropping the item from the list. Every list change passes through the
''' CollectionBase On*Complete hooks at the end, which turn it into an IBindingList ListChanged
''' event. The separate RecordsCountChanged event fires only for new items added and for removal by
''' object. Lookup by ID is a linear scan, and searching and sorting are reported as unsupported.
''' </summary>
Public Class C_SeznamAddressGroup
    Inherits CollectionBase
    Implements System.ComponentModel.IBindingList

    Public Event RecordsCountChanged()

    ''' <summary>
    ''' Both branches append through List, so OnInsertComplete raises ListChanged either way; they
    ''' differ only in whether RecordsCountChanged is raised.
    ''' </summary>
    Public Sub Add(ByVal oAddressGroup As C_AddressGroup)
        ' An item that already has a Parent keeps it; only an unowned item is attached to this
        ' collection.
        If oAddressGroup.Parent Is Nothing Then
            oAddressGroup.Parent = Me
        End If
        If oAddressGroup.IsNew = True Then                              'pokud footprint - vse vkladat tady
            Me.List.Add(oAddressGroup)                                  'ulozi do kolekce
            RaiseEvent RecordsCountChanged()
        Else
            Me.List.Add(oAddressGroup)                                  'ulozi do kolekce                    
        End If
    End Sub
    ''' <summary>
    ''' Valid indexes run from 0 to Count-1, so with 3 items index 3 shows the message instead of
    ''' throwing. This overload leaves the database alone and does not raise RecordsCountChanged.
    ''' </summary>
    Public Sub Remove(ByVal index As Integer)
        If index > Me.Count - 1 Or index < 0 Then                       'test validity indexu kolekce
            MsgBox("Index not valid!")
        Else
            Me.List.RemoveAt(index)                                     'odstraneni konkretniho indexu
        End If
    End Sub
    ''' <summary>
    ''' The database row is deleted first, then the item leaves the list. RemoveAt locates it by
    ''' reference through IndexOf.
    ''' </summary>
    Public Sub Remove(ByRef oTemp As C_AddressGroup)
        Dim Provider As New DBAddressGroup
        'Smazani zaznamu z DB
        Provider.Delete(oTemp.AddressGroup_ID)
        ' CollectionBase.RemoveAt runs OnRemoveComplete, which raises ListChanged ItemDeleted
        ' before RecordsCountChanged follows.
        RemoveAt(List.IndexOf(oTemp))
        RaiseEvent RecordsCountChanged()
    End Sub
    ''' <summary>
    ''' Returns the first item whose trimmed ID matches and Nothing when none does. The
    ''' String-to-Integer comparison is numeric under implicit conversion, so an ID of " 12 "
    ''' matches 12.
    ''' </summary>
    Default ReadOnly Property Item(ByVal GROUP_ID As Integer) As C_AddressGroup
        Get
            Dim onePage As C_AddressGroup
            Dim oPage As C_AddressGroup = Nothing
            For Each onePage In List
                If onePage.AddressGroup_ID.Trim = GROUP_ID Then
                    oPage = onePage
                    Exit For
                End If
            Next
            Return oPage
        End Get
    End Property
    'Implementace IBindingList rozhrani
    Public Event ListChanged As System.ComponentModel.ListChangedEventHandler Implements System.ComponentModel.IBindingList.ListChanged


    ''' <summary>
    ''' Returning True tells a binding source to listen for ListChanged, which the four overrides at
    ''' the end raise.
    ''' </summary>
    Public ReadOnly Property SupportsChangeNotification() As Boolean Implements System.ComponentModel.IBindingList.SupportsChangeNotification
        Get
            Return True
        End Get
    End Property

    'Item Added
    Public ReadOnly Property AllowNew() As Boolean Implements System.ComponentModel.IBindingList.AllowNew
        Get
            Return True
        End Get
    End Property
    ''' <summary>
    ''' Items enter only through Add; AddNew creates none and returns Nothing.
    ''' </summary>
    Public Function AddNew() As Object Implements System.ComponentModel.IBindingList.AddNew
        Return Nothing
    End Function

    'Item Changed
    Public ReadOnly Property AllowEdit() As Boolean Implements System.ComponentModel.IBindingList.AllowEdit
        Get
            Return True
        End Get
    End Property

    'Item Removed
    Public ReadOnly Property AllowRemove() As Boolean Implements System.ComponentModel.IBindingList.AllowRemove
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Searching and sorting are reported as unsupported, so binding does not rely on the empty
    ''' members below.
    ''' </summary>
    Public ReadOnly Property SupportsSearching() As Boolean Implements System.ComponentModel.IBindingList.SupportsSearching
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property SupportsSorting() As Boolean Implements System.ComponentModel.IBindingList.SupportsSorting
        Get
            Return False
        End Get
    End Property
    Public ReadOnly Property IsSorted() As Boolean Implements System.ComponentModel.IBindingList.IsSorted
        Get
            Return False
        End Get
    End Property
    Public Sub AddIndex(ByVal [property] As System.ComponentModel.PropertyDescriptor) Implements System.ComponentModel.IBindingList.AddIndex

    End Sub
    Public Sub ApplySort(ByVal [property] As System.ComponentModel.PropertyDescriptor, ByVal direction As System.ComponentModel.ListSortDirection) Implements System.ComponentModel.IBindingList.ApplySort

    End Sub
    Public Function Find(ByVal [property] As System.ComponentModel.PropertyDescriptor, ByVal key As Object) As Integer Implements System.ComponentModel.IBindingList.Find

    End Function
    Public Sub RemoveIndex(ByVal [property] As System.ComponentModel.PropertyDescriptor) Implements System.ComponentModel.IBindingList.RemoveIndex

    End Sub
    Public Sub RemoveSort() Implements System.ComponentModel.IBindingList.RemoveSort

    End Sub

    Public ReadOnly Property SortDirection() As System.ComponentModel.ListSortDirection Implements System.ComponentModel.IBindingList.SortDirection
        Get

        End Get
    End Property
    Public ReadOnly Property SortProperty() As System.ComponentModel.PropertyDescriptor Implements System.ComponentModel.IBindingList.SortProperty
        Get
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Reset with index 0 makes bound controls reread the whole list. Clear does not raise
    ''' RecordsCountChanged.
    ''' </summary>
    Protected Overrides Sub OnClearComplete()
        RaiseEvent ListChanged(Me, New ComponentModel.ListChangedEventArgs(ComponentModel.ListChangedType.Reset, 0))
    End Sub
    ''' <summary>
    ''' index is where the item landed; since Add appends, a third item gives index 2.
    ''' </summary>
    Protected Overrides Sub OnInsertComplete(ByVal index As Integer, ByVal value As [Object])
        RaiseEvent ListChanged(Me, New ComponentModel.ListChangedEventArgs(ComponentModel.ListChangedType.ItemAdded, index))
    End Sub

    ''' <summary>
    ''' index is the position the item held before removal.
    ''' </summary>
    Protected Overrides Sub OnRemoveComplete(ByVal index As Integer, ByVal value As [Object])
        RaiseEvent ListChanged(Me, New ComponentModel.ListChangedEventArgs(ComponentModel.ListChangedType.ItemDeleted, index))
    End Sub

    ''' <summary>
    ''' Runs when an element is replaced through IList; Item here is read-only, so replacement never
    ''' comes through it.
    ''' </summary>
    Protected Overrides Sub OnSetComplete(ByVal index As Integer, ByVal oldValue As [Object], ByVal newValue As [Object])
        RaiseEvent ListChanged(Me, New ComponentModel.ListChangedEventArgs(ComponentModel.ListChangedType.ItemChanged, index))
    End Sub

End Class
