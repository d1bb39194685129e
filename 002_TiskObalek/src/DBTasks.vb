' Firebird data access for address records and address groups: each class builds parameterised SQL
' commands on oFbConnection to update, insert, delete and read rows of the "Address" and
' "AddressGroup" tables. Inserts first read the table's current maximum key through a data
' adapter, add one, insert the row with that key and hand the key back to the caller. Reads go
' through a private FillData that picks a query by a keyword string, fills a new DataSet table and
' shows any exception in a message box instead of throwing it. Group keys are stored as
' zero-padded text, and an address belongs to a group through its GROUP_ID column, which
' ZmenaSkupiny rewrites. Update and Delete methods return True once the statement has run, while
' database errors from ExecuteNonQuery leave the method as exceptions.
Imports FirebirdSql.Data.FirebirdClient

''' <summary>
''' Reads and writes rows of the "Address" table; every write puts a new command on the shared
''' dsCommand field, so each call replaces the command left by the previous one.
''' </summary>
Public Class DBAddress
    ''' <summary>
    ''' Serves only as a holder for the current Update, Delete or Select command; Insert swaps in a
    ''' new adapter, and FillData disposes the adapter after filling.
    ''' </summary>
    Private dsCommand As New FbDataAdapter

    Private oDataSet As New DataSet


    ''' <summary>
    ''' Overwrites every column of the row whose ID equals Address_ID except ID and GROUP_ID.
    ''' Parameters are bound by name, so the order of the AddWithValue calls need not follow the SET
    ''' list. Returns True when no row matches as well.
    ''' </summary>
    Public Function Update(ByVal Address_ID As String, _
                           ByVal ID_STATE As String, ByVal COMPANY As String,ByVal SALUTATION As String, _
                           ByVal NAME As String, ByVal SURNAME As String,ByVal HOUSE_NUMBER As String, _
                           ByVal OFFICE_BOX_NUMBER As String, ByVal BUILDING As String, _
                           ByVal SUB_BUILDING As String, ByVal APARTMENT As String, ByVal FLOOR As String, _
                           ByVal STREET_NAME As String, ByVal STREET_TYPE As String, _
                           ByVal BUILDING_NUMBER As String, ByVal POSTAL_CODE As String, _
                           ByVal DEPENDENT_LOCALITY As String, ByVal DOUBLE_DEPENDENT_LOCALITY As String, _
                           ByVal LOCALITY As String, ByVal PROVINCE_ABBREVIATION As String, _
                           ByVal PROVINCE As String, ByVal URBANISATION As String, _
                           ByVal STREET_NUMBER As String, ByVal STREET_DIRECTION As String, _
                           ByVal CIVIC_NUMBER As String, ByVal UNIT_NUMBER As String, _
                           ByVal PRINT_COUNTRY As Boolean) As Boolean


        ' The SET list names 26 columns, each tied to a parameter of the same name below; adding a
        ' column means extending this text and adding a matching AddWithValue.
        dsCommand.UpdateCommand = New FbCommand("Update ""Address"" SET" & _
                                                  """ID_STATE""=@ID_STATE," & _
                                                  """COMPANY""=@COMPANY," & _
                                                  """SALUTATION""=@SALUTATION," & _
                                                  """NAME""=@NAME," & _
                                                  """SURNAME""=@SURNAME," & _
                                                  """HOUSE_NUMBER""=@HOUSE_NUMBER," & _
                                                  """OFFICE_BOX_NUMBER""=@OFFICE_BOX_NUMBER," & _
                                                  """BUILDING""=@BUILDING," & _
                                                  """SUB_BUILDING""=@SUB_BUILDING," & _
                                                  """APARTMENT""=@APARTMENT," & _
                                                  """FLOOR""=@FLOOR," & _
                                                  """STREET_NAME""=@STREET_NAME," & _
                                                  """STREET_TYPE""=@STREET_TYPE," & _
                                                  """BUILDING_NUMBER""=@BUILDING_NUMBER," & _
                                                  """POSTAL_CODE""=@POSTAL_CODE," & _
                                                  """DEPENDENT_LOCALITY""=@DEPENDENT_LOCALITY," & _
                                                  """DOUBLE_DEPENDENT_LOCALITY""=@DOUBLE_DEPENDENT_LOCALITY," & _
                                                  """LOCALITY""=@LOCALITY," & _
                                                  """PROVINCE_ABBREVIATION""=@PROVINCE_ABBREVIATION," & _
                                                  """URBANISATION""=@URBANISATION," & _
                                                  """STREET_NUMBER""=@STREET_NUMBER," & _
                                                  """STREET_DIRECTION""=@STREET_DIRECTION," & _
                                                  """CIVIC_NUMBER""=@CIVIC_NUMBER," & _
                                                  """UNIT_NUMBER""=@UNIT_NUMBER," & _
                                                  """PROVINCE""=@PROVINCE," & _
                                                  """PRINT_COUNTRY""= @PRINT_COUNTRY" & _
                                                  " WHERE ""ID""=@ID", oFbConnection)

        dsCommand.UpdateCommand.Parameters.AddWithValue("@ID_STATE", ID_STATE)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@COMPANY", COMPANY)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@SALUTATION", SALUTATION)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@NAME", NAME)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@SURNAME", SURNAME)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@HOUSE_NUMBER", HOUSE_NUMBER)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@OFFICE_BOX_NUMBER", OFFICE_BOX_NUMBER)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@BUILDING", BUILDING)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@SUB_BUILDING", SUB_BUILDING)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@APARTMENT", APARTMENT)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@FLOOR", FLOOR)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@STREET_NAME", STREET_NAME)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@STREET_TYPE", STREET_TYPE)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@BUILDING_NUMBER", BUILDING_NUMBER)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@POSTAL_CODE", POSTAL_CODE)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@DEPENDENT_LOCALITY", DEPENDENT_LOCALITY)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@DOUBLE_DEPENDENT_LOCALITY", DOUBLE_DEPENDENT_LOCALITY)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@LOCALITY", LOCALITY)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@PROVINCE_ABBREVIATION", PROVINCE_ABBREVIATION)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@PROVINCE", PROVINCE)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@URBANISATION", URBANISATION)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@STREET_NUMBER", STREET_NUMBER)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@STREET_DIRECTION", STREET_DIRECTION)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@CIVIC_NUMBER", CIVIC_NUMBER)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@UNIT_NUMBER", UNIT_NUMBER)
        ' The Boolean is bound as the text "1" for True or "0" for False; Insert writes
        ' PRINT_COUNTRY with the same encoding.
        dsCommand.UpdateCommand.Parameters.AddWithValue("@PRINT_COUNTRY", IIf(PRINT_COUNTRY, "1", "0"))
        dsCommand.UpdateCommand.Parameters.AddWithValue("@ID", Address_ID)
        dsCommand.UpdateCommand.ExecuteNonQuery()

        Return True

    End Function

    ''' <summary>
    ''' Moves one address to another group by rewriting only its GROUP_ID. Group_ID is bound exactly
    ''' as given, with no padding applied here, so "7" and "0007" are passed on as different values.
    ''' </summary>
    Public Function ZmenaSkupiny(ByVal Address_ID As String, ByVal Group_ID As String) As Boolean
        dsCommand.UpdateCommand = New FbCommand("Update ""Address"" SET ""GROUP_ID""=@GROUP_ID WHERE ""ID""=@ID", oFbConnection)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@GROUP_ID", Group_ID)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@ID", Address_ID)
        dsCommand.UpdateCommand.ExecuteNonQuery()
        Return True
    End Function
    ''' <summary>
    ''' Adds an address to group Group_ID and returns the ID it assigned. That ID is one more than
    ''' the current maximum, or 1 for an empty table; for example, with IDs 1, 2 and 5 already
    ''' stored, the new row gets 6.
    ''' </summary>
    Public Function Insert(ByVal Group_ID As String,ByVal ID_STATE As String, ByVal COMPANY As String,ByVal SALUTATION As String, _
                           ByVal NAME As String, ByVal SURNAME As String,ByVal HOUSE_NUMBER As String, _
                           ByVal OFFICE_BOX_NUMBER As String, ByVal BUILDING As String, _
                           ByVal SUB_BUILDING As String, ByVal APARTMENT As String, ByVal FLOOR As String, _
                           ByVal STREET_NAME As String, ByVal STREET_TYPE As String, _
                           ByVal BUILDING_NUMBER As String, ByVal POSTAL_CODE As String, _
                           ByVal DEPENDENT_LOCALITY As String, ByVal DOUBLE_DEPENDENT_LOCALITY As String, _
                           ByVal LOCALITY As String, ByVal PROVINCE_ABBREVIATION As String, _
                           ByVal PROVINCE As String, ByVal URBANISATION As String, _
                           ByVal STREET_NUMBER As String, ByVal STREET_DIRECTION As String, _
                           ByVal CIVIC_NUMBER As String, ByVal UNIT_NUMBER As String, _
                           ByVal PRINT_COUNTRY As Boolean) As Integer


        Dim cmd As FbCommand = New FbCommand()
        Dim myDataSet As New Data.DataSet
        Dim myDataRow() As DataRow

        ' Replaces the dsCommand field with a new adapter whose query yields one row holding
        ' MAX(ID); that value is NULL when the table has no rows.
        dsCommand = New FbDataAdapter("select MAX(ID) from ""Address""", oFbConnection)
        myDataSet.Tables.Add("Address")
        dsCommand.Fill(myDataSet, "Address")
        ' The select command is disposed as soon as its one-row result is in myDataSet, because
        ' only that row is needed from here on.
        dsCommand.SelectCommand.Dispose()
        ' With no filter and no sort, Select returns the current rows of the first table, which
        ' here is the single MAX row.
        myDataRow = myDataSet.Tables(0).Select(Nothing, _
                              Nothing, DataViewRowState.CurrentRows)

        Dim dRow As DataRow
        Dim Address_ID As Long
        For Each dRow In myDataRow
            ' A NULL maximum means the table is empty, so numbering starts at 1; otherwise CInt
            ' converts the maximum and 1 is added, for example 41 becomes 42.
            If Not IsDBNull(dRow(0)) Then Address_ID = CInt(dRow(0)) + 1 Else Address_ID = 1
        Next

        Try
            cmd.Connection = oFbConnection

            ' The column list and the value list must stay in the same order, because each value
            ' is matched to its column by position in this SQL text.
            cmd.CommandText = "insert into ""Address"" (""ID"",""GROUP_ID"",""ID_STATE"",""COMPANY"",""SALUTATION"",""NAME"",""SURNAME"",""HOUSE_NUMBER"",""OFFICE_BOX_NUMBER"",""BUILDING"",""SUB_BUILDING"",""APARTMENT"",""FLOOR"",""STREET_NAME"",""STREET_TYPE"",""BUILDING_NUMBER"",""POSTAL_CODE"",""DEPENDENT_LOCALITY"",""DOUBLE_DEPENDENT_LOCALITY"",""LOCALITY"",""URBANISATION"",""STREET_NUMBER"",""STREET_DIRECTION"",""CIVIC_NUMBER"",""UNIT_NUMBER"",""PROVINCE_ABBREVIATION"",""PROVINCE"",""PRINT_COUNTRY"") values (@ID,@Group_ID,@ID_STATE,@COMPANY,@SALUTATION,@NAME,@SURNAME,@HOUSE_NUMBER,@OFFICE_BOX_NUMBER,@BUILDING,@SUB_BUILDING,@APARTMENT,@FLOOR,@STREET_NAME,@STREET_TYPE,@BUILDING_NUMBER,@POSTAL_CODE,@DEPENDENT_LOCALITY,@DOUBLE_DEPENDENT_LOCALITY,@LOCALITY,@URBANISATION,@STREET_NUMBER,@STREET_DIRECTION,@CIVIC_NUMBER,@UNIT_NUMBER,@PROVINCE_ABBREVIATION,@PROVINCE,@PRINT_COUNTRY)"
            ' The computed Long is bound as its decimal text.
            cmd.Parameters.AddWithValue("@ID", Address_ID.ToString)
            cmd.Parameters.AddWithValue("@Group_ID", Group_ID)
            cmd.Parameters.AddWithValue("@ID_STATE", ID_STATE)
            cmd.Parameters.AddWithValue("@COMPANY", COMPANY)
            cmd.Parameters.AddWithValue("@SALUTATION", SALUTATION)
            cmd.Parameters.AddWithValue("@NAME", NAME)
            cmd.Parameters.AddWithValue("@SURNAME", SURNAME)
            cmd.Parameters.AddWithValue("@HOUSE_NUMBER", HOUSE_NUMBER)
            cmd.Parameters.AddWithValue("@OFFICE_BOX_NUMBER", OFFICE_BOX_NUMBER)
            cmd.Parameters.AddWithValue("@BUILDING", BUILDING)
            cmd.Parameters.AddWithValue("@SUB_BUILDING", SUB_BUILDING)
            cmd.Parameters.AddWithValue("@APARTMENT", APARTMENT)
            cmd.Parameters.AddWithValue("@FLOOR", FLOOR)
            cmd.Parameters.AddWithValue("@STREET_NAME", STREET_NAME)
            cmd.Parameters.AddWithValue("@STREET_TYPE", STREET_TYPE)
            cmd.Parameters.AddWithValue("@BUILDING_NUMBER", BUILDING_NUMBER)
            cmd.Parameters.AddWithValue("@POSTAL_CODE", POSTAL_CODE)
            cmd.Parameters.AddWithValue("@DEPENDENT_LOCALITY", DEPENDENT_LOCALITY)
            cmd.Parameters.AddWithValue("@DOUBLE_DEPENDENT_LOCALITY", DOUBLE_DEPENDENT_LOCALITY)
            cmd.Parameters.AddWithValue("@LOCALITY", LOCALITY)
            cmd.Parameters.AddWithValue("@PROVINCE_ABBREVIATION", PROVINCE_ABBREVIATION)
            cmd.Parameters.AddWithValue("@PROVINCE", PROVINCE)
            cmd.Parameters.AddWithValue("@URBANISATION", URBANISATION)
            cmd.Parameters.AddWithValue("@STREET_NUMBER", STREET_NUMBER)
            cmd.Parameters.AddWithValue("@STREET_DIRECTION", STREET_DIRECTION)
            cmd.Parameters.AddWithValue("@CIVIC_NUMBER", CIVIC_NUMBER)
            cmd.Parameters.AddWithValue("@UNIT_NUMBER", UNIT_NUMBER)
            cmd.Parameters.AddWithValue("@PRINT_COUNTRY", IIf(PRINT_COUNTRY, "1", "0"))
            cmd.ExecuteNonQuery()
        Finally
            ' The command is disposed whether or not the insert throws; an exception still leaves
            ' the method, so a failed insert returns no ID.
            cmd.Dispose()
        End Try

        ' Returns the same ID that was written above, with CInt narrowing the Long to Integer.
        Return CInt(Address_ID)


    End Function
    ''' <summary>
    ''' Removes the address whose ID equals Address_ID and returns True even when no row matched;
    ''' the column name is fixed text, and the value goes in through a parameter.
    ''' </summary>
    Public Function Delete(ByVal Address_ID As String) As Boolean

        dsCommand.DeleteCommand = New FbCommand("Delete from ""Address"" where """ & "ID" & """=@ID", oFbConnection)
        dsCommand.DeleteCommand.Parameters.AddWithValue("@ID", Address_ID)
        dsCommand.DeleteCommand.ExecuteNonQuery()

        Return True

    End Function
#Region "GetData"

    ''' <summary>
    ''' Returns every address, ordered by COMPANY and then SURNAME, in a DataSet table named
    ''' Address.
    ''' </summary>
    Public Function GetAddressAll() As DataSet
        Return FillData("GetAddressAll")

    End Function


    ''' <summary>
    ''' Returns the addresses whose GROUP_ID equals the given text, in the same order as
    ''' GetAddressAll.
    ''' </summary>
    Public Function GetAddressByGroup_ID(ByVal GROUP_ID As String) As DataSet

        Return FillData("GetAddressByGROUP_ID", "GROUP_ID", GROUP_ID)

    End Function

#End Region

    ''' <summary>
    ''' Chooses a query by the keyword in cmdText, fills a fresh DataSet and returns it. paramName
    ''' is pasted into the SQL as a quoted column name, and the one caller shown passes the fixed
    ''' name GROUP_ID; paramValue is bound as a parameter. Errors are shown with MsgBox, so callers
    ''' get the DataSet back rather than an exception.
    ''' </summary>
    Private Function FillData(ByVal cmdText As String, Optional ByVal paramName As String = "", Optional ByVal paramValue As String = "") As DataSet


        Dim returnValue As New DataSet
        Try

            ' Each case adds the Address table before setting the select command, so Fill writes
            ' into that named table instead of creating a default one.
            Select Case cmdText
                Case "GetAddressByGROUP_ID"
                    returnValue.Tables.Add("Address")
                    dsCommand.SelectCommand = New FbCommand("SELECT * FROM ""Address"" Where """ & paramName & """=@paramValue order by ""COMPANY"",""SURNAME""", oFbConnection)
                    dsCommand.SelectCommand.Parameters.AddWithValue("@paramValue", paramValue)
                Case "GetAddressAll"
                    returnValue.Tables.Add("Address")
                    dsCommand.SelectCommand = New FbCommand("SELECT * FROM ""Address"" order by ""COMPANY"",""SURNAME""", oFbConnection)
            End Select
            ' Fill runs whichever SelectCommand was last set on dsCommand.
            dsCommand.Fill(returnValue, "Address")


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, Nothing)
        Finally
            ' The select command and the adapter are both disposed after each call, whether it
            ' succeeded or not.
            If Not dsCommand.SelectCommand Is Nothing Then
                dsCommand.SelectCommand.Dispose()
            End If
            dsCommand.Dispose()
        End Try
        Return returnValue

    End Function

    ''' <summary>
    ''' Turns a Font into Base64 text of its BinaryFormatter serialization. It returns an empty
    ''' string if serialization throws, and the memory stream is closed in either case.
    ''' </summary>
    Private Function SerializeFontObject(ByVal fnt As Font) As String

        Dim bnFmtr As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
        Dim mstrm As New System.IO.MemoryStream()

        Try
            bnFmtr.Serialize(mstrm, fnt)
            Return Convert.ToBase64String(mstrm.ToArray())
        Catch
            Return String.Empty
        Finally
            mstrm.Close()
        End Try

    End Function

