' Holds the addresses of one group as a list that data binding can observe, and saves the group
' and its members. Items are kept in CollectionBase's list. Its insert, remove, set and clear
' hooks turn each change into an IBindingList ListChanged event, while sorting, searching and
' AddNew are left unsupported. The group's own row is written through DBAddressGroup in Update.
' UpdateItems passes each changed address to that address's own Update, which relies on this group
' for the group ID, the uniqueness check and removal.
Imports System.ComponentModel
Public Class C_AddressGroup
    Inherits CollectionBase
    Implements IBindingList

    ''' <summary>
    ''' Raised only when an address flagged as new is added, not when stored addresses are loaded.
    ''' </summary>
    Public Event RecordsCountChanged()
    Private mvarAddressGroup_ID As String
    Private mvarGroupName As String = ""
    Private mvarIsNew As Boolean
    Private mvarIsEdit As Boolean
    Private mvarIsDeleted As Boolean
    Private mvarParent As C_SeznamAddressGroup

    ''' <summary>
    ''' Can be assigned only once; a second assignment raises an error, so a group cannot be moved
    ''' to another list.
    ''' </summary>
    Property Parent() As C_SeznamAddressGroup
        Get
            Parent = mvarParent
        End Get
        Set(ByVal Value As C_SeznamAddressGroup)
            If mvarParent Is Nothing Then
                mvarParent = Value
            Else
                Err.Raise(vbObjectError + 32144, , "Parent property is read-only")
            End If
        End Set
    End Property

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

    Property AddressGroup_ID() As String
        Get
            AddressGroup_ID = mvarAddressGroup_ID
        End Get
        Set(ByVal Value As String)
            mvarAddressGroup_ID = Value
        End Set
    End Property

    ''' <summary>
    ''' Insert runs before update, so a group that is both new and edited is inserted with its name
    ''' and then updated under the ID just returned.
    ''' </summary>
    Public Function Update() As Boolean
        Dim Provider As New DBAddressGroup
        If Me.Dirty Then
            If Me.IsNew Then
                Me.AddressGroup_ID = Provider.Insert(Me.GroupName)
                Me.IsNew = False
            End If

            If Me.IsEdit Then
                Provider.Update(Me.AddressGroup_ID, Me.GroupName)
                Me.IsEdit = False

            End If

        End If
    End Function

    Public Function Delete() As Boolean
        ' Only takes the group out of its parent list; nothing is sent to the database here.
        Me.Parent.Remove(Me)
    End Function

    Property GroupName() As String
        Get
            Return mvarGroupName
        End Get
        Set(ByVal Value As String)
            mvarGroupName = Value
        End Set
    End Property

    Public Sub Add(ByVal oAddress As C_Address)
        ' Keeps an existing parent, so loading code that set it first is not overridden.
        If oAddress.Parent Is Nothing Then oAddress.Parent = Me

        ' Both branches add the item and so raise ListChanged through OnInsertComplete; only new
        ' addresses also raise RecordsCountChanged.
        If oAddress.IsNew Then
            List.Add(oAddress)
            RaiseEvent RecordsCountChanged()
        Else
            List.Add(oAddress)
        End If

    End Sub


    Public Sub Remove(ByRef oAddress As C_Address)
        List.Remove(oAddress)
    End Sub

    ''' <summary>
    ''' Compares Address_ID with every other member, skipping the tested object itself by reference;
    ''' C_Address.Update calls it before inserting.
    ''' </summary>
    Public Function IsUnique(ByRef tmpTested As C_Address) As Boolean
        Dim tmpAddress As C_Address
        For Each tmpAddress In List
            If tmpAddress IsNot tmpTested Then
                If tmpAddress.Address_ID = tmpTested.Address_ID Then
                    Return False
                End If
            End If
        Next

        Return True
    End Function


    Default Public ReadOnly Property Item(ByVal index As Integer) As C_Address
        Get
            Return List.Item(index)
        End Get
    End Property

    ''' <summary>
    ''' Linear search by Address_ID; returns Nothing when no member matches.
    ''' </summary>
    Public ReadOnly Property ItemName(ByVal index As String) As C_Address
        Get
            Dim oAddress As C_Address = Nothing
            For Each tmpAddress As C_Address In List
                If tmpAddress.Address_ID = index Then
                    oAddress = tmpAddress
                    Exit For
                End If
            Next
            Return oAddress
        End Get
    End Property

    ''' <summary>
    ''' Calls Update on each dirty address and returns True whatever those calls return.
    ''' </summary>
    Public Function UpdateItems() As Boolean
        For Each Address As C_Address In InnerList

            If Address.Dirty Then Address.Update()

        Next
        Return True
    End Function


    'implementace rozhraní IBindingList!!!!
    Public Event ListChanged As ListChangedEventHandler Implements IBindingList.ListChanged
    Public ReadOnly Property SupportsChangeNotification() As Boolean Implements IBindingList.SupportsChangeNotification
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property AllowNew() As Boolean Implements IBindingList.AllowNew
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property AllowEdit() As Boolean Implements IBindingList.AllowEdit
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property AllowRemove() As Boolean Implements IBindingList.AllowRemove
        Get
            Return True
        End Get
    End Property

        ''' <summary>
        ''' No item is created here; addresses enter the list only through Add.
        ''' </summary>
        Public Function AddNew() As Object Implements IBindingList.AddNew
            Return Nothing
        End Function

    Public ReadOnly Property SupportsSearching() As Boolean Implements IBindingList.SupportsSearching
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property SupportsSorting() As Boolean Implements IBindingList.SupportsSorting
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property IsSorted() As Boolean Implements IBindingList.IsSorted
        Get
            Return False
        End Get
    End Property

    Public Sub AddIndex(ByVal [property] As PropertyDescriptor) Implements IBindingList.AddIndex

    End Sub

    Public Sub ApplySort(ByVal [property] As PropertyDescriptor, _
    ByVal direction As ListSortDirection) _
    Implements IBindingList.ApplySort

    End Sub

    Public Function Find(ByVal [property] As PropertyDescriptor, _
    ByVal key As Object) As Integer Implements IBindingList.Find

    End Function

    Public Sub RemoveIndex(ByVal [property] As PropertyDescriptor) _
    Implements IBindingList.RemoveIndex

    End Sub

    Public Sub RemoveSort() Implements IBindingList.RemoveSort

    End Sub

    Public ReadOnly Property SortDirection() As ListSortDirection _
    Implements IBindingList.SortDirection
        Get
        End Get
    End Property

    Public ReadOnly Property SortProperty() As PropertyDescriptor _
    Implements IBindingList.SortProperty
        Get
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' These hooks run after CollectionBase has changed the list, so listeners see the new
    ''' contents. A clear is reported as a full reset, and the other changes carry the affected
    ''' index.
    ''' </summary>
    Protected Overrides Sub OnClearComplete()
        RaiseEvent ListChanged(Me, New ListChangedEventArgs(ListChangedType.Reset, 0))
    End Sub
    Protected Overrides Sub OnInsertComplete(ByVal index As Integer, ByVal value As Object)
        RaiseEvent ListChanged(Me, New ListChangedEventArgs(ListChangedType.ItemAdded, index))
    End Sub
    Protected Overrides Sub OnRemoveComplete(ByVal index As Integer, ByVal value As Object)
        RaiseEvent ListChanged(Me, New ListChangedEventArgs(ListChangedType.ItemDeleted, index))
    End Sub
    Protected Overrides Sub OnSetComplete(ByVal index As Integer, ByVal oldValue As Object, ByVal newValue As Object)
        RaiseEvent ListChanged(Me, New ListChangedEventArgs(ListChangedType.ItemChanged, index))
    End Sub
End Class
