' Applies the same pattern as DBAddress to the "AddressGroup" table. Writes run at once on
' oFbConnection through the shared dsCommand adapter. Insert assigns the next GROUP_ID itself, and
' GetAddressGroupAll returns all groups sorted by GroupName through FillData.
Imports FirebirdSql.Data.FirebirdClient
Imports System.Windows.Forms
Imports System.Runtime.Serialization.Formatters.Binary

Public Class DBAddressGroup
    Private dsCommand As New FbDataAdapter
    Private oDataSet As New DataSet

    ''' <summary>
    ''' Renames the group with the given GROUP_ID. It returns True unless the command throws, even
    ''' if no group matched.
    ''' </summary>
    Public Function Update(ByVal GROUP_ID As String, ByVal GroupName As String) As Boolean
        dsCommand.UpdateCommand = New FbCommand("Update " & Chr(34) & "AddressGroup" & Chr(34) & " SET " & Chr(34) & "GroupName" & Chr(34) & "=@GroupName WHERE " & Chr(34) & "GROUP_ID" & Chr(34) & "=@GROUP_ID", oFbConnection)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@GROUP_ID", GROUP_ID)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@GroupName", GroupName)
        dsCommand.UpdateCommand.ExecuteNonQuery()
        Return True
    End Function
    ''' <summary>
    ''' Chooses the new GROUP_ID as MAX(GROUP_ID) + 1, starting at 1 for an empty table, and writes
    ''' it left-padded with zeros to four characters: a maximum of 7 gives "0008". The Long returned
    ''' is the unpadded number, 8 in that case, so a caller that needs the stored key must pad it
    ''' the same way. Values of 10000 and above are written with five or more digits, because
    ''' PadLeft never truncates.
    ''' </summary>
    Public Function Insert(ByVal GroupName As String) As Long
        Dim dtRow As DataRow
        Dim oDataSet As New DataSet
        Dim NewCommand As New FbCommand
        Dim MaxId As Long
        dsCommand = New FbDataAdapter("select MAX(GROUP_ID) from " & Chr(34) & "AddressGroup" & Chr(34) & "", oFbConnection)
        oDataSet.Tables.Add("AddressGroup")
        dsCommand.Fill(oDataSet, "AddressGroup")
        Dim foundRows() As Data.DataRow
        foundRows = oDataSet.Tables(0).Select(Nothing, Nothing, DataViewRowState.CurrentRows)
        For Each dtRow In foundRows
            If dtRow(0) Is System.DBNull.Value Then
                MaxId = 1
            Else
                ' CType converts the stored maximum to Integer before one is added, so a padded
                ' text value such as "0007" becomes 7.
                MaxId = CType(dtRow(0), Integer) + 1

            End If
        Next
        Try
            NewCommand.Connection = oFbConnection
            NewCommand.CommandText = "insert into " & Chr(34) & "AddressGroup" & Chr(34) & " (" & Chr(34) & "GROUP_ID" & Chr(34) & "," & Chr(34) & "GroupName" & Chr(34) & ") values (@GROUP_ID,@GroupName)"

            NewCommand.Parameters.AddWithValue("@GROUP_ID", MaxId.ToString.PadLeft(4, "0"c))
            NewCommand.Parameters.AddWithValue("@GroupName", GroupName)

            NewCommand.ExecuteNonQuery()
        Finally
            NewCommand.Dispose()
            dsCommand.SelectCommand.Dispose()
        End Try
        Return MaxId
    End Function

    ''' <summary>
    ''' Deletes the group row only. Address rows that still carry this GROUP_ID are not touched
    ''' here.
    ''' </summary>
    Public Function Delete(ByVal GROUP_ID As String) As Boolean

        dsCommand.DeleteCommand = New FbCommand("Delete from " & Chr(34) & "AddressGroup" & Chr(34) & " where " & Chr(34) & "GROUP_ID" & Chr(34) & "=@GROUP_ID", oFbConnection)
        dsCommand.DeleteCommand.Parameters.AddWithValue("@GROUP_ID", GROUP_ID)
        dsCommand.DeleteCommand.ExecuteNonQuery()
        Return True
    End Function

    Public Function GetAddressGroupAll() As DataSet
        Return FillData("GetAddressGroupAll")
    End Function


    ''' <summary>
    ''' Errors are shown in a message box and the possibly empty DataSet is still returned.
    ''' Afterwards, both the select command and the shared adapter are disposed.
    ''' </summary>
    Private Function FillData(ByVal cmdText As String, Optional ByVal paramName As String = "", Optional ByVal paramValue As String = "") As DataSet
        Dim oDataSet As New DataSet
        Try
            Select Case cmdText
                Case "GetPlatbyByClientID"

                Case "GetAddressGroupAll"
                    oDataSet.Tables.Add("AddressGroup")
                    ' Groups come back sorted by GroupName, not by GROUP_ID.
                    dsCommand.SelectCommand = New FbCommand("SELECT * FROM " & Chr(34) & "AddressGroup" & Chr(34) & " order by " & Chr(34) & "GroupName" & Chr(34) & "", oFbConnection)
            End Select
            dsCommand.Fill(oDataSet, "AddressGroup")
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If dsCommand.SelectCommand IsNot Nothing Then dsCommand.SelectCommand.Dispose()
            dsCommand.Dispose()
        End Try
        Return oDataSet
    End Function

    Private Sub CreateTable()

    End Sub
    Private Function CheckAndRepairTable() As Boolean
        Return True
    End Function


End Class