End Class

''' <summary>
''' Follows the same pattern as DBAddress for the "AddressGroup" table, whose key GROUP_ID is kept
''' as text.
''' </summary>
Public Class DBAddressGroup
	Private dsCommand As New FbDataAdapter
	Private oDataSet As New DataSet


	''' <summary>
	''' Renames the group with the given GROUP_ID; True is returned once the statement runs, whether
	''' or not a row matched.
	''' </summary>
	Public Function Update(ByVal GROUP_ID As String, ByVal GroupName As String) As Boolean


		dsCommand.UpdateCommand = New FbCommand("Update ""AddressGroup"" SET ""GroupName""=@GroupName" & _
		 " WHERE ""GROUP_ID""=@GROUP_ID", oFbConnection)

		dsCommand.UpdateCommand.Parameters.AddWithValue("@GROUP_ID", GROUP_ID)
		dsCommand.UpdateCommand.Parameters.AddWithValue("@GroupName", GroupName)

		dsCommand.UpdateCommand.ExecuteNonQuery()

		Return True

	End Function


	''' <summary>
	''' Creates a group named GroupName and returns its new key as zero-padded text of at least four
	''' characters.
	''' </summary>
	Public Function Insert(ByVal GroupName As String) As String


        Dim cmd As FbCommand = New FbCommand()
        Dim myDataSet As New Data.DataSet
		Dim myDataRow() As DataRow

		' The next GROUP_ID is one more than the current maximum, or 1 when the table is empty and
		' MAX returns NULL. MAX is taken over the stored text cast to a number, so "10000" counts
		' above "9999" although it sorts below it as text.
		dsCommand = New FbDataAdapter("select MAX(CAST(GROUP_ID AS INTEGER)) from ""AddressGroup""", oFbConnection)
		myDataSet.Tables.Add("AddressGroup")
		dsCommand.Fill(myDataSet, "AddressGroup")
		dsCommand.SelectCommand.Dispose()
		myDataRow = myDataSet.Tables(0).Select(Nothing,
							  Nothing, DataViewRowState.CurrentRows)

		Dim dRow As DataRow
        Dim Group_ID As Long
        For Each dRow In myDataRow
            ' NULL from MAX gives 1; otherwise the maximum plus one is used, so a largest stored
            ' key of "0041" leads to 42.
            If dRow(0) Is DBNull.Value Then Group_ID = 1 Else Group_ID = CInt(dRow(0)) + 1
		Next

		Try
			cmd.Connection = oFbConnection

			cmd.CommandText = "insert into ""AddressGroup"" (""GROUP_ID"",""GroupName"") values (@GROUP_ID,@GroupName)"
            ' PadLeft only adds zeros up to four characters: 42 becomes "0042", while 12345 stays
            ' "12345".
            cmd.Parameters.AddWithValue("@GROUP_ID", Group_ID.ToString.PadLeft(4, "0"c))
            cmd.Parameters.AddWithValue("@GroupName", GroupName)
            cmd.ExecuteNonQuery()
		Finally
			cmd.Dispose()
		End Try

		' The stored padded text is returned, for example "0007".
		Return Group_ID.ToString.PadLeft(4, "0"c)


	End Function
	''' <summary>
	''' Deletes only the group row; addresses keep their GROUP_ID, because nothing here touches the
	''' "Address" table.
	''' </summary>
	Public Function Delete(ByVal GROUP_ID As String) As Boolean

		dsCommand.DeleteCommand = New FbCommand("Delete from ""AddressGroup"" where ""GROUP_ID""=@GROUP_ID", oFbConnection)
		dsCommand.DeleteCommand.Parameters.AddWithValue("@GROUP_ID", GROUP_ID)
		dsCommand.DeleteCommand.ExecuteNonQuery()

		Return True

	End Function
    ''' <summary>
    ''' Returns all groups, ordered by GroupName, in a table named AddressGroup.
    ''' </summary>
    Public Function GetAddressGroupAll() As DataSet
        Return FillData("GetAddressGroupAll")

    End Function
    ''' <summary>
    ''' Same flow as DBAddress.FillData. Only the GetAddressGroupAll keyword adds a table and sets a
    ''' query; the other listed keyword adds neither.
    ''' </summary>
    Private Function FillData(ByVal cmdText As String, Optional ByVal paramName As String = "", Optional ByVal paramValue As String = "") As DataSet

        Dim returnValue As New DataSet
        Try

            Select Case cmdText
                Case "GetPlatbyByClientID"
                Case "GetAddressGroupAll"
                    returnValue.Tables.Add("AddressGroup")
                    dsCommand.SelectCommand = New FbCommand("SELECT * FROM ""AddressGroup"" order by ""GroupName""", oFbConnection)

            End Select
            dsCommand.Fill(returnValue, "AddressGroup")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, Nothing)
        Finally
            If Not dsCommand.SelectCommand Is Nothing Then
                dsCommand.SelectCommand.Dispose()
            End If
            dsCommand.Dispose()
        End Try
        Return returnValue


    End Function

    Private Sub CreateTable()
       
    End Sub
    ''' <summary>
    ''' Returns True in every case, without reading the database.
    ''' </summary>
    Private Function CheckAndRepairTable() As Boolean

        Return True
    End Function
End Class
''' <summary>
''' Declares no members, and nothing in this file creates an instance of it.
''' </summary>
Public Class DBApplication

End Class
