Public Class C_AddressGroupEng
    ''' <summary>
    ''' Loads every group with its addresses. Returns Nothing, after a message box, when the data
    ''' layer returns no DataSet.
    ''' </summary>
    Public Function GetAddressGroupAll() As C_SeznamAddressGroup
        Dim DB As New DBAddressGroup 'vytvoření objektu DBAddressGroup
        Dim dscGroup As DataSet 'ukládání výsledku z databáze
        Dim SeznamAdressGroup As C_SeznamAddressGroup = Nothing 'vytvoření kolekce
        Dim AdressRecord As C_AddressGroup 'každý jeden řádek do objektu AddressGroup


        'volání metody objektu DBAddressGroup a předání do dataSetu
        dscGroup = DB.GetAddressGroupAll()


        If dscGroup Is Nothing Then
            MsgBox("Chyba při plnění daty z datové vrstvy", MsgBoxStyle.Information, "Chyba")
        Else
            SeznamAdressGroup = New C_SeznamAddressGroup

            Dim datarows As System.Data.DataRow()
            ' CurrentRows leaves out rows marked as deleted in the DataSet.
            datarows = dscGroup.Tables("AddressGroup").Select(Nothing, Nothing, DataViewRowState.CurrentRows)
            For Each dataRow As DataRow In datarows

                'vytvoření řádek po řádku
                AdressRecord = New C_AddressGroup
                With AdressRecord

                    ' Group_ID is required: CStr of a DBNull throws.
                    .AddressGroup_ID = Trim(CStr(dataRow("Group_ID"))) 'přidání do seznamu

                    ' Any failure reading the name is swallowed, leaving it empty.
                    Try
                        .GroupName = IIf(IsDBNull(dataRow("GroupName")), "", Trim(CStr(dataRow("GroupName"))))
                    Catch ex As Exception

                    End Try

                    'Načtení adres z databáze pro každý jeden záznam
                    Call AddressToGroup(AdressRecord)


                    'doplnění ostatních vlastností
                    .IsNew = False
                    .IsEdit = False
                    ' Parent is set before Add and only once, because a second set raises an
                    ' error.
                    .Parent = SeznamAdressGroup
                End With
                SeznamAdressGroup.Add(AdressRecord)
                AdressRecord = Nothing
            Next dataRow

        End If
        Return SeznamAdressGroup
    End Function
    Private Sub AddressToGroup(ByRef GROUP As C_AddressGroup)
        Dim AddressADDRESSEng As New C_AddressEng
        Call AddressADDRESSEng.GetAddressByGROUP(GROUP)
    End Sub
End Class
