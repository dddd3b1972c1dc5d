' Holds the application settings kept in the SETTING table, read through the shared oFbConnection
' by Load and written back by Update. Load reads only the first row and fails if the table is
' empty. Setting lang also switches the culture of the current thread.
Imports System.Globalization
Imports System.Threading
Imports FirebirdSql.Data.FirebirdClient
Public Class C_ApplicationSetting
    Private dsCommand As New FbDataAdapter
    Private _unit As String '
    Private _lang As String
    Private _Default_print_country As Boolean
    Sub New()
    End Sub
    Public Sub Load()
        Dim ds As New DataSet
        dsCommand.SelectCommand() = New FbCommand("select * from SETTING", oFbConnection)
        dsCommand.Fill(ds, "Setting")
        _unit = Trim(CStr(ds.Tables("Setting").Rows(0).Item("UNIT")))
        _lang = Trim(CStr(ds.Tables("Setting").Rows(0).Item("LANG")))
        ' The trimmed text is converted to Boolean implicitly: "1" gives True and "0" gives False,
        ' matching what Update writes.
        _Default_print_country = Trim(CStr(ds.Tables("Setting").Rows(0).Item("DEFAULT_PRINT_COUNTRY")))
    End Sub

    Public Sub Update()
        ' No WHERE clause, so every row of SETTING is overwritten. DEFAULT_PRINT_COUNTRY goes in
        ' as a literal 1 or 0, while lang and unit are parameters, with Nothing sent as an empty
        ' string.
        dsCommand.UpdateCommand() = New FbCommand( _
        "Update ""SETTING"" SET ""LANG""=@lang" & _
        ", ""UNIT""=@unit" & _
        ", ""DEFAULT_PRINT_COUNTRY""=" & _
        (IIf(_Default_print_country, "1", "0") & "") _
        , oFbConnection)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@lang", If(_lang, ""))
        dsCommand.UpdateCommand.Parameters.AddWithValue("@unit", If(_unit, ""))
        dsCommand.UpdateCommand.ExecuteNonQuery()

    End Sub
    Public Property unit() As String
        Get
            Return _unit
        End Get
        Set(ByVal Value As String)
            _unit = Value
        End Set
    End Property
    Public Property lang() As String
        Get
            Return _lang
        End Get
        Set(ByVal Value As String)
            _lang = Value
            ' CultureInfo throws for an unknown culture name, and by then _lang has already
            ' changed.
            Thread.CurrentThread.CurrentCulture = New CultureInfo(Value)
            Thread.CurrentThread.CurrentUICulture = New CultureInfo(Value)

        End Set
    End Property
    Public Property Default_print_country() As Boolean
        Get
            Return _Default_print_country
        End Get
        Set(ByVal Value As Boolean)
            _Default_print_country = Value
        End Set
    End Property

End Class
