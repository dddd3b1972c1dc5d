''' <summary>
''' Imports address records from a delimited text file into the address group in GROUP, as a
''' three-page wizard. btnReadFile_Click parses FileName into myTable1 and shows it in
''' DataGridView1. Dragging a column header onto an address text box maps that column to the field,
''' and CheckData enables btnNext1 once some mapping exists. btnNext1_Click projects myTable1
''' through the mappings into myTable2. btnNext2_Click copies the rows the user selected into
''' myTable3 and inserts each one through DBAddress. oControlsField's order ties the text boxes to
''' the column positions of myTable2 and myTable3, so FileName and GROUP must be set before the form
''' is shown.
''' </summary>
Public Class frmImport
    ''' <summary>
    ''' Shown as the source caption on load and read again by btnReadFile_Click, so it must be set
    ''' before the form loads.
    ''' </summary>
    Public FileName As String
    ''' <summary>
    ''' Supplies the AddressGroup_ID for every insert and the group name for the closing report.
    ''' </summary>
    Public GROUP As C_AddressGroup
    Private delimiter As String
    Private ds1 As New DataSet
    Private myTable1 As DataTable
    Private myTable2 As DataTable
    Private myTable3 As DataTable
    ''' <summary>
    ''' Holds the text boxes of gbAddress in control-collection order. That order sets the column
    ''' order of myTable2 and myTable3 and the slots of columnsIndex.
    ''' </summary>
    Private oControlsField As New ArrayList

    Private Sub frmImport_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        gbSourceFile.Text = FileName
        cbCodePage.SelectedIndex = 0


        ' Every text box in the group becomes a drop target, and its handlers are attached here
        ' rather than by Handles clauses.
        For Each oControl As Control In gbAddress.Controls
            If TypeOf oControl Is TextBox Then
                oControlsField.Add(oControl)
                AddHandler oControl.DragEnter, AddressOf txtField_DragEnter
                AddHandler oControl.DragDrop, AddressOf txtField_DragDrop
            End If
        Next oControl

    End Sub

    ''' <summary>
    ''' Trims the field, then drops at most one leading and one trailing double quote, keeping inner
    ''' quotes: ` "Smith" ` gives `Smith`, `""` gives an empty string, and `"a"b"` gives `a"b`. It
    ''' runs after Split, so quotes do not keep a delimiter inside a field.
    ''' </summary>
    Private Function OdstranKrajniUvozovky(text As String) As String
        Dim tmp As String = text.Trim
        If InStr(tmp, """") = 1 Then
            tmp = tmp.Substring(1)
        End If
        If tmp.Length > 0 Then
            If (tmp.Contains("""")) And (tmp.Length = 1) Then
                tmp = ""
            ElseIf InStrRev(tmp, """") = tmp.Length Then
                tmp = tmp.Substring(0, tmp.Length - 1)
            End If
        End If
        Return tmp
    End Function

    ''' <summary>
    ''' Reads the file in the code page chosen in cbCodePage, one row a line (empty lines are
    ''' skipped). Each field becomes the column of its place in the line, named Field0, Field1 and
    ''' so on, so a column's index is the number txtField_DragDrop writes. The table is kept as
    ''' myTable1.
    ''' </summary>
    Private Function BuildDataTable(FileName As String, delimiter As String) As DataTable
        Dim kodovani As System.Text.Encoding
        ' Any text other than the two named code pages falls back to UTF-8.
        Select Case cbCodePage.Text
            Case "ISO-8859-2"
                kodovani = System.Text.Encoding.GetEncoding("iso-8859-2")
            Case "Windows-1250"
                kodovani = System.Text.Encoding.GetEncoding("Windows-1250")
            Case Else
                kodovani = System.Text.Encoding.UTF8
        End Select

        Dim myTable As New DataTable("Adresar1")
        Using sr As New System.IO.StreamReader(FileName, kodovani)
            Do While sr.Peek() > -1
                Dim radek As String = sr.ReadLine()
                ' Only truly empty lines are skipped; a line of spaces still yields a row.
                If radek.Length = 0 Then Continue Do
                ' An empty delimiter leaves the whole line as the single element Field0.
                Dim pole As String() = Split(radek, delimiter)
                ' Columns grow to fit the widest line seen so far. If line one has 3 fields and
                ' line two has 5, Field3 and Field4 are added, and row one keeps DBNull in them.
                Do While myTable.Columns.Count < pole.Length
                    myTable.Columns.Add("Field" & myTable.Columns.Count.ToString)
                Loop
                Dim row As DataRow = myTable.NewRow
                For i As Integer = 0 To pole.Length - 1
                    row(i) = OdstranKrajniUvozovky(pole(i))
                Next
                myTable.Rows.Add(row)
            Loop
        End Using
        myTable1 = myTable
        Return myTable
    End Function

    ''' <summary>
    ''' Enables btnNext1 only when the grid has rows and columns and the mapping boxes together hold
    ''' more than one character. One drop writes at least "Field0;", so a single mapping is enough.
    ''' </summary>
    Private Sub CheckData()
        Dim ok As Boolean
        ok = True
        If DataGridView1.RowCount < 1 Then ok = False
        If DataGridView1.ColumnCount < 1 Then ok = False
        Dim delkaTextu As Integer = 0
        For Each field As TextBox In oControlsField
            delkaTextu += field.TextLength
        Next
        If delkaTextu <= 1 Then ok = False
        btnNext1.Enabled = ok
    End Sub

    Private Sub DataGridView1_CellMouseDown(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseDown
        ' A row index of -1 is the column header, so only header drags start a drag, and the
        ' payload is the column index; the corner cell left of the headers is no column.
        If (e.Button = Windows.Forms.MouseButtons.Left) And (e.RowIndex <= -1) And (e.ColumnIndex > -1) Then
            Dim index As Integer = e.ColumnIndex
            Me.DataGridView1.DoDragDrop(index, DragDropEffects.Copy)
        End If
    End Sub

    Private Sub txtField_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs)
        If e.Data.GetDataPresent(GetType(Integer)) Then
            Dim index As Integer = CInt(e.Data.GetData(GetType(Integer)))
            ' sender is late-bound. Dropping column 2 whose first value is "Prague" gives
            ' "Field2;Prague", and btnNext1_Click later parses the number before the semicolon.
            ' The sample comes from row 0, which may be the header line.
            sender.Text = "Field" & index.ToString & ";"
            sender.text += (myTable1.Rows(0)(index))
            CheckData()
        End If
    End Sub

    Private Sub txtField_DragEnter(ByVal sender As Control, ByVal e As System.Windows.Forms.DragEventArgs)
        ' Only integer payloads, the column indexes sent by a header drag, are accepted.
        If e.Data.GetDataPresent(GetType(Integer)) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub DataGridView2_SelectionChanged(sender As Object, e As System.EventArgs) Handles DataGridView2.SelectionChanged
        btnNext2.Enabled = (DataGridView2.SelectedRows.Count > 0)
    End Sub

    Private Sub btnReadFile_Click(sender As System.Object, e As System.EventArgs) Handles btnReadFile.Click
        ' The delimiter is trimmed, so a whitespace delimiter such as a tab becomes empty and each
        ' line loads as one field.
        delimiter = cbComma.Text.Trim
        Dim myTable As DataTable = BuildDataTable(FileName, delimiter)
        ' A fresh DataSet is made on each read, holding only the newly built table.
        ds1 = New DataSet
        ds1.Tables.Add(myTable)
        DataGridView1.DataSource = myTable
        Dim pocet As Integer = DataGridView1.RowCount - 1
        MessageBox.Show(pocet & " rows were loaded into the datagrid!", "www.vendor.example", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        CheckData()
    End Sub

    Private Sub btnNext1_Click(sender As System.Object, e As System.EventArgs) Handles btnNext1.Click
        'create header table 2
        myTable2 = New DataTable("Adresar2")
        Dim i As Integer = 0
        'header joining
        For Each oControl As TextBox In oControlsField
            ' Column names are the text box names without their first three characters.
            ' btnNext2_Click reads columns such as COMPANY by name, so the boxes must be named to
            ' match.
            myTable2.Columns.Add(oControl.Name.Substring(3))
        Next
        Dim columnsIndex(myTable2.Columns.Count - 1) As Integer
        Dim arr As String()
        'Fill columns index
        For Each oControl As TextBox In oControlsField
            ' "Field2;Prague" gives "Field2" and then 2. Text that does not convert, such as an
            ' empty box, is marked 1000, and that column is left DBNull in every row.
            arr = (oControl.Text).Split(";")
            Try
                columnsIndex(i) = CInt(arr(0).Replace("Field", ""))
            Catch ex As Exception
                columnsIndex(i) = 1000
            End Try
            i += 1
        Next
        'joining data
        Dim row As DataRow
        ' Marks the first source row so it can be skipped as a header when checkFirstRowIsHead is
        ' checked.
        Dim pocatek As Boolean = True
        For Each dtRow As DataRow In myTable1.Rows
            If pocatek Then
                pocatek = False
                If checkFirstRowIsHead.Checked = True Then Continue For
            End If
            row = myTable2.NewRow
            For i = 0 To columnsIndex.Length - 1
                If columnsIndex(i) <> 1000 Then
                    ' ToString on a DBNull cell gives an empty string.
                    row(i) = dtRow(columnsIndex(i)).ToString
                End If
            Next
            myTable2.Rows.Add(row)
        Next
        DataGridView2.DataSource = myTable2
        'lock 1. page
        For Each oControl As Control In TabControl1.TabPages(0).Controls
            oControl.Enabled = False
        Next
        TabControl1.SelectTab(1)
    End Sub

    Private Sub btnNext2_Click(sender As System.Object, e As System.EventArgs) Handles btnNext2.Click

        Dim i As Integer
        Dim vychoziZemeId As String
        Dim tabObj As New DBAddress()
        i = 0
        myTable3 = New DataTable("Adresar3")

        'header joining
        For Each oControl As TextBox In oControlsField
            myTable3.Columns.Add(oControl.Name.Substring(3))
        Next

        'joining data
        Dim row As DataRow
        Dim stav As New C_StateEng
        Dim seznamStatu As C_SeznamStatu
        ' The default country ID from the state list is passed with every inserted record.
        seznamStatu = stav.GetStateAll()
        vychoziZemeId = seznamStatu.VychoziZeme.ID_STATE

        For Each dtRow As DataGridViewRow In DataGridView2.SelectedRows

            row = myTable3.NewRow
            ' Cells are read by position, which matches myTable3 because DataGridView2 is bound to
            ' myTable2, whose columns come from the same text boxes in the same order. A cell with
            ' no value throws on ToString and is stored as "".
            For i = 0 To myTable3.Columns.Count - 1
                Try
                    row(i) = dtRow.Cells(i).Value.ToString
                Catch ex As Exception
                    row(i) = ""
                End Try

            Next
            myTable3.Rows.Add(row)
        Next

        DataGridView3.DataSource = myTable3

        'insert to addressdatabase
        For Each dr As DataRow In myTable3.Rows

            ' Inserts one record per selected row, cutting each value to its width with strLeft.
            ' Every name read here must exist as a column, so each of these address fields needs a
            ' matching text box.
            tabObj.Insert(GROUP.AddressGroup_ID, _
                          vychoziZemeId, _
                          strLeft(CStr(dr("COMPANY")), 40), _
                          strLeft(CStr(dr("SALUTATION")), 20), _
                          strLeft(CStr(dr("NAME")), 20), _
                          strLeft(CStr(dr("SURNAME")), 20), _
                          strLeft(CStr(dr("HOUSE_NUMBER")), 15), _
                          strLeft(CStr(dr("OFFICE_BOX_NUMBER")), 15), _
                          strLeft(CStr(dr("BUILDING")), 15), _
                          strLeft(CStr(dr("SUB_BUILDING")), 30), _
                          strLeft(CStr(dr("APARTMENT")), 15), _
                          strLeft(CStr(dr("FLOOR")), 15), _
                          strLeft(CStr(dr("STREET_NAME")), 50), _
                          strLeft(CStr(dr("STREET_TYPE")), 30), _
                          strLeft(CStr(dr("BUILDING_NUMBER")), 15), _
                          strLeft(CStr(dr("POSTAL_CODE")), 10), _
                          strLeft(CStr(dr("DEPENDENT_LOCALITY")), 30), _
                          strLeft(CStr(dr("DOUBLE_DEPENDENT_LOCALITY")), 30), _
                          strLeft(CStr(dr("LOCALITY")), 50), _
                          strLeft(CStr(dr("PROVINCE_ABBREVIATION")), 10), _
                          strLeft(CStr(dr("PROVINCE")), 30), _
                          strLeft(CStr(dr("URBANISATION")), 30), _
                          strLeft(CStr(dr("STREET_NUMBER")), 30), _
                          strLeft(CStr(dr("STREET_DIRECTION")), 30), _
                          strLeft(CStr(dr("CIVIC_NUMBER")), 30), _
                          strLeft(CStr(dr("UNIT_NUMBER")), 30), _
                          strLeft(CStr(dr("ADDRESSROW1")), 30), _
                          strLeft(CStr(dr("ADDRESSROW2")), 30), _
                          strLeft(CStr(dr("ADDRESSROW3")), 30), _
                          strLeft(CStr(dr("ADDRESSROW4")), 30), _
                          strLeft(CStr(dr("ADDRESSROW5")), 30), _
                          oApplicationSettings.Default_print_country _
                          )
        Next dr
        ' Fills the mGroup and mCount placeholders of the resource text with the group name and
        ' the number of rows inserted.
        txtReport.Text = My.Resources.texty.to_groups_added_records.Replace("mGroup", GROUP.GroupName).Replace("mCount", myTable3.Rows.Count.ToString)
        TabControl1.TabPages(1).Hide()
        TabControl1.SelectTab(2)
        btnClose.Enabled = True
        ' All step buttons are turned off after the insert, leaving only btnClose to finish.
        btnNext1.Enabled = False
        btnNext2.Enabled = False
        btnReadFile.Enabled = False
        'lock 2. page
        For Each oControl As Control In TabControl1.TabPages(1).Controls
            oControl.Enabled = False
        Next
    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

End Class
