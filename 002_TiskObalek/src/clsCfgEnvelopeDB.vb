' Keeps three envelope settings (logo file path, Last_Used_ID and sender text) and stores them as
' the single row of a table named Nastaveni in a DataSet XML file. Load reads that row and falls
' back to built-in defaults when it cannot. Save writes the current values back under the same
' column names that Load expects.
Imports System.Data
Imports System.IO
Public Class clsCfgEnvelopeDB

    Private mvar_PathLogoFile As String 'local copy
    Private mvar_Last_Used_ID As String 'local copy
    Private mvar_Sender As String 'local copy

    ''' <summary>
    ''' Exposed as Object over a String field, so any assigned value is converted to String when it
    ''' is stored.
    ''' </summary>
    Public Property PathLogoFile() As Object
        Get
            PathLogoFile = mvar_PathLogoFile
        End Get
        Set(ByVal value As Object)
            mvar_PathLogoFile = value
        End Set
    End Property


    Public Property Last_Used_ID() As Object
        Get
            Last_Used_ID = mvar_Last_Used_ID
        End Get
        Set(ByVal value As Object)
            mvar_Last_Used_ID = value
        End Set
    End Property


    Public Property Sender() As Object
        Get
            Sender = mvar_Sender
        End Get
        Set(ByVal value As Object)
            mvar_Sender = value
        End Set
    End Property


    Public Sub Load(ByVal ConfigFile As String)

        Dim Nastaveni As DataTable
        Dim NastaveniSet As New DataSet
        Dim FI As FileInfo

        ' A blank path or a missing file gives the defaults without reading anything.
        If Len(Trim(ConfigFile)) = 0 Then
            Call LoadDefaultSettings()
            Exit Sub
        End If

        FI = New FileInfo(ConfigFile)
        If FI.Exists = False Then
            Call LoadDefaultSettings()
            Exit Sub
        End If

        NastaveniSet.ReadXml(ConfigFile)
        Nastaveni = NastaveniSet.Tables("Nastaveni")

        ' If the first row or any of the three columns is absent, the exception lands in the Catch
        ' below and all three values are reset, including any that were already read.
        Try
            mvar_Last_Used_ID = Nastaveni.Rows(0).Item("Last_Used_ID")
            mvar_Sender = Nastaveni.Rows(0).Item("Sender")
            mvar_PathLogoFile = Nastaveni.Rows(0).Item("PathLogoFile")

        Catch ex As Exception
            'Defaultni parametry
            mvar_PathLogoFile = ""
            ' These are the same defaults as in LoadDefaultSettings; keep both in step.
            mvar_Last_Used_ID = "DL"   'obalka DL
            mvar_Sender = "Sender"   'Sender
        End Try

    End Sub
    Public Sub LoadDefaultSettings()

        mvar_PathLogoFile = ""
        mvar_Last_Used_ID = "DL"   'obalka DL
        mvar_Sender = "Sender"   'Sender

    End Sub
    Public Sub Save(ByVal ConfigFile As String)
        Dim Nastaveni As DataSet
        Nastaveni = New DataSet()
        Dim tabulka As DataTable
        Dim radka As DataRow
        ' A blank name writes nothing; the user only sees a message.
        If Len(Trim(ConfigFile)) = 0 Then
            MsgBox("Bohužel má název souboru nulovou délku ! Data nelze uložit !")
            Exit Sub
        End If

        Nastaveni.Tables.Add("Nastaveni")
        tabulka = Nastaveni.Tables("Nastaveni")

        tabulka.Columns.Add("PathLogoFile")
        tabulka.Columns.Add("Last_Used_ID")
        tabulka.Columns.Add("Sender")

        radka = tabulka.NewRow()
        tabulka.Rows.Add(radka)

        radka.Item("PathLogoFile") = mvar_PathLogoFile
        radka.Item("Last_Used_ID") = mvar_Last_Used_ID
        radka.Item("Sender") = mvar_Sender

        ' Replaces the file's contents with this one-row table.
        Nastaveni.WriteXml(ConfigFile)

    End Sub
End Class
