' Reads every envelope record through DBEnvelopes, turns each data row into a C_Envelope and
' collects them in a C_SeznamEnvelopes list that it hands back to the caller. Font columns hold
' Base64 text of a BinaryFormatter stream. DeserializeFontObject decodes that text, and
' FontSerializationBinder decides which type names the stream may bind to. The binder is declared
' Friend, and C_PageLabelsEng uses it as well. Each envelope gets the new list as its Parent
' before it is added to that list.
Imports FirebirdSql.Data.FirebirdClient
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Runtime.Serialization
Imports System.Data.SqlClient
Imports System
Imports System.Drawing.Printing
Imports System.Drawing

Public Class C_EnvelopesEng

    ''' <summary>
    ''' Returns Nothing if the data layer returns no DataSet. Otherwise it returns a list that is
    ''' empty when the first table has no current rows.
    ''' </summary>
    Public Function GetEnvelopesAll() As C_SeznamEnvelopes
        Dim DBEnvelopesAll As DBEnvelopes
        Dim DataEnvelopeAll As DataSet
        Dim oSeznamEnvelopes As C_SeznamEnvelopes = Nothing
        Dim oEnvelope As C_Envelope
        Dim rows As DataRow()
        Dim row As DataRow
        DBEnvelopesAll = New DBEnvelopes()
        DataEnvelopeAll = DBEnvelopesAll.GetAllRecords()
        ' Callers must check for Nothing. The message box is the only other sign that loading
        ' failed.
        If DataEnvelopeAll Is Nothing Then
            MsgBox("Chyba při plnění daty z datové vrstvy", MsgBoxStyle.Information, "Chyba")
            Return Nothing
        End If
        oSeznamEnvelopes = New C_SeznamEnvelopes()
        ' With no filter, no sort and CurrentRows, every row of the first table is taken except
        ' rows marked as deleted.
        rows = DataEnvelopeAll.Tables(0).Select(Nothing, Nothing, DataViewRowState.CurrentRows)
        For Each row In rows
            oEnvelope = New C_Envelope()

            With oEnvelope
                ' Page_ID is the only column read outside a Try. A DBNull or an unconvertible
                ' value here throws out of the method, so no list is returned at all.
                .Page_ID = CStr(row("Page_ID"))
                ' Each remaining column has its own Try, so one bad value skips only that
                ' property. For example, if PageSizeHeight is DBNull, that assignment is skipped
                ' and Sender, Receiver and the rest still load.
                Try
                    .PageSizeWidth = CInt(row("PageSizeWidth"))
                Catch ex As Exception
                End Try
                Try
                    .PageSizeHeight = CInt(row("PageSizeHeight"))
                Catch ex As Exception
                End Try
                Try
                    .PageLeftMargin = CInt(row("PageLeftMargin"))
                Catch ex As Exception
                End Try
                Try
                    .Receiver = CStr(row("Receiver"))
                Catch ex As Exception
                End Try
                Try
                    .Sender = CStr(row("Sender"))
                Catch ex As Exception
                End Try
                Try
                    .PrintSender = CBool(row("PrintSender"))
                Catch ex As Exception
                End Try
                Try
                    .Sender_Left = CInt(row("Sender_Left"))
                Catch ex As Exception
                End Try
                Try
                    .Sender_Top = CInt(row("Sender_Top"))
                Catch ex As Exception
                End Try
                Try
                    .Receiver_Left = CInt(row("Receiver_Left"))
                Catch ex As Exception
                End Try
                Try
                    .Receiver_Top = CInt(row("Receiver_Top"))
                Catch ex As Exception
                End Try
                Try
                    .Rotate = CBool(row("Rotate"))
                Catch ex As Exception
                End Try
                ' Unlike the numeric columns, a font that is null, is not valid Base64, or is
                ' refused by the binder is replaced by Arial 12 bold, so both fonts end up set.
                Try
                    .Sender_Font = DeserializeFontObject(CStr(row("Sender_Font")))
                Catch ex As Exception
                    .Sender_Font = New Font("Arial", 12, FontStyle.Bold)
                End Try
                Try
                    .Receiver_Font = DeserializeFontObject(CStr(row("Receiver_Font")))
                Catch ex As Exception
                    .Receiver_Font = New Font("Arial", 12, FontStyle.Bold)
                End Try
                Try
                    .PrintImage = CBool(row("PrintImage"))
                Catch ex As Exception
                End Try
                Try
                    .ImageLogoTop = CInt(row("ImageLogoTop"))
                Catch ex As Exception
                End Try
                Try
                    .ImageLogoLeft = CInt(row("ImageLogoLeft"))
                Catch ex As Exception
                End Try
                Try
                    .ImageLogoHeight = CInt(row("ImageLogoHeight"))
                Catch ex As Exception
                End Try
                Try
                    .ImageLogoWidth = CInt(row("ImageLogoWidth"))
                Catch ex As Exception
                End Try


                ' Flags are cleared last, so every record loaded from the database starts as
                ' neither new nor edited.
                .IsNew = False
                .IsEdit = False
                .Parent = oSeznamEnvelopes
            End With
            oSeznamEnvelopes.Add(oEnvelope)
        Next

        Return oSeznamEnvelopes
    End Function

    ''' <summary>
    ''' Base64 text is decoded to bytes, which the binder-restricted formatter reads back into a
    ''' Font. Invalid Base64 throws before the stream exists. The Finally closes the stream even
    ''' when Deserialize or the cast throws. Either way, the exception reaches the caller's Catch.
    ''' </summary>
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

''' <summary>
''' Allows only the types a serialized font consists of.
''' </summary>
Friend NotInheritable Class FontSerializationBinder
    Inherits SerializationBinder

    ''' <summary>
    ''' Called for each type named in the stream. Matching uses only the type name, and assemblyName
    ''' is ignored. Any name besides these three throws, which aborts the whole Deserialize call.
    ''' </summary>
    Public Overrides Function BindToType(assemblyName As String, typeName As String) As Type
        Select Case typeName
            Case "System.Drawing.Font"
                Return GetType(Font)
            Case "System.Drawing.FontStyle"
                Return GetType(FontStyle)
            Case "System.Drawing.GraphicsUnit"
                Return GetType(GraphicsUnit)
        End Select
        Throw New SerializationException("Unexpected type in font data: " & typeName)
    End Function
End Class
