' Loads all label-sheet layouts through DBPagesLabel and builds a C_SeznamPagesLabels from them.
' Each row becomes a C_PageLabels whose font is decoded by the same Base64, binder-restricted
' BinaryFormatter method used for envelopes.
Imports FirebirdSql.Data.FirebirdClient
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Data.SqlClient
Imports System
Imports System.Drawing.Printing
Imports System.Drawing

Public Class C_PageLabelsEng

    ''' <summary>
    ''' Returns Nothing if the data layer returns no DataSet. Rows marked as deleted are skipped.
    ''' </summary>
    Public Function GetPagesLabelsAll() As C_SeznamPagesLabels
        Dim DBPageLabelsAll As DBPagesLabel
        Dim DataPagesLabelsAll As DataSet
        Dim oSeznamPagesLabels As C_SeznamPagesLabels = Nothing
        Dim oPageLabels As C_PageLabels
        Dim rows As DataRow()
        Dim row As DataRow
        DBPageLabelsAll = New DBPagesLabel()
        DataPagesLabelsAll = DBPageLabelsAll.GetAllRecords()
        If DataPagesLabelsAll Is Nothing Then
            MsgBox("Chyba při plnění daty z datové vrstvy", MsgBoxStyle.Information, "Chyba")
            Return Nothing
        End If
        oSeznamPagesLabels = New C_SeznamPagesLabels()
        rows = DataPagesLabelsAll.Tables(0).Select(Nothing, Nothing, DataViewRowState.CurrentRows)
        For Each row In rows
            oPageLabels = New C_PageLabels()

            With oPageLabels
                .Page_ID = CStr(row("Page_ID"))
                ' One Try covers every column after Page_ID, so the first failure skips the rest.
                ' For example, a DBNull RowsDistanc leaves RowsDistanc, ColumnsCount, RowsCount
                ' and the font at 0 or Nothing. No fallback font is set here.
                Try
                    ' A null Address becomes an empty string instead of causing a failure.
                    .Address = CStr(IIf(IsDBNull(row("Address")), "", row("Address")))
                    .PageSizeWidth = CInt(row("PageSizeWidth"))
                    .PageSizeHeight = CInt(row("PageSizeHeight"))
                    .LeftCornerDistanc = CInt(row("LeftCornerDistanc"))
                    .UpCornerDistanc = CInt(row("UpCornerDistanc"))
                    .ColumnsDistanc = CInt(row("ColumnsDistanc"))
                    .RowsDistanc = CInt(row("RowsDistanc"))
                    .ColumnsCount = CInt(row("ColumnsCount"))
                    .RowsCount = CInt(row("RowsCount"))
                    .PageLabelsFont = DeserializeFontObject(CStr(row("PageLabelsFont")))
                Catch ex As Exception
                End Try
                
                .IsNew = False
                .IsEdit = False
                ' Parent is set last, once per new object, which the write-once Parent setter
                ' allows.
                .Parent = oSeznamPagesLabels
            End With
            oSeznamPagesLabels.Add(oPageLabels)
            oPageLabels = Nothing
        Next

        Return oSeznamPagesLabels
    End Function

    Private Function DeserializeFontObject(fnt As String) As Font
        Dim BF As New BinaryFormatter
        BF.Binder = New FontSerializationBinder()
        Dim ms As New MemoryStream(Convert.FromBase64String(fnt))
        Dim retVal As Font
        Try
            retVal = DirectCast(BF.Deserialize(ms), Font)
        Finally
            ms.Close()
        End Try
        Return retVal
    End Function

End Class
