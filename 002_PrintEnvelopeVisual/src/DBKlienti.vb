' Keeps label-sheet layouts in an XML file beside the executable and reads and writes
' address-format rows of a Firebird STATES table. DBPagesLabel shares one DataSet: each public
' call clears it, reloads the file, edits it and writes it back, so between calls the file holds
' the state. Its constructor must run first, because it creates the file with two default sheets
' or converts the older millimetre file. DBStates runs parameterized commands over the shared
' connection oFbConnection and returns freshly filled DataSets for queries.
Imports System.Data
Imports System.Data.OleDb
Imports FirebirdSql.Data.FirebirdClient
Imports System.IO
Imports System
Imports System.Runtime.Serialization.Formatters.Binary

Public Class DBPagesLabel
    Dim dsCommand As System.Data.OleDb.OleDbDataAdapter
    ''' <summary>
    ''' Current layout file; its length columns hold hundredths of an inch, matching the defaults
    ''' written by CreateTable.
    ''' </summary>
    Dim DBListPagesLabels_filename As String = System.Windows.Forms.Application.StartupPath() + "/PagesLabelsInch.xml"
    ''' <summary>
    ''' Older layout file in millimetres; it is only read, as the source for conversion when the
    ''' current file is absent.
    ''' </summary>
    Dim DBListPagesLabels_filename_old_mm As String = System.Windows.Forms.Application.StartupPath() + "/PagesLabels.xml"
    ''' <summary>
    ''' Working copy reused by every method; its contents are discarded at the start of each call.
    ''' </summary>
    Dim oDataSet As DataSet = New DataSet

    Sub New()

        'if file is exist and is ok and version at least 4.0.0.0
        'else check file for old version and convert do new version and save new version
        'else create file for new version

        Dim fi As FileInfo = New FileInfo(DBListPagesLabels_filename)

        ' If the current file exists it is kept, otherwise the old millimetre file is converted,
        ' and only when neither exists are defaults created.
        If (fi.Exists = False) Then

            Dim fiOld As FileInfo = New FileInfo(DBListPagesLabels_filename_old_mm)
            If (fiOld.Exists = True) Then

                'is old version create new
                PrevodTabulkyZ_MM_na_100Inch()
            Else
                ' file not exist create new 
                CreateTable()
            End If

        Else
            'exist and compare if is ok
            CheckAndRepairTable()

        End If
    End Sub


    ''' <summary>
    ''' Replaces every field of the first row whose Page_ID text equals Page_ID; unmatched IDs
    ''' change nothing but still rewrite the file, and the result is True in both cases.
    ''' </summary>
    Function UpdatePage(ByVal Page_ID As String, ByVal Address As String, ByVal PageSizeWidth As Integer, ByVal PageSizeHeight As Integer, ByVal LeftCornerDistanc As Integer, _
                        ByVal UpCornerDistanc As Integer, ByVal ColumnsDistanc As Integer, ByVal RowsDistanc As Integer, ByVal ColumnsCount As Integer, _
                        ByVal RowsCount As Integer, ByVal PageLabelsFont As Font) As Boolean

        Dim thisRow As DataRow
        oDataSet.Clear()
        ' Reloading first means any edits left in memory from other calls are dropped and the file
        ' is the only source.
        oDataSet.ReadXml(DBListPagesLabels_filename)

        Dim Table As DataTable = oDataSet.Tables("PagesLabels")
        For Each thisRow In Table.Rows
            ' Comparison is an exact, case-sensitive string match, so with duplicate IDs only the
            ' earliest row is updated.
            If Page_ID = thisRow("Page_ID").ToString() Then
                thisRow("Page_ID") = Page_ID
                thisRow("Address") = Address
                thisRow("PageSizeWidth") = PageSizeWidth
                thisRow("PageSizeHeight") = PageSizeHeight
                thisRow("LeftCornerDistanc") = LeftCornerDistanc
                thisRow("UpCornerDistanc") = UpCornerDistanc
                thisRow("ColumnsDistanc") = ColumnsDistanc
                thisRow("RowsDistanc") = RowsDistanc

                thisRow("ColumnsCount") = ColumnsCount
                thisRow("RowsCount") = RowsCount

                ' The font is saved as Base64 text so it fits in an XML cell; a font that fails to
                ' serialize is stored as an empty string.
                thisRow("PageLabelsFont") = SerializeFontObject(PageLabelsFont)

                Exit For
            End If
        Next

        oDataSet.WriteXml(DBListPagesLabels_filename)
        Return True
    End Function

    ''' <summary>
    ''' Appends a new row without checking whether Page_ID already exists, so duplicates are
    ''' possible and later updates or deletes reach only the first of them.
    ''' </summary>
    Function InsertPage(ByVal Page_ID As String, ByVal Address As String, ByVal PageSizeWidth As Integer, ByVal PageSizeHeight As Integer, ByVal LeftCornerDistanc As Integer, _
                        ByVal UpCornerDistanc As Integer, ByVal ColumnsDistanc As Integer, ByVal RowsDistanc As Integer, ByVal ColumnsCount As Integer, _
                        ByVal RowsCount As Integer, ByVal PageLabelsFont As Font) As Boolean

        Dim thisRow As DataRow
        oDataSet.Clear()
        oDataSet.ReadXml(DBListPagesLabels_filename)
        Dim Table As DataTable = oDataSet.Tables("PagesLabels")
        thisRow = Table.NewRow()
        ' The row is attached to the table before its fields are set, so the values are written
        ' straight into the table that WriteXml saves.
        Table.Rows.Add(thisRow)

        thisRow("Page_ID") = Page_ID
        thisRow("Address") = Address
        thisRow("PageSizeWidth") = PageSizeWidth
        thisRow("PageSizeHeight") = PageSizeHeight
        thisRow("LeftCornerDistanc") = LeftCornerDistanc
        thisRow("UpCornerDistanc") = UpCornerDistanc
        thisRow("ColumnsDistanc") = ColumnsDistanc
        thisRow("RowsDistanc") = RowsDistanc


        thisRow("ColumnsCount") = ColumnsCount
        thisRow("RowsCount") = RowsCount
        thisRow("PageLabelsFont") = SerializeFontObject(PageLabelsFont)


        oDataSet.WriteXml(DBListPagesLabels_filename)

        Return True
    End Function

    ''' <summary>
    ''' Removes the first row whose Page_ID matches and rewrites the file; an unknown ID leaves the
    ''' contents unchanged and still returns True.
    ''' </summary>
    Function DeletePage(ByVal Page_ID As String) As Boolean
        Dim thisRow As DataRow
        oDataSet.Clear()
        oDataSet.ReadXml(DBListPagesLabels_filename)

        Dim Table As DataTable = oDataSet.Tables("PagesLabels")
        For Each thisRow In Table.Rows
            If Page_ID = thisRow("Page_ID").ToString() Then
                Table.Rows.Remove(thisRow)
                ' Leaving the loop right after Remove is required, because continuing a For Each
                ' over Rows after the collection has changed raises an exception.
                Exit For
            End If

        Next
        oDataSet.WriteXml(DBListPagesLabels_filename)
        Return True
    End Function


    ''' <summary>
    ''' Returns the shared DataSet itself, so any later call on this instance clears and reloads the
    ''' object the caller is holding.
    ''' </summary>
    Function GetAllRecords() As DataSet
        oDataSet.Clear()
        oDataSet.ReadXml(DBListPagesLabels_filename)
        Return oDataSet
    End Function

    ''' <summary>
    ''' Builds the PagesLabels table with untyped columns, adds A4 and A5 defaults and saves them as
    ''' the current file.
    ''' </summary>
    Private Sub CreateTable()
        oDataSet.Tables.Add("PagesLabels")


        Dim thisRow As DataRow
        Dim Table As DataTable = oDataSet.Tables("PagesLabels")
        Table.Columns.Add("Page_ID")
        Table.Columns.Add("Address")
        Table.Columns.Add("PageSizeWidth")
        Table.Columns.Add("PageSizeHeight")
        Table.Columns.Add("LeftCornerDistanc")
        Table.Columns.Add("UpCornerDistanc")
        Table.Columns.Add("ColumnsDistanc")
        Table.Columns.Add("RowsDistanc")
        Table.Columns.Add("ColumnsCount")
        Table.Columns.Add("RowsCount")
        Table.Columns.Add("PageLabelsFont")

        thisRow = Table.NewRow()
        Table.Rows.Add(thisRow)

        ' Sizes are in hundredths of an inch: 210 mm / 25.4 * 100 ≈ 827 and 297 mm gives ≈ 1169,
        ' rounded here to 830 by 1170.
        thisRow("Page_ID") = "A4"
        thisRow("Address") = "Testing address"
        thisRow("PageSizeWidth") = 830
        thisRow("PageSizeHeight") = 1170
        thisRow("LeftCornerDistanc") = 20
        thisRow("UpCornerDistanc") = 20
        thisRow("ColumnsDistanc") = 400
        thisRow("RowsDistanc") = 100
        thisRow("ColumnsCount") = 2
        thisRow("RowsCount") = 10
        thisRow("PageLabelsFont") = SerializeFontObject(New Font("Arial", 12, FontStyle.Bold))

        thisRow = Table.NewRow()
        Table.Rows.Add(thisRow)

        ' A5 is 148 by 210 mm, which gives about 583 by 827 hundredths of an inch.
        thisRow("Page_ID") = "A5"
        thisRow("Address") = "Testing address"
        thisRow("PageSizeWidth") = 583
        thisRow("PageSizeHeight") = 827
        thisRow("LeftCornerDistanc") = 20
        thisRow("UpCornerDistanc") = 20
        thisRow("ColumnsDistanc") = 220
        thisRow("RowsDistanc") = 100
        thisRow("ColumnsCount") = 2
        thisRow("RowsCount") = 8
        thisRow("PageLabelsFont") = SerializeFontObject(New Font("Arial", 12, FontStyle.Bold))


        oDataSet.WriteXml(DBListPagesLabels_filename)
        ' Clearing after the save leaves memory empty, so the other methods always start from the
        ' file.
        oDataSet.Clear()
    End Sub



    Private Function CheckAndRepairTable() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Converts each length in the millimetre file to hundredths of an inch and saves the result
    ''' under the new file name; the counts and the font are copied unchanged.
    ''' </summary>
    Private Function PrevodTabulkyZ_MM_na_100Inch() As Boolean


        Dim oDataSetMM As DataSet = New DataSet
        Dim thisRow As DataRow

        Dim mytablePagesLabels As DataTable


        oDataSetMM.ReadXml(DBListPagesLabels_filename_old_mm)

        mytablePagesLabels = oDataSetMM.Tables("PagesLabels")

        For Each thisRow In mytablePagesLabels.Rows

            ' Example: a width of 210 becomes 210 / 25.4 * 100 ≈ 826.77; the value is not rounded
            ' before it is stored.
            thisRow("PageSizeWidth") = CType(thisRow("PageSizeWidth"), Double) / 25.4 * 100
            thisRow("PageSizeHeight") = CType(thisRow("PageSizeHeight"), Double) / 25.4 * 100
            thisRow("LeftCornerDistanc") = CType(thisRow("LeftCornerDistanc"), Double) / 25.4 * 100
            thisRow("UpCornerDistanc") = CType(thisRow("UpCornerDistanc"), Double) / 25.4 * 100

            thisRow("ColumnsDistanc") = CType(thisRow("ColumnsDistanc"), Double) / 25.4 * 100
            thisRow("RowsDistanc") = CType(thisRow("RowsDistanc"), Double) / 25.4 * 100

        Next

        ' Only the new file is written; the shared DataSet stays empty until a public method reads
        ' the file.
        oDataSetMM.WriteXml(DBListPagesLabels_filename)
        Return True
    End Function

    ''' <summary>
    ''' Serializes the font with BinaryFormatter into memory and returns the bytes as Base64; on any
    ''' error it returns an empty string instead of throwing.
    ''' </summary>
    Friend Shared Function SerializeFontObject(ByVal fnt As Font) As String
        Dim strSerializedFont As String
        Dim binSerializer As New BinaryFormatter()
        Dim mStream As New MemoryStream()

        Try
            binSerializer.Serialize(mStream, fnt)
            strSerializedFont = Convert.ToBase64String(mStream.ToArray())
        Catch
            strSerializedFont = String.Empty
        Finally
            mStream.Close()
        End Try

        Return strSerializedFont
    End Function

End Class

''' <summary>
''' Each method builds its own command on oFbConnection, which must already be open when these
''' methods run.
''' </summary>
Public Class DBStates
    Dim dsCommand As FirebirdSql.Data.FirebirdClient.FbDataAdapter
    Dim oDataSet As DataSet

    Sub New()
        dsCommand = New FirebirdSql.Data.FirebirdClient.FbDataAdapter
        oDataSet = New DataSet
    End Sub


    Function Update(ByVal ID_STATE As String, ByVal CODE As String, ByVal COUNTRY_NAME As String, ByVal STATE_NAME As String, ByVal FORMAT As String,
                    ByVal OPTION_SALUTATION As String, ByVal OPTION_STREET_TYPE As String, ByVal OPTION_PROVINCE_ABBREVIATION As String, ByVal OPTION_PROVINCE As String) As Boolean
        ' Quoted identifiers keep the upper-case Firebird names exact; every value, including the
        ' key in the WHERE clause, is passed as a parameter.
        dsCommand.UpdateCommand = New FbCommand("Update ""STATES"" SET ""CODE""=@CODE,""COUNTRY_NAME""=@COUNTRY_NAME,""STATE_NAME""=@STATE_NAME" &
                                                ",""FORMAT""=@FORMAT,""OPTION_SALUTATION""=@OPTION_SALUTATION,""OPTION_STREET_TYPE""=@OPTION_STREET_TYPE" &
                                                ",""OPTION_PROVINCE_ABBREVIATION""=@OPTION_PROVINCE_ABBREVIATION,""OPTION_PROVINCE""=@OPTION_PROVINCE WHERE ""ID_STATE""=@ID_STATE", oFbConnection)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@CODE", CODE)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@COUNTRY_NAME", COUNTRY_NAME)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@STATE_NAME", STATE_NAME)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@FORMAT", FORMAT)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@OPTION_SALUTATION", OPTION_SALUTATION)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@OPTION_STREET_TYPE", OPTION_STREET_TYPE)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@OPTION_PROVINCE_ABBREVIATION", OPTION_PROVINCE_ABBREVIATION)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@OPTION_PROVINCE", OPTION_PROVINCE)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@ID_STATE", ID_STATE)

        ' The number of affected rows is not checked, so an unknown ID_STATE still returns True.
        dsCommand.UpdateCommand.ExecuteNonQuery()
        Return True
    End Function
    Function Insert(ByVal ID_STATE As String, ByVal CODE As String, ByVal COUNTRY_NAME As String, ByVal STATE_NAME As String, ByVal FORMAT As String,
                    ByVal OPTION_SALUTATION As String, ByVal OPTION_STREET_TYPE As String, ByVal OPTION_PROVINCE_ABBREVIATION As String, ByVal OPTION_PROVINCE As String) As Boolean

        ' Inserts one row with all nine values as parameters; the command is disposed in Finally
        ' even when execution throws, and that exception still reaches the caller.
        Dim fcommand As FirebirdSql.Data.FirebirdClient.FbCommand = New FirebirdSql.Data.FirebirdClient.FbCommand()
        Try
            fcommand.Connection = oFbConnection
            ' create command
            fcommand.CommandText = "insert into ""STATES"" (""ID_STATE"",""CODE"",""COUNTRY_NAME"",""STATE_NAME"",""FORMAT"",""OPTION_SALUTATION"",""OPTION_STREET_TYPE"",""OPTION_PROVINCE_ABBREVIATION"",""OPTION_PROVINCE"" ) " &
                             "values (@ID_STATE,@CODE,@COUNTRY_NAME,@STATE_NAME,@FORMAT,@OPTION_SALUTATION,@OPTION_STREET_TYPE,@OPTION_PROVINCE_ABBREVIATION,@OPTION_PROVINCE)"
            fcommand.Parameters.AddWithValue("@ID_STATE", ID_STATE)
            fcommand.Parameters.AddWithValue("@CODE", CODE)
            fcommand.Parameters.AddWithValue("@COUNTRY_NAME", COUNTRY_NAME)
            fcommand.Parameters.AddWithValue("@STATE_NAME", STATE_NAME)
            fcommand.Parameters.AddWithValue("@FORMAT", FORMAT)
            fcommand.Parameters.AddWithValue("@OPTION_SALUTATION", OPTION_SALUTATION)
            fcommand.Parameters.AddWithValue("@OPTION_STREET_TYPE", OPTION_STREET_TYPE)
            fcommand.Parameters.AddWithValue("@OPTION_PROVINCE_ABBREVIATION", OPTION_PROVINCE_ABBREVIATION)
            fcommand.Parameters.AddWithValue("@OPTION_PROVINCE", OPTION_PROVINCE)

            fcommand.ExecuteNonQuery()
        Finally
            fcommand.Dispose()
        End Try

        Return True
    End Function

    Function Delete(ByVal STATES_ID As String) As Boolean
        ' Deletes by ID_STATE; the result is True even when no row matched.
        dsCommand.DeleteCommand = New FbCommand("Delete from ""STATES"" where ""ID_STATE""=@ID_STATE", oFbConnection)
        dsCommand.DeleteCommand.Parameters.AddWithValue("@ID_STATE", STATES_ID)
        dsCommand.DeleteCommand.ExecuteNonQuery()
        Return True
    End Function

    Function GetSTATESAll() As DataSet
        Return FillData("GetStatesAll")
    End Function

    Function GetSTATESBy_ID(ByVal ID As String) As DataSet
        ' The column name ID_STATE goes into the SQL text and the ID is bound as @paramValue.
        Return FillData("GetStatesBy_ID", "ID_STATE", ID)
    End Function

    Public Function UpdateStateFormat(ByVal ID_STATE As String, ByVal FORMAT As String) As Boolean
        ' Unquoted names are folded to upper case by Firebird, so they resolve to the same STATES
        ' and column names used elsewhere.
        Dim strSQL As String = "UPDATE STATES SET FORMAT = @FORMAT WHERE ID_STATE = @ID_STATE"
        dsCommand.UpdateCommand = New FirebirdSql.Data.FirebirdClient.FbCommand(strSQL, oFbConnection)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@FORMAT", FORMAT)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@ID_STATE", ID_STATE)
        dsCommand.UpdateCommand.ExecuteNonQuery()
        Return True
    End Function


    ''' <summary>
    ''' Selects the query by cmdText, adds an empty STATES table and lets the adapter fill it;
    ''' paramName becomes part of the SQL text while paramValue is bound.
    ''' </summary>
    Private Function FillData(ByVal cmdText As String, Optional paramName As String = "", Optional paramValue As String = "") As DataSet

        Dim oDataSet As DataSet = New DataSet
        Try
            Select Case cmdText
                Case "GetStatesBy_ID"
                    oDataSet.Tables.Add("STATES")
                    dsCommand.SelectCommand = New FirebirdSql.Data.FirebirdClient.FbCommand("SELECT * FROM STATES Where " + paramName + " = @paramValue order by ""COUNTRY_NAME""", oFbConnection)
                    dsCommand.SelectCommand.Parameters.AddWithValue("@paramValue", paramValue)
                Case "GetStatesAll"
                    oDataSet.Tables.Add("STATES")
                    dsCommand.SelectCommand = New FirebirdSql.Data.FirebirdClient.FbCommand("SELECT * FROM ""STATES"" order by ""COUNTRY_NAME""", oFbConnection)
            End Select

            ' Fill dataset
            dsCommand.Fill(oDataSet, "STATES")

        Catch ex As Exception

            ' Errors are shown in a message box rather than thrown, so the caller gets whatever
            ' was filled before the failure, possibly an empty table.
            MsgBox(ex.Message)
        Finally
            ' Clean 
            If dsCommand.SelectCommand IsNot Nothing Then
                dsCommand.SelectCommand.Dispose()
            End If
            dsCommand.Dispose()
        End Try
        ' A new DataSet is returned on each call, unlike the shared one in DBPagesLabel.
        Return oDataSet
    End Function


End Class
