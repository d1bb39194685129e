' Loads every stored label page layout from DBPagesLabel into a C_SeznamPagesLabels list, one
' C_PageLabels per current row of the first table, each marked neither new nor edited and owned by
' that list. Fonts are Base64 text of a BinaryFormatter stream, decoded with the same
' FontSerializationBinder the envelope loader uses, which limits the types that may be built.
' Unlike the envelope loader, a row whose columns or font cannot be read is dropped, not filled
' with defaults. Without a DataSet, a message box is shown and Nothing is returned.
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

Public Class C_PageLabelsEng
    Public Function GetPagesLabelsAll() As C_SeznamPagesLabels
        Dim oPageLabelDB As DBPagesLabel
        Dim oSeznPageLabels As C_SeznamPagesLabels
        Dim oData As DataSet
        Dim oRows() As DataRow

        oPageLabelDB = New DBPagesLabel
        ' Stays Nothing on the failure branch, so callers must test the result before use.
        oSeznPageLabels = Nothing
        oData = oPageLabelDB.GetAllRecords  ''naplní kolekci daty z DS

        If oData Is Nothing Then
            MsgBox("Chyba při plnění daty z datové vrstvy", MsgBoxStyle.Information, "Chyba")
        Else
            oSeznPageLabels = New C_SeznamPagesLabels
            ' No filter or sort; CurrentRows excludes rows already marked deleted, and order
            ' follows the table.
            oRows = oData.Tables(0).Select(Nothing, Nothing, DataViewRowState.CurrentRows)
            For Each row As DataRow In oRows
                Dim oPageLabel As New C_PageLabels
                With oPageLabel
                    ' Outside the Try, so an exception reading Page_ID is not caught and ends the
                    ' whole load.
                    .Page_ID = row.Item("Page_ID")
                    ' All columns share one Try, so a row with any column that cannot be read,
                    ' the font included, is left out of the list.
                    Try
                        ' A DBNull address becomes an empty string, matching the field's own
                        ' initial value; IIf evaluates both branches, which is harmless here
                        ' because reading the column twice has no side effect.
                        .Address = IIf(IsDBNull(row.Item("Address")), "", row.Item("Address"))
                        .PageSizeWidth = row.Item("PageSizeWidth")
                        .PageSizeHeight = row.Item("PageSizeHeight")
                        .LeftCornerDistanc = row.Item("LeftCornerDistanc")
                        .UpCornerDistanc = row.Item("UpCornerDistanc")
                        .ColumnsDistanc = row.Item("ColumnsDistanc")
                        .RowsDistanc = row.Item("RowsDistanc")
                        .ColumnsCount = row.Item("ColumnsCount")
                        .RowsCount = row.Item("RowsCount")
                        ' No fallback font here: a bad or rejected font string drops the whole
                        ' row.
                        .PageLabelsFont = DeserializeFontObject(row.Item("PageLabelsFont"))
                    Catch ex As Exception
                        Continue For
                    End Try
                    ''defaultně jedno IsNew = false (=musí tam být následující 4 řádky)
                    .IsNew = False
                    .IsEdit = False
                    ' The list must be the Parent so that Update can run the uniqueness check for
                    ' new records and remove deleted ones.
                    .Parent = oSeznPageLabels
                End With ''oPageLabel
                ''přidá se do kolekce
                oSeznPageLabels.Add(oPageLabel)
                ' Only clears the loop variable; the list keeps its reference to the record.
                oPageLabel = Nothing


            Next

        End If
        Return oSeznPageLabels

    End Function

    ''' <summary>
    ''' Same decoding as in the envelope loader: Base64 text to bytes, then a binder-restricted
    ''' BinaryFormatter, with any failure thrown to the caller's Catch.
    ''' </summary>
    Private Function DeserializeFontObject(ByVal fnt As String) As Font
        Dim bf As BinaryFormatter = New BinaryFormatter
        bf.Binder = New FontSerializationBinder
        Dim ms As MemoryStream = New MemoryStream(Convert.FromBase64String(fnt))
        Try
            Return DirectCast(bf.Deserialize(ms), Font)
        Finally
            If (Not ms Is Nothing) Then
                ms.Close()
            End If
        End Try
    End Function

End Class
