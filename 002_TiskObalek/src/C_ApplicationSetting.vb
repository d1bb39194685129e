' Keeps the application settings from the SETTING table in memory through oFbConnection. Load
' copies UNIT, LANG and DEFAULT_PRINT_COUNTRY from the first row into private fields. The
' properties read and change those fields, and Update writes all three back in one statement.
' Until Load or a setter runs, the fields keep their defaults.
Imports System.Globalization
Imports FirebirdSql.Data.FirebirdClient

Public Class C_ApplicationSetting
    '-------------------------------------------------------------------------------------------------------------------------
    '   Declarace
    '-------------------------------------------------------------------------------------------------------------------------
    Private dsCommand As New FbDataAdapter

    '-------------------------------------------------------------------------------------------------------------------------
    '   Nacteni nastaveni
    '-------------------------------------------------------------------------------------------------------------------------
    Private _unit As String
    Private _lang As String
    Private _Default_print_country As Boolean

    '------------------------------------------------------------------------------------------------------------------
    '   Nacítaní všech dat do objektu
    '------------------------------------------------------------------------------------------------------------------
    Public Sub Load()
        Dim ds As New DataSet
        dsCommand.SelectCommand = New FbCommand("select * from SETTING", oFbConnection)
        dsCommand.Fill(ds, "Setting")

        ' Only row 0 is read, so an empty SETTING table makes this throw.
        Me._unit = Trim(ds.Tables("Setting").Rows(0).Item("UNIT"))
        Me._lang = Trim(ds.Tables("Setting").Rows(0).Item("LANG"))
        ' The trimmed text is converted to Boolean, so "1" gives True and "0" gives False.
        Me._Default_print_country = Trim(ds.Tables("Setting").Rows(0).Item("DEFAULT_PRINT_COUNTRY"))

    End Sub

    '------------------------------------------------------------------------------------------------------------------
    '   Ulozeni zmen do DB
    '------------------------------------------------------------------------------------------------------------------
    Public Sub Update()
        ' With no WHERE clause, every SETTING row gets these values. The Boolean goes in as a
        ' literal 1 or 0, and LANG and UNIT go in as parameters, with Nothing sent as an empty
        ' string.
        dsCommand.UpdateCommand = New FbCommand("Update ""SETTING"" SET ""LANG""=@LANG, ""UNIT""=@UNIT, ""DEFAULT_PRINT_COUNTRY""=" & IIf(Me._Default_print_country = True, "1", "0") & "", oFbConnection)
        dsCommand.UpdateCommand.Parameters.AddWithValue("@LANG", If(Me._lang, ""))
        dsCommand.UpdateCommand.Parameters.AddWithValue("@UNIT", If(Me._unit, ""))
        ' This runs directly rather than through the adapter, so oFbConnection must already be
        ' open.
        dsCommand.UpdateCommand.ExecuteNonQuery()
    End Sub


    '-------------------------------------------------------------------------------------------------------------------------
    '   Property
    '-------------------------------------------------------------------------------------------------------------------------
    Public Property unit() As String
        Get
            Return Me._unit
        End Get
        Set(ByVal value As String)
            Me._unit = value
        End Set
    End Property
    Public Property lang() As String
        Get
            Return Me._lang
        End Get
        Set(ByVal value As String)
            Me._lang = value
            ' The thread's culture changes only here, and an unknown culture name throws; Load
            ' sets the field without touching the culture.
            Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo(value)
            Threading.Thread.CurrentThread.CurrentUICulture = New CultureInfo(value)
        End Set
    End Property
    Public Property Default_print_country() As Boolean
        Get
            Return Me._Default_print_country
        End Get
        Set(ByVal value As Boolean)
            Me._Default_print_country = value
        End Set
    End Property
End Class
