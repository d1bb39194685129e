''' <summary>
''' Turns rows from the DBAddress data layer into C_Address objects and places them in address
''' groups. Both public methods read the first table of the returned DataSet, skip deleted rows, and
''' build each address through Vrat_objekt. Each address is marked unchanged and gets its Parent
''' before it is added, so the group's Add neither reassigns the parent nor raises
''' RecordsCountChanged. A missing DataSet shows a message instead, and GetAddressAll then returns
''' Nothing.
''' </summary>
Public Class C_AddressEng

    Public Function GetAddressAll() As C_AddressGroup
        Dim Provider As New DBAddress
        Dim DS As DataSet
        Dim Results As C_AddressGroup = Nothing
        DS = Provider.GetAddressAll()
        If DS Is Nothing Then
            MsgBox("Chyba při plnění daty z datové vrstvy", MsgBoxStyle.Information, "Chyba")
        Else
            Results = New C_AddressGroup
            Dim DT As DataTable = DS.Tables(0)
            Dim DR() As DataRow
            DR = DT.Select(Nothing, Nothing, DataViewRowState.CurrentRows)
            Dim Address As C_Address
            For Each Radek As DataRow In DR
                Address = Vrat_objekt(Radek)
                With Address
                    .IsNew = False
                    .IsEdit = False
                    .Parent = Results

                End With
                Results.Add(Address)
                Address = Nothing
            Next


        End If
        Return Results
    End Function

    ''' <summary>
    ''' Appends to the given group without clearing it, so any members already in the group stay.
    ''' </summary>
    Public Sub GetAddressByGROUP(ByRef GROUP As C_AddressGroup)
        Dim Provider As New DBAddress
        Dim DS As DataSet = Provider.GetAddressByGroup_ID(GROUP.AddressGroup_ID)

        If DS Is Nothing Then
            MsgBox("Chyba při plnění daty z datové vrstvy", MsgBoxStyle.Information, "Chyba")

        Else

            Dim DT As DataTable = DS.Tables(0)
            Dim DR() As DataRow
            DR = DT.Select(Nothing, Nothing, DataViewRowState.CurrentRows)

            Dim Address As C_Address
            For Each Radek As DataRow In DR
                Address = Vrat_objekt(Radek)
                With Address
                    .IsNew = False
                    .IsEdit = False
                    .Parent = GROUP

                End With
                GROUP.Add(Address)
                Address = Nothing
            Next

        End If

    End Sub


    Private Function Vrat_objekt(ByRef Radek As DataRow) As C_Address
        Dim TemporaryOjekt = New C_Address
        With TemporaryOjekt
            Try
                ' A missing or unconvertible ID column is ignored, leaving Address_ID as Nothing.
                .Address_ID = Radek("ID")
            Catch ex As Exception

            End Try

            ' PRINT_COUNTRY is True only for a non-null column equal to 1; NULL or any other value
            ' turns country printing off.
            .PRINT_COUNTRY = IIf(Not IsDBNull(Radek("PRINT_COUNTRY")) AndAlso Radek("PRINT_COUNTRY") = 1, True, False)
            TryWriteField(.ID_STATE, Radek("ID_STATE"))
            ' Each dictionary key is read from the column of the same name. Passing the indexer
            ' ByRef lets TryWriteField's assignment be copied back into the address.
            For Each Prvek As String In .PolePrvku
                TryWriteField(.Vlastnost(Prvek), Radek(Prvek))
            Next


            .IsNew = False
            .IsEdit = False
        End With
        Return TemporaryOjekt
    End Function

    ''' <summary>
    ''' Stores the trimmed value, or an empty string for DBNull or a value that fails conversion, so
    ''' the loaded fields get strings rather than DBNull.
    ''' </summary>
    Private Function TryWriteField(ByRef TemporaryOjekt As Object, ByVal Field As Object) As Boolean
        Try
            TemporaryOjekt = IIf(IsDBNull(Field), "", Trim(Field))
        Catch ex As Exception
            TemporaryOjekt = ""
        End Try

    End Function

End Class
