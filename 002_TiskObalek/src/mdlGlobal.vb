' Holds the program-wide state and the startup routine. Init fills the shared application object,
' checks registration, opens a single embedded Firebird connection, runs the database upgrade,
' loads settings into the unit and thread culture, and finally checks for updates. Later code
' relies on that order, since the settings and culture come after the open connection. Small
' string helpers and a URL opener that reports a launch failure are also shared here.
Imports MimeTra
Imports FirebirdSql.Data.FirebirdClient
Imports System.Reflection
Imports System.Threading
Imports System.Globalization

Module mdlGlobal
    ''' <summary>
    ''' Stays Nothing until Init runs, so any use before the start form is constructed fails.
    ''' </summary>
    Public oApplication As clsApplication
    Public oApplicationSettings As New C_ApplicationSetting

    ''' <summary>
    ''' This single connection is opened once in Init and left open for the whole session.
    ''' </summary>
    Public oFbConnection As New FbConnection
    Public UserAdmin As Boolean = False
    Public UserUnit As SystemUnits = SystemUnits.Inch
    Public Enum SystemUnits As Byte
        Inch = 1
        MM = 2
    End Enum

    Public Sub Init()
        oApplication = New clsApplication
        ' Info
        oApplication.AplikaceRegName = "PrintEnvelopes" & Assembly.GetExecutingAssembly().GetName().Version.Major.ToString
        oApplication.AplikaceName = Assembly.GetExecutingAssembly().GetName().Name
        oApplication.Verze = Assembly.GetExecutingAssembly().GetName().Version.ToString

        oApplication.CheckRegistering()

        Dim connectionStr As New FbConnectionStringBuilder
        connectionStr.Database = "ENVELOPE.FDB"
        connectionStr.Pooling = False
        connectionStr.ServerType = FbServerType.Embedded
        connectionStr.UserID = "SYSDBA"
        connectionStr.Password = "YOUR_DB_PASSWORD"
        connectionStr.Dialect = 3
        connectionStr.Charset = "UTF8"
        ' Jestlize bude pouziv FireBird Server - je nutne soubor fbclient.dll z adresare win32 nebo win64 zkopiroval do adresare out
        '  a nastavit connectionStr.ServerType = FbServerType.Default
        oFbConnection.ConnectionString = connectionStr.ConnectionString
        ' Open throws if the database file cannot be reached, and Init does not catch it.
        oFbConnection.Open()

        'upgrade database
        Call CheckDBUpdate()

        ' --- nastaveni jazyka --- 
        oApplicationSettings.Load()
        ' Only the exact value inch selects inches. Any other value, including an empty one,
        ' selects millimetres.
        If oApplicationSettings.unit = "inch" Then
            UserUnit = SystemUnits.Inch
        Else
            UserUnit = SystemUnits.MM
        End If

        ' lang must be a valid culture name, otherwise the CultureInfo constructor throws.
        Thread.CurrentThread.CurrentCulture = New CultureInfo(oApplicationSettings.lang)
        Thread.CurrentThread.CurrentUICulture = New CultureInfo(oApplicationSettings.lang)

        oApplication.cenaBezDPH_CZK = 350
        oApplication.CheckUpdate()
    End Sub

    Private Sub CheckDBUpdate()
        ' The upgrade depends only on creating this object; the instance is not kept.
        Dim objUpgradeDB As New DBVersion
    End Sub

    ''' <summary>
    ''' If the string is longer than iLen, the cut is returned without trimming, otherwise the whole
    ''' string is returned trimmed. For example, "  abc " with 3 gives "  a", and with 10 gives
    ''' "abc".
    ''' </summary>
    Public Function strLeft(ByVal strParam As String, ByVal iLen As Integer) As String
        If iLen > 0 Then
            If strParam.Length > iLen Then
                Return strParam.Substring(0, iLen)
            Else
                Return strParam.Trim
            End If
        Else
            Return strParam.Trim
        End If

    End Function
    ''' <summary>
    ''' When iLen fits, the last iLen characters are returned, so "abcdef" with 2 gives "ef". A
    ''' longer iLen returns the string unchanged, and a negative one makes Substring throw.
    ''' </summary>
    Public Function strRight(ByVal strParam As String, ByVal iLen As Integer) As String
        If iLen > strParam.Length Then
            Return strParam
        Else
            Return strParam.Substring(strParam.Length - iLen, iLen)
        End If



    End Function
    Public Function OpenUrl(ByVal url As String) As Boolean
        Try
            System.Diagnostics.Process.Start(url)

            Return True

        Catch win32Exception As System.ComponentModel.Win32Exception When win32Exception.ErrorCode = -2147467259

            MsgBox(My.Resources.texty.nedostupny_soubor_url)

            Return False
        End Try
    End Function

End Module
