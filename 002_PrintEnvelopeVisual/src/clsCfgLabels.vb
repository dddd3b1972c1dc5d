' Holds the label-sheet layout: page size, offset of the first label from the top-left corner,
' column and row spacing, grid size and label font, plus Last_Used_ID and an address text. Load
' and Save move all eleven values through a one-row "Nastaveni" table in a DataSet XML file, with
' the font stored as a Base64 string produced by BinaryFormatter. Load uses LoadDefaultSettings
' only when the file name is blank or the file is missing; if the file exists, every value must be
' present and convertible. The properties are untyped, and values are converted to the typed
' backing fields when stored.
Imports System.Drawing
Imports System.IO
Public Class clsCfgLabels

    'This class serves to store all Label Page info and read/write config from file.

    Dim mvar_Last_Used_ID As String
    Dim mvar_Address As String

    Dim mvar_PageSizeWidth As Integer
    Dim mvar_PageSizeHeight As Integer

    ''' <summary>
    ''' Offset of the first label from the top-left corner of the page.
    ''' </summary>
    Dim mvar_LeftCornerDistanc As Integer
    Dim mvar_UpCornerDistanc As Integer

    ''' <summary>
    ''' With the defaults, two columns 400 apart and ten rows 100 apart put the last label's corner
    ''' at 20 + 400 = 420 across and 20 + 9 * 100 = 920 down, inside the 830 by 1170 page.
    ''' </summary>
    Dim mvar_ColumnsDistanc As Integer
    Dim mvar_RowsDistanc As Integer

    Dim mvar_ColumnsCount As Integer
    Dim mvar_RowsCount As Integer

    Dim mvar_PageLabelsFont As Font


    Public Property Last_Used_ID
        Get
            Last_Used_ID = mvar_Last_Used_ID
        End Get
        Set(ByVal value)
            mvar_Last_Used_ID = value
        End Set
    End Property
    Public Property Address
        Get
            Address = mvar_Address
        End Get
        Set(ByVal value)
            mvar_Address = value
        End Set
    End Property
    Public Property PageSizeWidth
        Get
            PageSizeWidth = mvar_PageSizeWidth
        End Get
        Set(ByVal value)
            mvar_PageSizeWidth = value
        End Set
    End Property
    Public Property PageSizeHeight
        Get
            PageSizeHeight = mvar_PageSizeHeight
        End Get
        Set(ByVal value)
            mvar_PageSizeHeight = value
        End Set
    End Property
    Public Property LeftCornerDistanc
        Get
            LeftCornerDistanc = mvar_LeftCornerDistanc
        End Get
        Set(ByVal value)
            mvar_LeftCornerDistanc = value
        End Set
    End Property
    Public Property UpCornerDistanc
        Get
            UpCornerDistanc = mvar_UpCornerDistanc
        End Get
        Set(ByVal value)
            mvar_UpCornerDistanc = value
        End Set
    End Property
    Public Property ColumnsDistanc
        Get
            ColumnsDistanc = mvar_ColumnsDistanc
        End Get
        Set(ByVal value)
            mvar_ColumnsDistanc = value
        End Set
    End Property

    Public Property RowsDistanc
        Get
            RowsDistanc = mvar_RowsDistanc
        End Get
        Set(ByVal value)
            mvar_RowsDistanc = value
        End Set
    End Property
    Public Property ColumnsCount
        Get
            ColumnsCount = mvar_ColumnsCount
        End Get
        Set(ByVal value)
            mvar_ColumnsCount = value
        End Set
    End Property

    Public Property RowsCount
        Get
            RowsCount = mvar_RowsCount
        End Get
        Set(ByVal value)
            mvar_RowsCount = value
        End Set
    End Property
    Public Property PageLabelsFont
        Get
            PageLabelsFont = mvar_PageLabelsFont
        End Get
        Set(ByVal value)
            mvar_PageLabelsFont = value
        End Set
    End Property


    Public Sub Load(ByVal ConfigFile As String)

        Dim myDataSet As New DataSet
        Dim myConfigFileInfo As FileInfo
        Dim myDataTable As DataTable

        If Len(Trim(ConfigFile)) = 0 Then
            LoadDefaultSettings()
            Exit Sub
        End If

        myConfigFileInfo = New FileInfo(ConfigFile)
        If Not myConfigFileInfo.Exists Then
            LoadDefaultSettings()
            Exit Sub
        End If
        ' From here on nothing is guarded: bad XML, a missing table or row, a missing column or a
        ' non-numeric value throws to the caller, and any fields read before the failure stay
        ' updated.
        myDataSet.ReadXml(ConfigFile)

        myDataTable = myDataSet.Tables("Nastaveni")
        mvar_Last_Used_ID = myDataTable.Rows(0).Item("Last_Used_ID")
        mvar_Address = myDataTable.Rows(0).Item("Address")

        ' XML cells come back as text and are converted to Integer on assignment, so "830" becomes
        ' 830.
        mvar_PageSizeWidth = myDataTable.Rows(0).Item("PageSizeWidth")
        mvar_PageSizeHeight = myDataTable.Rows(0).Item("PageSizeHeight")

        mvar_LeftCornerDistanc = myDataTable.Rows(0).Item("LeftCornerDistanc")
        mvar_UpCornerDistanc = myDataTable.Rows(0).Item("UpCornerDistanc")

        mvar_ColumnsDistanc = myDataTable.Rows(0).Item("ColumnsDistanc")
        mvar_RowsDistanc = myDataTable.Rows(0).Item("RowsDistanc")

        mvar_ColumnsCount = myDataTable.Rows(0).Item("ColumnsCount")
        mvar_RowsCount = myDataTable.Rows(0).Item("RowsCount")

        ' The font is rebuilt from its Base64 text by DeserializeFontObject, which rejects any
        ' type outside the font's own.
        mvar_PageLabelsFont = DeserializeFontObject(myDataTable.Rows(0).Item("PageLabelsFont"))

    End Sub

    Public Sub LoadDefaultSettings()

        mvar_Last_Used_ID = "A4"
        mvar_Address = "Testing address"

        ' Default sheet: 830 by 1170, with two columns and ten rows of labels.
        mvar_PageSizeWidth = 830
        mvar_PageSizeHeight = 1170

        mvar_LeftCornerDistanc = 20
        mvar_UpCornerDistanc = 20

        mvar_ColumnsDistanc = 400
        mvar_RowsDistanc = 100

        mvar_ColumnsCount = 2
        mvar_RowsCount = 10

        mvar_PageLabelsFont = New Font("Arial", 12, FontStyle.Bold)

    End Sub


    ''' <summary>
    ''' Writes every value as text into a newly built one-row table. The column names must match the
    ''' ones Load reads, and WriteXml replaces any existing file.
    ''' </summary>
    Public Sub Save(ByVal ConfigFile As String)

        Dim myDataSet As New DataSet
        Dim myDataTableNastaveni As DataTable
        Dim myDataRow As DataRow

        If Len(Trim(ConfigFile)) = 0 Then
            MsgBox("Bohužel má název souboru nulovou délku ! Data nelze uložit !")
            Exit Sub
        End If

        myDataSet.Tables.Add("Nastaveni")
        myDataTableNastaveni = myDataSet.Tables("Nastaveni")
        myDataTableNastaveni.Columns.Add("Last_Used_ID")
        myDataTableNastaveni.Columns.Add("Address")
        myDataTableNastaveni.Columns.Add("PageSizeWidth")
        myDataTableNastaveni.Columns.Add("PageSizeHeight")
        myDataTableNastaveni.Columns.Add("LeftCornerDistanc")
        myDataTableNastaveni.Columns.Add("UpCornerDistanc")
        myDataTableNastaveni.Columns.Add("ColumnsDistanc")
        myDataTableNastaveni.Columns.Add("RowsDistanc")
        myDataTableNastaveni.Columns.Add("ColumnsCount")
        myDataTableNastaveni.Columns.Add("RowsCount")
        myDataTableNastaveni.Columns.Add("PageLabelsFont")
        myDataRow = myDataTableNastaveni.NewRow
        myDataTableNastaveni.Rows.Add(myDataRow)


        myDataRow.Item("Last_Used_ID") = mvar_Last_Used_ID
        myDataRow.Item("Address") = mvar_Address

        myDataRow.Item("PageSizeWidth") = mvar_PageSizeWidth
        myDataRow.Item("PageSizeHeight") = mvar_PageSizeHeight

        myDataRow.Item("LeftCornerDistanc") = mvar_LeftCornerDistanc
        myDataRow.Item("UpCornerDistanc") = mvar_UpCornerDistanc

        myDataRow.Item("ColumnsDistanc") = mvar_ColumnsDistanc
        myDataRow.Item("RowsDistanc") = mvar_RowsDistanc

        myDataRow.Item("ColumnsCount") = mvar_ColumnsCount
        myDataRow.Item("RowsCount") = mvar_RowsCount

        myDataRow.Item("PageLabelsFont") = SerializeFontObject(mvar_PageLabelsFont)

        myDataSet.WriteXml(ConfigFile)

    End Sub
    ''' <summary>
    ''' Binary-serializes the font and encodes the bytes as Base64 so they fit in an XML text cell;
    ''' a serialization failure returns an empty string instead of throwing.
    ''' </summary>
    Private Function SerializeFontObject(ByVal fnt As Font) As String
        Dim myBinFormatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
        Dim memstream As New System.IO.MemoryStream
        Dim strFont As String
        Try
            myBinFormatter.Serialize(memstream, fnt)
            strFont = Convert.ToBase64String(memstream.ToArray())
        Catch
            strFont = String.Empty
        Finally
            memstream.Close()
        End Try
        Return strFont
    End Function 'SerializeFontObject

    ' Creates a font object from a string.
    Private Function DeserializeFontObject(ByVal fnt As String) As Font
        ' Setting FontOnlyBinder before Deserialize makes the formatter check every type named in
        ' the stream with it. Invalid Base64 throws from FromBase64String before the Try, and
        ' other errors reach the caller after Finally closes the stream.
        Dim myBinFormatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
        myBinFormatter.Binder = New FontOnlyBinder
        Dim memstream As New System.IO.MemoryStream(Convert.FromBase64String(fnt))
        Dim myFont As Font
        Try
            ' DirectCast requires the root object to be a Font.
            myFont = DirectCast(myBinFormatter.Deserialize(memstream), Font)
        Finally
            If Not (memstream Is Nothing) Then
                memstream.Close()
            End If
        End Try
        Return myFont
    End Function

    ' Allows only the types that make up a serialized font.
    Private Class FontOnlyBinder
        Inherits System.Runtime.Serialization.SerializationBinder
        ''' <summary>
        ''' Returning Nothing lets the formatter resolve the type itself, so only Font, FontStyle
        ''' and GraphicsUnit from the assembly named exactly System.Drawing pass. Any other type, or
        ''' any assembly name that does not begin with "System.Drawing,", stops deserialization with
        ''' a SerializationException that names the type.
        ''' </summary>
        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            If assemblyName IsNot Nothing AndAlso assemblyName.StartsWith("System.Drawing,") Then
                Select Case typeName
                    Case "System.Drawing.Font", "System.Drawing.FontStyle", "System.Drawing.GraphicsUnit"
                        Return Nothing
                End Select
            End If
            Throw New System.Runtime.Serialization.SerializationException("Unexpected type in font data: " & typeName)
        End Function
    End Class

End Class
