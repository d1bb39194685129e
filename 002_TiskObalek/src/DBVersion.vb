Imports System.IO
Imports System.Threading
Imports FirebirdSql.Data.FirebirdClient
Imports FirebirdSql.Data.Isql

''' <summary>
''' Creating an instance is what runs the upgrade in the shown code; the class keeps nothing from it
''' that is read afterwards.
''' </summary>
Public Class DBVersion
    ''' <summary>
    ''' One shared adapter whose SelectCommand, UpdateCommand and InsertCommand properties serve as
    ''' holders for whichever command is currently running; Check's Finally disposes it.
    ''' </summary>
    Private dsCommand As New FbDataAdapter
    Private oDataSet As New DataSet

    Public Sub New()
        ' The Boolean from Check is discarded, and because Check catches every exception itself, a
        ' failed upgrade never reaches the caller of New.
        Check()
    End Sub

    ''' <summary>
    ''' Always returns True. Any exception inside ends the remaining steps at the outer Catch, and
    ''' the method still returns normally.
    ''' </summary>
    Private Function Check() As Boolean
        Dim oDefaultDataSet As New DataSet
        Dim dbVersion As String
        Dim Rows() As DataRow
        Dim oBatch As FbBatchExecution
        Dim oScript As New System.Text.StringBuilder

        ' Stays empty if no VERSION table is found. A stored value that matches none of the step
        ' versions runs no step, but the STATUS check at the end still runs.
        dbVersion = ""
        ' Bound to the connection now, but used only for the first-run seed script at the end.
        oBatch = New FbBatchExecution(oFbConnection)
        Try
            oDefaultDataSet.Tables.Add("Tabulky")

            ' Reads the system catalog of tables, skipping names that start with RDB$ or IBE$, so
            ' that only application tables are searched for VERSION.
            dsCommand.SelectCommand = New FbCommand("select * from rdb$relations WHERE RDB$RELATION_NAME NOT LIKE 'RDB$%' and RDB$RELATION_NAME NOT LIKE 'IBE$%'", oFbConnection)
            dsCommand.Fill(oDefaultDataSet, "Tabulky")
            Rows = oDefaultDataSet.Tables(0).Select(Nothing, Nothing, DataViewRowState.CurrentRows)
            Dim Existuje As Boolean = False
            For Each Row In Rows
                ' Relation names are blank-padded CHAR values, so Trim is needed. The uppercase
                ' comparison matches the table because it is created below without quotes, which
                ' Firebird stores in uppercase.
                If Trim(Row("RDB$RELATION_NAME")) = "VERSION" Then
                    Existuje = True
                    oDefaultDataSet.Tables.Add("Version")
                    dsCommand.SelectCommand = New FbCommand("select * from VERSION", oFbConnection)
                    dsCommand.Fill(oDefaultDataSet, "Version")
                    ' Only the first row is read; an empty VERSION table makes Rows(0) throw,
                    ' which skips every step through the outer Catch.
                    dbVersion = Trim(oDefaultDataSet.Tables("Version").Rows(0).Item("APPVERSION"))
                    dsCommand.SelectCommand.Dispose()
                    Exit For
                End If
            Next

            If Existuje = False Then
                dsCommand.UpdateCommand = New FbCommand("Create table Version (APPVERSION CHAR(20))", oFbConnection)
                dsCommand.UpdateCommand.ExecuteNonQuery()

                dsCommand.UpdateCommand = New FbCommand("insert into ""VERSION"" (""APPVERSION"") values ('3.1.0.3')", oFbConnection)
                dsCommand.UpdateCommand.ExecuteNonQuery()

                oDefaultDataSet.Tables.Add("Polozky")
                ' Lists the columns of the relation named exactly 'Address', in mixed case, as
                ' created with a quoted name. Only field_name is used, to test whether COUNTRY
                ' already exists.
                dsCommand.SelectCommand = New FbCommand("SELECT r.RDB$FIELD_NAME AS field_name, r.RDB$DESCRIPTION AS field_description, r.RDB$DEFAULT_VALUE AS field_default_value, r.RDB$NULL_FLAG AS field_not_null_constraint, " & _
                                                        " f.RDB$FIELD_LENGTH AS field_length, f.RDB$FIELD_PRECISION AS field_precision, f.RDB$FIELD_SCALE AS field_scale, " & _
                                                        "CASE f.RDB$FIELD_TYPE " & _
                                                        "  WHEN 261 THEN 'BLOB' " & _
                                                        "  WHEN 14 THEN 'CHAR' " & _
                                                        "  WHEN 40 THEN 'CSTRING' " & _
                                                        "  WHEN 11 THEN 'D_FLOAT' " & _
                                                        "  WHEN 27 THEN 'DOUBLE' " & _
                                                        "  WHEN 10 THEN 'FLOAT' " & _
                                                        "  WHEN 16 THEN 'INT64' " & _
                                                        "  WHEN 8 THEN 'INTEGER' " & _
                                                        "  WHEN 9 THEN 'QUAD' " & _
                                                        "  WHEN 7 THEN 'SMALLINT' " & _
                                                        "  WHEN 12 THEN 'DATE' " & _
                                                        "  WHEN 13 THEN 'TIME' " & _
                                                        "  WHEN 35 THEN 'TIMESTAMP' " & _
                                                        "  WHEN 37 THEN 'VARCHAR' " & _
                                                        "Else 'UNKNOWN' " & _
                                                        " END AS field_type, " & _
                                                        " f.RDB$FIELD_SUB_TYPE AS field_subtype, " & _
                                                        " coll.RDB$COLLATION_NAME AS field_collation, " & _
                                                        " cset.RDB$CHARACTER_SET_NAME AS field_charset " & _
                                                        " FROM RDB$RELATION_FIELDS r " & _
                                                        " LEFT JOIN RDB$FIELDS f ON r.RDB$FIELD_SOURCE = f.RDB$FIELD_NAME " & _
                                                        " LEFT JOIN RDB$COLLATIONS coll ON f.RDB$COLLATION_ID = coll.RDB$COLLATION_ID " & _
                                                        " LEFT JOIN RDB$CHARACTER_SETS cset ON f.RDB$CHARACTER_SET_ID = cset.RDB$CHARACTER_SET_ID " & _
                                                        " WHERE r.RDB$RELATION_NAME='Address' " & _
                                                        " ORDER BY r.RDB$FIELD_POSITION;", oFbConnection)
                dsCommand.Fill(oDefaultDataSet, "Polozky")
                Rows = oDefaultDataSet.Tables("Polozky").Select(Nothing, Nothing, DataViewRowState.CurrentRows)
                Existuje = False
                For Each Row In Rows
                    ' Column names from the catalog are blank-padded too, so they are trimmed
                    ' before the comparison.
                    If Trim(Row("field_name")) = "COUNTRY" Then
                        Existuje = True
                        Exit For
                    End If
                Next
                ' Adding the column only when it is absent avoids an error from adding a duplicate
                ' column.
                If Existuje = False Then
                    dsCommand.UpdateCommand = New FbCommand("Alter table ""Address"" Add ""COUNTRY"" CHAR(60)", oFbConnection)
                    dsCommand.UpdateCommand.ExecuteNonQuery()
                End If
                ' Setting the local value lets the next block run straight away in this same call.
                dbVersion = "3.1.0.3"
            End If

            If dbVersion = "3.1.0.3" Then
                dsCommand.UpdateCommand = New FbCommand("Alter table ""Address"" alter ""PSC"" TYPE CHAR(10)", oFbConnection)
                dsCommand.UpdateCommand.ExecuteNonQuery()
                dsCommand.UpdateCommand = New FbCommand("Update ""VERSION"" SET ""APPVERSION""='3.1.0.4'", oFbConnection)
                dsCommand.UpdateCommand.ExecuteNonQuery()
                dsCommand.UpdateCommand.Dispose()
                dbVersion = "3.1.0.4"
            End If

            If dbVersion = "3.1.0.4" Or dbVersion = "3.1.0.5" Then
                Dim query As String
                Dim lines() As String
                query = My.Resources.SQLToVersion_3200
                ' Each line of the resource is run as its own statement. A line whose trimmed text
                ' is 10 characters or shorter is skipped, and a failing statement is shown in a
                ' message box and passed over, so the step still finishes.
                lines = query.Split(vbCrLf)
                For Each line In lines
                    If line.Trim.Length > 10 Then
                        Try
                            dsCommand.UpdateCommand = New FbCommand(line, oFbConnection)
                            dsCommand.UpdateCommand.ExecuteNonQuery()
                        Catch ex As Exception
                            MsgBox(line, MsgBoxStyle.Exclamation, ex.Message)
                        End Try
                    End If
                Next

                ' A second resource script, run line by line under the same length and error
                ' rules.
                query = My.Resources.Update_CISELNIKY
                lines = query.Split(vbCrLf)
                For Each line In lines
                    If line.Trim.Length > 10 Then
                        Try
                            dsCommand.UpdateCommand = New FbCommand(line, oFbConnection)
                            dsCommand.UpdateCommand.ExecuteNonQuery()
                        Catch ex As Exception
                            MsgBox(line, MsgBoxStyle.Exclamation, ex.Message)
                        End Try
                    End If
                Next
                dbVersion = "3.2.0.0"
            End If

            If dbVersion = "3.2.0.0" Then
                ' Replaces the stored FORMAT template for the row whose ID_STATE is 'SVK'.
                dsCommand.UpdateCommand = New FbCommand("UPDATE STATES SET FORMAT = '[<SALUTATION>]<BR>[<NAME>]<SPACE>[<SURNAME>][<BR><COMPANY>]<BR><STREET_NAME><SPACE><HOUSE_NUMBER><BR><POSTAL_CODE><SPACE><LOCALITY><BR><COUNTRY_NAME>' WHERE ID_STATE = 'SVK'", oFbConnection)
                dsCommand.UpdateCommand.ExecuteNonQuery()
                dsCommand.UpdateCommand = New FbCommand("Update ""VERSION"" SET ""APPVERSION""='3.2.0.1'", oFbConnection)
                dsCommand.UpdateCommand.ExecuteNonQuery()
                dsCommand.UpdateCommand.Dispose()
                dbVersion = "3.2.0.1"
            End If

            If dbVersion = "3.2.0.1" Then
                ' Replaces the FORMAT template for the 'GBR' row in the same way.
                dsCommand.UpdateCommand = New FbCommand("UPDATE STATES SET FORMAT = '[<SALUTATION><BR>][<NAME><SPACE><SURNAME><BR>][<COMPANY><BR>][<FLOOR><SPACE><APARTMENT><BR>][<BUILDING><BR>][<HOUSE_NUMBER><SPACE>]<STREET_NAME><BR><LOCALITY><BR>[<DEPENDENT_LOCALITY><BR>]<POSTAL_CODE><BR><COUNTRY_NAME>' WHERE ID_STATE = 'GBR'", oFbConnection)
                dsCommand.UpdateCommand.ExecuteNonQuery()
                dsCommand.UpdateCommand = New FbCommand("Update ""VERSION"" SET ""APPVERSION""='3.2.0.2'", oFbConnection)
                dsCommand.UpdateCommand.ExecuteNonQuery()
                dsCommand.UpdateCommand.Dispose()
                dbVersion = "3.2.0.2"
            End If

            ' Statements in this resource may span several lines, so it is cut before each UPDATE
            ' instead of at line breaks. Example: "UPDATE A…;\r\nUPDATE B…;" gives "", "UPDATE
            ' A…;\r\n" and "UPDATE B…;", and the empty first piece is skipped by the length test.
            ' Replace is case-sensitive, so a lowercase "update" does not start a new piece.
            If dbVersion = "3.2.0.2" Then
                Dim query As String
                Dim lines() As String
                query = My.Resources.Update_3214_to_3215
                query = query.Replace("UPDATE", "###UPDATE")
                lines = query.Split(New String() {"###"}, StringSplitOptions.None)
                For Each line In lines
                    If line.Trim.Length > 10 Then
                        Try
                            dsCommand.UpdateCommand = New FbCommand(line, oFbConnection)
                            dsCommand.UpdateCommand.ExecuteNonQuery()
                        Catch ex As Exception
                            MsgBox(line, MsgBoxStyle.Exclamation, ex.Message)
                            Throw
                        End Try
                    End If
                Next

                dsCommand.UpdateCommand = New FbCommand("Update ""VERSION"" SET ""APPVERSION""='3.2.1.5'", oFbConnection)
                dsCommand.UpdateCommand.ExecuteNonQuery()
                dsCommand.UpdateCommand.Dispose()
                dbVersion = "3.2.1.5"
            End If

            If dbVersion = "3.2.1.5" Then
                ' The name is unquoted, so Firebird stores it as SETTING, which is the name that
                ' later statements use.
                dsCommand.UpdateCommand = New FbCommand("Create table Setting (LANG CHAR(10), UNIT CHAR(4))", oFbConnection)
                dsCommand.UpdateCommand.ExecuteNonQuery()
                ' This must run before the insert below, because the insert reads UserUnit.
                UserUnitDefault()
                ' Seeds one settings row holding the current culture name and either "inch" or
                ' "mm", built by concatenating text into the SQL.
                dsCommand.UpdateCommand = New FbCommand("insert into SETTING (LANG,UNIT) values ('" _
                                                        & Thread.CurrentThread.CurrentCulture.Name & "','" _
                                                        & IIf(UserUnit = SystemUnits.Inch, "inch", "mm") _
                                                        & "')", oFbConnection)
                dsCommand.UpdateCommand.ExecuteNonQuery()
                dsCommand.UpdateCommand = New FbCommand("Update ""VERSION"" SET ""APPVERSION""='3.2.2.3'", oFbConnection)
                dsCommand.UpdateCommand.ExecuteNonQuery()
                dsCommand.UpdateCommand.Dispose()
                dbVersion = "3.2.2.3"
            End If

            If dbVersion = "3.2.2.3" Then
                'DOPLNIT GROUP_ID á 4 místa
                dsCommand.UpdateCommand = New FbCommand("Update ""AddressGroup"" SET ""GROUP_ID""= LPAD(TRIM(""GROUP_ID""),4,'0')", oFbConnection)
                ' Both tables are padded the same way, so group keys in Address still match
                ' AddressGroup. Example: '3' with trailing blanks is trimmed to '3', then LPAD
                ' makes it '0003'.
                dsCommand.UpdateCommand.ExecuteNonQuery()
                dsCommand.UpdateCommand = New FbCommand("Update ""Address"" SET ""GROUP_ID""= LPAD(TRIM(""GROUP_ID""),4,'0')", oFbConnection)
                dsCommand.UpdateCommand.ExecuteNonQuery()
                dsCommand.UpdateCommand = New FbCommand("Update ""VERSION"" SET ""APPVERSION""='3.2.2.4'", oFbConnection)
                dsCommand.UpdateCommand.ExecuteNonQuery()
                dsCommand.UpdateCommand.Dispose()
                dbVersion = "3.2.2.4"
            End If

            ' Rebuilds all five tables under a UTF8 default character set. The old rows are read
            ' into memory, the tables are dropped and recreated, and the rows are copied back.
            If dbVersion = "3.2.2.4" Then
                Dim query As String
                Dim lines() As String

                ' The connection is closed while the file is copied. Both paths are relative to
                ' the current directory, and File.Copy throws if ENVELOPE_3224.FDB already exists,
                ' which ends the upgrade at the outer Catch before anything is dropped.
                oFbConnection.Close()
                File.Copy("ENVELOPE.FDB", "ENVELOPE_3224.FDB")
                oFbConnection.Open()

                ' Each statement sits on its own line, matching the split and length test used
                ' below. The character set change comes first, ahead of the CREATE TABLE
                ' statements.
                query = "ALTER DATABASE SET DEFAULT CHARACTER SET UTF8;" & vbCrLf
                query += "DROP TABLE ""Address"";" & vbCrLf
                query += "DROP TABLE ""AddressGroup"";" & vbCrLf
                query += "DROP TABLE ""SETTING"";" & vbCrLf
                query += "DROP TABLE ""STATES"";" & vbCrLf
                query += "DROP TABLE ""VERSION"";" & vbCrLf
                query += "CREATE TABLE ""Address"" ( ID Integer NOT NULL,GROUP_ID Char(20) NOT NULL,TITUL_ZA Char(1),COMPANY Char(40),SALUTATION Char(20),NAME Char(20),SURNAME Char(20),HOUSE_NUMBER Char(15),STREET_NAME Char(50),LOCALITY Char(50),POSTAL_CODE Char(10),OFFICE_BOX_NUMBER Char(15),BUILDING Char(15),SUB_BUILDING Char(30),APARTMENT Char(15),FLOOR Char(15),STREET_TYPE Char(30),BUILDING_NUMBER Char(15),DEPENDENT_LOCALITY Char(30),DOUBLE_DEPENDENT_LOCALITY Char(30),PROVINCE_ABBREVIATION Char(10),PROVINCE Char(30),ID_STATE Char(30),URBANISATION Char(30),STREET_NUMBER Char(30),STREET_DIRECTION Char(30),CIVIC_NUMBER Char(30),UNIT_NUMBER Char(30),PRINT_COUNTRY Smallint );" & vbCrLf
                query += "CREATE TABLE ""AddressGroup"" ( GROUP_ID Char(20) NOT NULL, ""GroupName"" Char(20) NOT NULL, UNIQUE (GROUP_ID) );" & vbCrLf
                query += "CREATE TABLE ""SETTING"" ( LANG Char(10), UNIT Char(4));" & vbCrLf
                query += "CREATE TABLE ""STATES"" (ID_STATE Char(30) NOT NULL,CODE Char(5), COUNTRY_NAME Char(60), STATE_NAME Char(60), FORMAT Char(300), OPTION_SALUTATION Char(100), OPTION_STREET_TYPE Char(300), OPTION_STREET_NAME Char(40), OPTION_PROVINCE_ABBREVIATION Char(1000), OPTION_PROVINCE Char(1000), PRIMARY KEY (ID_STATE));" & vbCrLf
                query += "CREATE TABLE ""VERSION"" ( APPVERSION Char(20), STATUS Char(10));" & vbCrLf

                ' Every table is read into memory before the drop script runs; this order is the
                ' only thing that keeps the data, apart from the file copy.
                Dim oDSTable As New DataSet
                oDSTable.Tables.Add("Address")
                oDSTable.Tables.Add("AddressGroup")
                oDSTable.Tables.Add("SETTING")
                oDSTable.Tables.Add("STATES")
                oDSTable.Tables.Add("VERSION")

                dsCommand.SelectCommand = New FbCommand("SELECT * FROM ""Address""", oFbConnection)
                dsCommand.Fill(oDSTable, "Address")
                dsCommand.SelectCommand.Dispose()

                dsCommand.SelectCommand = New FbCommand("SELECT * FROM ""AddressGroup""", oFbConnection)
                dsCommand.Fill(oDSTable, "AddressGroup")
                dsCommand.SelectCommand.Dispose()

                dsCommand.SelectCommand = New FbCommand("SELECT * FROM ""SETTING""", oFbConnection)
                dsCommand.Fill(oDSTable, "SETTING")
                dsCommand.SelectCommand.Dispose()

                dsCommand.SelectCommand = New FbCommand("SELECT * FROM ""STATES""", oFbConnection)
                dsCommand.Fill(oDSTable, "STATES")
                dsCommand.SelectCommand.Dispose()

                dsCommand.SelectCommand = New FbCommand("SELECT * FROM ""VERSION""", oFbConnection)
                dsCommand.Fill(oDSTable, "VERSION")
                dsCommand.SelectCommand.Dispose()

                ' The drop and create statements run in one transaction. A failure rolls all of
                ' them back and ends the upgrade through the outer Catch before any row is copied.
                lines = query.Split(vbCrLf)
                Dim oTransaction As FbTransaction = oFbConnection.BeginTransaction()
                Try
                    For Each line In lines
                        If line.Trim.Length > 10 Then
                            dsCommand.UpdateCommand = New FbCommand(line, oFbConnection, oTransaction)
                            dsCommand.UpdateCommand.ExecuteNonQuery()
                        End If
                    Next
                    oTransaction.Commit()
                Catch
                    oTransaction.Rollback()
                    Throw
                End Try

                ' The copy-back inserts run after the commit and without an explicit transaction.
                ' A failure partway leaves the tables filled so far in place and the rest empty,
                ' while the copied file still holds the old data.
                Dim row As DataRow

                ' TITUL_ZA is not in this column list, so every copied address gets NULL there.
                ' Values go in as parameters, so a DBNull in the old row is written as NULL.
                dsCommand.InsertCommand = New FbCommand("insert into ""Address"" (""ID"",""GROUP_ID"",""ID_STATE"",""COMPANY"",""SALUTATION"",""NAME"",""SURNAME"",""HOUSE_NUMBER""," &
                                                        """OFFICE_BOX_NUMBER"",""BUILDING"",""SUB_BUILDING"",""APARTMENT"",""FLOOR"",""STREET_NAME"",""STREET_TYPE""," &
                                                        """BUILDING_NUMBER"",""POSTAL_CODE"",""DEPENDENT_LOCALITY"",""DOUBLE_DEPENDENT_LOCALITY""," &
                                                        """LOCALITY"",""URBANISATION"",""STREET_NUMBER"",""STREET_DIRECTION"",""CIVIC_NUMBER"",""UNIT_NUMBER""," &
                                                        """PROVINCE_ABBREVIATION"",""PROVINCE"",""PRINT_COUNTRY"") values (" &
                                                        "@ID,@Group_ID,@ID_STATE,@COMPANY,@SALUTATION,@NAME,@SURNAME,@HOUSE_NUMBER,@OFFICE_BOX_NUMBER,@BUILDING," &
                                                        "@SUB_BUILDING,@APARTMENT,@FLOOR,@STREET_NAME,@STREET_TYPE,@BUILDING_NUMBER,@POSTAL_CODE,@DEPENDENT_LOCALITY,@DOUBLE_DEPENDENT_LOCALITY," &
                                                        "@LOCALITY,@URBANISATION,@STREET_NUMBER,@STREET_DIRECTION,@CIVIC_NUMBER,@UNIT_NUMBER," &
                                                        "@PROVINCE_ABBREVIATION,@PROVINCE,@PRINT_COUNTRY)", oFbConnection)

                For Each row In oDSTable.Tables("Address").Rows
                    dsCommand.InsertCommand.Parameters.AddWithValue("@ID", row("ID"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@Group_ID", row("Group_ID"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@ID_STATE", row("ID_STATE"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@COMPANY", row("COMPANY"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@SALUTATION", row("SALUTATION"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@NAME", row("NAME"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@SURNAME", row("SURNAME"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@HOUSE_NUMBER", row("HOUSE_NUMBER"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@OFFICE_BOX_NUMBER", row("OFFICE_BOX_NUMBER"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@BUILDING", row("BUILDING"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@SUB_BUILDING", row("SUB_BUILDING"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@APARTMENT", row("APARTMENT"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@FLOOR", row("FLOOR"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@STREET_NAME", row("STREET_NAME"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@STREET_TYPE", row("STREET_TYPE"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@BUILDING_NUMBER", row("BUILDING_NUMBER"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@POSTAL_CODE", row("POSTAL_CODE"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@DEPENDENT_LOCALITY", row("DEPENDENT_LOCALITY"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@DOUBLE_DEPENDENT_LOCALITY", row("DOUBLE_DEPENDENT_LOCALITY"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@LOCALITY", row("LOCALITY"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@PROVINCE_ABBREVIATION", row("PROVINCE_ABBREVIATION"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@PROVINCE", row("PROVINCE"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@URBANISATION", row("URBANISATION"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@STREET_NUMBER", row("STREET_NUMBER"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@STREET_DIRECTION", row("STREET_DIRECTION"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@CIVIC_NUMBER", row("CIVIC_NUMBER"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@UNIT_NUMBER", row("UNIT_NUMBER"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@PRINT_COUNTRY", row("PRINT_COUNTRY"))
                    dsCommand.InsertCommand.ExecuteNonQuery()
                    ' AddWithValue appends to the collection, so clearing after each row lets one
                    ' command serve every row without adding a second @ID.
                    dsCommand.InsertCommand.Parameters.Clear()
                Next
                dsCommand.InsertCommand.Dispose()

                dsCommand.InsertCommand = New FbCommand("insert into ""AddressGroup"" (""GROUP_ID"",""GroupName"") values (" &
                                                        "@GROUP_ID,@GroupName" &
                                                        ")", oFbConnection)
                For Each row In oDSTable.Tables("AddressGroup").Rows
                    dsCommand.InsertCommand.Parameters.AddWithValue("@GROUP_ID", row("GROUP_ID"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@GroupName", row("GroupName"))
                    dsCommand.InsertCommand.ExecuteNonQuery()
                    dsCommand.InsertCommand.Parameters.Clear()
                Next
                dsCommand.InsertCommand.Dispose()

                dsCommand.InsertCommand = New FbCommand("insert into ""SETTING"" (""LANG"",""UNIT"") values (" &
                                                        "@LANG,@UNIT" &
                                                        ")", oFbConnection)
                For Each row In oDSTable.Tables("SETTING").Rows
                    dsCommand.InsertCommand.Parameters.AddWithValue("@LANG", row("LANG"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@UNIT", row("UNIT"))
                    dsCommand.InsertCommand.ExecuteNonQuery()
                    dsCommand.InsertCommand.Parameters.Clear()
                Next
                dsCommand.InsertCommand.Dispose()

                dsCommand.InsertCommand = New FbCommand("insert into ""STATES"" (""ID_STATE"",""CODE"",""COUNTRY_NAME"",""STATE_NAME"",""FORMAT"",""OPTION_SALUTATION"",""OPTION_STREET_TYPE"",""OPTION_STREET_NAME"",""OPTION_PROVINCE_ABBREVIATION"",""OPTION_PROVINCE"") values (" &
                                                        "@ID_STATE,@CODE,@COUNTRY_NAME,@STATE_NAME,@FORMAT,@OPTION_SALUTATION,@OPTION_STREET_TYPE,@OPTION_STREET_NAME,@OPTION_PROVINCE_ABBREVIATION,@OPTION_PROVINCE" &
                                                        ")", oFbConnection)
                For Each row In oDSTable.Tables("STATES").Rows
                    dsCommand.InsertCommand.Parameters.AddWithValue("@ID_STATE", row("ID_STATE"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@CODE", row("CODE"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@COUNTRY_NAME", row("COUNTRY_NAME"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@STATE_NAME", row("STATE_NAME"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@FORMAT", row("FORMAT"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@OPTION_SALUTATION", row("OPTION_SALUTATION"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@OPTION_STREET_TYPE", row("OPTION_STREET_TYPE"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@OPTION_STREET_NAME", row("OPTION_STREET_NAME"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@OPTION_PROVINCE_ABBREVIATION", row("OPTION_PROVINCE_ABBREVIATION"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@OPTION_PROVINCE", row("OPTION_PROVINCE"))
                    dsCommand.InsertCommand.ExecuteNonQuery()
                    dsCommand.InsertCommand.Parameters.Clear()
                Next
                dsCommand.InsertCommand.Dispose()

                ' The old VERSION row is copied as it stands; the update below then raises its
                ' APPVERSION.
                dsCommand.InsertCommand = New FbCommand("insert into ""VERSION"" (""APPVERSION"",""STATUS"") values (" &
                                                        "@APPVERSION,@STATUS" &
                                                        ")", oFbConnection)
                For Each row In oDSTable.Tables("VERSION").Rows
                    dsCommand.InsertCommand.Parameters.AddWithValue("@APPVERSION", row("APPVERSION"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@STATUS", row("STATUS"))
                    dsCommand.InsertCommand.ExecuteNonQuery()
                    dsCommand.InsertCommand.Parameters.Clear()
                Next
                dsCommand.InsertCommand.Dispose()

                dsCommand.UpdateCommand = New FbCommand("Update ""VERSION"" SET ""APPVERSION""='3.2.2.6'", oFbConnection)
                dsCommand.UpdateCommand.ExecuteNonQuery()
                dsCommand.UpdateCommand.Dispose()
                dbVersion = "3.2.2.6"
            End If

            If dbVersion = "3.2.2.6" Then
                dsCommand.UpdateCommand = New FbCommand("Alter table ""SETTING"" Add ""DEFAULT_PRINT_COUNTRY"" Smallint", oFbConnection)
                dsCommand.UpdateCommand.ExecuteNonQuery()
                ' Gives existing settings rows 0 instead of NULL in the new column.
                dsCommand.UpdateCommand = New FbCommand("Update ""SETTING"" SET ""DEFAULT_PRINT_COUNTRY""=0", oFbConnection)

                dsCommand.UpdateCommand.ExecuteNonQuery()
                dsCommand.UpdateCommand = New FbCommand("Update ""VERSION"" SET ""APPVERSION""='3.2.2.7'", oFbConnection)
                dsCommand.UpdateCommand.ExecuteNonQuery()
                dsCommand.UpdateCommand.Dispose()
                dbVersion = "3.2.2.7"
            End If

            ' VERSION is reloaded here, after the chain, so STATUS is read from the current table
            ' even when no step ran.
            oDefaultDataSet.Tables.Clear()
            oDefaultDataSet.Tables.Add("Version")

            dsCommand.SelectCommand = New FbCommand("select * from VERSION", oFbConnection)
            dsCommand.Fill(oDefaultDataSet, "Version")
            ' STATUS is blank-padded CHAR, so it is trimmed before the comparison; a NULL turns
            ' into an empty string through DBNull's ToString, which skips the seeding.
            Dim Status As String = oDefaultDataSet.Tables("Version").Rows(0).Item("STATUS").ToString.Trim
            ' "init" marks a database that has not been seeded yet. The script ends by setting
            ' STATUS to 'ostra', so the seed runs only once.
            If Status = "init" Then
                ' cs-CZ gets Czech group names and every other culture gets English ones; the IDs
                ' 0001 to 0003 are the same for both.
                If Thread.CurrentThread.CurrentCulture.Name = "cs-CZ" Then
                    oScript.Append("INSERT INTO ""AddressGroup"" (GROUP_ID, ""GroupName"") VALUES ('0001', 'Úřady');")
                    oScript.Append("INSERT INTO ""AddressGroup"" (GROUP_ID, ""GroupName"") VALUES ('0002', 'Přátelé');")
                    oScript.Append("INSERT INTO ""AddressGroup"" (GROUP_ID, ""GroupName"") VALUES ('0003', 'Zákazníci');")
                Else
                    oScript.Append("INSERT INTO ""AddressGroup"" (GROUP_ID, ""GroupName"") VALUES ('0001', 'Office');")
                    oScript.Append("INSERT INTO ""AddressGroup"" (GROUP_ID, ""GroupName"") VALUES ('0002', 'Friends');")
                    oScript.Append("INSERT INTO ""AddressGroup"" (GROUP_ID, ""GroupName"") VALUES ('0003', 'Customers');")
                End If
                oScript.Append("INSERT INTO ""Address"" (PRINT_COUNTRY, ID, GROUP_ID, TITUL_ZA, COMPANY, SALUTATION, NAME, SURNAME, HOUSE_NUMBER, STREET_NAME, LOCALITY, POSTAL_CODE, OFFICE_BOX_NUMBER, BUILDING, SUB_BUILDING, APARTMENT, FLOOR, STREET_TYPE, BUILDING_NUMBER, DEPENDENT_LOCALITY, DOUBLE_DEPENDENT_LOCALITY, PROVINCE_ABBREVIATION, PROVINCE, ID_STATE, URBANISATION, STREET_NUMBER, STREET_DIRECTION, CIVIC_NUMBER, UNIT_NUMBER) VALUES ('1', '1', '3                   ', NULL, 'Sample Company                          ', 'Dear Sir            ', 'John                ', 'Brown               ', '3264a', 'Elizabeth', 'Fresno', '93650', '', '', '', '', '', NULL, '', '', '', 'CA', '', 'USA', ' ', '', '', '', '');")
                oScript.Append("INSERT INTO ""Address"" (PRINT_COUNTRY, ID, GROUP_ID, TITUL_ZA, COMPANY, SALUTATION, NAME, SURNAME, HOUSE_NUMBER, STREET_NAME, LOCALITY, POSTAL_CODE, OFFICE_BOX_NUMBER, BUILDING, SUB_BUILDING, APARTMENT, FLOOR, STREET_TYPE, BUILDING_NUMBER, DEPENDENT_LOCALITY, DOUBLE_DEPENDENT_LOCALITY, PROVINCE_ABBREVIATION, PROVINCE, ID_STATE, URBANISATION, STREET_NUMBER, STREET_DIRECTION, CIVIC_NUMBER, UNIT_NUMBER) VALUES ('1', '2', '3', NULL, '', 'Pan.', 'Jan', 'Novák', '2', 'Lipová', 'Horní Ves                                         ', '12345     ', '               ', '               ', '                              ', '               ', '               ', NULL, '               ', '                              ', '                              ', '          ', '                              ', 'CZE                           ', '                              ', '                              ', '                              ', '               ', '');")

                ' Sets UserUnit from the culture before the settings insert reads it.
                UserUnitDefault()
                ' The first-run settings row: culture name, unit, and 0 for DEFAULT_PRINT_COUNTRY.
                oScript.Append("insert into SETTING (LANG,UNIT,DEFAULT_PRINT_COUNTRY) values ('" _
                                         & Thread.CurrentThread.CurrentCulture.Name & "','" _
                                         & IIf(UserUnit = SystemUnits.Inch, "inch", "mm") _
                                         & "','" _
                                         & "0" _
                                         & "');")
                oScript.Append("Update ""VERSION"" SET STATUS='ostra';")

                ' The statements were appended with no line breaks, so FbScript splits them on
                ' their semicolons; the batch then runs every parsed statement on the connection.
                Dim oParsed As New FbScript(oScript.ToString) : oParsed.Parse() : oBatch.AppendSqlStatements(oParsed)
                oBatch.Execute()
                oFbConnection.Close()
                oFbConnection.Open()
            End If
        Catch ex As Exception
            ' Any step that throws ends here. Steps that write to VERSION do so after their
            ' changes, so an interrupted step is attempted again on the next start.
            MsgBox(ex.Message)
        Finally
            ' The adapter is disposed at the end of every run, whether the upgrade succeeded or
            ' not.
            If Not (dsCommand.SelectCommand Is Nothing) Then dsCommand.SelectCommand.Dispose()
            dsCommand.Dispose()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Turns a Font into Base64 text through BinaryFormatter and a memory stream. Any serialization
    ''' failure returns an empty string instead of throwing, and the stream is closed on both paths.
    ''' </summary>
    Private Function SerializeFontObject(ByVal fnt As Font) As String
        Dim formatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
        Dim stream As New System.IO.MemoryStream()
        Try
            formatter.Serialize(stream, fnt)
            Return Convert.ToBase64String(stream.ToArray())
        Catch
            Return String.Empty
        Finally
            stream.Close()
        End Try
    End Function

    Private Sub UserUnitDefault()
        ' Only en-US and zh-HK default to inches; any other culture, for example en-GB, gets
        ' millimetres.
        Dim SupportedUserUnitNationals = New List(Of String) From {"en-US", "zh-HK"}
        If SupportedUserUnitNationals.Contains(Thread.CurrentThread.CurrentCulture.Name) Then
            UserUnit = SystemUnits.Inch
        Else
            UserUnit = SystemUnits.MM
        End If
    End Sub

End Class
