' Holds the envelope settings (logo file path, Last_Used_ID and sender text) and stores them as a
' single-row "Nastaveni" table in a DataSet XML file. Load switches to LoadDefaultSettings when
' the file name is blank or the file does not exist. Save writes the same three columns back, so
' Save followed by Load restores the values. Only PathLogoFile raises PropertyChanged; Load and
' the defaults write the backing fields directly and raise no events.
Imports System.ComponentModel
Imports System.IO
Public Class clsCfgEnvelopeDB
    Implements INotifyPropertyChanged
    'This class serves to store all DB info and read/write config from file.

    Public Event PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    Protected Sub OnPropertyChanged(ByVal name As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(name))
    End Sub

    Dim mvar_PathLogoFile As String
    Public Property PathLogoFile As String
        Get
            Return mvar_PathLogoFile
        End Get
        Set(value As String)
            mvar_PathLogoFile = value
            OnPropertyChanged("PathLogoFile")
        End Set
    End Property
    ' Property Last_Used_ID
    ' sloužící jako index pro další záznamy v tabulce Nastaveni
    Dim mvar_Last_Used_ID As String
    Public Property Last_Used_ID
        Get
            Last_Used_ID = mvar_Last_Used_ID
        End Get
        Set(ByVal value)
            mvar_Last_Used_ID = value
        End Set
    End Property

    Dim mvar_Sender As String
    Public Property Sender
        Get
            Sender = mvar_Sender
        End Get
        Set(ByVal value)
            mvar_Sender = value
        End Set
    End Property

    Public Sub Load(ByVal ConfigFile As String)

        Dim myDataSet As New DataSet
        Dim myConfigFileInfo As FileInfo
        Dim myDataTable As DataTable

        ' A blank or whitespace-only name is treated as no file and gives defaults instead of an
        ' error.
        If Len(Trim(ConfigFile)) = 0 Then
            LoadDefaultSettings()
            Exit Sub
        End If

        myConfigFileInfo = New FileInfo(ConfigFile)
        If Not myConfigFileInfo.Exists Then
            LoadDefaultSettings()
            Exit Sub
        End If
        ' ReadXml sits outside the Try, so malformed XML reaches the caller; only the field reads
        ' below fall back to defaults.
        myDataSet.ReadXml(ConfigFile)

        myDataTable = myDataSet.Tables("Nastaveni")
        ' A missing or empty table, or a missing or null column, makes one of these reads throw;
        ' then all three fields are reset together, including any already read.
        Try
            mvar_Last_Used_ID = myDataTable.Rows(0).Item("Last_Used_ID")
            mvar_Sender = myDataTable.Rows(0).Item("Sender")
            mvar_PathLogoFile = myDataTable.Rows(0).Item("PathLogoFile")
        Catch ex As Exception
            mvar_PathLogoFile = ""
            mvar_Last_Used_ID = "DL"
            mvar_Sender = "Sender"
        End Try
    End Sub

    Public Sub LoadDefaultSettings()
        mvar_PathLogoFile = ""
        mvar_Last_Used_ID = "DL"
        mvar_Sender = "Sender"
    End Sub

    ''' <summary>
    ''' Builds the table anew on each call, and WriteXml replaces the file contents; a blank name
    ''' only shows a message box and writes nothing.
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
        With myDataTableNastaveni
            .Columns.Add("PathLogoFile")
            .Columns.Add("Last_Used_ID")
            .Columns.Add("Sender")
            myDataRow = .NewRow
            .Rows.Add(myDataRow)
        End With

        myDataRow.Item("PathLogoFile") = mvar_PathLogoFile
        myDataRow.Item("Last_Used_ID") = mvar_Last_Used_ID
        myDataRow.Item("Sender") = mvar_Sender

        myDataSet.WriteXml(ConfigFile)
    End Sub

End Class
