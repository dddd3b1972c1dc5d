' Exports the addresses of an address group to a delimited text file. On load, the group's
' SeznamAdres list is bound to the grid and every row is preselected. On export, the user picks a
' file, a delimiter and a code page. A header of keys from an empty C_Address is written, then one
' line per selected row.
Imports System.IO
Imports System.Text

Public Class frmExport
    Public FileName As String
    ''' <summary>
    ''' Set from cbComma on each export. A blank or whitespace-only entry falls back to a comma.
    ''' </summary>
    Private delimiter As String
    Public oSeznamAdres As New C_AddressGroup

    Private Sub frmExport_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        SaveFileDialog1.Filter = "csv files|; *.csv"
        SaveFileDialog1.Title = "Select a csv file"
        SaveFileDialog1.FileName = oSeznamAdres.GroupName
        DataGridView1.AutoGenerateColumns = False
        DataGridView1.DataSource = oSeznamAdres.SeznamAdres

        cbCodePage.SelectedIndex = 0
        ' Export writes only SelectedRows, so by default every address is exported.
        DataGridView1.SelectAll()
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnExport_Click(sender As System.Object, e As System.EventArgs) Handles btnExport.Click
        Dim fs As StreamWriter
        delimiter = cbComma.Text.Trim
        If delimiter.Length < 1 Then
            delimiter = ","
        End If
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            ' Encoding.UTF8 writes a byte order mark. The Case Else writer uses the StreamWriter
            ' default, UTF-8 without one.
            Select Case cbCodePage.Text
                Case "UTF8"
                    fs = New StreamWriter(SaveFileDialog1.FileName, False, Encoding.UTF8)
                Case "ISO-8859-2"
                    fs = New StreamWriter(SaveFileDialog1.FileName, False, Encoding.GetEncoding("iso-8859-2"))
                Case "Windows-1250"
                    fs = New StreamWriter(SaveFileDialog1.FileName, False, Encoding.GetEncoding("Windows-1250"))
                Case Else
                    fs = New StreamWriter(SaveFileDialog1.FileName)
            End Select
            Dim sLine As String = "", sHead As String = ""
            Dim oAddress As New C_Address("")
            For Each oKeyPair As KeyValuePair(Of String, String) In oAddress.MemoryCollection
                ' A delimiter inside a key becomes two spaces so it cannot split a column. Every
                ' field, including the last, is followed by the delimiter: keys A and B with ";"
                ' give "A;B;".
                sHead &= oKeyPair.Key.Replace(delimiter, "  ") & delimiter
            Next
            fs.WriteLine(sHead)
            sLine = ""

            ' sLine is empty here, so a blank line separates the header from the data.
            fs.WriteLine(sLine)

            For Each dgRow As DataGridViewRow In DataGridView1.SelectedRows
                oAddress = TryCast(dgRow.DataBoundItem, C_Address)
                If oAddress IsNot Nothing Then
                    sLine = ""
                    For Each oKeyPair As KeyValuePair(Of String, String) In oAddress.MemoryCollection
                        ' Values follow this address's MemoryCollection key order, with delimiters
                        ' replaced as in the header.
                        sLine &= oAddress(oKeyPair.Key).Replace(delimiter, "  ") & delimiter
                    Next
                End If
                fs.WriteLine(sLine)

            Next
            fs.Close()
        End If
    End Sub

End Class
