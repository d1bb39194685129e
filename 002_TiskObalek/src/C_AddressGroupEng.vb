''' <summary>
''' Builds the list of address groups from the data layer. GetAddressGroupAll takes the DataSet from
''' DBAddressGroup and turns each current row into a C_AddressGroup. AddressToGroup passes each
''' group to C_AddressEng, and the group is then marked unchanged and linked to the list. When the
''' data layer returns Nothing, the user sees a message box and Nothing is returned instead of a
''' list.
''' </summary>
Public Class C_AddressGroupEng
    '------------------------------------------------------------------------------------------------------------------
    '   Nacítaní všech dat do objektu
    '------------------------------------------------------------------------------------------------------------------
    Public Function GetAddressGroupAll() As C_SeznamAddressGroup
        Dim Provider As DBAddressGroup = New DBAddressGroup             'pristup do DB
        Dim oDS As DataSet
        Dim oSeznam As C_SeznamAddressGroup = Nothing
        Dim oRow As DataRow()
        Dim onerow As DataRow

        oDS = Provider.GetAddressGroupAll()                     'vytvoreni instance objektu(vytvoreni zaznamu)
        If oDS Is Nothing Then
            MsgBox("Chyba při plnění daty z datové vrstvy", MsgBoxStyle.Information, "Chyba")
            Exit Function
        End If

        oSeznam = New C_SeznamAddressGroup
        ' Without a filter or sort, CurrentRows still leaves out rows marked as deleted.
        oRow = oDS.Tables("AddressGroup").Select(Nothing, Nothing, DataViewRowState.CurrentRows)
        For Each onerow In oRow
            Dim oAddressGroup As New C_AddressGroup
            With oAddressGroup
                .AddressGroup_ID = Trim(onerow("Group_ID"))
                Try
                    ' A null name becomes an empty string, and any other failure is swallowed,
                    ' leaving GroupName unset.
                    .GroupName = IIf(IsDBNull(onerow("GroupName")), "", Trim(onerow("GroupName")))
                Catch ex As Exception
                End Try
                AddressToGroup(oAddressGroup)
                .IsNew = False
                .IsEdit = False
                .Parent = oSeznam
            End With
            oSeznam.Add(oAddressGroup)
            oAddressGroup = Nothing
        Next onerow
        Return oSeznam
    End Function
    Private Sub AddressToGroup(ByRef GROUP As C_AddressGroup)
        Dim oAddressEng As New C_AddressEng
        oAddressEng.GetAddressByGROUP(GROUP)
    End Sub

End Class
