' Loads every stored envelope layout from the data layer into a C_SeznamEnvelopes list, one
' C_Envelope per current row of the first table. Each column is copied inside its own Try, so an
' unreadable or DBNull column leaves only that property unset and the rest of the row still loads;
' the two fonts fall back to bold 12-point Arial instead. Fonts are kept as Base64 text of a
' BinaryFormatter stream, decoded by DeserializeFontObject with FontSerializationBinder limiting
' the types it may build. When the data layer returns no DataSet, a message box is shown and
' Nothing is returned.
Imports System.IO
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Binary

Public Class C_EnvelopesEng
    Public Function GetEnvelopesAll() As C_SeznamEnvelopes
        Dim oEnveopes As New DBEnvelopes
        Dim oOBS As C_SeznamEnvelopes
        Dim oData As DataSet
        Dim oRows() As DataRow

        ' Starts as Nothing so the failure branch returns Nothing, not an empty list; callers must
        ' test for Nothing before using the result.
        oOBS = Nothing
        oData = oEnveopes.GetAllRecords
        ''naplní kolekci daty z DS

        If oData Is Nothing Then
            MsgBox("Chyba při plnění daty z datové vrstvy", MsgBoxStyle.Information, "Chyba")
        Else
            oOBS = New C_SeznamEnvelopes
            ' No filter and no sort order, so rows come in table order; CurrentRows leaves out
            ' rows already marked deleted in the DataSet.
            oRows = oData.Tables(0).Select(Nothing, Nothing, DataViewRowState.CurrentRows)
            For Each row As DataRow In oRows
                Dim oObalka As New C_Envelope
                With oObalka
                    ' Page_ID is the one column outside any Try: an exception here is not caught
                    ' and ends the whole load, not just this row.
                    .Page_ID = row.Item("Page_ID")
                    Try
                        ' The empty Catch blocks below all work the same way: a missing column or
                        ' a value that cannot be assigned leaves the property as it was after New,
                        ' and loading goes on with the next column.
                        .PageSizeWidth = row.Item("PageSizeWidth")
                    Catch ex As Exception

                    End Try
                    Try
                        .PageSizeHeight = row.Item("PageSizeHeight")
                    Catch ex As Exception
                    End Try
                    Try
                        .PageLeftMargin = row.Item("PageLeftMargin") ''nepotřebná ale jde pro zpětnou kompatibilitu
                    Catch ex As Exception
                    End Try
                    Try
                        .Receiver = row.Item("Receiver")
                    Catch ex As Exception
                    End Try
                    Try
                        .Sender = row.Item("Sender")
                    Catch ex As Exception
                    End Try
                    Try
                        .PrintSender = row.Item("PrintSender") ''zda se má tisknou odesílatel
                    Catch ex As Exception
                    End Try
                    Try
                        .Sender_Left = row.Item("Sender_Left")
                    Catch ex As Exception
                    End Try
                    Try
                        .Sender_Top = row.Item("Sender_Top")
                    Catch ex As Exception
                    End Try
                    Try
                        .Receiver_Left = row.Item("Receiver_Left")
                    Catch ex As Exception
                    End Try
                    Try
                        .Receiver_Top = row.Item("Receiver_Top")
                    Catch ex As Exception
                    End Try
                    Try
                        .Rotate = row.Item("Rotate")
                    Catch ex As Exception
                    End Try
                    Try
                        ' A DBNull column, text that is not Base64, or a stream holding a type the
                        ' binder rejects all throw inside DeserializeFontObject and land here on
                        ' the default font.
                        .Sender_Font = DeserializeFontObject(row.Item("Sender_Font"))
                    Catch ex As Exception
                        .Sender_Font = New Font("Arial", 12, FontStyle.Bold)
                    End Try
                    Try
                        .Receiver_Font = DeserializeFontObject(row.Item("Receiver_Font"))
                    Catch ex As Exception
                        .Receiver_Font = New Font("Arial", 12, FontStyle.Bold)
                    End Try
                    Try
                        .PrintImage = row.Item("PrintImage")
                    Catch ex As Exception

                    End Try
                    Try
                        .ImageLogoTop = row.Item("ImageLogoTop")
                    Catch ex As Exception
                    End Try
                    Try
                        .ImageLogoLeft = row.Item("ImageLogoLeft")
                    Catch ex As Exception
                    End Try
                    Try
                        .ImageLogoHeight = row.Item("ImageLogoHeight")
                    Catch ex As Exception
                    End Try
                    Try
                        .ImageLogoWidth = row.Item("ImageLogoWidth")
                    Catch ex As Exception

                    End Try
                    ''defaultně jedno IsNew = false (=musí tam být následující 4 řádky)
                    .IsNew = False
                    ' Rows from the database are clean records, so Dirty stays False and a later
                    ' list Update skips them until they are edited.
                    .IsEdit = False
                    ' Parent is set before Add, so Add skips its own Parent assignment; with IsNew
                    ' False, Add also raises no RecordsCountChanged while loading.
                    .Parent = oOBS
                End With ''oObalka
                ''přidá se do kolekce
                oOBS.Add(oObalka)
            Next row
        End If
        Return oOBS
    End Function

    ''' <summary>
    ''' Turns Base64 text back into a Font; a bad Base64 string, a rejected type or a top-level
    ''' object that is not a Font all throw to the caller.
    ''' </summary>
    Private Function DeserializeFontObject(ByVal fnt As String) As Font
        Dim bf As BinaryFormatter = New BinaryFormatter
        ' The binder is asked for every type named in the stream, so a stream naming anything
        ' other than Font, FontStyle or GraphicsUnit makes Deserialize throw.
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

''povolí při deserializaci pouze typy, ze kterých se skládá písmo
Friend Class FontSerializationBinder
    Inherits SerializationBinder

    ''' <summary>
    ''' Only typeName is compared and assemblyName is ignored, so a full name such as
    ''' System.Drawing.Font maps to the Font type loaded here; any other name throws
    ''' SerializationException carrying that name.
    ''' </summary>
    Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
        Select Case typeName
            Case GetType(Font).FullName
                Return GetType(Font)
            Case GetType(FontStyle).FullName
                Return GetType(FontStyle)
            Case GetType(GraphicsUnit).FullName
                Return GetType(GraphicsUnit)
        End Select
        Throw New SerializationException("Nepovolený typ: " & typeName)
    End Function
End Class
