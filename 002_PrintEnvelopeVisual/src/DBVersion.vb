' Brings the Firebird database reached through the shared connection oFbConnection up to the
' current schema whenever a DBVersion is constructed. The constructor runs Check, which reads
' APPVERSION from the VERSION table, creating that table when it is absent. Check then walks a
' chain of If blocks in source order; each block matches one version string, applies its
' statements and writes the next version, so a database at any version the chain knows passes
' through every later block in a single run. One block rebuilds the five application tables under
' UTF8, guarded by a file copy that is put back if the block fails. Afterwards, a STATUS of init
' seeds sample groups, addresses and settings, with UserUnitDefault and ParsedScript helping the
' steps that need them.
Imports PrintEnvelopeVisual.mdlGlobal
Imports System.IO
Imports System.Drawing
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Windows.Forms
Public Class DBVersion

    ''' <summary>
    ''' Single adapter shared by every step: its SelectCommand, UpdateCommand and InsertCommand are
    ''' replaced as each statement is prepared. Check disposes it in its Finally block, so one
    ''' instance performs one upgrade pass only.
    ''' </summary>
    Private dsCommand As New FirebirdSql.Data.FirebirdClient.FbDataAdapter
    Private oDataSet As New DataSet
    ''' <summary>
    ''' Constructing the object runs the whole upgrade at once. The connection should already be
    ''' open, because the statements Check executes directly do not open it themselves.
    ''' </summary>
    Public Sub New()
        Call Check()
    End Sub

    ''' <summary>
    ''' Always returns True, even when a step fails. Errors only surface as message boxes, so
    ''' callers cannot tell from the result whether the upgrade completed.
    ''' </summary>
    Private Function Check() As Boolean
        Dim dsTest As New DataSet
        ' Holds the version reached so far. Every block below compares against the value the
        ' previous block left here, so the blocks must stay in ascending version order; a block
        ' placed before its predecessor would never match.
        Dim CisloVerze As String = ""
        ' Path of the backup copy. It is non-empty only while the UTF8 rebuild is in progress, and
        ' that is the only case in which the Catch block restores the database file.
        Dim sZaloha As String = ""
        Dim drFiles() As DataRow
        ' Built up front on the shared connection object, but used only for the seeding at the
        ' end. The later Close/Open calls reuse the same object, so this reference stays valid.
        Dim oBatchExecution As New FirebirdSql.Data.Isql.FbBatchExecution(oFbConnection)
        Try
            Dim dr As System.Data.DataRow
            Dim sStatus As String
            Dim rowFound As Boolean
            dsTest.Tables.Add("Tabulky")
            ' Lists the user tables only, leaving out the system relations prefixed RDB$ and IBE$.
            dsCommand.SelectCommand = New FirebirdSql.Data.FirebirdClient.FbCommand("select * from rdb$relations WHERE RDB$RELATION_NAME NOT LIKE 'RDB$%' and RDB$RELATION_NAME NOT LIKE 'IBE$%'", oFbConnection)
            dsCommand.Fill(dsTest, "Tabulky")
            drFiles = dsTest.Tables(0).Select(Nothing, Nothing, DataViewRowState.CurrentRows)
            Dim TableName As String
            rowFound = False
            For Each dr In drFiles
                ' RDB$RELATION_NAME is a fixed-length padded field, so without Trim the comparison
                ' with "VERSION" would never match.
                TableName = Trim(dr("RDB$RELATION_NAME"))
                Select Case TableName
                    Case "VERSION"
                        rowFound = True
                        dsTest.Tables.Add("Version")
                        dsCommand.SelectCommand = New FirebirdSql.Data.FirebirdClient.FbCommand("select * from VERSION", oFbConnection)
                        dsCommand.Fill(dsTest, "Version")
                        ' Only the first row is read. An empty VERSION table makes Rows(0) throw;
                        ' the outer Catch then reports it and no upgrade step runs.
                        CisloVerze = Trim(dsTest.Tables("Version").Rows(0).Item("APPVERSION"))
                        dsCommand.SelectCommand.Dispose()
                        Exit For
                End Select
            Next
            If Not rowFound Then
                ' The unquoted name Version is stored as VERSION in upper case, which is what the
                ' table scan above and the quoted "VERSION" in later statements both match.
                dsCommand.UpdateCommand = New FirebirdSql.Data.FirebirdClient.FbCommand("Create table Version (APPVERSION CHAR(20))", oFbConnection)
                dsCommand.UpdateCommand.ExecuteNonQuery()
                dsCommand.UpdateCommand = New FirebirdSql.Data.FirebirdClient.FbCommand("insert into ""VERSION"" (""APPVERSION"") values ('3.1.0.3')", oFbConnection)
                dsCommand.UpdateCommand.ExecuteNonQuery()
                dsCommand.UpdateCommand.Dispose()
                dsTest.Tables.Add("Polozky")
                ' Reads the column list of the quoted, mixed-case table "Address" from the system
                ' tables, so the relation name must match case exactly. Only field_name is used
                ' below; the other selected columns are fetched but not inspected.
                dsCommand.SelectCommand = New FirebirdSql.Data.FirebirdClient.FbCommand("SELECT r.RDB$FIELD_NAME AS field_name, r.RDB$DESCRIPTION AS field_description, r.RDB$DEFAULT_VALUE AS field_default_value, r.RDB$NULL_FLAG AS field_not_null_constraint, " & _
                                                                                   " f.RDB$FIELD_LENGTH AS field_length, f.RDB$FIELD_PRECISION AS field_precision, f.RDB$FIELD_SCALE AS field_scale, CASE f.RDB$FIELD_TYPE " & _
                                                                                   "  WHEN 261 THEN 'BLOB' " & _
                                                                                   "  WHEN 14 THEN 'CHAR' " & _
                                                                                   "  WHEN 40 THEN 'CSTRING' " & _
                                                                                   "  WHEN 11 THEN 'D_FLOAT' " & _
                                                                                   "  WHEN 27 THEN 'DOUBLE' " & _
                                                                                   "  WHEN 10 THEN 'FLOAT' " & _
                                                                                   "  WHEN 16 THEN 'INT64' " & _
                                                                                   "  WHEN 8 THEN 'INTEGER' " & _
                                                                                   "  WHEN 9 THEN 'QUAD' " & _
                                                                                   "  WHEN 7 THEN 'SMALLINT' " & _
                                                                                   "  WHEN 12 THEN 'DATE' " & _
                                                                                   "  WHEN 13 THEN 'TIME' " & _
                                                                                   "  WHEN 35 THEN 'TIMESTAMP' " & _
                                                                                   "  WHEN 37 THEN 'VARCHAR' Else 'UNKNOWN' " & _
                                                                                   " END AS field_type, " & _
                                                                                   " f.RDB$FIELD_SUB_TYPE AS field_subtype, " & _
                                                                                   " coll.RDB$COLLATION_NAME AS field_collation, " & _
                                                                                   " cset.RDB$CHARACTER_SET_NAME AS field_charset " & _
                                                                                   " FROM RDB$RELATION_FIELDS r " & _
                                                                                   " LEFT JOIN RDB$FIELDS f ON r.RDB$FIELD_SOURCE = f.RDB$FIELD_NAME " & _
                                                                                   " LEFT JOIN RDB$COLLATIONS coll ON f.RDB$COLLATION_ID = coll.RDB$COLLATION_ID " & _
                                                                                   " LEFT JOIN RDB$CHARACTER_SETS cset ON f.RDB$CHARACTER_SET_ID = cset.RDB$CHARACTER_SET_ID " & _
                                                                                   " WHERE r.RDB$RELATION_NAME='Address' " & _
                                                                                   " ORDER BY r.RDB$FIELD_POSITION;", oFbConnection)
                dsCommand.Fill(dsTest, "Polozky")
                drFiles = dsTest.Tables("Polozky").Select(Nothing, Nothing, DataViewRowState.CurrentRows)
                dsCommand.SelectCommand.Dispose()

                Dim columnFound As Boolean = False
                For Each dr In drFiles
                    ' Field names are padded like relation names; TableName is reused here to hold
                    ' a column name.
                    TableName = Trim(dr("field_name"))
                    Select Case TableName
                        Case "COUNTRY"
                            columnFound = True
                            Exit For
                    End Select
                Next
                If Not columnFound Then
                    ' COUNTRY is added only when it is missing, so a database that already has the
                    ' column does not fail on a duplicate ALTER.
                    dsCommand.UpdateCommand = New FirebirdSql.Data.FirebirdClient.FbCommand("Alter table ""Address"" Add ""COUNTRY"" CHAR(60)", oFbConnection)
                    dsCommand.UpdateCommand.ExecuteNonQuery()
                End If
                CisloVerze = "3.1.0.3"
            End If
            ' Changes the PSC column to CHAR(10) before recording 3.1.0.4. If the ALTER throws,
            ' the version write is never reached, so the next start retries this block.
            If CisloVerze = "3.1.0.3" Then
                dsCommand.UpdateCommand = New FirebirdSql.Data.FirebirdClient.FbCommand("Alter table ""Address"" alter ""PSC"" TYPE CHAR(10)", oFbConnection)
                dsCommand.UpdateCommand.ExecuteNonQuery()
                dsCommand.UpdateCommand = New FirebirdSql.Data.FirebirdClient.FbCommand("Update ""VERSION"" SET ""APPVERSION""='3.1.0.4'", oFbConnection)
                dsCommand.UpdateCommand.ExecuteNonQuery()
                CisloVerze = "3.1.0.4"
            End If
            If CisloVerze = "3.1.0.4" Or CisloVerze = "3.1.0.5" Then
                Dim sql = My.Resources.SQLToVersion_3200
                Dim sqlLines As String()
                ' Splitting on CR alone leaves the LF of each CrLf at the start of the next piece.
                ' Trim is applied only in the length test, so the command text keeps that leading
                ' whitespace.
                sqlLines = sql.Split(ControlChars.Cr)

                For Each line In sqlLines
                    ' Pieces of 10 or fewer characters after trimming are skipped, for example
                    ' blank lines or "COMMIT;" (7 characters). A failing statement is shown and
                    ' the loop continues, so it neither stops the upgrade nor reaches the outer
                    ' Catch.
                    If line.Trim.Length > 10 Then
                        Try
                            dsCommand.UpdateCommand = New FirebirdSql.Data.FirebirdClient.FbCommand(line, oFbConnection)
                            dsCommand.UpdateCommand.ExecuteNonQuery()
                        Catch ex As Exception
                            MsgBox(line, MsgBoxStyle.Exclamation, ex.Message)
                        End Try
                    End If
                Next

                ' The second resource script is run with the same CR split, length filter and
                ' per-statement error handling.
                sql = My.Resources.Update_CISELNIKY
                sqlLines = sql.Split(ControlChars.Cr)

                For Each line In sqlLines
                    If line.Trim.Length > 10 Then
                        Try
                            dsCommand.UpdateCommand = New FirebirdSql.Data.FirebirdClient.FbCommand(line, oFbConnection)
                            dsCommand.UpdateCommand.ExecuteNonQuery()
                        Catch ex As Exception
                            MsgBox(line, MsgBoxStyle.Exclamation, ex.Message)
                        End Try
                    End If
                Next
                ' SQLToVersion_3200 ends by setting VERSION to 3.2.0.0.
                CisloVerze = "3.2.0.0"
            End If
            If CisloVerze = "3.2.0.0" Then
                dsCommand.UpdateCommand = New FirebirdSql.Data.FirebirdClient.FbCommand("UPDATE STATES SET FORMAT = '[<SALUTATION>]<BR>[<NAME>]<SPACE>[<SURNAME>][<BR><COMPANY>]<BR><STREET_NAME><SPACE><HOUSE_NUMBER><BR><POSTAL_CODE><SPACE><LOCALITY><BR><COUNTRY_NAME>' WHERE ID_STATE = 'SVK'", oFbConnection)
                dsCommand.UpdateCommand.ExecuteNonQuery()
                dsCommand.UpdateCommand = New FirebirdSql.Data.FirebirdClient.FbCommand("Update ""VERSION"" SET ""APPVERSION""='3.2.0.1'", oFbConnection)
                dsCommand.UpdateCommand.ExecuteNonQuery()
                dsCommand.UpdateCommand.Dispose()
                CisloVerze = "3.2.0.1"
            End If
            If CisloVerze = "3.2.0.1" Then
                ' Same pattern as the block above, this time for the GBR row's layout template.
                dsCommand.UpdateCommand = New FirebirdSql.Data.FirebirdClient.FbCommand("UPDATE STATES SET FORMAT = '[<SALUTATION><BR>][<NAME><SPACE><SURNAME><BR>][<COMPANY><BR>][<FLOOR><SPACE><APARTMENT><BR>][<BUILDING><BR>][<HOUSE_NUMBER><SPACE>]<STREET_NAME><BR><LOCALITY><BR>[<DEPENDENT_LOCALITY><BR>]<POSTAL_CODE><BR><COUNTRY_NAME>' WHERE ID_STATE = 'GBR'", oFbConnection)
                dsCommand.UpdateCommand.ExecuteNonQuery()
                dsCommand.UpdateCommand = New FirebirdSql.Data.FirebirdClient.FbCommand("Update ""VERSION"" SET ""APPVERSION""='3.2.0.2'", oFbConnection)
                dsCommand.UpdateCommand.ExecuteNonQuery()
                dsCommand.UpdateCommand.Dispose()
                CisloVerze = "3.2.0.2"
            End If
            If CisloVerze = "3.2.0.2" Then
                Dim sql = My.Resources.Update_3214_to_3215
                ' Puts a ### marker before every UPDATE so the split yields one chunk per UPDATE
                ' statement, whatever the line breaks. Example: "UPDATE A;" CrLf "UPDATE B;"
                ' becomes "", "UPDATE A;" CrLf, "UPDATE B;", and the empty first chunk is dropped
                ' by the length test. Replace is case-sensitive, so a lowercase update does not
                ' start a new chunk.
                sql = sql.Replace("UPDATE", "###UPDATE")
                Dim sqlLines As String()
                sqlLines = sql.Split(New String() {"###"}, StringSplitOptions.None)

                For Each line In sqlLines
                    If line.Trim.Length > 10 Then
                        Try
                            dsCommand.UpdateCommand = New FirebirdSql.Data.FirebirdClient.FbCommand(line, oFbConnection)
                            dsCommand.UpdateCommand.ExecuteNonQuery()
                        Catch ex As Exception
                            MsgBox(line, MsgBoxStyle.Exclamation, ex.Message)
                        End Try
                    End If
                Next
                ' The version is written after the loop even if some chunks failed, because
                ' failures inside the loop are only reported.
                dsCommand.UpdateCommand = New FirebirdSql.Data.FirebirdClient.FbCommand("Update ""VERSION"" SET ""APPVERSION""='3.2.1.5'", oFbConnection)
                dsCommand.UpdateCommand.ExecuteNonQuery()
                dsCommand.UpdateCommand.Dispose()
                CisloVerze = "3.2.1.5"
            End If
            If CisloVerze = "4.0.0.0" Or CisloVerze = "3.2.1.5" Then
                ' CREATE TABLE throws if Setting already exists; the outer Catch then leaves the
                ' version at 3.2.1.5.
                dsCommand.UpdateCommand = New FirebirdSql.Data.FirebirdClient.FbCommand("Create table Setting (LANG CHAR(10), UNIT CHAR(4))", oFbConnection)
                dsCommand.UpdateCommand.ExecuteNonQuery()
                ' Called first so that UserUnit reflects the current culture before it is written
                ' into the inserted row.
                UserUnitDefault()
                ' For culture en-US the row becomes ('en-US','inch'); for cs-CZ it becomes
                ' ('cs-CZ','mm').
                dsCommand.UpdateCommand = New FirebirdSql.Data.FirebirdClient.FbCommand("insert into SETTING (LANG,UNIT) values ('" + Threading.Thread.CurrentThread.CurrentCulture.Name + "','" + IIf(UserUnit = SystemUnits.Inch, "inch", "mm") + "')", oFbConnection)
                dsCommand.UpdateCommand.ExecuteNonQuery()
                dsCommand.UpdateCommand = New FirebirdSql.Data.FirebirdClient.FbCommand("Update ""VERSION"" SET ""APPVERSION""='4.0.0.3'", oFbConnection)
                dsCommand.UpdateCommand.ExecuteNonQuery()
                dsCommand.UpdateCommand.Dispose()
                CisloVerze = "4.0.0.3"
            End If
            If CisloVerze = "4.0.0.3" Then
                ' Pads group ids to four characters with leading zeros, for example '12' becomes
                ' '0012'. Both AddressGroup and Address are padded the same way, so an address's
                ' GROUP_ID still equals its group's id.
                dsCommand.UpdateCommand = New FirebirdSql.Data.FirebirdClient.FbCommand("Update ""AddressGroup"" SET ""GROUP_ID""= LPAD(TRIM(""GROUP_ID""),4,'0')", oFbConnection)
                dsCommand.UpdateCommand.ExecuteNonQuery()
                dsCommand.UpdateCommand = New FirebirdSql.Data.FirebirdClient.FbCommand("Update ""Address"" SET ""GROUP_ID""= LPAD(TRIM(""GROUP_ID""),4,'0')", oFbConnection)
                dsCommand.UpdateCommand.ExecuteNonQuery()
                dsCommand.UpdateCommand = New FirebirdSql.Data.FirebirdClient.FbCommand("Update ""VERSION"" SET ""APPVERSION""='4.0.0.4'", oFbConnection)
                dsCommand.UpdateCommand.ExecuteNonQuery()
                dsCommand.UpdateCommand.Dispose()
                CisloVerze = "4.0.0.4"
            End If

            '4004 change to UTF8
            If CisloVerze = "4.0.0.4" Then
                ' The earlier steps' commands still hold their tables; a new attachment lets the
                ' script below drop them.
                oFbConnection.Close()
                ' Reopens the connection after closing it, so the statements below run on a fresh
                ' attachment.
                oFbConnection.Open()
                ' Copies the file before anything changes. The relative paths resolve against the
                ' current directory. Without the overwrite flag, File.Copy throws if
                ' ENVELOPE_4004.FDB already exists; that reaches the Catch while sZaloha is still
                ' empty, so nothing is restored and the version stays 4.0.0.4.
                File.Copy("ENVELOPE.FDB", "ENVELOPE_4004.FDB")
                ' From here on, any exception that reaches the outer Catch copies this backup back
                ' over ENVELOPE.FDB.
                sZaloha = "ENVELOPE_4004.FDB"
                ' Statements are separated by CrLf so the CR split below yields one statement per
                ' piece. The order is: switch the database character set, drop the five tables,
                ' then recreate them with the new definitions.
                Dim sql As String = "Update RDB$DATABASE set RDB$CHARACTER_SET_NAME = 'UTF8';" & ControlChars.CrLf & _
                                    "DROP TABLE ""Address"";" & ControlChars.CrLf & _
                                    "DROP TABLE ""AddressGroup"";" & ControlChars.CrLf & _
                                    "DROP TABLE ""SETTING"";" & ControlChars.CrLf & _
                                    "DROP TABLE ""STATES"";" & ControlChars.CrLf & _
                                    "DROP TABLE ""VERSION"";" & ControlChars.CrLf & _
                                    "CREATE TABLE ""Address"" ( ID Integer NOT NULL,GROUP_ID Char(20) NOT NULL," & _
                                        "TITUL_ZA Char(1),COMPANY Char(40),SALUTATION Char(20),NAME Char(20),SURNAME Char(20)," & _
                                        "HOUSE_NUMBER Char(15),STREET_NAME Char(50),LOCALITY Char(50),POSTAL_CODE Char(10)," & _
                                        "OFFICE_BOX_NUMBER Char(15),BUILDING Char(15),SUB_BUILDING Char(30)," & _
                                        "APARTMENT Char(15),FLOOR Char(15),STREET_TYPE Char(30),BUILDING_NUMBER Char(15)," & _
                                        "DEPENDENT_LOCALITY Char(30),DOUBLE_DEPENDENT_LOCALITY Char(30)," & _
                                        "PROVINCE_ABBREVIATION Char(10),PROVINCE Char(30),ID_STATE Char(30),URBANISATION Char(30)," & _
                                        "STREET_NUMBER Char(30),STREET_DIRECTION Char(30),CIVIC_NUMBER Char(30),UNIT_NUMBER Char(30)," & _
                                        "PRINT_COUNTRY Smallint,ADDRESSROW1 Char(150),ADDRESSROW2 Char(150),ADDRESSROW3 Char(150)," & _
                                        "ADDRESSROW4 Char(150),ADDRESSROW5 Char(150) );" & ControlChars.CrLf & _
                                    "CREATE TABLE ""AddressGroup"" ( GROUP_ID Char(20) NOT NULL, ""GroupName"" Char(20) NOT NULL, UNIQUE (GROUP_ID) );" & ControlChars.CrLf & _
                                    "CREATE TABLE ""SETTING"" ( LANG Char(10), UNIT Char(4));" & ControlChars.CrLf & _
                                    "CREATE TABLE ""STATES"" (ID_STATE Char(30) NOT NULL,CODE Char(5), COUNTRY_NAME Char(60), STATE_NAME Char(60)," & _
                                        " FORMAT Char(400), OPTION_SALUTATION Char(100), OPTION_STREET_TYPE Char(300), OPTION_STREET_NAME Char(40)," & _
                                        " OPTION_PROVINCE_ABBREVIATION Char(1000), OPTION_PROVINCE Char(1000), PRIMARY KEY (ID_STATE));" & ControlChars.CrLf & _
                                    "CREATE TABLE ""VERSION"" ( APPVERSION Char(20), STATUS Char(10));" & ControlChars.CrLf

                ' All rows are read into memory before the drops run. During the rebuild, this
                ' DataSet and the backup file are the only copies of the data.
                Dim dsCopy As New DataSet
                dsCopy.Tables.Add("Address")
                dsCopy.Tables.Add("AddressGroup")
                dsCopy.Tables.Add("SETTING")
                dsCopy.Tables.Add("STATES")
                dsCopy.Tables.Add("VERSION")

                dsCommand.SelectCommand = New FirebirdSql.Data.FirebirdClient.FbCommand("SELECT * FROM ""Address""", oFbConnection)
                dsCommand.Fill(dsCopy, "Address")
                dsCommand.SelectCommand.Dispose()
                dsCommand.SelectCommand = New FirebirdSql.Data.FirebirdClient.FbCommand("SELECT * FROM ""AddressGroup""", oFbConnection)
                dsCommand.Fill(dsCopy, "AddressGroup")
                dsCommand.SelectCommand.Dispose()
                dsCommand.SelectCommand = New FirebirdSql.Data.FirebirdClient.FbCommand("SELECT * FROM ""SETTING""", oFbConnection)
                dsCommand.Fill(dsCopy, "SETTING")
                dsCommand.SelectCommand.Dispose()
                dsCommand.SelectCommand = New FirebirdSql.Data.FirebirdClient.FbCommand("SELECT * FROM ""STATES""", oFbConnection)
                dsCommand.Fill(dsCopy, "STATES")
                dsCommand.SelectCommand.Dispose()
                dsCommand.SelectCommand = New FirebirdSql.Data.FirebirdClient.FbCommand("SELECT * FROM ""VERSION""", oFbConnection)
                dsCommand.Fill(dsCopy, "VERSION")
                dsCommand.SelectCommand.Dispose()


                Dim sqlLines As String()
                ' Failures inside this loop are shown and skipped; they do not trigger a restore.
                ' Only exceptions outside the per-line Try, such as those from the copy-back
                ' inserts below, bring back the backup.
                sqlLines = sql.Split(ControlChars.Cr)

                For Each line In sqlLines
                    If line.Trim.Length > 10 Then
                        Try
                            dsCommand.UpdateCommand = New FirebirdSql.Data.FirebirdClient.FbCommand(line, oFbConnection)
                            dsCommand.UpdateCommand.ExecuteNonQuery()
                        Catch ex As Exception
                            MsgBox(line & ex.Message, MsgBoxStyle.Exclamation, ex.Message)
                        End Try
                    End If
                Next

                Dim addr As DataRow
                ' One parameterised command is reused for every row: parameters are added per row,
                ' executed, then cleared before the next row.
                dsCommand.InsertCommand = New FirebirdSql.Data.FirebirdClient.FbCommand("insert into ""Address"" (""ID"",""GROUP_ID"",""ID_STATE"",""TITUL_ZA"",""COMPANY"",""SALUTATION"",""NAME"",""SURNAME"",""HOUSE_NUMBER"",""OFFICE_BOX_NUMBER"",""BUILDING"",""SUB_BUILDING"",""APARTMENT"",""FLOOR"",""STREET_NAME"",""STREET_TYPE"",""BUILDING_NUMBER"",""POSTAL_CODE"",""DEPENDENT_LOCALITY"",""DOUBLE_DEPENDENT_LOCALITY"",""LOCALITY"",""URBANISATION"",""STREET_NUMBER"",""STREET_DIRECTION"",""CIVIC_NUMBER"",""UNIT_NUMBER"",""PROVINCE_ABBREVIATION"",""PROVINCE"",""PRINT_COUNTRY"",""ADDRESSROW1"",""ADDRESSROW2"",""ADDRESSROW3"",""ADDRESSROW4"",""ADDRESSROW5"") values (@ID,@Group_ID,@ID_STATE,@TITUL_ZA,@COMPANY,@SALUTATION,@NAME,@SURNAME,@HOUSE_NUMBER,@OFFICE_BOX_NUMBER,@BUILDING,@SUB_BUILDING,@APARTMENT,@FLOOR,@STREET_NAME,@STREET_TYPE,@BUILDING_NUMBER,@POSTAL_CODE,@DEPENDENT_LOCALITY,@DOUBLE_DEPENDENT_LOCALITY,@LOCALITY,@URBANISATION,@STREET_NUMBER,@STREET_DIRECTION,@CIVIC_NUMBER,@UNIT_NUMBER,@PROVINCE_ABBREVIATION,@PROVINCE,@PRINT_COUNTRY,@ADDRESSROW1,@ADDRESSROW2,@ADDRESSROW3,@ADDRESSROW4,@ADDRESSROW5)", oFbConnection)
                For Each addr In dsCopy.Tables("Address").Rows
                    ' addr("...") throws ArgumentException if the old Address table lacks any of
                    ' these columns. That exception goes to the Catch, which restores the backup.
                    dsCommand.InsertCommand.Parameters.AddWithValue("@ID", addr("ID"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@Group_ID", addr("Group_ID"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@ID_STATE", addr("ID_STATE"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@TITUL_ZA", addr("TITUL_ZA"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@COMPANY", addr("COMPANY"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@SALUTATION", addr("SALUTATION"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@NAME", addr("NAME"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@SURNAME", addr("SURNAME"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@HOUSE_NUMBER", addr("HOUSE_NUMBER"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@OFFICE_BOX_NUMBER", addr("OFFICE_BOX_NUMBER"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@BUILDING", addr("BUILDING"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@SUB_BUILDING", addr("SUB_BUILDING"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@APARTMENT", addr("APARTMENT"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@FLOOR", addr("FLOOR"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@STREET_NAME", addr("STREET_NAME"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@STREET_TYPE", addr("STREET_TYPE"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@BUILDING_NUMBER", addr("BUILDING_NUMBER"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@POSTAL_CODE", addr("POSTAL_CODE"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@DEPENDENT_LOCALITY", addr("DEPENDENT_LOCALITY"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@DOUBLE_DEPENDENT_LOCALITY", addr("DOUBLE_DEPENDENT_LOCALITY"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@LOCALITY", addr("LOCALITY"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@PROVINCE_ABBREVIATION", addr("PROVINCE_ABBREVIATION"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@PROVINCE", addr("PROVINCE"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@URBANISATION", addr("URBANISATION"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@STREET_NUMBER", addr("STREET_NUMBER"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@STREET_DIRECTION", addr("STREET_DIRECTION"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@CIVIC_NUMBER", addr("CIVIC_NUMBER"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@UNIT_NUMBER", addr("UNIT_NUMBER"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@PRINT_COUNTRY", addr("PRINT_COUNTRY"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@ADDRESSROW1", addr("ADDRESSROW1"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@ADDRESSROW2", addr("ADDRESSROW2"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@ADDRESSROW3", addr("ADDRESSROW3"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@ADDRESSROW4", addr("ADDRESSROW4"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@ADDRESSROW5", addr("ADDRESSROW5"))
                    dsCommand.InsertCommand.ExecuteNonQuery()
                    dsCommand.InsertCommand.Parameters.Clear()
                Next
                dsCommand.InsertCommand.Dispose()

                ' The recreated AddressGroup has a UNIQUE GROUP_ID, so duplicate ids in the old
                ' data throw here and cause a restore.
                dsCommand.InsertCommand = New FirebirdSql.Data.FirebirdClient.FbCommand("insert into ""AddressGroup"" (""GROUP_ID"",""GroupName"") values (@GROUP_ID,@GroupName)", oFbConnection)
                For Each addr In dsCopy.Tables("AddressGroup").Rows
                    dsCommand.InsertCommand.Parameters.AddWithValue("@GROUP_ID", addr("GROUP_ID"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@GroupName", addr("GroupName"))
                    dsCommand.InsertCommand.ExecuteNonQuery()
                    dsCommand.InsertCommand.Parameters.Clear()
                Next
                dsCommand.InsertCommand.Dispose()

                dsCommand.InsertCommand = New FirebirdSql.Data.FirebirdClient.FbCommand("insert into ""SETTING"" (""LANG"",""UNIT"") values (@LANG,@UNIT)", oFbConnection)
                For Each addr In dsCopy.Tables("SETTING").Rows
                    dsCommand.InsertCommand.Parameters.AddWithValue("@LANG", addr("LANG"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@UNIT", addr("UNIT"))
                    dsCommand.InsertCommand.ExecuteNonQuery()
                    dsCommand.InsertCommand.Parameters.Clear()
                Next
                dsCommand.InsertCommand.Dispose()

                ' ID_STATE is now the primary key of STATES, so duplicate state ids in the old
                ' rows throw and cause a restore.
                dsCommand.InsertCommand = New FirebirdSql.Data.FirebirdClient.FbCommand("insert into ""STATES"" (""ID_STATE"",""CODE"",""COUNTRY_NAME"",""STATE_NAME"",""FORMAT"",""OPTION_SALUTATION"",""OPTION_STREET_TYPE"",""OPTION_STREET_NAME"",""OPTION_PROVINCE_ABBREVIATION"",""OPTION_PROVINCE"") values (@ID_STATE,@CODE,@COUNTRY_NAME,@STATE_NAME,@FORMAT,@OPTION_SALUTATION,@OPTION_STREET_TYPE,@OPTION_STREET_NAME,@OPTION_PROVINCE_ABBREVIATION,@OPTION_PROVINCE)", oFbConnection)
                For Each addr In dsCopy.Tables("STATES").Rows
                    dsCommand.InsertCommand.Parameters.AddWithValue("@ID_STATE", addr("ID_STATE"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@CODE", addr("CODE"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@COUNTRY_NAME", addr("COUNTRY_NAME"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@STATE_NAME", addr("STATE_NAME"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@FORMAT", addr("FORMAT"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@OPTION_SALUTATION", addr("OPTION_SALUTATION"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@OPTION_STREET_TYPE", addr("OPTION_STREET_TYPE"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@OPTION_STREET_NAME", addr("OPTION_STREET_NAME"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@OPTION_PROVINCE_ABBREVIATION", addr("OPTION_PROVINCE_ABBREVIATION"))
                    dsCommand.InsertCommand.Parameters.AddWithValue("@OPTION_PROVINCE", addr("OPTION_PROVINCE"))
                    dsCommand.InsertCommand.ExecuteNonQuery()
                    dsCommand.InsertCommand.Parameters.Clear()
                Next
                dsCommand.InsertCommand.Dispose()

                dsCommand.InsertCommand = New FirebirdSql.Data.FirebirdClient.FbCommand("insert into ""VERSION"" (""APPVERSION"",""STATUS"") values (@APPVERSION,@STATUS)", oFbConnection)
                For Each addr In dsCopy.Tables("VERSION").Rows
                    dsCommand.InsertCommand.Parameters.AddWithValue("@APPVERSION", addr("APPVERSION"))
                    ' A VERSION table made by the 3.1.0.3 step above has no STATUS column.
                    dsCommand.InsertCommand.Parameters.AddWithValue("@STATUS", If(dsCopy.Tables("VERSION").Columns.Contains("STATUS"), addr("STATUS"), DBNull.Value))
                    dsCommand.InsertCommand.ExecuteNonQuery()
                    dsCommand.InsertCommand.Parameters.Clear()
                Next
                dsCommand.InsertCommand.Dispose()

                dsCommand.UpdateCommand = New FirebirdSql.Data.FirebirdClient.FbCommand("Update ""VERSION"" SET ""APPVERSION""='4.0.0.7'", oFbConnection)
                dsCommand.UpdateCommand.ExecuteNonQuery()
                dsCommand.UpdateCommand.Dispose()
                CisloVerze = "4.0.0.7"
                ' Clears the backup marker so later failures no longer restore. The backup file
                ' itself is left on disk.
                sZaloha = ""
            End If
            ' verze 4.0.0.7
            If CisloVerze = "4.0.0.7" Then
                ' Adds the column, then sets 0 in every existing row. The seeding below writes the
                ' value explicitly for its own row.
                dsCommand.UpdateCommand = New FirebirdSql.Data.FirebirdClient.FbCommand("Alter table ""SETTING"" Add ""DEFAULT_PRINT_COUNTRY"" Smallint", oFbConnection)
                dsCommand.UpdateCommand.ExecuteNonQuery()
                dsCommand.UpdateCommand = New FirebirdSql.Data.FirebirdClient.FbCommand("Update ""SETTING"" SET ""DEFAULT_PRINT_COUNTRY""=0", oFbConnection)
                dsCommand.UpdateCommand.ExecuteNonQuery()
                dsCommand.UpdateCommand = New FirebirdSql.Data.FirebirdClient.FbCommand("Update ""VERSION"" SET ""APPVERSION""='4.0.1.0'", oFbConnection)
                dsCommand.UpdateCommand.ExecuteNonQuery()
                dsCommand.UpdateCommand.Dispose()
                CisloVerze = "4.0.1.0"
            End If

            ' VERSION is re-read on every start, whether or not any upgrade block ran.
            dsTest.Tables.Clear()
            dsTest.Tables.Add("Version")
            dsCommand.SelectCommand = New FirebirdSql.Data.FirebirdClient.FbCommand("select * from VERSION", oFbConnection)
            dsCommand.Fill(dsTest, "Version")
            ' DBNull.ToString gives an empty string, so a NULL STATUS (as in rows copied from a
            ' VERSION without that column) skips seeding. Rows(0) again needs at least one row, or
            ' the Catch is reached.
            sStatus = Trim(dsTest.Tables("Version").Rows(0).Item("STATUS").ToString.Trim)
            ' Seeding runs only while STATUS is init. The batch ends by setting STATUS to 'ostra',
            ' so later starts skip it.
            If sStatus = "init" Then
                ' Only culture cs-CZ gets the Czech group names; every other culture gets the
                ' English ones, with the same ids 0001 to 0003.
                If System.Threading.Thread.CurrentThread.CurrentCulture.Name = "cs-CZ" Then
                    oBatchExecution.AppendSqlStatements(ParsedScript("INSERT INTO ""AddressGroup"" (GROUP_ID, ""GroupName"") VALUES ('0001', 'Úřady');"))
                    oBatchExecution.AppendSqlStatements(ParsedScript("INSERT INTO ""AddressGroup"" (GROUP_ID, ""GroupName"") VALUES ('0002', 'Přátelé');"))
                    oBatchExecution.AppendSqlStatements(ParsedScript("INSERT INTO ""AddressGroup"" (GROUP_ID, ""GroupName"") VALUES ('0003', 'Zákazníci');"))
                Else
                    oBatchExecution.AppendSqlStatements(ParsedScript("INSERT INTO ""AddressGroup"" (GROUP_ID, ""GroupName"") VALUES ('0001', 'Office');"))
                    oBatchExecution.AppendSqlStatements(ParsedScript("INSERT INTO ""AddressGroup"" (GROUP_ID, ""GroupName"") VALUES ('0002', 'Friends');"))
                    oBatchExecution.AppendSqlStatements(ParsedScript("INSERT INTO ""AddressGroup"" (GROUP_ID, ""GroupName"") VALUES ('0003', 'Customers');"))
                End If
                ' Both sample addresses go into group 0003. The ADDRESSROW columns are not listed,
                ' so they stay NULL.
                oBatchExecution.AppendSqlStatements(ParsedScript("INSERT INTO ""Address"" (PRINT_COUNTRY, ID, GROUP_ID, TITUL_ZA, COMPANY, SALUTATION, NAME, SURNAME, HOUSE_NUMBER, STREET_NAME, LOCALITY, POSTAL_CODE, OFFICE_BOX_NUMBER, BUILDING, SUB_BUILDING, APARTMENT, FLOOR, STREET_TYPE, BUILDING_NUMBER, DEPENDENT_LOCALITY, DOUBLE_DEPENDENT_LOCALITY, PROVINCE_ABBREVIATION, PROVINCE, ID_STATE, URBANISATION, STREET_NUMBER, STREET_DIRECTION, CIVIC_NUMBER, UNIT_NUMBER) VALUES ('1', '1', '0003                   ', NULL, 'Sample Company                          ', 'Dear Sir            ', 'John                ', 'Brown               ', '3264a', 'Elizabeth', 'Fresno', '93650', '', '', '', '', '', NULL, '', '', '', 'CA', '', 'USA', ' ', '', '', '', '');"))
                oBatchExecution.AppendSqlStatements(ParsedScript("INSERT INTO ""Address"" (PRINT_COUNTRY, ID, GROUP_ID, TITUL_ZA, COMPANY, SALUTATION, NAME, SURNAME, HOUSE_NUMBER, STREET_NAME, LOCALITY, POSTAL_CODE, OFFICE_BOX_NUMBER, BUILDING, SUB_BUILDING, APARTMENT, FLOOR, STREET_TYPE, BUILDING_NUMBER, DEPENDENT_LOCALITY, DOUBLE_DEPENDENT_LOCALITY, PROVINCE_ABBREVIATION, PROVINCE, ID_STATE, URBANISATION, STREET_NUMBER, STREET_DIRECTION, CIVIC_NUMBER, UNIT_NUMBER) VALUES ('1', '2', '0003', NULL, '', 'Pan.', 'Jan', 'Novák', '2', 'Lipová', 'Nové Město                                        ', '11000     ', '               ', '               ', '                              ', '               ', '               ', NULL, '               ', '                              ', '                              ', '          ', '                              ', 'CZE                           ', '                              ', '                              ', '                              ', '               ', '');"))
                Call UserUnitDefault()
                oBatchExecution.AppendSqlStatements(ParsedScript("insert into SETTING (LANG,UNIT,DEFAULT_PRINT_COUNTRY) values ('" + Threading.Thread.CurrentThread.CurrentCulture.Name + "','" + IIf(UserUnit = SystemUnits.Inch, "inch", "mm") + "','" + "0" + "');"))
                oBatchExecution.AppendSqlStatements(ParsedScript("Update ""VERSION"" SET STATUS='ostra';"))
                ' Runs the appended statements in the order they were added. A failure goes to the
                ' outer Catch with sZaloha empty, so no file is restored and STATUS stays init for
                ' the next start.
                oBatchExecution.Execute()
                ' The connection is closed and reopened after the batch, so it is left open once
                ' seeding finishes.
                oFbConnection.Close()
                oFbConnection.Open()
            End If

        Catch ex As Exception
            ' Each step writes its new version into VERSION only after its own statements have
            ' run. An exception here ends all remaining steps, and the next start resumes from the
            ' last version written. A failed UTF8 rebuild first puts back the copy taken before it.
            MsgBox(ex.Message)
            ' Only the UTF8 rebuild sets sZaloha, so only a failure during that block gets here
            ' with a file to put back.
            If sZaloha <> "" Then
                ' The connection is closed before its database file is overwritten.
                oFbConnection.Close()
                File.Copy(sZaloha, "ENVELOPE.FDB", True)
                File.Delete(sZaloha)
                oFbConnection.Open()
            End If
        Finally
            ' Runs on success and failure alike, after which this instance's adapter can no longer
            ' be used.
            If dsCommand.SelectCommand IsNot Nothing Then
                dsCommand.SelectCommand.Dispose()
            End If
            dsCommand.Dispose()
        End Try

        ' Reached on every path, including after a reported failure.
        Return True
    End Function

    ''' <summary>
    ''' Serialises a Font with BinaryFormatter into a memory stream and returns the bytes as Base64
    ''' text. Any serialisation error yields an empty string instead of an exception, and the stream
    ''' is closed either way.
    ''' </summary>
    Private Function SerializeFontObject(ByVal fnt As Font) As String

        Dim binFormat As New BinaryFormatter
        Dim memStream As New MemoryStream
        Dim sResult As String
        Try
            binFormat.Serialize(memStream, fnt)
            sResult = Convert.ToBase64String(memStream.ToArray())
            Return sResult
        Catch
            Return String.Empty
        Finally
            memStream.Close()
        End Try

    End Function

    ''' <summary>
    ''' Sets the shared UserUnit from the current culture name: en-US and zh-HK give Inch, every
    ''' other name gives MM. For example, en-GB yields MM. The match is exact, so a bare culture
    ''' name such as en also yields MM.
    ''' </summary>
    Private Sub UserUnitDefault()
        Dim LocaleUsingInchList As New List(Of String)
        LocaleUsingInchList.Add("en-US")
        LocaleUsingInchList.Add("zh-HK")

        If LocaleUsingInchList.Contains(System.Threading.Thread.CurrentThread.CurrentCulture.Name) Then
            UserUnit = SystemUnits.Inch
        Else
            UserUnit = SystemUnits.MM
        End If
    End Sub

    ''' <summary>
    ''' Wraps the text in an FbScript and parses it, so the batch can take its statements. Assigning
    ''' to the function name sets the return value. Each text passed in ends with a semicolon, which
    ''' the parser treats as the statement terminator.
    ''' </summary>
    Private Shared Function ParsedScript(ByVal sql As String) As FirebirdSql.Data.Isql.FbScript
        ParsedScript = New FirebirdSql.Data.Isql.FbScript(sql)
        ParsedScript.Parse()
    End Function

End Class
