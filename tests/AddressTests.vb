' The address book: groups and addresses through C_AddressGroup, C_Address and DBTasks as addreesEdit and its
' dialogs call them, the search and move forms, and the printed text of C_Address.
Imports TiskObalek

Public Class AddressTests

    ' As btnAddGroup: frmAddressGroup sets the name, then the group joins the list and is saved.
    Private Function AddGroup(groups As C_SeznamAddressGroup, name As String) As C_AddressGroup
        ' IsNew is set before Update so the group is stored as a new one rather than as an edit of
        ' an existing one.
        Dim group As New C_AddressGroup With {.IsNew = True}
        group.GroupName = name
        groups.Add(group)
        ' The group is added to the passed list before it is saved. Callers read AddressGroup_ID
        ' only after this returns, and GroupAddRenameDelete uses it to index that same list.
        group.Update()
        Return group
    End Function

    ' As btnAddAddress: frmAddress sets the country and the fields, then Add and UpdateItems.
    Private Function AddAddress(group As C_AddressGroup, country As String, printCountry As Boolean, fields As String) As C_Address
        Dim address As New C_Address With {.IsNew = True}
        ' The state object comes from a freshly read state list, looked up by its three-letter
        ' code. This file passes "USA" and "CZE".
        address.State = New C_StateEng().GetStateAll().ItemID(country)
        address.PRINT_COUNTRY = printCountry
        Fill(address, fields)
        group.Add(address)
        ' UpdateItems runs once for each address, right after its Add, so the group's new items
        ' are saved one at a time.
        group.UpdateItems()
        Return address
    End Function

    ''' <summary>
    ''' Fill parses "KEY=value;KEY=value" and assigns through the address's string indexer, so
    ''' "POSTAL_CODE=93650" sets address("POSTAL_CODE") to "93650". Values are kept exactly as
    ''' written, spaces included. Each pair needs an "=": an empty string or a pair without one
    ''' throws on index 1.
    ''' </summary>
    Private Sub Fill(address As C_Address, fields As String)
        For Each pair As String In fields.Split(";"c)
            address(pair.Split("="c)(0)) = pair.Split("="c)(1)
        Next
    End Sub

    ''' <summary>
    ''' Builds a "Test" group with one USA address that prints its country and one CZE address that
    ''' does not. Several tests use it as their starting data.
    ''' </summary>
    Private Function NewGroupWithTwoAddresses() As C_AddressGroup
        Dim group As C_AddressGroup = AddGroup(New C_AddressGroupEng().GetAddressGroupAll(), "Test")
        AddAddress(group, "USA", True, "SALUTATION=Mr.;NAME=John;SURNAME=Smith;HOUSE_NUMBER=12;STREET_NAME=Main;STREET_TYPE=St;LOCALITY=Fresno;PROVINCE_ABBREVIATION=CA;POSTAL_CODE=93650")
        AddAddress(group, "CZE", False, "COMPANY=Pekárna s.r.o.;NAME=Jana;SURNAME=Nováková;STREET_NAME=Lipová;HOUSE_NUMBER=7;POSTAL_CODE=11000;LOCALITY=Praha")
        Return group
    End Function

    ' Restarts the program and loads the groups as addreesEdit_Load does.
    Private Function Reload() As C_SeznamAddressGroup
        RestartProgram()
        Return New C_AddressGroupEng().GetAddressGroupAll()
    End Function

    ''' <summary>
    ''' Joins the ID, state code, print flag and every field listed in PolePrvku, in that order. Two
    ''' snapshots are equal only when all of these agree.
    ''' </summary>
    Private Function Snapshot(address As C_Address) As String
        Return address.Address_ID & "|" & address.ID_STATE & "|" & address.PRINT_COUNTRY & "|" &
            String.Join("|", From field In address.PolePrvku.Cast(Of String)() Select address(field))
    End Function

    Private Function Snapshots(group As C_AddressGroup) As String
        ' The snapshots are sorted as text, so the comparison does not depend on the order in
        ' which a group lists its addresses after a reload.
        Return String.Join(vbLf, From address In group.Cast(Of C_Address)() Select text = Snapshot(address) Order By text)
    End Function

    <Fact>
    Public Sub GroupAddRenameDelete()
        StartProgram("en-US")
        Dim groups As C_SeznamAddressGroup = New C_AddressGroupEng().GetAddressGroupAll()
        Dim group As C_AddressGroup = AddGroup(groups, "Family")
        ' btnRenameGroup finds the group by CInt of its tree key in the same run, then saves the new name.
        Dim found As C_AddressGroup = groups(CInt(group.AddressGroup_ID))
        ' Indexing the list with CInt of the ID returns the very instance that AddGroup created,
        ' not a copy.
        Assert.Same(group, found)
        found.GroupName = "Relatives"
        ' IsEdit is set before Update, as btnRenameGroup does. The reload below shows that the new
        ' name reached storage.
        found.IsEdit = True
        found.Update()

        groups = Reload()
        ' Adding one group gives four, so the program starts with three groups; after the delete
        ' the count goes back to three.
        Assert.Equal(4, groups.Count)
        found = groups(CInt(group.AddressGroup_ID))
        Assert.Equal("Relatives", found.GroupName)
        ' btnDeleteGroup deletes only a group that holds no address (it refuses when Count > 0).
        Assert.Equal(0, found.Count)
        found.Delete()

        groups = Reload()
        Assert.Equal(3, groups.Count)
        ' Looking up an ID that no longer exists gives Nothing rather than throwing.
        Assert.Null(groups(CInt(group.AddressGroup_ID)))
    End Sub

    <Fact>
    Public Sub AddressesForUsaAndCzeAreKept()
        StartProgram("en-US")
        Dim group As C_AddressGroup = NewGroupWithTwoAddresses()
        ' The snapshot is taken from the in-memory objects before the restart, so the equality
        ' below compares what was saved with what was loaded.
        Dim saved As String = Snapshots(group)

        Dim loaded As C_AddressGroup = Reload()(CInt(group.AddressGroup_ID))
        Assert.Equal(saved, Snapshots(loaded))
        Assert.Equal("CZE|USA", String.Join("|", From address In loaded.Cast(Of C_Address)() Select address.ID_STATE Order By ID_STATE))
    End Sub

    <Fact>
    Public Sub AddressWithoutPrintCountryFlagLoads()
        StartProgram("en-US")
        Dim id As String = NewGroupWithTwoAddresses().AddressGroup_ID
        ' Clears PRINT_COUNTRY on every row of the Address table, not only the rows of this group.
        Scalar("update ""Address"" set PRINT_COUNTRY = null")
        Dim group As C_AddressGroup = Reload()(CInt(id))
        ' Both addresses load with the null flag read as False.
        Assert.Equal("False|False", String.Join("|", From address In group.Cast(Of C_Address)() Select address.PRINT_COUNTRY))
    End Sub

    <Fact>
    Public Sub StateListUpdateSavesTheSalutationOption()
        StartProgram("en-US")
        Dim states As C_SeznamStatu = New C_StateEng().GetStateAll()
        states.ItemID("CZE").OPTION_SALUTATION = "Dr.|Ing."
        states.ItemID("CZE").IsEdit = True
        ' The state is marked IsEdit and the whole state list is updated. The restart then proves
        ' the option text was stored.
        states.Update()
        RestartProgram()
        Assert.Equal("Dr.|Ing.", New C_StateEng().GetStateAll().ItemID("CZE").OPTION_SALUTATION)
    End Sub

    ' Under Danish its country (DNK) is not in the list: btnAddAddress gives the US default and frmAddress opens on it.
    <Fact>
    Public Sub AddressDialogUnderACultureWithoutItsCountry()
        StartProgram("da-DK")
        ' The tick handler finds the open frmAddress by name and clicks its OK. This lets the
        ' click on btnAddAddress return while the dialog is being shown.
        Using form As New Form(), edit As New addreesEdit(), timer As New Timer With {.Interval = 200}
            form.Controls.Add(edit)
            form.Show()
            ' Node "0002" is the group that Reload()(2) reads back below.
            edit.TreeView1.SelectedNode = edit.TreeView1.Nodes("0002")
            AddHandler timer.Tick, Sub() DirectCast(Application.OpenForms("frmAddress"), frmAddress).btnOK.PerformClick()
            timer.Start()
            edit.btnAddAddress.PerformClick()
        End Using
        Assert.Equal("USA", Reload()(2)(0).ID_STATE)
    End Sub

    <Fact>
    Public Sub AddressEditAndDelete()
        StartProgram("en-US")
        Dim id As String = NewGroupWithTwoAddresses().AddressGroup_ID
        Dim group As C_AddressGroup = Reload()(CInt(id))
        Dim usa As C_Address = group.Cast(Of C_Address)().First(Function(a) a.ID_STATE = "USA")
        Dim cze As C_Address = group.Cast(Of C_Address)().First(Function(a) a.ID_STATE = "CZE")
        ' btnEditAddress: frmAddress changes the fields, then IsEdit and Update.
        usa.STREET_NAME = "Elm"
        usa.PRINT_COUNTRY = False
        usa.IsEdit = True
        usa.Update()
        ' btnDeleteAddress: IsDeleted and Update.
        cze.IsDeleted = True
        cze.Update()
        ' The expected text is taken from the in-memory group after the edit and the delete. For
        ' it to match the reloaded group of one address, the deleted address must have left the
        ' list and the edited values must match storage.
        Dim expected As String = Snapshots(group)

        group = Reload()(CInt(id))
        Assert.Equal(1, group.Count)
        Assert.Equal(expected, Snapshots(group))
        Assert.Equal("Elm|False", group(0).STREET_NAME & "|" & group(0).PRINT_COUNTRY)
        ' The group still holds an address, so btnDeleteGroup refuses it (Count > 0).
    End Sub

    <Fact>
    Public Sub SearchByPartOfNameFindsTheAddress()
        StartProgram("en-US")
        Dim id As String = NewGroupWithTwoAddresses().AddressGroup_ID
        Using form As New frmAddressSearch()
            form.oSeznamAddressGroup = Reload()
            form.Show()
            Assert.Equal(2, form.DataGridView1.Rows.Count)
            ' The upper-case, accented "OVÁK" still matches the surname inside the word, so the
            ' grid drops to the single CZE address.
            form.txtSearchField.Text = "OVÁK"
            Assert.Equal(1, form.DataGridView1.Rows.Count)
            form.btnSelect.PerformClick()
            ' SelectedAddress.Parent leads back to the group that holds the found address.
            Assert.Equal("Nováková|" & id, form.SelectedAddress.SURNAME & "|" & form.SelectedAddress.Parent.AddressGroup_ID)
        End Using
    End Sub

    <Fact>
    Public Sub MoveTwoAddressesWithTheArrowButtons()
        StartProgram("en-US")
        Dim source As C_AddressGroup = NewGroupWithTwoAddresses()
        ' The IDs are captured before the move, because afterwards the source group is emptied.
        Dim ids As String() = (From address In source.Cast(Of C_Address)() Select address.Address_ID).ToArray()
        Using form As New frmAddressMove()
            form.Show()
            Dim left As TreeView = form.AddreesEdit1.TreeView1, right As TreeView = form.AddreesEdit2.TreeView1
            ' Tree nodes are keyed by group ID, and the address nodes beneath them by address ID.
            left.SelectedNode = left.Nodes(source.AddressGroup_ID).Nodes(ids(0))
            right.SelectedNode = right.Nodes("0002")
            form.btnLeftToRight.PerformClick()
            right.SelectedNode = right.Nodes(source.AddressGroup_ID).Nodes(ids(1))
            left.SelectedNode = left.Nodes("0002")
            ' The second address, still in the source group as seen from the right tree, is moved
            ' to group "0002" in the left tree. Both moves therefore end in the same group.
            form.btnRigtToLeft.PerformClick()
        End Using

        Dim groups As C_SeznamAddressGroup = Reload()
        Assert.Equal(0, groups(CInt(source.AddressGroup_ID)).Count)
        Assert.Equal(String.Join("|", ids.OrderBy(Function(i) i)),
                     String.Join("|", From address In groups(2).Cast(Of C_Address)() Select address.Address_ID Order By Address_ID))
    End Sub

    ' "|" in the expected text stands for a line break.
    <Theory>
    <InlineData("USA", True, "NAME=John;SURNAME=Smith;HOUSE_NUMBER=12;STREET_NAME=Main;STREET_TYPE=St;LOCALITY=Fresno;PROVINCE_ABBREVIATION=CA;POSTAL_CODE=93650",
                "John  Smith|12  Main  St|Fresno  CA  93650|UNITED STATES")>
    <InlineData("CZE", False, "COMPANY=Pekárna s.r.o.;HOUSE_NUMBER=7;POSTAL_CODE=11000;LOCALITY=Praha",
                "Pekárna s.r.o.|7|11000  Praha|")>
    <InlineData("", True, "SALUTATION=Mr.;NAME=John;SURNAME=Smith;COMPANY=Acme;STREET_NAME=Main;HOUSE_NUMBER=12;POSTAL_CODE= 93650 ;LOCALITY=Fresno",
                "Mr. John Smith |Acme|Main 12|93650   Fresno|")>
    <InlineData("", False, "NAME=John;STREET_NAME=Main;HOUSE_NUMBER=12;POSTAL_CODE=93650;LOCALITY=Fresno",
                "Main 12|93650   Fresno|")>
    <InlineData("USA", False, "NAME=John;SURNAME=Smith;LOCALITY=Fresno", "Smith  John|Fresno", "[<SURNAME>[<SPACE><NAME>]<BR>][<COMPANY><BR>]<LOCALITY>")>
    Public Sub TextFollowsTheCountryFormat(country As String, printCountry As Boolean, fields As String, expected As String, Optional format As String = Nothing)
        StartProgram("en-US")
        ' An empty ID_STATE with no State assigned gives the text used when no country is set. The
        ' last two InlineData rows show it as lines ending in an empty line.
        Dim address As New C_Address With {.ID_STATE = "", .PRINT_COUNTRY = printCountry}
        If country <> "" Then address.State = New C_StateEng().GetStateAll().ItemID(country)
        ' As StateSelection's save in admin mode: the edited format replaces the country's.
        If format IsNot Nothing Then address.State.FORMAT = format
        Fill(address, fields)
        ' In the third row the padded postal code " 93650 " is kept by Fill. The expected "93650
        ' Fresno" shows how it is laid out.
        Assert.Equal(expected.Replace("|", vbCrLf), address.Text)
    End Sub
End Class
