''' <summary>
''' Loads addresses from DBAddress into C_Address objects, either all of them into a new
''' C_SeznamAddress or one group's addresses into that group's SeznamAdres. Vrat_objekt converts
''' each DataRow, and the result is marked unchanged and linked to its list so that Update can later
''' insert into it or remove from it.
''' </summary>
Public Class C_AddressEng 'řeší bussines logiku
    Public Function GetAddressAll() As C_SeznamAddress
        Dim oRows As DataRow()
        Dim DBSeznamAdresar As DBAddress = New DBAddress
        Dim DS As DataSet = DBSeznamAdresar.GetAddressAll
        Dim Vraceny As C_SeznamAddress = Nothing
        ' A Nothing DataSet shows a message and returns Nothing, so callers must check the result.
        If DS Is Nothing Then
            MsgBox("Chyba při plnění daty z datové vrstvy", MsgBoxStyle.Information, "Chyba")
            Exit Function
        Else
            Vraceny = New C_SeznamAddress
            ' Select with no filter, no sort and CurrentRows takes every row except deleted ones.
            oRows = DS.Tables(0).Select(Nothing, Nothing, DataViewRowState.CurrentRows)
            Dim prvek As C_Address
            For Each dr As DataRow In oRows
                prvek = Vrat_objekt(dr)
                With prvek
                    .IsNew = False
                    .IsEdit = False
                    .ParentList = Vraceny
                End With
                Vraceny.Add(prvek)
                prvek = Nothing
            Next
        End If
        GetAddressAll = Vraceny
    End Function

    Public Sub GetAddressByGROUP(ByRef GROUP As C_AddressGroup)
        'funkce provádí naplnění skupiny adres podle výčtu adres
        Dim oRows As DataRow()
        Dim DBSeznamAdresar As DBAddress = New DBAddress
        Dim DS As DataSet = DBSeznamAdresar.GetAddressByGroup_ID(GROUP.AddressGroup_ID)
        If DS Is Nothing Then
            MsgBox("Chyba při plnění daty z datové vrstvy", MsgBoxStyle.Information, "Chyba")
            Exit Sub
        Else
            oRows = DS.Tables(0).Select(Nothing, Nothing, DataViewRowState.CurrentRows)
            Dim prvek As C_Address
            For Each dr As DataRow In oRows
                prvek = Vrat_objekt(dr)
                With prvek
                    .IsNew = False
                    .IsEdit = False
                    .ParentList = GROUP.SeznamAdres
                End With
                ' Rows are appended without clearing SeznamAdres first, so loading the same group
                ' twice duplicates its addresses.
                GROUP.SeznamAdres.Add(prvek)
                prvek = Nothing
            Next
        End If
    End Sub
    Private Function Vrat_objekt(ByRef Radek As DataRow) As C_Address
        Dim Vraceny As New C_Address("")
        With Vraceny
            Try
                .Address_ID = Radek("ID")
            Catch ex As Exception

            End Try
            ' Only a PRINT_COUNTRY value equal to 1 turns country printing on.
            .PRINT_COUNTRY = IIf(Radek("PRINT_COUNTRY") = 1, True, False)
            TryWriteField(.ID_STATE, Radek("ID_STATE"))
            Dim wrd As String

            ' Each PolePrvku key is read as the column of the same name; passing the indexed
            ' property ByRef makes VB write the result back through its setter.
            For Each wrd In .PolePrvku
                TryWriteField(.Vlastnost(wrd), Radek(wrd))
            Next

            .IsNew = False
            .IsEdit = False
        End With
        Vrat_objekt = Vraceny
    End Function
    Private Sub TryWriteField(ByRef TemporaryObjekt As Object, ByVal Field As Object)
        Try
            TemporaryObjekt = IIf(IsDBNull(Field), "", Trim(Field))
        Catch ex As Exception
            TemporaryObjekt = ""
        End Try
    End Sub
End Class
