' Reads and writes rows of the Firebird STATES table, keyed by ID_STATE, with country, state name,
' format and option columns. All access goes through oFbConnection, which must be open before the
' commands run. Update, Insert, Delete and UpdateStateFormat each build a parameterised command,
' run it with ExecuteNonQuery and dispose it, returning True whenever no exception occurs. The two
' getters go through FillData, which chooses a SELECT by command name, fills a new DataSet with a
' STATES table ordered by country name, and shows errors in a message box instead of throwing.
Option Explicit On 
Imports FirebirdSql.Data.FirebirdClient
Public Class DBStates
    ''' <summary>
    ''' Shared adapter that holds the Update, Delete and Select commands each method assigns.
    ''' FillData disposes it after every fill.
    ''' </summary>
    Dim dsCommand As New FbDataAdapter()
    Dim oDataSet As New DataSet()

    ''' <summary>
    ''' Overwrites all eight non-key columns of the row whose ID_STATE matches. The affected-row
    ''' count is not checked, so an unknown ID changes nothing and still returns True.
    ''' </summary>
    Public Function Update(ByVal ID_STATE As String,
                            ByVal CODE As String,
                            ByVal COUNTRY_NAME As String,
                            ByVal STATE_NAME As String,
                            ByVal FORMAT As String,
                            ByVal OPTION_SALUTATION As String,
                            ByVal OPTION_STREET_TYPE As String,
                            ByVal OPTION_PROVINCE_ABBREVIATION As String,
                            ByVal OPTION_PROVINCE As String
                            ) As Boolean
        ' In Firebird, quoted names match case exactly, while unquoted ones (as in
        ' UpdateStateFormat) are folded to upper case. Both forms therefore reach the same
        ' upper-case table and columns.
        dsCommand.UpdateCommand = New FbCommand("Update ""STATES"" SET ""CODE""=@CODE,""COUNTRY_NAME""=@COUNTRY_NAME" _
                                                & ",""STATE_NAME""=@STATE_NAME" _
                                                & ",""FORMAT""=@FORMAT" _
                                                & ",""OPTION_SALUTATION""=@OPTION_SALUTATION" _
                                                & ",""OPTION_STREET_TYPE""=@OPTION_STREET_TYPE" _
                                                & ",""OPTION_PROVINCE_ABBREVIATION""=@OPTION_PROVINCE_ABBREVIATION" _
                                                & ",""OPTION_PROVINCE""=@OPTION_PROVINCE" _
                                                & " WHERE ""ID_STATE""=@ID_STATE", oFbConnection)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@CODE", CODE)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@COUNTRY_NAME", COUNTRY_NAME)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@STATE_NAME", STATE_NAME)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@FORMAT", FORMAT)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@OPTION_SALUTATION", OPTION_SALUTATION)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@OPTION_STREET_TYPE", OPTION_STREET_TYPE)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@OPTION_PROVINCE_ABBREVIATION", OPTION_PROVINCE_ABBREVIATION)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@OPTION_PROVINCE", OPTION_PROVINCE)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@ID_STATE", ID_STATE)

        dsCommand.UpdateCommand.ExecuteNonQuery()
        dsCommand.UpdateCommand.Dispose()
        Return True
    End Function

    ''' <summary>
    ''' ID_STATE comes from the caller and is not generated here. The Finally only disposes the
    ''' command and catches nothing, so insert errors reach the caller.
    ''' </summary>
    Public Function Insert(ByVal ID_STATE As String,
                            ByVal CODE As String,
                            ByVal COUNTRY_NAME As String,
                            ByVal STATE_NAME As String,
                            ByVal FORMAT As String,
                            ByVal OPTION_SALUTATION As String,
                            ByVal OPTION_STREET_TYPE As String,
                            ByVal OPTION_PROVINCE_ABBREVIATION As String,
                            ByVal OPTION_PROVINCE As String
                            ) As Boolean

        ' Uses a standalone command owned by this method, unlike Update and Delete, which place
        ' theirs on the shared adapter.
        Dim oCommand As New FbCommand
        Try
            oCommand.Connection = oFbConnection
            oCommand.CommandText = _
                "insert into ""STATES"" (""ID_STATE"",""CODE"",""COUNTRY_NAME"",""STATE_NAME"",""FORMAT"",""OPTION_SALUTATION"",""OPTION_STREET_TYPE"",""OPTION_PROVINCE_ABBREVIATION"",""OPTION_PROVINCE"" ) values (" _
                & "@ID_STATE," _
                & "@CODE," _
                & "@COUNTRY_NAME," _
                & "@STATE_NAME," _
                & "@FORMAT," _
                & "@OPTION_SALUTATION," _
                & "@OPTION_STREET_TYPE," _
                & "@OPTION_PROVINCE_ABBREVIATION," _
                & "@OPTION_PROVINCE)"
            oCommand.Parameters.AddWithValue("@ID_STATE", ID_STATE)
            oCommand.Parameters.AddWithValue("@CODE", CODE)
            oCommand.Parameters.AddWithValue("@COUNTRY_NAME", COUNTRY_NAME)
            oCommand.Parameters.AddWithValue("@STATE_NAME", STATE_NAME)
            oCommand.Parameters.AddWithValue("@FORMAT", FORMAT)
            oCommand.Parameters.AddWithValue("@OPTION_SALUTATION", OPTION_SALUTATION)
            oCommand.Parameters.AddWithValue("@OPTION_STREET_TYPE", OPTION_STREET_TYPE)
            oCommand.Parameters.AddWithValue("@OPTION_PROVINCE_ABBREVIATION", OPTION_PROVINCE_ABBREVIATION)
            oCommand.Parameters.AddWithValue("@OPTION_PROVINCE", OPTION_PROVINCE)


            oCommand.ExecuteNonQuery()

        Finally
            oCommand.Dispose()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' STATES_ID is matched against the ID_STATE column. Deleting an ID that does not exist affects
    ''' no rows, is not an error, and still returns True.
    ''' </summary>
    Public Function Delete(ByVal STATES_ID As String) As Boolean
        dsCommand.DeleteCommand = New FbCommand("Delete from ""STATES"" where ""ID_STATE""=@ID_STATE", oFbConnection)
        dsCommand.DeleteCommand.Parameters.AddWithValue("@ID_STATE", STATES_ID)
        dsCommand.DeleteCommand.ExecuteNonQuery()
        dsCommand.DeleteCommand.Dispose()
        Return True
    End Function

    ''' <summary>
    ''' Every row, ordered by COUNTRY_NAME.
    ''' </summary>
    Public Function GetSTATESAll() As DataSet
        Return FillData("GetStatesAll")
    End Function

    ''' <summary>
    ''' Rows whose ID_STATE equals ID; an empty STATES table in the result means no match.
    ''' </summary>
    Public Function GetSTATESBy_ID(ByVal ID As String) As DataSet
        Return FillData("GetStatesBy_ID", "ID_STATE", ID)
    End Function

    '------- UPDATE STATES SET FORMAT = '+458 000 00 00'  -----------
    Public Function UpdateStateFormat(ByVal ID_STATE As String,
                                      ByVal FORMAT As String) As Boolean
        Dim sSQL As String = "UPDATE STATES SET FORMAT = @FORMAT WHERE ID_STATE = @ID_STATE"

        dsCommand.UpdateCommand = New FbCommand(sSQL, oFbConnection)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@FORMAT", FORMAT)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@ID_STATE", ID_STATE)
        dsCommand.UpdateCommand.ExecuteNonQuery()
        dsCommand.UpdateCommand.Dispose()

        Return True
    End Function


    ''' <summary>
    ''' cmdText selects one of two queries. paramName is placed into the SQL text as a column name,
    ''' while paramValue is passed as a parameter.
    ''' </summary>
    Private Function FillData(ByVal cmdText As String, Optional ByVal paramName As String = "", Optional ByVal paramValue As String = "") As DataSet
        Dim oDataSet As New DataSet()
        Try
            Select Case cmdText
                Case "GetStatesBy_ID"
                    oDataSet.Tables.Add("STATES")
                    dsCommand.SelectCommand = New FbCommand("SELECT * FROM STATES Where " & paramName & " = @paramValue order by ""COUNTRY_NAME""", oFbConnection)
                    dsCommand.SelectCommand.Parameters.AddWithValue("@paramValue", paramValue)
                Case "GetStatesAll"
                    oDataSet.Tables.Add("STATES")
                    dsCommand.SelectCommand = New FbCommand("SELECT * FROM ""STATES"" order by ""COUNTRY_NAME""", oFbConnection)
            End Select
            ' Fill opens the connection itself if it is closed and closes it again afterwards; an
            ' already open connection is used and left open.
            dsCommand.Fill(oDataSet, "STATES")

        Catch oExc As Exception
            ' The error is shown to the user and not rethrown, so the caller still receives the
            ' DataSet, possibly without rows.
            MsgBox(oExc.Message)
        Finally
            If Not dsCommand.SelectCommand Is Nothing Then dsCommand.SelectCommand.Dispose()
            dsCommand.Dispose()
        End Try
        ' Each call returns a new DataSet, so results from separate calls do not affect each
        ' other.
        Return oDataSet
    End Function

End Class
