''' <summary>
''' Builds C_state objects from rows of the STATES table read through DBStates.
''' </summary>
Public Class C_StateEng

    ''' <summary>
    ''' Funkce získá seznam všech položek z tabulky STATES, vytvoří z nich objekty
    ''' C_state a ty pak vloží do kolekce C_SeznamStatu. 
    ''' </summary>
    ''' <returns>Objekt C_SeznamStatu .</returns>
    Public Function GetStateAll() As C_SeznamStatu
        Dim dbo As DBStates = New DBStates
        Dim data As DataSet
        Dim m_radky As DataRow()
        Dim mP_State As C_state
        Dim mP_SeznamState As C_SeznamStatu = Nothing

        data = dbo.GetSTATESAll()
        ' Returns Nothing, after a message, when the data layer gives no DataSet, so callers must
        ' check for it.
        If data Is Nothing Then
            MsgBox("Chyba při plnění daty z datové vrstvy", MsgBoxStyle.Information, "Chyba")
        Else
            mP_SeznamState = New C_SeznamStatu()
            ' No filter and no sort with CurrentRows takes every row of the first table except
            ' rows marked deleted, in table order.
            m_radky = data.Tables(0).Select(vbNullString, vbNullString, DataViewRowState.CurrentRows)
            For Each radek As DataRow In m_radky
                mP_State = Vrat_objekt(radek)
                With mP_State
                    .IsNew = False
                    .IsEdit = False
                    ' Each record points to the list that holds it, which Update needs for
                    ' IsUnique and Remove.
                    .Parent = mP_SeznamState
                End With
                mP_SeznamState.Add(mP_State)
                mP_State = Nothing
            Next
        End If
        Return mP_SeznamState
    End Function

    ''' <summary>
    ''' Vrátí objekt C_state.
    ''' </summary>
    ''' <param name="ID_STATE">ID Státu</param>
    ''' <returns>Objekt C_state .</returns>
    Public Function GetSTATE_ID(ByVal ID_STATE As String) As C_state
        Dim m_radky As DataRow()
        Dim mP_State As C_state = Nothing
        Dim dbo As DBStates = New DBStates
        Dim data As DataSet

        data = dbo.GetSTATESBy_ID(ID_STATE)
        If data Is Nothing Then
            MsgBox("Chyba při plnění daty z datové vrstvy", MsgBoxStyle.Information, "Chyba")
        Else
            m_radky = data.Tables(0).Select(vbNullString, vbNullString, DataViewRowState.CurrentRows)

            ' If several rows share the ID the last one wins. With no rows the result stays
            ' Nothing.
            For Each radek As DataRow In m_radky
                mP_State = Vrat_objekt(radek)
                With mP_State
                    .IsNew = False
                    .IsEdit = False
                    ' Loads the whole table again for every matching row. The returned record is a
                    ' different instance from the record with the same ID inside that list.
                    .Parent = GetStateAll()
                End With
            Next
        End If

        Return mP_State

    End Function

#Region "Pomocné metody"

    ''' <summary>
    ''' Naplní objekt z DataRow.
    ''' </summary>
    ''' <param name="Radek">Záznam z datasetu s daty</param>
    ''' <returns>Objekt C_state</returns>
    Private Function Vrat_objekt(ByRef Radek As DataRow) As C_state
        Dim mP_State As C_state = New C_state()

        With mP_State
            Try
                ' A DBNull value or a missing column throws here and is ignored, leaving ID_STATE
                ' as Nothing.
                .ID_STATE = Trim(Radek("ID_STATE"))
            Catch ex As Exception
            End Try
            ' The property is passed ByRef, so Visual Basic writes the value back through its
            ' setter when the call returns. Radek("CODE") is read before the call, so a missing
            ' column throws out of Vrat_objekt and is not caught inside TryWriteField.
            TryWriteField(.CODE, Radek("CODE"))
            TryWriteField(.COUNTRY_NAME, Radek("COUNTRY_NAME"))
            TryWriteField(.STATE_NAME, Radek("STATE_NAME"))
            TryWriteField(.FORMAT, Radek("FORMAT"))
            TryWriteField(.OPTION_SALUTATION, Radek("OPTION_SALUTATION"))
            TryWriteField(.OPTION_STREET_TYPE, Radek("OPTION_STREET_TYPE"))
            TryWriteField(.OPTION_STREET_NAME, Radek("OPTION_STREET_NAME"))
            TryWriteField(.OPTION_PROVINCE_ABBREVIATION, Radek("OPTION_PROVINCE_ABBREVIATION"))
            TryWriteField(.OPTION_PROVINCE, Radek("OPTION_PROVINCE"))
            .IsNew = False
            .IsEdit = False
        End With

        Return mP_State
    End Function

    ''' <summary>
    '''  Zápis hodnoty z DataRow do Temporary objektu.
    ''' </summary>
    ''' <param name="TemporaryOjekt">Objekt C_state do kterého vkládám hodnotu</param>
    ''' <param name="Field">Hodnota z DataRow</param>
    ''' <returns></returns>
    ''' <remarks>Pokud je hodota v DataRow NULL, zapíše do Temporary objektu "".</remarks>
    Private Function TryWriteField(ByRef TemporaryOjekt As Object, ByVal Field As Object) As Boolean
        Try
            TemporaryOjekt = If(IsDBNull(Field), "", Trim(Field))
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Funkce zkontroluje zda je format v pořádku - např. někdo nevytvoří tři levé hranatlé závorky.
    ''' </summary>
    ''' <param name="text">Zkouraný text</param>
    ''' <returns>Pokud neni format v pořádku vrací text hlášení o chybě.</returns>
    ''' <remarks>Pokud je vše v pořádku vrací prádzný text.</remarks>
    Private Function CheckFormat(ByVal text As String) As String
        Dim result As String = ""
        Dim i As Integer

        ' Accepts only flat, balanced brackets: no '[' while one is open, no ']' without an open
        ' '[', and none left open at the end. A format that passes therefore has a ']' after each
        ' '[', which NepovinnePolozky needs. Only the last problem found is returned. For "[a[b]]"
        ' that is the message about a right bracket after a right bracket.
        If text.Length > 0 Then
            Dim bracketOpen As Boolean = False


            For i = 0 To text.Length - 1
                If text.Substring(i, 1) = "[" Or text.Substring(i, 1) = "]" Then
                    If text.Substring(i, 1) = "[" Then
                        If bracketOpen Then
                            result = "Nalezena leva zavorka po levé !!!"
                        Else
                            bracketOpen = True
                        End If
                    End If
                    If text.Substring(i, 1) = "]" Then
                        If bracketOpen Then
                            bracketOpen = False
                        Else
                            result = "Nalezena Pravá závorka po pravé !!!"
                        End If
                    End If
                End If
            Next

            If bracketOpen Then result = "Poslední nalezena levá !!!"
        End If
        Return result
    End Function

#End Region
End Class
