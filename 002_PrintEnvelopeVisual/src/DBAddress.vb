' Wraps the Firebird "Address" table in one class. Update, ZmenaSkupiny and Delete each build a
' parameterised command on the shared dsCommand adapter and run it at once on oFbConnection.
' Insert picks the next ID itself before writing the row. The two Get functions go through
' FillData and return a DataSet holding an "Address" table. Every table and column name is wrapped
' in Chr(34) double quotes, so Firebird matches them case-sensitively, and the casing in these
' strings must match the schema exactly. ExecuteNonQuery needs an open connection, and none of
' these methods opens it.
Imports FirebirdSql.Data.FirebirdClient
Imports System.Windows.Forms
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Data.SqlClient
Imports System.Data
Public Class DBAddress
    ''' <summary>
    ''' Shared by the methods. Each write replaces its UpdateCommand or DeleteCommand, Insert
    ''' replaces the whole adapter with a new one, and FillData sets its SelectCommand. A command
    ''' from one call stays attached until a later call of the same kind overwrites it.
    ''' </summary>
    Private dsCommand As New FbDataAdapter
    Private oDataSet As New DataSet
    ''' <summary>
    ''' Overwrites every address column of the row whose ID equals Address_ID. It returns True
    ''' whenever ExecuteNonQuery does not throw, and the affected-row count is ignored, so an ID
    ''' that matches no row still gives True. GROUP_ID is not touched here; ZmenaSkupiny changes it.
    ''' </summary>
    Public Function Update(ByVal Address_ID As String, ByVal ID_STATE As String, ByVal COMPANY As String, ByVal SALUTATION As String, ByVal NAME As String, ByVal SURNAME As String, ByVal HOUSE_NUMBER As String, ByVal OFFICE_BOX_NUMBER As String, ByVal BUILDING As String, ByVal SUB_BUILDING As String, ByVal APARTMENT As String, ByVal FLOOR As String, ByVal STREET_NAME As String, ByVal STREET_TYPE As String, ByVal BUILDING_NUMBER As String, ByVal POSTAL_CODE As String, ByVal DEPENDENT_LOCALITY As String, ByVal DOUBLE_DEPENDENT_LOCALITY As String, ByVal LOCALITY As String, ByVal PROVINCE_ABBREVIATION As String, ByVal PROVINCE As String, ByVal URBANISATION As String, ByVal STREET_NUMBER As String, ByVal STREET_DIRECTION As String, ByVal CIVIC_NUMBER As String, ByVal UNIT_NUMBER As String, ByVal ADDRESSROW1 As String, ByVal ADDRESSROW2 As String, ByVal ADDRESSROW3 As String, ByVal ADDRESSROW4 As String, ByVal ADDRESSROW5 As String, ByVal PRINT_COUNTRY As Boolean) As Boolean
        ' Values are passed as named parameters rather than pasted into the SQL. PROVINCE sits
        ' last in the SET list but is added right after PROVINCE_ABBREVIATION below, and that
        ' works because the parameters are named.
        dsCommand.UpdateCommand = New FbCommand("Update " & Chr(34) & "Address" & Chr(34) & " SET " & Chr(34) & "ID_STATE" & Chr(34) & "=@ID_STATE," & Chr(34) & "COMPANY" & Chr(34) & "=@COMPANY," & Chr(34) & "SALUTATION" & Chr(34) & "=@SALUTATION," & Chr(34) & "NAME" & Chr(34) & "=@NAME," & Chr(34) & "SURNAME" & Chr(34) & "=@SURNAME," & Chr(34) & "HOUSE_NUMBER" & Chr(34) & "=@HOUSE_NUMBER," & Chr(34) & "OFFICE_BOX_NUMBER" & Chr(34) & "=@OFFICE_BOX_NUMBER," & Chr(34) & "BUILDING" & Chr(34) & "=@BUILDING," & Chr(34) & "SUB_BUILDING" & Chr(34) & "=@SUB_BUILDING," & Chr(34) & "APARTMENT" & Chr(34) & "=@APARTMENT," & Chr(34) & "FLOOR" & Chr(34) & "=@FLOOR," & Chr(34) & "STREET_NAME" & Chr(34) & "=@STREET_NAME," & Chr(34) & "STREET_TYPE" & Chr(34) & "=@STREET_TYPE," & Chr(34) & "BUILDING_NUMBER" & Chr(34) & "=@BUILDING_NUMBER," & Chr(34) & "POSTAL_CODE" & Chr(34) & "=@POSTAL_CODE," & Chr(34) & "DEPENDENT_LOCALITY" & Chr(34) & "=@DEPENDENT_LOCALITY," & Chr(34) & "DOUBLE_DEPENDENT_LOCALITY" & Chr(34) & "=@DOUBLE_DEPENDENT_LOCALITY," & Chr(34) & "LOCALITY" & Chr(34) & "=@LOCALITY," & Chr(34) & "PROVINCE_ABBREVIATION" & Chr(34) & "=@PROVINCE_ABBREVIATION," & Chr(34) & "URBANISATION" & Chr(34) & "=@URBANISATION," & Chr(34) & "STREET_NUMBER" & Chr(34) & "=@STREET_NUMBER," & Chr(34) & "STREET_DIRECTION" & Chr(34) & "=@STREET_DIRECTION," & Chr(34) & "CIVIC_NUMBER" & Chr(34) & "=@CIVIC_NUMBER," & Chr(34) & "UNIT_NUMBER" & Chr(34) & "=@UNIT_NUMBER," & Chr(34) & "ADDRESSROW1" & Chr(34) & "=@ADDRESSROW1," & Chr(34) & "ADDRESSROW2" & Chr(34) & "=@ADDRESSROW2," & Chr(34) & "ADDRESSROW3" & Chr(34) & "=@ADDRESSROW3," & Chr(34) & "ADDRESSROW4" & Chr(34) & "=@ADDRESSROW4," & Chr(34) & "ADDRESSROW5" & Chr(34) & "=@ADDRESSROW5," & Chr(34) & "PROVINCE" & Chr(34) & "=@PROVINCE," & Chr(34) & "PRINT_COUNTRY" & Chr(34) & "= @PRINT_COUNTRY WHERE " & Chr(34) & "ID" & Chr(34) & "=@ID", oFbConnection)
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
        dsCommand.UpdateCommand.Parameters.AddWithValue("@ADDRESSROW1", ADDRESSROW1)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@ADDRESSROW2", ADDRESSROW2)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@ADDRESSROW3", ADDRESSROW3)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@ADDRESSROW4", ADDRESSROW4)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@ADDRESSROW5", ADDRESSROW5)
        ' The flag is stored as the string "1" or "0", not as a Boolean. Insert writes it the same
        ' way.
        dsCommand.UpdateCommand.Parameters.AddWithValue("@PRINT_COUNTRY", IIf(PRINT_COUNTRY, "1", "0"))
        dsCommand.UpdateCommand.Parameters.AddWithValue("@ID", Address_ID)


        ' There is no Try here, so any database error goes straight to the caller.
        dsCommand.UpdateCommand.ExecuteNonQuery()
        Return True
    End Function
    ''' <summary>
    ''' Moves one address to another group by changing only its GROUP_ID. Like Update, it returns
    ''' True as long as the command does not throw.
    ''' </summary>
    Public Function ZmenaSkupiny(ByVal Address_ID As String, ByVal Group_ID As String) As Boolean
        dsCommand.UpdateCommand = New FbCommand("Update " & Chr(34) & "Address" & Chr(34) & " SET " & Chr(34) & "GROUP_ID" & Chr(34) & "=@GROUP_ID WHERE " & Chr(34) & "ID" & Chr(34) & "=@ID", oFbConnection)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@GROUP_ID", Group_ID)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@ID", Address_ID)
        dsCommand.UpdateCommand.ExecuteNonQuery()
        Return True
    End Function
    ''' <summary>
    ''' Adds a new address row and returns the ID it assigned, so the caller can refer to the row
    ''' without reading it back. The ID is computed here from the current maximum rather than by the
    ''' database. MAXID is a Long but the function returns Integer, so the value is narrowed on
    ''' return.
    ''' </summary>
    Public Function Insert(ByVal Group_ID As String, ByVal ID_STATE As String, ByVal COMPANY As String, ByVal SALUTATION As String, ByVal NAME As String, ByVal SURNAME As String, ByVal HOUSE_NUMBER As String, ByVal OFFICE_BOX_NUMBER As String, ByVal BUILDING As String, ByVal SUB_BUILDING As String, ByVal APARTMENT As String, ByVal FLOOR As String, ByVal STREET_NAME As String, ByVal STREET_TYPE As String, ByVal BUILDING_NUMBER As String, ByVal POSTAL_CODE As String, ByVal DEPENDENT_LOCALITY As String, ByVal DOUBLE_DEPENDENT_LOCALITY As String, ByVal LOCALITY As String, ByVal PROVINCE_ABBREVIATION As String, ByVal PROVINCE As String, ByVal URBANISATION As String, ByVal STREET_NUMBER As String, ByVal STREET_DIRECTION As String, ByVal CIVIC_NUMBER As String, ByVal UNIT_NUMBER As String, ByVal ADDRESSROW1 As String, ByVal ADDRESSROW2 As String, ByVal ADDRESSROW3 As String, ByVal ADDRESSROW4 As String, ByVal ADDRESSROW5 As String, ByVal PRINT_COUNTRY As Boolean) As Integer
        Dim dtRow As DataRow
        ' This local DataSet hides the field of the same name, so the MAX query result lives only
        ' for this call.
        Dim oDataSet As New DataSet
        Dim NewCommand As New FbCommand
        Dim MAXID As Long
        ' Replaces the shared adapter with one whose SelectCommand is the MAX query. That command
        ' is disposed in the Finally block below.
        dsCommand = New FbDataAdapter("select MAX(ID) from " & Chr(34) & "Address" & Chr(34) & "", oFbConnection)
        oDataSet.Tables.Add("Address")
        dsCommand.Fill(oDataSet, "Address")
        Dim foundRows() As Data.DataRow
        ' An aggregate without GROUP BY yields exactly one row, so the loop body runs once.
        foundRows = oDataSet.Tables(0).Select(Nothing, Nothing, DataViewRowState.CurrentRows)
        For Each dtRow In foundRows
            ' A NULL maximum means the table is empty, so numbering starts at 1. Otherwise the
            ' next ID is the largest plus one; for example, a maximum of 41 gives 42.
            If Not IsDBNull(dtRow(0)) Then
                MAXID = dtRow(0) + 1
            Else

                MAXID = 1
            End If
        Next
        ' The Finally block only releases the commands, so any exception from the insert reaches
        ' the caller unchanged.
        Try
            NewCommand.Connection = oFbConnection
            ' The column list and the values list must stay in the same order, because INSERT
            ' matches values to columns by position. The parameters themselves are bound by name.
            NewCommand.CommandText = "insert into " & Chr(34) & "Address" & Chr(34) & " (" & Chr(34) & "ID" & Chr(34) & "," & Chr(34) & "GROUP_ID" & Chr(34) & "," & Chr(34) & "ID_STATE" & Chr(34) & "," & Chr(34) & "COMPANY" & Chr(34) & "," & Chr(34) & "SALUTATION" & Chr(34) & "," & Chr(34) & "NAME" & Chr(34) & "," & Chr(34) & "SURNAME" & Chr(34) & "," & Chr(34) & "HOUSE_NUMBER" & Chr(34) & "," & Chr(34) & "OFFICE_BOX_NUMBER" & Chr(34) & "," & Chr(34) & "BUILDING" & Chr(34) & "," & Chr(34) & "SUB_BUILDING" & Chr(34) & "," & Chr(34) & "APARTMENT" & Chr(34) & "," & Chr(34) & "FLOOR" & Chr(34) & "," & Chr(34) & "STREET_NAME" & Chr(34) & "," & Chr(34) & "STREET_TYPE" & Chr(34) & "," & Chr(34) & "BUILDING_NUMBER" & Chr(34) & "," & Chr(34) & "POSTAL_CODE" & Chr(34) & "," & Chr(34) & "DEPENDENT_LOCALITY" & Chr(34) & "," & Chr(34) & "DOUBLE_DEPENDENT_LOCALITY" & Chr(34) & "," & Chr(34) & "LOCALITY" & Chr(34) & "," & Chr(34) & "URBANISATION" & Chr(34) & "," & Chr(34) & "STREET_NUMBER" & Chr(34) & "," & Chr(34) & "STREET_DIRECTION" & Chr(34) & "," & Chr(34) & "CIVIC_NUMBER" & Chr(34) & "," & Chr(34) & "UNIT_NUMBER" & Chr(34) & "," & Chr(34) & "ADDRESSROW1" & Chr(34) & "," & Chr(34) & "ADDRESSROW2" & Chr(34) & "," & Chr(34) & "ADDRESSROW3" & Chr(34) & "," & Chr(34) & "ADDRESSROW4" & Chr(34) & "," & Chr(34) & "ADDRESSROW5" & Chr(34) & "," & Chr(34) & "PROVINCE_ABBREVIATION" & Chr(34) & "," & Chr(34) & "PROVINCE" & Chr(34) & "," & Chr(34) & "PRINT_COUNTRY" & Chr(34) & ") values (@ID,@Group_ID,@ID_STATE,@COMPANY,@SALUTATION,@NAME,@SURNAME,@HOUSE_NUMBER,@OFFICE_BOX_NUMBER,@BUILDING,@SUB_BUILDING,@APARTMENT,@FLOOR,@STREET_NAME,@STREET_TYPE,@BUILDING_NUMBER,@POSTAL_CODE,@DEPENDENT_LOCALITY,@DOUBLE_DEPENDENT_LOCALITY,@LOCALITY,@URBANISATION,@STREET_NUMBER,@STREET_DIRECTION,@CIVIC_NUMBER,@UNIT_NUMBER,@ADDRESSROW1,@ADDRESSROW2,@ADDRESSROW3,@ADDRESSROW4,@ADDRESSROW5,@PROVINCE_ABBREVIATION,@PROVINCE,@PRINT_COUNTRY)"

            NewCommand.Parameters.AddWithValue("@ID", MAXID.ToString)
            NewCommand.Parameters.AddWithValue("@Group_ID", Group_ID)
            NewCommand.Parameters.AddWithValue("@ID_STATE", ID_STATE)
            NewCommand.Parameters.AddWithValue("@COMPANY", COMPANY)
            NewCommand.Parameters.AddWithValue("@SALUTATION", SALUTATION)
            NewCommand.Parameters.AddWithValue("@NAME", NAME)
            NewCommand.Parameters.AddWithValue("@SURNAME", SURNAME)
            NewCommand.Parameters.AddWithValue("@HOUSE_NUMBER", HOUSE_NUMBER)
            NewCommand.Parameters.AddWithValue("@OFFICE_BOX_NUMBER", OFFICE_BOX_NUMBER)
            NewCommand.Parameters.AddWithValue("@BUILDING", BUILDING)
            NewCommand.Parameters.AddWithValue("@SUB_BUILDING", SUB_BUILDING)
            NewCommand.Parameters.AddWithValue("@APARTMENT", APARTMENT)
            NewCommand.Parameters.AddWithValue("@FLOOR", FLOOR)
            NewCommand.Parameters.AddWithValue("@STREET_NAME", STREET_NAME)
            NewCommand.Parameters.AddWithValue("@STREET_TYPE", STREET_TYPE)
            NewCommand.Parameters.AddWithValue("@BUILDING_NUMBER", BUILDING_NUMBER)
            NewCommand.Parameters.AddWithValue("@POSTAL_CODE", POSTAL_CODE)
            NewCommand.Parameters.AddWithValue("@DEPENDENT_LOCALITY", DEPENDENT_LOCALITY)
            NewCommand.Parameters.AddWithValue("@DOUBLE_DEPENDENT_LOCALITY", DOUBLE_DEPENDENT_LOCALITY)
            NewCommand.Parameters.AddWithValue("@LOCALITY", LOCALITY)
            NewCommand.Parameters.AddWithValue("@PROVINCE_ABBREVIATION", PROVINCE_ABBREVIATION)
            NewCommand.Parameters.AddWithValue("@PROVINCE", PROVINCE)
            NewCommand.Parameters.AddWithValue("@URBANISATION", URBANISATION)
            NewCommand.Parameters.AddWithValue("@STREET_NUMBER", STREET_NUMBER)
            NewCommand.Parameters.AddWithValue("@STREET_DIRECTION", STREET_DIRECTION)
            NewCommand.Parameters.AddWithValue("@CIVIC_NUMBER", CIVIC_NUMBER)
            NewCommand.Parameters.AddWithValue("@UNIT_NUMBER", UNIT_NUMBER)
            NewCommand.Parameters.AddWithValue("@ADDRESSROW1", ADDRESSROW1)
            NewCommand.Parameters.AddWithValue("@ADDRESSROW2", ADDRESSROW2)
            NewCommand.Parameters.AddWithValue("@ADDRESSROW3", ADDRESSROW3)
            NewCommand.Parameters.AddWithValue("@ADDRESSROW4", ADDRESSROW4)
            NewCommand.Parameters.AddWithValue("@ADDRESSROW5", ADDRESSROW5)
            NewCommand.Parameters.AddWithValue("@PRINT_COUNTRY", IIf(PRINT_COUNTRY, "1", "0"))

            NewCommand.ExecuteNonQuery()
        Finally
            ' Both commands are disposed even when the insert fails. The new adapter itself stays
            ' in dsCommand.
            NewCommand.Dispose()
            dsCommand.SelectCommand.Dispose()
        End Try
        Return MAXID
    End Function

    ''' <summary>
    ''' Removes the row with the given ID. It returns True whenever the command does not throw, even
    ''' if no row matched.
    ''' </summary>
    Public Function Delete(ByVal Address_ID As String) As Boolean

        dsCommand.DeleteCommand = New FbCommand("Delete from " & Chr(34) & "Address" & Chr(34) & " where " & Chr(34) & "ID" & Chr(34) & "=@ID", oFbConnection)
        dsCommand.DeleteCommand.Parameters.AddWithValue("@ID", Address_ID)
        dsCommand.DeleteCommand.ExecuteNonQuery()
        Return True
    End Function

    ''' <summary>
    ''' Returns every address, sorted by COMPANY and then SURNAME. FillData decides what comes back
    ''' when the database call fails.
    ''' </summary>
    Public Function GetAddressAll() As DataSet
        Return FillData("GetAddressAll")
    End Function

    ''' <summary>
    ''' Returns the addresses of one group, in the same order. The key passed to FillData is spelled
    ''' "GetAddressByGROUP_ID", which differs in case from this method's name, and it must match a
    ''' Case label there.
    ''' </summary>
    Public Function GetAddressByGroup_ID(ByVal GROUP_ID As String) As DataSet
        Return FillData("GetAddressByGROUP_ID", "GROUP_ID", GROUP_ID)
    End Function

    ''' <summary>
    ''' Builds the SELECT named by cmdText, fills a fresh DataSet and returns it. On any exception,
    ''' the message is shown in a message box and the DataSet is still returned, possibly holding an
    ''' empty "Address" table. Callers therefore cannot tell a failure from an empty result by the
    ''' return value alone. The Finally block disposes both the select command and the shared
    ''' adapter.
    ''' </summary>
    Private Function FillData(ByVal cmdText As String, Optional ByVal paramName As String = "", Optional ByVal paramValue As String = "") As DataSet
        Dim oDataSet As New DataSet
        Try
            Select Case cmdText
                Case "GetAddressByGROUP_ID"
                    oDataSet.Tables.Add("Address")
                    ' Only paramValue is a bound parameter. paramName is pasted into the SQL as a
                    ' quoted column name, so it must be an existing column spelled in the schema's
                    ' exact case.
                    dsCommand.SelectCommand = New FbCommand("SELECT * FROM " & Chr(34) & "Address" & Chr(34) & " Where " & Chr(34) & paramName & Chr(34) & "=@paramValue order by " & Chr(34) & "COMPANY" & Chr(34) & "," & Chr(34) & "SURNAME" & Chr(34) & "", oFbConnection)
                    dsCommand.SelectCommand.Parameters.AddWithValue("@paramValue", paramValue)
                Case "GetAddressAll"
                    oDataSet.Tables.Add("Address")
                    dsCommand.SelectCommand = New FbCommand("SELECT * FROM " & Chr(34) & "Address" & Chr(34) & " order by " & Chr(34) & "COMPANY" & Chr(34) & "," & Chr(34) & "SURNAME" & Chr(34) & "", oFbConnection)

            End Select
            ' The name passed to Fill matches the table added above, so the rows land in that
            ' table rather than in a new one.
            dsCommand.Fill(oDataSet, "Address")
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If dsCommand.SelectCommand IsNot Nothing Then dsCommand.SelectCommand.Dispose()
            dsCommand.Dispose()
        End Try
        Return oDataSet
    End Function

    ''' <summary>
    ''' Turns a Font into a Base64 string of its BinaryFormatter bytes so it can be kept as text.
    ''' Any serialization error returns String.Empty instead of throwing, and the stream is closed
    ''' either way.
    ''' </summary>
    Private Function SerializeFontObject(ByVal fnt As Font) As String
        Dim formatter As New BinaryFormatter
        Dim strm As New MemoryStream
        Try
            formatter.Serialize(strm, fnt)
            Return Convert.ToBase64String(strm.ToArray)
        Catch ex As Exception
            Return String.Empty
        Finally
            strm.Close()
        End Try
    End Function


End Class
