' Holds a label-sheet layout and persists it as one row of a Nastaveni table in a DataSet XML
' file. The layout covers page width and height, offsets from the top-left corner, column and row
' spacing, column and row counts, a font, an address text and Last_Used_ID. Load reads every value
' from that row; for a blank path or a missing file it takes the values from LoadDefaultSettings
' instead. Save writes them back under the same column names. The font is stored as text, through
' SerializeFontObject on save and DeserializeFontObject on load.
Option Explicit On

Imports System.IO
Imports System.Data


Public Class clsCfgLabels

    Private mvar_Last_Used_ID As String 'local copy
    Private mvar_Address As String 'local copy
    ''' <summary>
    ''' The fields are Integer while the public properties are Object, so setting a property
    ''' converts the value: "830" becomes 830, and a non-numeric string throws.
    ''' </summary>
    Private mvar_PageSizeWidth As Integer 'local copy
    Private mvar_PageSizeHeight As Integer 'local copy
    Private mvar_LeftCornerDistanc As Integer 'local copy
    Private mvar_UpCornerDistanc As Integer 'local copy
    Private mvar_ColumnsDistanc As Integer 'local copy
    Private mvar_RowsDistanc As Integer 'local copy
    Private mvar_ColumnsCount As Integer 'local copy
    Private mvar_RowsCount As Integer 'local copy
    Private mvar_PageLabelsFont As System.Drawing.Font 'local copy


    Public Property Last_Used_ID() As Object
        Get
            Last_Used_ID = mvar_Last_Used_ID
        End Get
        Set(ByVal value As Object)
            mvar_Last_Used_ID = value
        End Set
    End Property


    Public Property Address() As Object
        Get
            Address = mvar_Address
        End Get
        Set(ByVal value As Object)
            mvar_Address = value
        End Set
    End Property


    Public Property PageSizeWidth() As Object
        Get
            PageSizeWidth = mvar_PageSizeWidth
        End Get
        Set(ByVal value As Object)
            mvar_PageSizeWidth = value
        End Set
    End Property


    Public Property PageSizeHeight() As Object
        Get
            PageSizeHeight = mvar_PageSizeHeight
        End Get
        Set(ByVal value As Object)
            mvar_PageSizeHeight = value
        End Set
    End Property


    Public Property LeftCornerDistanc() As Object
        Get
            LeftCornerDistanc = mvar_LeftCornerDistanc
        End Get
        Set(ByVal value As Object)
            mvar_LeftCornerDistanc = value
        End Set
    End Property


    Public Property UpCornerDistanc() As Object
        Get
            UpCornerDistanc = mvar_UpCornerDistanc
        End Get
        Set(ByVal value As Object)
            mvar_UpCornerDistanc = value
        End Set
    End Property


    Public Property ColumnsDistanc() As Object
        Get
            ColumnsDistanc = mvar_ColumnsDistanc
        End Get
        Set(ByVal value As Object)
            mvar_ColumnsDistanc = value
        End Set
    End Property


    Public Property RowsDistanc() As Object
        Get
            RowsDistanc = mvar_RowsDistanc
        End Get
        Set(ByVal value As Object)
            mvar_RowsDistanc = value
        End Set
    End Property


    Public Property ColumnsCount() As Object
        Get
            ColumnsCount = mvar_ColumnsCount
        End Get
        Set(ByVal value As Object)
            mvar_ColumnsCount = value
        End Set
    End Property


    Public Property RowsCount() As Object
        Get
            RowsCount = mvar_RowsCount
        End Get
        Set(ByVal value As Object)
            mvar_RowsCount = value
        End Set
    End Property


    Public Property PageLabelsFont() As Object
        Get
            PageLabelsFont = mvar_PageLabelsFont
        End Get
        Set(ByVal value As Object)
            mvar_PageLabelsFont = value
        End Set
    End Property

    Public Sub Load(ByVal ConfigFile As String)

        Dim Nastaveni As DataTable
        Dim NastaveniSet As New DataSet
        Dim FI As FileInfo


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

        ' There is no Try here, so a missing table, row or column throws to the caller. The
        ' envelope loader, by contrast, falls back to defaults.
        mvar_Last_Used_ID = Nastaveni.Rows(0).Item("Last_Used_ID")
        mvar_Address = Nastaveni.Rows(0).Item("Address")
        ' ReadXml without a schema reads every value as text, so each number is converted on
        ' assignment; a PageSizeWidth read as "830" is stored as 830.
        mvar_PageSizeWidth = Nastaveni.Rows(0).Item("PageSizeWidth")
        mvar_PageSizeHeight = Nastaveni.Rows(0).Item("PageSizeHeight")
        mvar_LeftCornerDistanc = Nastaveni.Rows(0).Item("LeftCornerDistanc")
        mvar_UpCornerDistanc = Nastaveni.Rows(0).Item("UpCornerDistanc")
        mvar_ColumnsDistanc = Nastaveni.Rows(0).Item("ColumnsDistanc")
        mvar_RowsDistanc = Nastaveni.Rows(0).Item("RowsDistanc")
        mvar_ColumnsCount = Nastaveni.Rows(0).Item("ColumnsCount")
        mvar_RowsCount = Nastaveni.Rows(0).Item("RowsCount")
        ' CStr throws if the cell is DBNull, and DeserializeFontObject passes any converter
        ' exception on to the caller.
        mvar_PageLabelsFont = _
                  DeserializeFontObject(CStr(Nastaveni.Rows(0).Item("PageLabelsFont")))

    End Sub
    Public Sub LoadDefaultSettings()

        ' These defaults apply when there is no file to read; saving right after them writes 830
        ' and 1170 for the page size and an Arial 12 bold font.
        mvar_Last_Used_ID = "A4"
        mvar_Address = "Testing address"
        mvar_PageSizeWidth = 830
        mvar_PageSizeHeight = 1170

        mvar_LeftCornerDistanc = 20
        mvar_UpCornerDistanc = 20
        mvar_ColumnsDistanc = 400
        mvar_RowsDistanc = 100
        mvar_ColumnsCount = 2
        mvar_RowsCount = 10
        mvar_PageLabelsFont = New System.Drawing.Font("Arial", 12, System.Drawing.FontStyle.Bold)
    End Sub
    Public Sub Save(ByVal ConfigFile As String)
        Dim Nastaveni As DataSet
        Nastaveni = New DataSet()
        Dim tabulka As DataTable
        Dim radka As DataRow
        If Len(Trim(ConfigFile)) = 0 Then
            MsgBox("Bohužel má název souboru nulovou délku ! Data nelze uložit !")
            Exit Sub
        End If

        Nastaveni.Tables.Add("Nastaveni")
        tabulka = Nastaveni.Tables("Nastaveni")

        ' Columns added by name only are string columns, so the integers are written in their text
        ' form and Load reads them back the same way.
        tabulka.Columns.Add("Last_Used_ID")
        tabulka.Columns.Add("Address")
        tabulka.Columns.Add("PageSizeWidth")
        tabulka.Columns.Add("PageSizeHeight")
        tabulka.Columns.Add("LeftCornerDistanc")
        tabulka.Columns.Add("UpCornerDistanc")
        tabulka.Columns.Add("ColumnsDistanc")
        tabulka.Columns.Add("RowsDistanc")
        tabulka.Columns.Add("ColumnsCount")
        tabulka.Columns.Add("RowsCount")
        tabulka.Columns.Add("PageLabelsFont")

        radka = tabulka.NewRow()
        ' The row is added before it is filled; the values assigned next still reach the table
        ' because they update the same DataRow object.
        tabulka.Rows.Add(radka)

        radka.Item("Last_Used_ID") = mvar_Last_Used_ID
        radka.Item("Address") = mvar_Address
        radka.Item("PageSizeWidth") = mvar_PageSizeWidth
        radka.Item("PageSizeHeight") = mvar_PageSizeHeight
        radka.Item("LeftCornerDistanc") = mvar_LeftCornerDistanc
        radka.Item("UpCornerDistanc") = mvar_UpCornerDistanc
        radka.Item("ColumnsDistanc") = mvar_ColumnsDistanc
        radka.Item("RowsDistanc") = mvar_RowsDistanc
        radka.Item("ColumnsCount") = mvar_ColumnsCount
        radka.Item("RowsCount") = mvar_RowsCount
        ' A font that cannot be converted is saved as an empty string, which Load then hands to
        ' DeserializeFontObject.
        radka.Item("PageLabelsFont") = SerializeFontObject(mvar_PageLabelsFont)
        Nastaveni.WriteXml(ConfigFile)

    End Sub

    ''' <summary>
    ''' Converts a font to text using the invariant culture, so the stored form does not depend on
    ''' the current culture's number format.
    ''' </summary>
    Private Function SerializeFontObject(ByVal fnt As System.Drawing.Font) As String
        Dim fconv As New System.Drawing.FontConverter

        Try
            Return fconv.ConvertToInvariantString(fnt)
        Catch
            Return String.Empty
        End Try

    End Function

    ''' <summary>
    ''' The inverse of SerializeFontObject; the DirectCast fails if the converter returns anything
    ''' other than a Font.
    ''' </summary>
    Private Function DeserializeFontObject(ByVal fnt As String) As System.Drawing.Font
        Dim fconv As New System.Drawing.FontConverter

        Return DirectCast(fconv.ConvertFromInvariantString(fnt), System.Drawing.Font)

    End Function
End Class
