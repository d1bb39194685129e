''' <summary>
''' Keeps label-sheet page layouts in an XML file beside the executable, one row per Page_ID, with
''' lengths in hundredths of an inch and the font stored as Base64 text. The constructor makes sure
''' that file exists. If only an older millimetre file is present, it converts that file; otherwise
''' it seeds two default pages. Insert, update and delete each clear the shared oDataSet, reload the
''' whole file, change it in memory and write the whole file back. The file on disk therefore
''' carries the state between calls, not the in-memory set.
''' </summary>
Public Class DBPagesLabel

    Dim dsCommand As OleDb.OleDbDataAdapter
    ''' <summary>
    ''' Current file, measured in hundredths of an inch; the A4 default width of 830 means 8.30 in.
    ''' </summary>
    Dim DBListPagesLabels_filename As String = Application.StartupPath & "/PagesLabelsInch.xml"
    ''' <summary>
    ''' Older millimetre file. Only the conversion reads it, and this class never changes or deletes
    ''' it.
    ''' </summary>
    Dim DBListPagesLabels_filename_old_mm As String = Application.StartupPath & "/PagesLabels.xml"
    ''' <summary>
    ''' All methods share this object. Each call clears and reloads it, so rows a caller got earlier
    ''' from GetAllRecords are replaced.
    ''' </summary>
    Dim oDataSet As DataSet = New DataSet()

    Public Sub New()
        Dim oFileInch As New IO.FileInfo(DBListPagesLabels_filename)
        Dim oFileMM As IO.FileInfo
        ' The inch file wins when it exists and the millimetre file is then ignored; conversion
        ' runs only when the inch file is missing and the old one is present.
        If Not oFileInch.Exists Then
            oFileMM = New IO.FileInfo(DBListPagesLabels_filename_old_mm)
            If oFileMM.Exists Then
                PrevodTabulkyZ_MM_na_100Inch()
            Else
                CreateTable()
            End If
        Else
            CheckAndRepairTable()
        End If
    End Sub

    ''' <summary>
    ''' Overwrites every column of the first row whose Page_ID equals the argument. When none
    ''' matches, the file is still rewritten unchanged and True is still returned; read and write
    ''' errors are not caught.
    ''' </summary>
    Public Function UpdatePage(ByVal Page_ID As String,
                                ByVal Address As String,
                                ByVal PageSizeWidth As Integer,
                                ByVal PageSizeHeight As Integer,
                                ByVal LeftCornerDistanc As Integer,
                                ByVal UpCornerDistanc As Integer,
                                ByVal ColumnsDistanc As Integer,
                                ByVal RowsDistanc As Integer,
                                ByVal ColumnsCount As Integer,
                                ByVal RowsCount As Integer,
                                ByVal PageLabelsFont As Font
                                ) As Boolean

        ' Clear empties the rows but keeps any table definitions, so ReadXml loads into the same
        ' DataSet object.
        oDataSet.Clear()
        oDataSet.ReadXml(DBListPagesLabels_filename)
        Dim oTable As DataTable = oDataSet.Tables("PagesLabels")
        For Each oRow As DataRow In oTable.Rows
            If Page_ID = oRow("Page_ID").ToString() Then
                oRow.Item("Page_ID") = Page_ID
                oRow.Item("Address") = Address
                oRow.Item("PageSizeWidth") = PageSizeWidth
                oRow.Item("PageSizeHeight") = PageSizeHeight
                oRow.Item("LeftCornerDistanc") = LeftCornerDistanc
                oRow.Item("UpCornerDistanc") = UpCornerDistanc
                oRow.Item("ColumnsDistanc") = ColumnsDistanc
                oRow.Item("RowsDistanc") = RowsDistanc
                oRow.Item("ColumnsCount") = ColumnsCount
                oRow.Item("RowsCount") = RowsCount
                ' A font that fails to serialize is stored as an empty string instead of stopping
                ' the update.
                oRow.Item("PageLabelsFont") = SerializeFontObject(PageLabelsFont)
                Exit For
            End If
        Next
        oDataSet.WriteXml(DBListPagesLabels_filename)
        Return True
    End Function
 
    ''' <summary>
    ''' Appends a row without checking Page_ID. A duplicate ID yields two rows, and UpdatePage and
    ''' DeletePage then act only on the first.
    ''' </summary>
    Public Function InsertPage(ByVal Page_ID As String,
                                 ByVal Address As String,
                                 ByVal PageSizeWidth As Integer,
                                 ByVal PageSizeHeight As Integer,
                                 ByVal LeftCornerDistanc As Integer,
                                 ByVal UpCornerDistanc As Integer,
                                 ByVal ColumnsDistanc As Integer,
                                 ByVal RowsDistanc As Integer,
                                 ByVal ColumnsCount As Integer,
                                 ByVal RowsCount As Integer,
                                 ByVal PageLabelsFont As Font
                                ) As Boolean

        oDataSet.Clear()
        oDataSet.ReadXml(DBListPagesLabels_filename)
        Dim oRow As DataRow
        Dim oTable As DataTable = oDataSet.Tables("PagesLabels")

        oRow = oTable.NewRow
        ' The row is added before its fields are set. The values still reach the table because the
        ' same row object is filled afterwards.
        oTable.Rows.Add(oRow)


        oRow("Page_ID") = Page_ID
        oRow("Address") = Address
        oRow("PageSizeWidth") = PageSizeWidth
        oRow("PageSizeHeight") = PageSizeHeight
        oRow("LeftCornerDistanc") = LeftCornerDistanc
        oRow("UpCornerDistanc") = UpCornerDistanc
        oRow("ColumnsDistanc") = ColumnsDistanc
        oRow("RowsDistanc") = RowsDistanc
        oRow("ColumnsCount") = ColumnsCount
        oRow("RowsCount") = RowsCount
        oRow("PageLabelsFont") = SerializeFontObject(PageLabelsFont)

        oDataSet.WriteXml(DBListPagesLabels_filename)
        Return True
    End Function

    ''' <summary>
    ''' Removes the first row whose Page_ID matches. An unknown ID leaves the data unchanged, but
    ''' the file is still rewritten and True returned.
    ''' </summary>
    Public Function DeletePage(ByVal Page_ID As String) As Boolean

        oDataSet.Clear()
        oDataSet.ReadXml(DBListPagesLabels_filename)
        Dim oTable As DataTable = oDataSet.Tables("PagesLabels")
        For Each oRow As DataRow In oTable.Rows
            If Page_ID = oRow("Page_ID").ToString() Then
                oTable.Rows.Remove(oRow)
                ' Leaving the loop right after Remove is required, because continuing a For Each
                ' over a collection that has just changed throws.
                Exit For
            End If
        Next
        oDataSet.WriteXml(DBListPagesLabels_filename)
        Return True
    End Function

    ''' <summary>
    ''' Returns the shared oDataSet itself, so any later call on this object that clears and reloads
    ''' it also changes what this caller holds.
    ''' </summary>
    Public Function GetAllRecords() As DataSet

        oDataSet.Clear()
        oDataSet.ReadXml(DBListPagesLabels_filename)
        Return (oDataSet)
    End Function

    ''' <summary>
    ''' Builds the PagesLabels table with string columns and two sample pages, writes the file, then
    ''' clears the rows. The table definition stays in oDataSet for later reloads.
    ''' </summary>
    Private Sub CreateTable()

        Dim oRow As DataRow

        oDataSet.Tables.Add("PagesLabels")
        Dim oTable As DataTable = oDataSet.Tables("PagesLabels")
        oTable.Columns.Add("Page_ID")
        oTable.Columns.Add("Address")
        oTable.Columns.Add("PageSizeWidth")
        oTable.Columns.Add("PageSizeHeight")
        oTable.Columns.Add("LeftCornerDistanc")
        oTable.Columns.Add("UpCornerDistanc")
        oTable.Columns.Add("ColumnsDistanc")
        oTable.Columns.Add("RowsDistanc")
        oTable.Columns.Add("ColumnsCount")
        oTable.Columns.Add("RowsCount")
        oTable.Columns.Add("PageLabelsFont")

        ' A4 at 830 x 1170, which is 8.30 x 11.70 in, with two columns 4.00 in apart and ten rows
        ' 1.00 in apart.
        oRow = oTable.NewRow
        oTable.Rows.Add(oRow)
        oRow("Page_ID") = "A4"
        oRow("Address") = "Testing address"
        oRow("PageSizeWidth") = 830
        oRow("PageSizeHeight") = 1170
        oRow("LeftCornerDistanc") = 20
        oRow("UpCornerDistanc") = 20
        oRow("ColumnsDistanc") = 400
        oRow("RowsDistanc") = 100
        oRow("ColumnsCount") = 2
        oRow("RowsCount") = 10
        oRow("PageLabelsFont") = SerializeFontObject(New Font("Arial", 12, FontStyle.Bold))

        ' A5 at 583 x 827, which is 5.83 x 8.27 in, with two columns 2.20 in apart and eight rows.
        oRow = oTable.NewRow
        oTable.Rows.Add(oRow)
        oRow("Page_ID") = "A5"
        oRow("Address") = "Testing address"
        oRow("PageSizeWidth") = 583
        oRow("PageSizeHeight") = 827
        oRow("LeftCornerDistanc") = 20
        oRow("UpCornerDistanc") = 20
        oRow("ColumnsDistanc") = 220
        oRow("RowsDistanc") = 100
        oRow("ColumnsCount") = 2
        oRow("RowsCount") = 8
        oRow("PageLabelsFont") = SerializeFontObject(New Font("Arial", 12, FontStyle.Bold))

        oDataSet.WriteXml(DBListPagesLabels_filename)
        oDataSet.Clear()
    End Sub

    Private Function CheckAndRepairTable() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Reads the millimetre file, rescales the six length columns of every row and saves the result
    ''' as the inch file. Counts, address and font pass through unchanged.
    ''' </summary>
    Private Function PrevodTabulkyZ_MM_na_100Inch() As Boolean
        Const KONST_INCH As Double = 25.4

        Dim prepocet As DataSet = New DataSet()
        Dim oDataSetDataTableMM As DataTable = New DataTable

        prepocet.ReadXml(DBListPagesLabels_filename_old_mm)

        oDataSetDataTableMM = prepocet.Tables("PagesLabels")

        For Each oDataSetDataRowMM As DataRow In oDataSetDataTableMM.Rows
            ' Dividing millimetres by 25.4 gives inches, and multiplying by 100 gives hundredths.
            ' For example, 210 mm becomes 210 / 25.4 * 100 ≈ 826.77; no rounding is applied here.
            oDataSetDataRowMM.Item("PageSizeWidth") = ((CDbl(oDataSetDataRowMM.Item("PageSizeWidth")) / KONST_INCH) * 100)  '  Mili to  INCH 
            oDataSetDataRowMM.Item("PageSizeHeight") = ((CDbl(oDataSetDataRowMM.Item("PageSizeHeight")) / KONST_INCH) * 100)  '  Mili to  INCH 

            oDataSetDataRowMM.Item("LeftCornerDistanc") = ((CDbl(oDataSetDataRowMM.Item("LeftCornerDistanc")) / KONST_INCH) * 100)  '  Mili to  INCH 
            oDataSetDataRowMM.Item("UpCornerDistanc") = ((CDbl(oDataSetDataRowMM.Item("UpCornerDistanc")) / KONST_INCH) * 100) '  Mili to  INCH 

            oDataSetDataRowMM.Item("ColumnsDistanc") = ((CDbl(oDataSetDataRowMM.Item("ColumnsDistanc")) / KONST_INCH) * 100) ' INCH 
            oDataSetDataRowMM.Item("RowsDistanc") = ((CDbl(oDataSetDataRowMM.Item("RowsDistanc")) / KONST_INCH) * 100) ' INCH 
        Next
        prepocet.WriteXml(DBListPagesLabels_filename)
        Return True
    End Function

    ''' <summary>
    ''' Turns a Font into Base64 text of its binary-serialized form so that it fits in an XML string
    ''' column. Any serialization error gives an empty string.
    ''' </summary>
    Private Function SerializeFontObject(ByVal fnt As Font) As String
        Dim bf As New Runtime.Serialization.Formatters.Binary.BinaryFormatter()
        Dim ms As New System.IO.MemoryStream()
        Try
            'serialize the font to the memory stream
            bf.Serialize(ms, fnt)
            'get the base64 encoded string using this method of Convert class
            Return Convert.ToBase64String(ms.ToArray())
        Catch
            Return String.Empty
        Finally
            ms.Close()
        End Try
    End Function

End Class
