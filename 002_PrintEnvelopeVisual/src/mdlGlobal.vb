' Holds the application-wide objects, namely the application object, the settings, the Firebird
' connection, the admin flag and the length unit, along with the startup routine that fills them.
' Init must run before any code uses the connection or settings. It runs the application object's
' registration and update checks and opens an embedded Firebird database. It then loads the
' settings and sets the unit and thread culture from them. When the settings hold no unit, the
' unit is finally chosen from that culture.
Imports System.Reflection

Imports FirebirdSql.Data.FirebirdClient
Imports Order


Module mdlGlobal

    Public oApplication As Order.clsApplication
    Public oApplicationSettings As New C_ApplicationSetting

    Public oFbConnection As New FbConnection

    Public UserAdmin As Boolean = False
    Public UserUnit As SystemUnits = SystemUnits.Inch

    Public Enum SystemUnits As Byte
        Inch
        MM
    End Enum

    Public Sub Init()


        oApplication = New Order.clsApplication
        ' The registry name ends with the major version only, so builds differing in minor version
        ' share it.
        oApplication.AplikaceRegName = "PrintEnvelopesVisual" & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.Major.ToString

        oApplication.AplikaceName = System.Reflection.Assembly.GetExecutingAssembly().GetName().Name
        oApplication.Verze = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString

        oApplication.CheckRegistering()
        oApplication.CheckUpdate()

        Dim setDbConnection As FbConnectionStringBuilder

        setDbConnection = New FbConnectionStringBuilder()

        setDbConnection.Database = "ENVELOPE.FDB"

        setDbConnection.Pooling = False

        ' The embedded engine runs inside this process, so no separate database server is needed.
        setDbConnection.ServerType = FbServerType.Embedded
        setDbConnection.UserID = "SYSDBA"
        setDbConnection.Password = "<DB_PASSWORD>"

        setDbConnection.Dialect = 3
        setDbConnection.Charset = "UTF8"

        oFbConnection.ConnectionString = setDbConnection.ConnectionString
        oFbConnection.Open()

        CheckDBUpdate()
        oApplicationSettings.Load()


        ' Any value other than "inch", including an empty one, gives MM here; an empty value is
        ' decided again at the end of Init.
        If oApplicationSettings.unit = "inch" Then
            UserUnit = SystemUnits.Inch
        Else
            UserUnit = SystemUnits.MM
        End If

        ' An invalid culture name makes CultureInfo throw, while an empty one gives the invariant
        ' culture.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(oApplicationSettings.lang)
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(oApplicationSettings.lang)

        oApplication.cenaBezDPH_CZK = 350

        ' The unit is chosen by culture only when the settings hold none.
        If oApplicationSettings.unit = "" Then UserUnitSelection()

    End Sub

    ''' <summary>
    ''' Short codes map to fixed cultures, so "fr" becomes fr-FR; any other string goes to
    ''' CultureInfo as it stands.
    ''' </summary>
    Private Sub TestovaciNastaveniJazyka(Optional ByRef jazyk As String = "en")

        Select Case jazyk

            Case "en"
                Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB")
                Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo("en-GB")
            Case "fr"
                Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
                Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo("fr-FR")
            Case "sk"
                Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("sk-SK")
                Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo("sk-SK")
            Case Else
                Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(jazyk)
                Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo(jazyk)

        End Select


    End Sub

    ''' <summary>
    ''' Matches exact culture names only: en-US and zh-HK give inches, while en-GB or the neutral
    ''' "en" give millimetres.
    ''' </summary>
    Private Sub UserUnitSelection()

        Dim zeme As Generic.List(Of String)

        zeme = New Generic.List(Of String)

        zeme.Add("en-US")
        zeme.Add("zh-HK")

        If zeme.Contains(Threading.Thread.CurrentThread.CurrentCulture.Name) Then
            UserUnit = SystemUnits.Inch
        Else
            UserUnit = SystemUnits.MM
        End If

    End Sub

    Private Sub CheckDBUpdate()
        Dim oDBVersion As New DBVersion


    End Sub

    ''' <summary>
    ''' Trims only when it does not cut: strLeft("  abc", 3) gives "  a", while strLeft(" ab ", 10)
    ''' or any iLen of 0 or less gives "ab".
    ''' </summary>
    Public Function strLeft(ByVal strParam As String, ByVal iLen As Integer) As String
        If iLen > 0 Then
            If strParam.Length > iLen Then
                strLeft = strParam.Substring(0, iLen)
            Else
                strLeft = strParam.Trim
            End If
        Else
            strLeft = strParam.Trim
        End If
    End Function

    ''' <summary>
    ''' Returns the last iLen characters untrimmed, so strRight("abcdef", 2) gives "ef"; an iLen
    ''' above the length returns the whole string, and a negative one makes Substring throw.
    ''' </summary>
    Public Function strRight(ByVal strParam As String, ByVal iLen As Integer) As String
        If iLen > strParam.Length Then
            strRight = strParam
        Else
            strRight = strParam.Substring(strParam.Length - iLen, iLen)
        End If
    End Function


End Module
