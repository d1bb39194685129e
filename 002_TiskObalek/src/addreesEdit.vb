''' <summary>
''' A Windows Forms container that lets the user view and manage address groups and their addresses
''' in a two-level tree. Load fetches every group through C_AddressGroupEng into oSeznamAddressGroup
''' and builds the tree: level 0 holds groups and level 1 holds addresses. Handlers map the selected
''' node back to model objects by its Name, then use the frmAddressGroup and frmAddress dialogs,
''' save through Update and patch the tree in place. Import and the move browser instead clear the
''' tree and rerun the Load handler. Each selection change resets the buttons and raises
''' ZmenaVyberu, and SelectionOnly hides the editing commands.
''' </summary>
Public Class addreesEdit
    ''' <summary>
    ''' The same list object is handed to the group and search dialogs, and each reload replaces it.
    ''' </summary>
    Public oSeznamAddressGroup As C_SeznamAddressGroup
    Private mvarSelectionOnly As Boolean = False

    Private Sub addreesEdit_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim oAddressGroupEng As New C_AddressGroupEng()
        ' CreateAddressGroup only appends nodes, so callers that reload (import, move browser)
        ' clear TreeView1 first to avoid duplicates.
        Me.oSeznamAddressGroup = oAddressGroupEng.GetAddressGroupAll()
        CreateAddressGroup()
    End Sub
    ''' <summary>
    ''' Each node's Name is set from the group or address ID, which is the key later lookups depend
    ''' on; address nodes use image index 1. Always returns True.
    ''' </summary>
    Private Function CreateAddressGroup() As Boolean
        For Each Group As C_AddressGroup In oSeznamAddressGroup
            Me.TreeView1.Nodes.Add(Group.AddressGroup_ID, Group.GroupName)
            For Each Address As C_Address In Group
                Me.TreeView1.Nodes.Item(Group.AddressGroup_ID).Nodes.Add(Address.Address_ID, Me.NazevAdresy(Address), 1)
            Next
        Next
        Return True
    End Function

    ''' <summary>
    ''' The new group is added to the shared list before Update, and its tree node is built after
    ''' Update, so the node uses AddressGroup_ID as it stands once Update has run.
    ''' </summary>
    Private Sub btnAddGroup_Click(sender As System.Object, e As System.EventArgs) Handles btnAddGroup.Click
        Dim newAddressGroup As New C_AddressGroup
        Dim oForm As New frmAddressGroup
        newAddressGroup.IsNew = True
        oForm.oAddressGroup = newAddressGroup
        oForm.ModeForm = frmAddressGroup.mode.Add
        oForm.oSeznamAddressGroup = Me.oSeznamAddressGroup
        IF oForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.oSeznamAddressGroup.Add(newAddressGroup)
            newAddressGroup.Update()
            Me.TreeView1.Nodes.Add(newAddressGroup.AddressGroup_ID, newAddressGroup.GroupName)
        End If
    End Sub

    Private Sub btnRenameGroup_Click(sender As System.Object, e As System.EventArgs) Handles btnRenameGroup.Click
        Dim EditAddressGroup As C_AddressGroup
        Dim oForm As New frmAddressGroup
        If Me.TreeView1.SelectedNode Is Nothing Then
            MsgBox(My.Resources.texty.please_select_folder)
            Exit Sub
        End If
        EditAddressGroup = oSeznamAddressGroup.Item(CInt(Me.TreeView1.SelectedNode.Name))
        oForm.ModeForm = frmAddressGroup.mode.edit
        oForm.oAddressGroup = EditAddressGroup
        oForm.oSeznamAddressGroup = Me.oSeznamAddressGroup
        If oForm.ShowDialog = Windows.Forms.DialogResult.OK Then
            EditAddressGroup.IsEdit = True
            EditAddressGroup.Update()
        End If
        ' This runs even when the dialog is cancelled, so the node shows whatever GroupName holds
        ' after the dialog closes.
        Me.TreeView1.SelectedNode.Text = EditAddressGroup.GroupName
    End Sub

    Private Sub btnDeleteGroup_Click(sender As System.Object, e As System.EventArgs) Handles btnDeleteGroup.Click
        Dim oGroup As C_AddressGroup
        If Me.TreeView1.SelectedNode Is Nothing Then
            MsgBox(My.Resources.texty.please_select_folder)
            Exit Sub
        End If
        oGroup = oSeznamAddressGroup.Item(CInt(Me.TreeView1.SelectedNode.Name))
        ' Only an empty group can be deleted; for a non-empty one the user gets a message and
        ' nothing changes.
        If oGroup.Count > 0 Then
            MsgBox(My.Resources.texty.folder_address_not_empty, MsgBoxStyle.Information)
            Exit Sub
        Else
            oGroup.Delete()
            Me.TreeView1.SelectedNode.Remove()
        End If
    End Sub

    Private Sub btnAddAddress_Click(sender As System.Object, e As System.EventArgs) Handles btnAddAddress.Click
        Dim newAdresa As New C_Address
        Dim oForm As New frmAddress
        Dim oGroup As C_AddressGroup
        If Me.TreeView1.SelectedNode Is Nothing Then
            MsgBox(My.Resources.texty.please_select_folder)
            Exit Sub
        End If
        ' With an address selected, the selection moves to its group so the new address lands
        ' there. Assigning SelectedNode also raises AfterSelect, which refreshes the buttons.
        If Me.TreeView1.SelectedNode.Level = 1 Then
            Me.TreeView1.SelectedNode = Me.TreeView1.SelectedNode.Parent
        End If
        oGroup = oSeznamAddressGroup.Item(CInt(Me.TreeView1.SelectedNode.Name))
        newAdresa.IsNew = True
        Dim oStateEng As New C_StateEng
        Dim seznamZemi As C_SeznamStatu = oStateEng.GetStateAll()
        ' A culture whose country is not in the list gets the US default, as an unlisted culture does.
        newAdresa.State = If(seznamZemi.VychoziZeme, seznamZemi.ItemID("USA"))
        ' The print-country flag for a new address comes from the application-wide setting.
        newAdresa.PRINT_COUNTRY = oApplicationSettings.Default_print_country
        oForm.ModeForm = frmAddress.mode.Add
        oForm.oItem = newAdresa
        oForm.oSeznam = oGroup
        If oForm.ShowDialog = Windows.Forms.DialogResult.OK Then
            oGroup.Add(newAdresa)
            oGroup.UpdateItems()
            Me.TreeView1.SelectedNode.Nodes.Add(newAdresa.Address_ID, NazevAdresy(newAdresa), 1)
            Me.TreeView1.SelectedNode.Expand()
            ' Selects the new node by looking it up through newAdresa.Parent, so Parent must
            ' already be set once Add and UpdateItems have run.
            Me.TreeView1.SelectedNode = Me.TreeView1.Nodes.Item(newAdresa.Parent.AddressGroup_ID).Nodes.Item(newAdresa.Address_ID)
        End If
    End Sub

    ''' <summary>
    ''' The buttons follow three states: no selection (only add-group), an address at level 1 (edit
    ''' and delete address) and a group at level 0 (rename, delete, import, export).
    ''' </summary>
    Private Sub TreeView1_AfterSelect(sender As System.Object, e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        If Me.TreeView1.SelectedNode Is Nothing Then
            Me.btnAddAddress.Enabled = False
            Me.btnAddGroup.Enabled = True
            Me.btnDeleteAddress.Enabled = False
            Me.btnDeleteGroup.Enabled = False
            Me.btnImport.Enabled = False
            Me.btnExport.Enabled = False
            Me.btnEditAddress.Enabled = False
            Me.btnRenameGroup.Enabled = False
            Me.txtAddressView.Text = ""
        Else
            If Me.TreeView1.SelectedNode.Level = 1 Then
                Me.btnAddAddress.Enabled = True
                Me.btnAddGroup.Enabled = True
                Me.btnDeleteAddress.Enabled = True
                Me.btnDeleteGroup.Enabled = False
                Me.btnImport.Enabled = False
                Me.btnExport.Enabled = False
                Me.btnEditAddress.Enabled = True
                Me.btnRenameGroup.Enabled = False
                Try
                    ' SelectedAddress gives Nothing when the lookup fails; reading .Text then
                    ' throws, and the catch leaves the view text unchanged.
                    Me.txtAddressView.Text = Me.SelectedAddress.Text
                Catch ex As Exception
                End Try
            Else
                Me.btnAddAddress.Enabled = True
                Me.btnAddGroup.Enabled = True
                Me.btnDeleteAddress.Enabled = False
                Me.btnDeleteGroup.Enabled = True
                Me.btnImport.Enabled = True
                Me.btnExport.Enabled = True
                Me.btnEditAddress.Enabled = False
                Me.btnRenameGroup.Enabled = True
                Me.txtAddressView.Text = Me.SelectedFolder.GroupName
            End If
            Me.btnAddAddress.Enabled = True
        End If
        ' Raised on every selection change, including ones made from code in the add and search
        ' handlers.
        RaiseEvent ZmenaVyberu()
    End Sub

    Private Sub btnDeleteAddress_Click(sender As System.Object, e As System.EventArgs) Handles btnDeleteAddress.Click
        Dim oAdresa As C_Address
        Dim oGroup As C_AddressGroup
        If Me.TreeView1.SelectedNode Is Nothing Then
            MsgBox(My.Resources.texty.please_select_address)
            Exit Sub
        End If
        oGroup = oSeznamAddressGroup.Item(CInt(Me.TreeView1.SelectedNode.Parent.Name))
        oAdresa = oGroup.ItemName(Me.TreeView1.SelectedNode.Name)
        ' The address is flagged and saved through Update instead of being removed from the group
        ' collection; only its tree node is taken away.
        oAdresa.IsDeleted = True
        oAdresa.Update()
        Me.TreeView1.SelectedNode.Remove()
    End Sub
    ''' <summary>
    ''' Moves an address object and its tree node from one group to another, with all three IDs
    ''' passed as strings. Update is not called here.
    ''' </summary>
    Public Sub PresunAdresuDoSlozky(Address_ID As String, SourceFolder_ID As String, DestinFolder_ID As String)
        Dim sourceGroup As C_AddressGroup = oSeznamAddressGroup.Item(CInt(SourceFolder_ID))
        Dim destinGroup As C_AddressGroup = oSeznamAddressGroup.Item(CInt(DestinFolder_ID))
        Dim oAddress As C_Address = sourceGroup.ItemName(Address_ID)
        Dim sourceNode As TreeNode = TreeView1.Nodes.Item(SourceFolder_ID)
        Dim destinNode As TreeNode = TreeView1.Nodes.Item(DestinFolder_ID)
        Dim addressNode As TreeNode = sourceNode.Nodes.Item(Address_ID)
        ' The address is taken out of the source group, added to the destination group and given
        ' the new Parent, so model and tree agree afterwards.
        sourceGroup.Remove(oAddress)
        destinGroup.Add(oAddress)
        oAddress.Parent = destinGroup
        addressNode.Remove()
        destinNode.Nodes.Add(oAddress.Address_ID, Me.NazevAdresy(oAddress), 1)
    End Sub

    ''' <summary>
    ''' There is no null check: the button is enabled only for level-1 nodes, and double-click
    ''' reaches here only at level 1.
    ''' </summary>
    Private Sub btnEditAddress_Click(sender As System.Object, e As System.EventArgs) Handles btnEditAddress.Click
        Dim oForm As New frmAddress
        Dim oGroup As C_AddressGroup = oSeznamAddressGroup.Item(CInt(Me.TreeView1.SelectedNode.Parent.Name))
        Dim oAddress As C_Address = oGroup.ItemName(Me.TreeView1.SelectedNode.Name)
        oForm.ModeForm = frmAddress.mode.edit
        oForm.oItem = oAddress
        If oForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            oAddress.IsEdit = True
            oAddress.Update()
        End If
        ' The label and view are refreshed even on cancel, which picks up any changes the dialog
        ' made to the object.
        Me.TreeView1.SelectedNode.Text = Me.NazevAdresy(oAddress)
        Me.txtAddressView.Text = Me.SelectedAddress.Text
    End Sub
    ''' <summary>
    ''' With COMPANY "Alpha" and SURNAME "Beta" the label is "Alpha... Beta"; with an empty COMPANY,
    ''' SURNAME "Beta" and NAME "Gamma" it is "Beta Gamma". IIf evaluates both branches, and COMPANY
    ''' must not be Nothing because .Length is read first.
    ''' </summary>
    Private Function NazevAdresy(ByRef oAdresa As C_Address) As String
        Return IIf(oAdresa.COMPANY.Length > 0, oAdresa.COMPANY + "... " + oAdresa.SURNAME, oAdresa.SURNAME + " " + oAdresa.NAME)
    End Function
    ''' <summary>
    ''' Any failure gives Nothing: no selection, a group node (its Parent is Nothing) or an ID not
    ''' found.
    ''' </summary>
    Public ReadOnly Property SelectedAddress As C_Address
        Get
            Dim oAddress As C_Address
            Try
                Dim oGroup As C_AddressGroup = oSeznamAddressGroup.Item(CInt(Me.TreeView1.SelectedNode.Parent.Name))
                oAddress = oGroup.ItemName(Me.TreeView1.SelectedNode.Name)
            Catch ex As Exception
                oAddress = Nothing
            End Try
            Return oAddress
        End Get
    End Property
    ''' <summary>
    ''' Returns a group only when a level-0 node is selected; otherwise, or when the lookup throws,
    ''' it returns Nothing.
    ''' </summary>
    Public ReadOnly Property SelectedFolder As C_AddressGroup
        Get
            If Not Me.TreeView1.SelectedNode Is Nothing Then
                If Me.TreeView1.SelectedNode.Level = 0 Then
                    Try
                        Return oSeznamAddressGroup.Item(CInt(Me.TreeView1.SelectedNode.Name))
                    Catch ex As Exception

                    End Try
                End If
            End If
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Double-clicking an address opens the edit dialog; double-clicking a group opens the rename
    ''' dialog.
    ''' </summary>
    Private Sub TreeView1_DoubleClick(sender As System.Object, e As System.EventArgs) Handles TreeView1.DoubleClick
        If Me.TreeView1.SelectedNode Is Nothing Then Exit Sub
        If Me.TreeView1.SelectedNode.Level = 1 Then
            btnEditAddress_Click(sender, e)
        Else
            Me.btnRenameGroup_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Searches every group for the address whose ID equals the dragged node's Name and starts a
    ''' copy drag carrying that C_Address object. A dragged group node matches nothing, so no drag
    ''' starts.
    ''' </summary>
    Private Sub TreeView1_ItemDrag(sender As System.Object, e As System.Windows.Forms.ItemDragEventArgs) Handles TreeView1.ItemDrag
        For Each Group As C_AddressGroup In oSeznamAddressGroup
            For Each Address As C_Address In Group
                If Address.Address_ID = e.Item.Name Then
                    Me.DoDragDrop(Address, DragDropEffects.Copy)
                    Exit Sub
                End If
            Next
        Next
    End Sub

    Private Sub btnImport_Click(sender As System.Object, e As System.EventArgs) Handles btnImport.Click
        Dim oForm As New frmImport
        Me.OpenFileDialog1.Filter = "csv files|; *.csv"
        Me.OpenFileDialog1.Title = "Select a csv file"
        Me.OpenFileDialog1.FileName = ""
        If Me.OpenFileDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            oForm.FileName = Me.OpenFileDialog1.FileName
            ' SelectedFolder is non-null here because btnImport is enabled only while a group node
            ' is selected.
            oForm.GROUP_ID = Me.SelectedFolder.AddressGroup_ID
            oForm.GROUP_NAME = Me.SelectedFolder.GroupName
            If oForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.TreeView1.Nodes.Clear()
                ' The Load handler is called directly to rebuild both the list and the tree from
                ' the engine, so imported rows appear.
                addreesEdit_Load(oForm, e)
            End If
        End If
    End Sub

    Private Sub btnExport_Click(sender As System.Object, e As System.EventArgs) Handles btnExport.Click
        Dim oForm As New frmExport
        ' The export dialog gets the selected group as its address list; its result is not used
        ' here.
        oForm.oSeznamAdres = Me.SelectedFolder
        If oForm.ShowDialog() = Windows.Forms.DialogResult.OK Then

        End If
    End Sub
    ''' <summary>
    ''' Setting True hides both command group boxes and the import and export buttons, leaving
    ''' search and the move browser available.
    ''' </summary>
    Public Property SelectionOnly As Boolean
        Get
            Return mvarSelectionOnly
        End Get
        Set(value As Boolean)
            mvarSelectionOnly = value
            Me.gbCommandsAddress.Visible = Not value
            Me.gbCommandsGroup.Visible = Not value
            btnExport.Visible = Not value
            btnImport.Visible = Not value
        End Set
    End Property

    Private Sub btnAddressBrowser_Click(sender As System.Object, e As System.EventArgs) Handles btnAddressBrowser.Click
        ' Uses the form's default instance, shows it modally and disposes of it, then rebuilds the
        ' list and tree from the engine.
        frmAddressMove.ShowDialog()
        frmAddressMove.Dispose()
        Me.TreeView1.Nodes.Clear()
        addreesEdit_Load(frmAddressMove, e)
    End Sub
    Public Event ZmenaVyberu As Action

    Private Sub btnAddressSearch_Click(sender As System.Object, e As System.EventArgs) Handles btnAddressSearch.Click
        Dim oForm As New frmAddressSearch
        oForm.oSeznamAddressGroup = Me.oSeznamAddressGroup
        If oForm.ShowDialog = Windows.Forms.DialogResult.OK Then
            If Not oForm.SelectedAddress Is Nothing Then
                Me.TreeView1.CollapseAll()
                ' Finds the address node through its parent group's ID and then its own ID;
                ' setting SelectedNode raises AfterSelect, which fills the view and buttons.
                Me.TreeView1.SelectedNode = Me.TreeView1.Nodes.Item(oForm.SelectedAddress.Parent.AddressGroup_ID).Nodes.Item(oForm.SelectedAddress.Address_ID)
            End If
        End If
    End Sub
End Class
