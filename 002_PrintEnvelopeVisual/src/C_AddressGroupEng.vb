Public Class C_AddressGroupEng
    ''' <summary>
    ''' Loads every group with its addresses. Returns Nothing, after a message box, when the data
    ''' layer returns no DataSet.
    ''' </summary>
    Public Function GetAddressGroupAll() As C_SeznamAddressGroup
        Dim DB As New DBAddressGroup 'vytvoření objektu DBAddressGroup
        Dim dscGroup As DataSet 'ukládání výsledku z databáze
        Dim SeznamAddressGroup As C_SeznamAddressGroup = Nothing 'vytvoření kolekce
        Dim AddressGroupRecord As C_AddressGroup 'každý jeden řádek do objektu AddressGroup


        'volání metody objektu DBAddressGroup a předání do dataSetu
        dscGroup = DB.GetAddressGroupAll()


        If dscGroup Is Nothing Then
            MsgBox("Chyba při plnění daty z datové vrstvy", MsgBoxStyle.Information, "Chyba")
        Else
            SeznamAddressGroup = New C_SeznamAddressGroup

            Dim datarows As System.Data.DataRow()
            ' CurrentRows leaves out rows marked as deleted in the DataSet.
            datarows = dscGroup.Tables("AddressGroup").Select(Nothing, Nothing, DataViewRowState.CurrentRows)
            For Each dataRow As DataRow In datarows

                'vytvoření řádek po řádku
                AddressGroupRecord = New C_AddressGroup
                With AddressGroupRecord

                    ' Group_ID is required: CStr of a DBNull throws.
                    .AddressGroup_ID = Trim(CStr(dataRow("Group_ID"))) 'přidání do seznamu

                    ' Any failure reading the name is swallowed, leaving it empty.
                    Try
                        .GroupName = IIf(IsDBNull(dataRow("GroupName")), "", Trim(CStr(dataRow("GroupName"))))
                    Catch ex As Exception

                    End Try

                    'Načtení adres z databáze pro každý jeden záznam
                    Call AddressToGroup(AddressGroupRecord)


                    'doplnění ostatních vlastností
                    .IsNew = False
                    .IsEdit = False
                    ' Parent is set before Add and only once, because a second set raises an
                    ' error.
                    .Parent = SeznamAddressGroup
                End With
                SeznamAddressGroup.Add(AddressGroupRecord)
                AddressGroupRecord = Nothing
            Next dataRow

        End If
        Return SeznamAddressGroup
    End Function
    Private Sub AddressToGroup(ByRef GROUP As C_AddressGroup)
        Dim oAddressEng As New C_AddressEng
        Call oAddressEng.GetAddressByGROUP(GROUP)
    End Sub
End Class
