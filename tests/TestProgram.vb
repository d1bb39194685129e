' Starts TiskObalek's own code as the program does (mdlGlobal.Init) on a fresh copy of the new-installation
' database, in a folder of its own that becomes the current directory.
Imports System.Globalization
Imports System.IO
Imports System.Threading
Imports FirebirdSql.Data.FirebirdClient
Imports TiskObalek

Module TestProgram
    Private nativeLoaded As Boolean
    Public ReadOnly OutputFolder As String = Path.GetDirectoryName(GetType(TestProgram).Assembly.Location)

    ''' <summary>Opens a fresh copy of ENVELOPE.FDB (or the given database file) under the given culture.</summary>
    Public Function StartProgram(culture As String, Optional database As String = Nothing) As String
        If oFbConnection.State <> ConnectionState.Closed Then oFbConnection.Close()
        If Not nativeLoaded Then
            ' Mono finds the libfbembed.so link only in the current directory: load it once from here.
            Directory.SetCurrentDirectory(OutputFolder)
            FbConnection.CreateDatabase("Database=probe.fdb;ServerType=1;User=SYSDBA", 4096, False, True)
            File.Delete("probe.fdb")
            nativeLoaded = True
        End If
        Dim folder As String = Path.Combine(Path.GetTempPath(), "tisk-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        File.Copy(If(database, Path.Combine(OutputFolder, "ENVELOPE.FDB")), Path.Combine(folder, "ENVELOPE.FDB"))
        Directory.SetCurrentDirectory(folder)
        Thread.CurrentThread.CurrentCulture = New CultureInfo(culture)
        Init()
        Return folder
    End Function

    ''' <summary>Closes the program's connection and starts it again on the same database.</summary>
    Public Sub RestartProgram()
        oFbConnection.Close()
        Init()
    End Sub

    ''' <summary>First column of the first row of a query on the program's connection.</summary>
    Public Function Scalar(sql As String) As Object
        Using cmd As New FbCommand(sql, oFbConnection)
            Return cmd.ExecuteScalar()
        End Using
    End Function
End Module
