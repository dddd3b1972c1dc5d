''' <summary>
''' Turns rows from the DBStates data layer into C_state objects. GetStateAll and GetSTATE_ID each
''' fetch a DataSet, walk the current rows of its first table and pass each row to Vrat_objekt.
''' Vrat_objekt copies the columns into a new C_state, trimming text and turning DBNull into an
''' empty string. Loaded objects are marked neither new nor edited and get a C_SeznamStatu as
''' Parent. When the data layer returns Nothing, both methods show a message box and return Nothing.
''' </summary>
Public Class C_StateEng


    Public Function GetStateAll() As C_SeznamStatu
        Dim objDB As New DBStates
        Dim objDS As DataSet
        Dim Rows() As DataRow


        Dim objStates As C_SeznamStatu = Nothing
        Dim objState As C_state

        objDS = objDB.GetSTATESAll()

        If objDS Is Nothing Then
            MsgBox("Chyba při plnění daty z datové vrstvy", MsgBoxStyle.Information, "Chyba")
            Exit Function
        Else
            objStates = New C_SeznamStatu


            Rows = objDS.Tables(0).Select(Nothing, Nothing, DataViewRowState.CurrentRows)

            For Each Radek As DataRow In Rows

                objState = Vrat_objekt(Radek)

                With objState
                    .IsNew = False
                    .IsEdit = False
                    ' Each state points back to the list that holds it; C_state.Update calls
                    ' IsUnique and Remove on this Parent.
                    .Parent = objStates
                End With
                objStates.Add(objState)
                objState = Nothing
            Next
        End If

        Return objStates

    End Function

    Public Function GetSTATE_ID(ByVal ID_STATE As String) As C_state
        Dim objState As C_state = Nothing
        Dim objDB As New DBStates
        Dim objDS As DataSet
        Dim Radky() As DataRow
        Dim objTMP As C_state = Nothing

        objDS = objDB.GetSTATESBy_ID(ID_STATE)

        If objDS Is Nothing Then
            MsgBox("Chyba při plnění daty z datové vrstvy", MsgBoxStyle.Information, "Chyba")
            Exit Function
        Else
            Radky = objDS.Tables(0).Select(Nothing, Nothing, DataViewRowState.CurrentRows)
            For Each Radek As DataRow In Radky

                objTMP = Vrat_objekt(Radek)

                With objTMP
                    .IsNew = False
                    .IsEdit = False
                    ' Every matching row loads the whole state list again to serve as its Parent.
                    .Parent = GetStateAll()
                End With


            Next

            ' With several matching rows only the last one is returned; with none, objTMP stays
            ' Nothing.
            Return objTMP
        End If
        Return objState

    End Function


    Private Function Vrat_objekt(ByRef Radek As DataRow) As C_state


        Dim objState As New C_state

        With objState
            Try
                ' Trim cannot convert DBNull, so a null ID leaves ID_STATE as Nothing rather than
                ' "".
                .ID_STATE = Trim(Radek.Item("ID_STATE"))
            Catch ex As Exception
            End Try

            ' The column lookup runs before TryWriteField's Try, so a missing column throws out of
            ' this method; VB copies the ByRef result back through the property setter, which
            ' raises PropertyChanged.
            TryWriteField(.CODE, Radek.Item("CODE"))
            TryWriteField(.COUNTRY_NAME, Radek.Item("COUNTRY_NAME"))
            TryWriteField(.STATE_NAME, Radek.Item("STATE_NAME"))
            TryWriteField(.FORMAT, Radek.Item("FORMAT"))
            TryWriteField(.OPTION_SALUTATION, Radek.Item("OPTION_SALUTATION"))
            TryWriteField(.OPTION_STREET_TYPE, Radek.Item("OPTION_STREET_TYPE"))
            TryWriteField(.OPTION_STREET_NAME, Radek.Item("OPTION_STREET_NAME"))
            TryWriteField(.OPTION_PROVINCE_ABBREVIATION, Radek.Item("OPTION_PROVINCE_ABBREVIATION"))
            TryWriteField(.OPTION_PROVINCE, Radek.Item("OPTION_PROVINCE"))

            .IsNew = False
            .IsEdit = False

        End With

        Return objState

    End Function

    Private Function TryWriteField(ByRef TemporaryObjekt As Object, ByVal Field As Object) As Boolean


        TryWriteField = True

        Try
            TemporaryObjekt = If(IsDBNull(Field) = True, "", Trim(Field))
        Catch ex As Exception
            TryWriteField = False
        End Try

    End Function


End Class
