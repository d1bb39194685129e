''' <summary>
''' Bindable list of label-sheet templates. ListChanged is raised from the CollectionBase completion
''' hooks.
''' </summary>
Public Class C_SeznamPagesLabels
    Inherits CollectionBase
    Implements System.ComponentModel.IBindingList

    ''' <summary>
    ''' Add does not check Page_ID, so a duplicate ID is accepted; IsUnique is the separate check
    ''' for that. The insert raises ListChanged with ItemAdded through OnInsertComplete.
    ''' </summary>
    Public Sub Add(ByVal oPage As C_PageLabels)
        ' A page that already belongs to a list keeps that Parent, so adding it to a second list
        ' does not move it.
        If oPage.Parent Is Nothing Then
            oPage.Parent = Me
        End If
        List.Add(oPage)
    End Sub

    ''při mazání záznamu v kolekci se smaže pomoci proměnné a zároveň se maže v databázi
    Public Sub Remove(ByVal oTemp As C_PageLabels)
        ' The database row is deleted before the item leaves the list, so if DeletePage throws,
        ' the collection stays as it was.
        Dim oData As New DBPagesLabel
        oData.DeletePage(oTemp.Page_ID)
        ' oTemp must already be in this list. IndexOf gives -1 for an item that is not there, and
        ' RemoveAt(-1) throws ArgumentOutOfRangeException. A successful removal raises ItemDeleted
        ' through OnRemoveComplete.
        RemoveAt(List.IndexOf(oTemp))
    End Sub

    ''' <summary>
    ''' The item is skipped by reference, not by ID, so the test works both for a page already in
    ''' the list and for one not yet added. For example, with IDs A and B in the list, a new page
    ''' with ID B gives False, while the existing B page itself gives True.
    ''' </summary>
    Public Function IsUnique(ByRef tmpTested As C_PageLabels) As Boolean
        Dim onePage As C_PageLabels
        For Each onePage In List
            'prvek = prvek? skip
            If onePage Is tmpTested Then Continue For
            'jiny prvek ma id shodne
            If onePage.Page_ID = tmpTested.Page_ID Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Looks a page up by its Page_ID, where Item looks it up by position. The search is linear and
    ''' returns the first match, or Nothing when no page has that ID.
    ''' </summary>
    ReadOnly Property ItemName(ByVal index As String) As C_PageLabels
        Get
            Dim onePage As C_PageLabels
            Dim oPage As C_PageLabels = Nothing
            For Each onePage In List
                If onePage.Page_ID = index Then
                    oPage = onePage
                    Exit For
                End If
            Next
            Return oPage
        End Get
    End Property

    ''' <summary>
    ''' Only dirty items are written, and the result is True whatever each item's Update returns.
    ''' </summary>
    Public Function Update() As Boolean
        Dim onePage As C_PageLabels
        For Each onePage In InnerList
            ' Pages that are not Dirty are skipped, so an unchanged list makes no database calls.
            If onePage.Dirty = True Then
                onePage.Update()
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Goes by position. An index outside 0 to Count-1 throws ArgumentOutOfRangeException instead
    ''' of returning Nothing.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal index As Integer) As C_PageLabels
        Get
            Return CType(List(index), C_PageLabels)
        End Get
    End Property

    ''' <summary>
    ''' Raised only from the CollectionBase completion hooks below, so changes made straight through
    ''' InnerList raise nothing.
    ''' </summary>
    Public Event ListChanged As System.ComponentModel.ListChangedEventHandler Implements System.ComponentModel.IBindingList.ListChanged

    Public ReadOnly Property SupportsChangeNotification() As Boolean Implements System.ComponentModel.IBindingList.SupportsChangeNotification
        Get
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
    ''' Creates nothing, even though AllowNew is True. New pages enter the list only through Add.
    ''' </summary>
    Public Function AddNew() As Object Implements System.ComponentModel.IBindingList.AddNew
        Return Nothing
    End Function
    ''' <summary>
    ''' Searching and sorting are reported as unsupported, so the index and sort members below do
    ''' nothing. Find always answers -1 (not found), and SortDirection always answers Ascending.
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
        Return -1
    End Function
    Public Sub RemoveIndex(ByVal [property] As System.ComponentModel.PropertyDescriptor) Implements System.ComponentModel.IBindingList.RemoveIndex
    End Sub
    Public Sub RemoveSort() Implements System.ComponentModel.IBindingList.RemoveSort
    End Sub
    Public ReadOnly Property SortDirection() As System.ComponentModel.ListSortDirection Implements System.ComponentModel.IBindingList.SortDirection
        Get
            Return System.ComponentModel.ListSortDirection.Ascending
        End Get
    End Property
    Public ReadOnly Property SortProperty() As System.ComponentModel.PropertyDescriptor Implements System.ComponentModel.IBindingList.SortProperty
        Get
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' A clear is reported as one Reset, not as one ItemDeleted per page.
    ''' </summary>
    Protected Overrides Sub OnClearComplete()
        RaiseEvent ListChanged(Me, New ComponentModel.ListChangedEventArgs(ComponentModel.ListChangedType.Reset, 0))
    End Sub
    Protected Overrides Sub OnInsertComplete(ByVal index As Integer, ByVal value As Object)
        RaiseEvent ListChanged(Me, New ComponentModel.ListChangedEventArgs(ComponentModel.ListChangedType.ItemAdded, index))
    End Sub
    Protected Overrides Sub OnRemoveComplete(ByVal index As Integer, ByVal value As Object)
        RaiseEvent ListChanged(Me, New ComponentModel.ListChangedEventArgs(ComponentModel.ListChangedType.ItemDeleted, index))
    End Sub
    ''' <summary>
    ''' Fires only when a slot is replaced through List(index). Changing a property of a page
    ''' already in the list raises nothing here, because the list does not watch its items.
    ''' </summary>
    Protected Overrides Sub OnSetComplete(ByVal index As Integer, ByVal oldValue As Object, ByVal newValue As Object)
        RaiseEvent ListChanged(Me, New ComponentModel.ListChangedEventArgs(ComponentModel.ListChangedType.ItemChanged, index))
    End Sub
End Class
