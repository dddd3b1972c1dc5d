Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

''' <summary>
''' The envelope templates' store: like DBPagesLabel, an XML file beside the program, sizes and
''' positions in hundredths of an inch, fonts binary-serialized as Base64 text.
''' </summary>
Public Class DBEnvelopes
    ''' <summary>
    ''' The file sits beside the executable. Windows accepts the forward slash as a path separator.
    ''' </summary>
    Dim DBListEnvelopes_filename As String = System.Windows.Forms.Application.StartupPath() + "/Envelopes.xml"
    ''' <summary>
    ''' This is one DataSet per instance, refilled by every call. GetAllRecords returns this same
    ''' object, so a later call on the instance clears and refills what an earlier caller is
    ''' holding.
    ''' </summary>
    Dim oDataSet As DataSet = New DataSet

    ''' <summary>
    ''' Only a missing file is created here. An existing file is read as it is, and its columns are
    ''' never checked.
    ''' </summary>
    Sub New()
        ' The first start writes the file with the usual envelope sizes.
        If Not File.Exists(DBListEnvelopes_filename) Then
            CreateTable()
        End If
    End Sub

    ''' <summary>
    ''' The method reads the file, overwrites every column of the row whose Page_ID matches, and
    ''' writes the whole DataSet back.
    ''' </summary>
    Function UpdatePage(ByVal Page_ID As String, ByVal PageSizeWidth As Integer, ByVal PageSizeHeight As Integer, ByVal PageLeftMargin As Integer, ByVal Receiver As String,
                        ByVal Sender As String, ByVal PrintSender As Boolean, ByVal Sender_Left As Integer, ByVal Sender_Top As Integer, ByVal Receiver_Left As Integer,
                        ByVal Receiver_Top As Integer, ByVal Rotate As Boolean, ByVal Sender_Font As Font, ByVal Receiver_Font As Font, ByVal PrintImage As Boolean,
                        ByVal ImageLogoTop As Integer, ByVal ImageLogoLeft As Integer, ByVal ImageLogoHeight As Integer, ByVal ImageLogoWidth As Integer) As Boolean
        Dim Table As DataTable = ReadTable()
        ' As in DBPagesLabel, a Page_ID not in the file changes nothing and still returns True.
        For Each thisRow As DataRow In Table.Rows
            ' Only the first row with this Page_ID is changed. A later row with the same ID stays
            ' as it was.
            If Page_ID = thisRow("Page_ID").ToString() Then
                FillRow(thisRow, Page_ID, PageSizeWidth, PageSizeHeight, PageLeftMargin, Receiver, Sender, PrintSender, Sender_Left, Sender_Top, Receiver_Left,
                        Receiver_Top, Rotate, Sender_Font, Receiver_Font, PrintImage, ImageLogoTop, ImageLogoLeft, ImageLogoHeight, ImageLogoWidth)
                Exit For
            End If
        Next
        ' The file is written even when no row matched, so an unknown ID rewrites the file with
        ' unchanged rows.
        oDataSet.WriteXml(DBListEnvelopes_filename)
        Return True
    End Function

    ''' <summary>
    ''' Nothing checks for an existing Page_ID, so inserting an ID twice gives two rows, and
    ''' UpdatePage and DeletePage then reach only the first of them.
    ''' </summary>
    Function InsertPage(ByVal Page_ID As String, ByVal PageSizeWidth As Integer, ByVal PageSizeHeight As Integer, ByVal PageLeftMargin As Integer, ByVal Receiver As String,
                        ByVal Sender As String, ByVal PrintSender As Boolean, ByVal Sender_Left As Integer, ByVal Sender_Top As Integer, ByVal Receiver_Left As Integer,
                        ByVal Receiver_Top As Integer, ByVal Rotate As Boolean, ByVal Sender_Font As Font, ByVal Receiver_Font As Font, ByVal PrintImage As Boolean,
                        ByVal ImageLogoTop As Integer, ByVal ImageLogoLeft As Integer, ByVal ImageLogoHeight As Integer, ByVal ImageLogoWidth As Integer) As Boolean
        Dim Table As DataTable = ReadTable()
        Dim thisRow As DataRow = Table.NewRow()
        ' The row is added before it is filled. FillRow sets every column, so no column is left
        ' empty.
        Table.Rows.Add(thisRow)
        FillRow(thisRow, Page_ID, PageSizeWidth, PageSizeHeight, PageLeftMargin, Receiver, Sender, PrintSender, Sender_Left, Sender_Top, Receiver_Left,
                Receiver_Top, Rotate, Sender_Font, Receiver_Font, PrintImage, ImageLogoTop, ImageLogoLeft, ImageLogoHeight, ImageLogoWidth)
        oDataSet.WriteXml(DBListEnvelopes_filename)
        Return True
    End Function

    ''' <summary>
    ''' Deleting an unknown ID removes nothing, still rewrites the file and returns True.
    ''' </summary>
    Function DeletePage(ByVal Page_ID As String) As Boolean
        Dim Table As DataTable = ReadTable()
        For Each thisRow As DataRow In Table.Rows
            If Page_ID = thisRow("Page_ID").ToString() Then
                ' Exit For right after Remove ends the loop before the enumerator moves on over
                ' the changed row collection, which would raise an exception.
                Table.Rows.Remove(thisRow)
                Exit For
            End If
        Next
        oDataSet.WriteXml(DBListEnvelopes_filename)
        Return True
    End Function

    Function GetAllRecords() As DataSet
        ReadTable()
        Return oDataSet
    End Function

    ' Each call reads the file afresh: C_Envelope.Update calls UpdatePage and InsertPage on one
    ' instance, and a second ReadXml into the same rows would double them.
    Private Function ReadTable() As DataTable
        ' Clear drops only the rows and keeps the tables and columns, so ReadXml fills the
        ' existing "Envelopes" table.
        oDataSet.Clear()
        oDataSet.ReadXml(DBListEnvelopes_filename)
        ' The table name is the XML element written for each row by CreateTable.
        Return oDataSet.Tables("Envelopes")
    End Function

    ''' <summary>
    ''' Every column is a String column, so numbers and flags are stored as their text. For example,
    ''' 866 becomes "866" and True becomes "True", and readers must convert them back.
    ''' </summary>
    Private Sub FillRow(ByVal thisRow As DataRow, ByVal Page_ID As String, ByVal PageSizeWidth As Integer, ByVal PageSizeHeight As Integer, ByVal PageLeftMargin As Integer, ByVal Receiver As String,
                        ByVal Sender As String, ByVal PrintSender As Boolean, ByVal Sender_Left As Integer, ByVal Sender_Top As Integer, ByVal Receiver_Left As Integer,
                        ByVal Receiver_Top As Integer, ByVal Rotate As Boolean, ByVal Sender_Font As Font, ByVal Receiver_Font As Font, ByVal PrintImage As Boolean,
                        ByVal ImageLogoTop As Integer, ByVal ImageLogoLeft As Integer, ByVal ImageLogoHeight As Integer, ByVal ImageLogoWidth As Integer)
        thisRow("Page_ID") = Page_ID
        thisRow("PageSizeWidth") = PageSizeWidth
        thisRow("PageSizeHeight") = PageSizeHeight
        thisRow("PageLeftMargin") = PageLeftMargin
        thisRow("Receiver") = Receiver
        thisRow("Sender") = Sender
        thisRow("PrintSender") = PrintSender
        thisRow("Sender_Left") = Sender_Left
        thisRow("Sender_Top") = Sender_Top
        thisRow("Receiver_Left") = Receiver_Left
        thisRow("Receiver_Top") = Receiver_Top
        thisRow("Rotate") = Rotate
        ' Fonts go through DBPagesLabel's shared serializer, so both stores write fonts in the
        ' same form.
        thisRow("Sender_Font") = DBPagesLabel.SerializeFontObject(Sender_Font)
        thisRow("Receiver_Font") = DBPagesLabel.SerializeFontObject(Receiver_Font)
        thisRow("PrintImage") = PrintImage
        thisRow("ImageLogoTop") = ImageLogoTop
        thisRow("ImageLogoLeft") = ImageLogoLeft
        thisRow("ImageLogoHeight") = ImageLogoHeight
        thisRow("ImageLogoWidth") = ImageLogoWidth
    End Sub

    ''' <summary>
    ''' Landscape sizes in hundredths of an inch (DL is 220 x 110 mm), each with the sender at the
    ''' top left, the recipient right of the middle and the logo under the sender.
    ''' </summary>
    Private Sub CreateTable()
        Dim Table As DataTable = oDataSet.Tables.Add("Envelopes")
        For Each sloupec As String In New String() {"Page_ID", "PageSizeWidth", "PageSizeHeight", "PageLeftMargin", "Receiver", "Sender", "PrintSender",
                                                    "Sender_Left", "Sender_Top", "Receiver_Left", "Receiver_Top", "Rotate", "Sender_Font", "Receiver_Font",
                                                    "PrintImage", "ImageLogoTop", "ImageLogoLeft", "ImageLogoHeight", "ImageLogoWidth"}
            ' Columns.Add with only a name makes a String column.
            Table.Columns.Add(sloupec)
        Next

        ' The keys become the Page_ID values. Each Size is width by height in hundredths of an
        ' inch, landscape. For example, C5 is 229 x 162 mm, which is 229 / 25.4 * 100 ≈ 902 by 162
        ' / 25.4 * 100 ≈ 638.
        Dim obalky As New Dictionary(Of String, Size)
        obalky.Add("DL", New Size(866, 433))
        obalky.Add("C4", New Size(1276, 902))
        obalky.Add("C5", New Size(902, 638))
        obalky.Add("C6", New Size(638, 449))
        obalky.Add("C6/5", New Size(902, 449))
        obalky.Add("B4", New Size(1394, 984))
        obalky.Add("B5", New Size(984, 693))
        obalky.Add("#10", New Size(950, 413))
        obalky.Add("Monarch", New Size(750, 388))

        For Each obalka In obalky
            Dim thisRow As DataRow = Table.NewRow()
            Table.Rows.Add(thisRow)
            ' Worked for DL: the recipient starts at 866 \ 2 = 433 across and 433 \ 2 = 216 down,
            ' because integer division drops the half. The sender is at 40, 40. The logo is 120
            ' wide and 60 high at top 140, left 40, but it is off, as are Rotate and the recipient
            ' text.
            FillRow(thisRow, obalka.Key, obalka.Value.Width, obalka.Value.Height, 0, "", "Sender" & vbCrLf & "Street 1" & vbCrLf & "City", True,
                    40, 40, obalka.Value.Width \ 2, obalka.Value.Height \ 2, False, New Font("Arial", 10), New Font("Arial", 12),
                    False, 140, 40, 60, 120)
        Next

        ' All the starting rows are written to the file in one write.
        oDataSet.WriteXml(DBListEnvelopes_filename)
        ' As in DBPagesLabel: the schema stays, the rows go, so the first ReadXml does not double them.
        oDataSet.Clear()
    End Sub

End Class
