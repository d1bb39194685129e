' Keeps a list of envelope layouts in an XML file next to the program: page size, left margin,
' sender and receiver text and positions, rotation, fonts and logo placement, each row keyed by
' the text in Page_ID. The constructor makes sure the file exists. It converts an older millimetre
' file when only that one is found, and otherwise writes a set of default envelopes. After that,
' each public method works the same way: it empties the shared DataSet, reads the whole file
' again, changes or returns rows of the Envelopes table, and writes the whole file back, so the
' file rather than memory holds the state between calls. Fonts are kept as Base64 text produced by
' SerializeFontObject.
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary


Public Class DBEnvelopes
    Private dsCommand As System.Data.OleDb.OleDbDataAdapter
    ''' <summary>
    ''' Current file. Sizes and positions in it are in hundredths of an inch, the unit
    ''' PrevodTabulkyZ_MM_na_100Inch converts into.
    ''' </summary>
    Private DBListEnvelopes_filename As String = Application.StartupPath & "/EnvelopesInch.xml"
    ''' <summary>
    ''' Older file in millimetres. It is read only when the inch file is missing, and
    ''' CheckAndRepairTableOld may rewrite it in place. Nothing here deletes it.
    ''' </summary>
    Private DBListEnvelopes_filename_old_mm As String = Application.StartupPath & "/Envelopes.xml"
    ''' <summary>
    ''' Shared by every method. DataSet.Clear removes rows but keeps tables and columns, so rows
    ''' come back only by reading the file again.
    ''' </summary>
    Private oDataSet As New System.Data.DataSet

    Public Sub New()
        'vytvoření listu tabulek, pokud list neexitsuje        
        Dim lst As New FileInfo(DBListEnvelopes_filename)
        ' Three start-up cases. If the inch file is present, only CheckAndRepairTable runs. If
        ' only the millimetre file is present, it is repaired and then converted. If neither is
        ' present, the defaults are written.
        If lst.Exists = False Then
            Dim lst_old_mm As New FileInfo(DBListEnvelopes_filename_old_mm)
            If lst_old_mm.Exists = True Then
                ' Must run before the conversion. PrevodTabulkyZ_MM_na_100Inch reads
                ' PageLeftMargin from every row, and oRow.Item throws for a column the old file
                ' does not have.
                CheckAndRepairTableOld()
                PrevodTabulkyZ_MM_na_100Inch()
            Else
                CreateTable()
            End If

        Else
            CheckAndRepairTable()
        End If

    End Sub
    ''' <summary>
    ''' Finds the first row whose Page_ID text equals Page_ID and overwrites every column with the
    ''' given values; later rows with the same id stay as they are. If no row matches, nothing
    ''' changes but the file is still rewritten. True comes back in every case, so the result does
    ''' not tell the caller whether a row was found.
    ''' </summary>
    Public Function UpdatePage(ByVal Page_ID As String, ByVal PageSizeWidth As Integer, ByVal PageSizeHeight As Integer, _
                           ByVal PageLeftMargin As Integer, Receiver As String, Sender As String, PrintSender As Boolean, _
                           Sender_Left As Integer, Sender_Top As Integer, Receiver_Left As Integer, Receiver_Top As Integer, _
                           Rotate As Boolean, Sender_Font As Font, Receiver_Font As Font, PrintImage As Boolean, _
                           ImageLogoTop As Integer, ImageLogoLeft As Integer, ImageLogoHeight As Integer, _
                           ImageLogoWidth As Integer) As Boolean
        ' Clear before ReadXml is needed. The table has no primary key, so reading into rows
        ' already held would append the file's rows a second time and the write below would save
        ' the duplicates.
        oDataSet.Clear()
        oDataSet.ReadXml(DBListEnvelopes_filename)
        Dim oTable As System.Data.DataTable
        oTable = oDataSet.Tables("Envelopes")

        With oTable
            For Each oRow As System.Data.DataRow In oTable.Rows
                If Page_ID = oRow.Item("Page_ID").ToString Then
                    oRow.Item("Page_ID") = Page_ID
                    oRow.Item("PageSizeWidth") = PageSizeWidth
                    oRow.Item("PageSizeHeight") = PageSizeHeight
                    oRow.Item("PageLeftMargin") = PageLeftMargin
                    oRow.Item("Receiver") = Receiver
                    oRow.Item("Sender") = Sender
                    oRow.Item("PrintSender") = PrintSender
                    oRow.Item("Sender_Left") = Sender_Left
                    oRow.Item("Sender_Top") = Sender_Top
                    oRow.Item("Receiver_Left") = Receiver_Left
                    oRow.Item("Receiver_Top") = Receiver_Top
                    oRow.Item("Rotate") = Rotate
                    ' Fonts are stored as Base64 strings. A font that fails to serialize is saved
                    ' as an empty cell rather than raising an error.
                    oRow.Item("Sender_Font") = SerializeFontObject(Sender_Font)
                    oRow.Item("Receiver_Font") = SerializeFontObject(Receiver_Font)
                    oRow.Item("PrintImage") = PrintImage
                    oRow.Item("ImageLogoTop") = ImageLogoTop
                    oRow.Item("ImageLogoLeft") = ImageLogoLeft
                    oRow.Item("ImageLogoHeight") = ImageLogoHeight
                    oRow.Item("ImageLogoWidth") = ImageLogoWidth
                    ' Stopping at the first match means duplicate Page_ID rows, which InsertPage
                    ' allows, are never updated beyond the first one.
                    Exit For
                End If
            Next
        End With
        ' Writes the whole DataSet, so the file always holds the full table and not just the
        ' changed row.
        oDataSet.WriteXml(DBListEnvelopes_filename)
        Return True
    End Function
    ''' <summary>
    ''' Appends a new row without checking whether Page_ID already exists. With a duplicate,
    ''' UpdatePage and DeletePage act only on whichever matching row comes first in the file.
    ''' Returns True in every case.
    ''' </summary>
    Public Function InsertPage(ByVal Page_ID As String, ByVal PageSizeWidth As Integer, ByVal PageSizeHeight As Integer, _
                               ByVal PageLeftMargin As Integer, Receiver As String, ByVal Sender As String, ByVal PrintSender As Boolean, _
                                ByVal Sender_Left As Integer, Sender_Top As Integer, Receiver_Left As Integer, Receiver_Top As Integer, _
                                Rotate As Boolean, Sender_Font As Font, Receiver_Font As Font, PrintImage As Boolean, _
                                ImageLogoTop As Integer, ImageLogoLeft As Integer, ImageLogoHeight As Integer, _
                                ImageLogoWidth As Integer) As Boolean
        oDataSet.Clear()
        ' Reloaded from disk so the new row joins exactly what the file holds now, not rows left
        ' from an earlier call.
        oDataSet.ReadXml(DBListEnvelopes_filename)
        Dim oRow As System.Data.DataRow
        Dim oTable As System.Data.DataTable
        oTable = oDataSet.Tables("Envelopes")
        oRow = oTable.NewRow
        oTable.Rows.Add(oRow)

        oRow.Item("Page_ID") = Page_ID
        oRow.Item("PageSizeWidth") = PageSizeWidth
        oRow.Item("PageSizeHeight") = PageSizeHeight
        oRow.Item("PageLeftMargin") = PageLeftMargin
        oRow.Item("Receiver") = Receiver
        oRow.Item("Sender") = Sender
        oRow.Item("PrintSender") = PrintSender
        oRow.Item("Sender_Left") = Sender_Left
        oRow.Item("Sender_Top") = Sender_Top
        oRow.Item("Receiver_Left") = Receiver_Left
        oRow.Item("Receiver_Top") = Receiver_Top
        oRow.Item("Rotate") = Rotate
        oRow.Item("Sender_Font") = SerializeFontObject(Sender_Font)
        oRow.Item("Receiver_Font") = SerializeFontObject(Receiver_Font)
        oRow.Item("PrintImage") = PrintImage
        oRow.Item("ImageLogoTop") = ImageLogoTop
        oRow.Item("ImageLogoLeft") = ImageLogoLeft
        oRow.Item("ImageLogoHeight") = ImageLogoHeight
        oRow.Item("ImageLogoWidth") = ImageLogoWidth

        ' The new row is written after all rows read from the file, so it appears last in the
        ' table order.
        oDataSet.WriteXml(DBListEnvelopes_filename)
        Return True

    End Function
    ''' <summary>
    ''' Removes the first row whose Page_ID matches. If none matches, the file is rewritten
    ''' unchanged. Always returns True.
    ''' </summary>
    Public Function DeletePage(ByVal Page_ID As String) As Boolean
        oDataSet.Clear()
        oDataSet.ReadXml(DBListEnvelopes_filename)
        Dim oRow As System.Data.DataRow
        Dim oTable As System.Data.DataTable
        oTable = oDataSet.Tables("Envelopes")
        For Each oRow In oTable.Rows
            If Page_ID = oRow.Item("Page_ID").ToString Then
                ' Rows.Remove drops the row outright instead of marking it deleted, so WriteXml no
                ' longer includes it.
                oTable.Rows.Remove(oRow)
                ' Leaving the loop right after the removal is required. Continuing a For Each over
                ' a DataRowCollection that has just changed would throw InvalidOperationException.
                Exit For
            End If
        Next
        oDataSet.WriteXml(DBListEnvelopes_filename)
        Return True

    End Function
    ''' <summary>
    ''' Returns the shared field itself, not a copy. The next call on this instance empties it and
    ''' reads the file again, so rows a caller adds or changes there are not saved.
    ''' </summary>
    Public Function GetAllRecords() As DataSet
        ' Uses the same Clear-then-ReadXml step as the other methods, so the set reflects the file
        ' at the moment of the call.
        oDataSet.Clear()
        oDataSet.ReadXml(DBListEnvelopes_filename)
        GetAllRecords = oDataSet
    End Function
    ''' <summary>
    ''' Builds the Envelopes table in the shared DataSet and writes it as the first inch file.
    ''' Columns.Add with only a name creates String columns, so every number and Boolean below is
    ''' held as text.
    ''' </summary>
    Private Sub CreateTable()
        oDataSet.Tables.Add("Envelopes")
        With oDataSet.Tables("Envelopes")
            .Columns.Add("Page_ID")
            .Columns.Add("PageSizeWidth")
            .Columns.Add("PageSizeHeight")
            .Columns.Add("PageLeftMargin")
            .Columns.Add("Receiver")
            .Columns.Add("Sender")
            .Columns.Add("PrintSender")
            .Columns.Add("Sender_Left")
            .Columns.Add("Sender_Top")
            .Columns.Add("Receiver_Left")
            .Columns.Add("Receiver_Top")
            .Columns.Add("Rotate")
            .Columns.Add("Sender_Font")
            .Columns.Add("Receiver_Font")
            .Columns.Add("PrintImage")
            .Columns.Add("ImageLogoTop")
            .Columns.Add("ImageLogoLeft")
            .Columns.Add("ImageLogoHeight")
            .Columns.Add("ImageLogoWidth")

            Dim oRow As System.Data.DataRow
            'v defaultu jsou uložený hodnoty pro C8 British Standard
            oRow = .NewRow
            .Rows.Add(oRow)
            ' Values are in hundredths of an inch. For example, width 320 and height 220 mean 3.20
            ' by 2.20 inches, and the receiver block starts 1.80 inches from the left and 1.20
            ' inches from the top.
            oRow.Item("Page_ID") = "C8"
            oRow.Item("PageSizeWidth") = 320
            oRow.Item("PageSizeHeight") = 220
            oRow.Item("PageLeftMargin") = 0
            oRow.Item("Receiver") = "Receiver"
            oRow.Item("Sender") = "Sender"
            oRow.Item("PrintSender") = True
            oRow.Item("Sender_Left") = 30
            oRow.Item("Sender_Top") = 30
            oRow.Item("Receiver_Left") = 180
            oRow.Item("Receiver_Top") = 120
            oRow.Item("Rotate") = True
            ' Each default font is created here and passed straight to SerializeFontObject; only
            ' its Base64 text is kept in the row.
            oRow.Item("Sender_Font") = SerializeFontObject(New Font("Arial", 10, FontStyle.Bold))
            oRow.Item("Receiver_Font") = SerializeFontObject(New Font("Arial", 10, FontStyle.Bold))
            ' PrintImage is False in every default row, but the logo position and size are still
            ' filled, so turning printing on later has a placement to use.
            oRow.Item("PrintImage") = False
            oRow.Item("ImageLogoTop") = 30
            oRow.Item("ImageLogoLeft") = 190
            oRow.Item("ImageLogoHeight") = 60
            oRow.Item("ImageLogoWidth") = 60

            oRow = .NewRow
            .Rows.Add(oRow)
            oRow.Item("Page_ID") = "C7"
            oRow.Item("PageSizeWidth") = 450
            oRow.Item("PageSizeHeight") = 320
            oRow.Item("PageLeftMargin") = 0
            oRow.Item("Receiver") = "Receiver"
            oRow.Item("Sender") = "Sender"
            oRow.Item("PrintSender") = True
            oRow.Item("Sender_Left") = 40
            oRow.Item("Sender_Top") = 40
            oRow.Item("Receiver_Left") = 240
            oRow.Item("Receiver_Top") = 170
            oRow.Item("Rotate") = True
            oRow.Item("Sender_Font") = SerializeFontObject(New Font("Arial", 10, FontStyle.Bold))
            oRow.Item("Receiver_Font") = SerializeFontObject(New Font("Arial", 10, FontStyle.Bold))
            oRow.Item("PrintImage") = False
            oRow.Item("ImageLogoTop") = 50
            oRow.Item("ImageLogoLeft") = 250
            oRow.Item("ImageLogoHeight") = 100
            oRow.Item("ImageLogoWidth") = 100


            oRow = .NewRow
            .Rows.Add(oRow)
            oRow.Item("Page_ID") = "C6"
            oRow.Item("PageSizeWidth") = 640
            oRow.Item("PageSizeHeight") = 450
            oRow.Item("PageLeftMargin") = 0
            oRow.Item("Receiver") = "Receiver"
            oRow.Item("Sender") = "Sender"
            oRow.Item("PrintSender") = True
            oRow.Item("Sender_Left") = 40
            oRow.Item("Sender_Top") = 40
            oRow.Item("Receiver_Left") = 350
            oRow.Item("Receiver_Top") = 250
            oRow.Item("Rotate") = True
            oRow.Item("Sender_Font") = SerializeFontObject(New Font("Arial", 12, FontStyle.Bold))
            oRow.Item("Receiver_Font") = SerializeFontObject(New Font("Arial", 12, FontStyle.Bold))
            oRow.Item("PrintImage") = False
            oRow.Item("ImageLogoTop") = 60
            oRow.Item("ImageLogoLeft") = 370
            oRow.Item("ImageLogoHeight") = 100
            oRow.Item("ImageLogoWidth") = 100


            oRow = .NewRow
            .Rows.Add(oRow)
            oRow.Item("Page_ID") = "C5"
            oRow.Item("PageSizeWidth") = 900
            oRow.Item("PageSizeHeight") = 640
            oRow.Item("PageLeftMargin") = 0
            oRow.Item("Receiver") = "Receiver"
            oRow.Item("Sender") = "Sender"
            oRow.Item("PrintSender") = True
            oRow.Item("Sender_Left") = 50
            oRow.Item("Sender_Top") = 50
            oRow.Item("Receiver_Left") = 500
            oRow.Item("Receiver_Top") = 380
            oRow.Item("Rotate") = True
            oRow.Item("Sender_Font") = SerializeFontObject(New Font("Arial", 14, FontStyle.Bold))
            oRow.Item("Receiver_Font") = SerializeFontObject(New Font("Arial", 14, FontStyle.Bold))
            oRow.Item("PrintImage") = False
            oRow.Item("ImageLogoTop") = 70
            oRow.Item("ImageLogoLeft") = 600
            oRow.Item("ImageLogoHeight") = 100
            oRow.Item("ImageLogoWidth") = 100

            oRow = .NewRow
            .Rows.Add(oRow)
            oRow.Item("Page_ID") = "C4"
            oRow.Item("PageSizeWidth") = 1280
            oRow.Item("PageSizeHeight") = 900
            oRow.Item("PageLeftMargin") = 0
            oRow.Item("Receiver") = "Receiver"
            oRow.Item("Sender") = "Sender"
            oRow.Item("PrintSender") = True
            oRow.Item("Sender_Left") = 50
            oRow.Item("Sender_Top") = 50
            oRow.Item("Receiver_Left") = 700
            oRow.Item("Receiver_Top") = 500
            oRow.Item("Rotate") = True
            oRow.Item("Sender_Font") = SerializeFontObject(New Font("Arial", 16, FontStyle.Bold))
            oRow.Item("Receiver_Font") = SerializeFontObject(New Font("Arial", 16, FontStyle.Bold))
            oRow.Item("PrintImage") = False
            oRow.Item("ImageLogoTop") = 50
            oRow.Item("ImageLogoLeft") = 800
            oRow.Item("ImageLogoHeight") = 250
            oRow.Item("ImageLogoWidth") = 250

            'US obálky
            oRow = .NewRow
            .Rows.Add(oRow)
            oRow.Item("Page_ID") = "Monarch"
            oRow.Item("PageSizeWidth") = 750
            oRow.Item("PageSizeHeight") = 387
            oRow.Item("PageLeftMargin") = 0
            oRow.Item("Receiver") = "Receiver"
            oRow.Item("Sender") = "Sender"
            oRow.Item("PrintSender") = True
            oRow.Item("Sender_Left") = 50
            oRow.Item("Sender_Top") = 50
            oRow.Item("Receiver_Left") = 400
            oRow.Item("Receiver_Top") = 200
            oRow.Item("Rotate") = True
            oRow.Item("Sender_Font") = SerializeFontObject(New Font("Arial", 12, FontStyle.Bold))
            oRow.Item("Receiver_Font") = SerializeFontObject(New Font("Arial", 12, FontStyle.Bold))
            oRow.Item("PrintImage") = False
            oRow.Item("ImageLogoTop") = 50
            oRow.Item("ImageLogoLeft") = 420
            oRow.Item("ImageLogoHeight") = 100
            oRow.Item("ImageLogoWidth") = 100

            oRow = .NewRow
            .Rows.Add(oRow)
            ' Page_ID values are plain text keys. The # is part of the id and has to match exactly
            ' for UpdatePage and DeletePage to find the row.
            oRow.Item("Page_ID") = "#10"
            oRow.Item("PageSizeWidth") = 950
            oRow.Item("PageSizeHeight") = 412
            oRow.Item("PageLeftMargin") = 0
            oRow.Item("Receiver") = "Receiver"
            oRow.Item("Sender") = "Sender"
            oRow.Item("PrintSender") = True
            oRow.Item("Sender_Left") = 50
            oRow.Item("Sender_Top") = 50
            oRow.Item("Receiver_Left") = 520
            oRow.Item("Receiver_Top") = 200
            oRow.Item("Rotate") = True
            oRow.Item("Sender_Font") = SerializeFontObject(New Font("Arial", 12, FontStyle.Bold))
            oRow.Item("Receiver_Font") = SerializeFontObject(New Font("Arial", 12, FontStyle.Bold))
            oRow.Item("PrintImage") = False
            oRow.Item("ImageLogoTop") = 50
            oRow.Item("ImageLogoLeft") = 550
            oRow.Item("ImageLogoHeight") = 150
            oRow.Item("ImageLogoWidth") = 150

            oRow = .NewRow
            .Rows.Add(oRow)
            oRow.Item("Page_ID") = "#11"
            oRow.Item("PageSizeWidth") = 1038
            oRow.Item("PageSizeHeight") = 450
            oRow.Item("PageLeftMargin") = 0
            oRow.Item("Receiver") = "Receiver"
            oRow.Item("Sender") = "Sender"
            oRow.Item("PrintSender") = True
            oRow.Item("Sender_Left") = 50
            oRow.Item("Sender_Top") = 50
            oRow.Item("Receiver_Left") = 550
            oRow.Item("Receiver_Top") = 250
            oRow.Item("Rotate") = True
            oRow.Item("Sender_Font") = SerializeFontObject(New Font("Arial", 12, FontStyle.Bold))
            oRow.Item("Receiver_Font") = SerializeFontObject(New Font("Arial", 12, FontStyle.Bold))
            oRow.Item("PrintImage") = False
            oRow.Item("ImageLogoTop") = 50
            oRow.Item("ImageLogoLeft") = 560
            oRow.Item("ImageLogoHeight") = 150
            oRow.Item("ImageLogoWidth") = 150


            oRow = .NewRow
            .Rows.Add(oRow)
            oRow.Item("Page_ID") = "#12"
            oRow.Item("PageSizeWidth") = 1100
            oRow.Item("PageSizeHeight") = 475
            oRow.Item("PageLeftMargin") = 0
            oRow.Item("Receiver") = "Receiver"
            oRow.Item("Sender") = "Sender"
            oRow.Item("PrintSender") = True
            oRow.Item("Sender_Left") = 50
            oRow.Item("Sender_Top") = 50
            oRow.Item("Receiver_Left") = 600
            oRow.Item("Receiver_Top") = 250
            oRow.Item("Rotate") = True
            oRow.Item("Sender_Font") = SerializeFontObject(New Font("Arial", 12, FontStyle.Bold))
            oRow.Item("Receiver_Font") = SerializeFontObject(New Font("Arial", 12, FontStyle.Bold))
            oRow.Item("PrintImage") = False
            oRow.Item("ImageLogoTop") = 50
            oRow.Item("ImageLogoLeft") = 630
            oRow.Item("ImageLogoHeight") = 150
            oRow.Item("ImageLogoWidth") = 150

            'Evropské obálky
            oRow = .NewRow
            .Rows.Add(oRow)
            oRow.Item("Page_ID") = "DL"
            ' These values agree with the conversion of 220 by 110 millimetres: 220 / 25.4 * 100 ≈
            ' 866.1 and 110 / 25.4 * 100 ≈ 433.1. A converted old row and this default therefore
            ' end up on the same scale.
            oRow.Item("PageSizeWidth") = 866
            oRow.Item("PageSizeHeight") = 433
            oRow.Item("PageLeftMargin") = 0
            oRow.Item("Receiver") = "Receiver"
            oRow.Item("Sender") = "Sender"
            oRow.Item("PrintSender") = True
            oRow.Item("Sender_Left") = 50
            oRow.Item("Sender_Top") = 50
            oRow.Item("Receiver_Left") = 450
            oRow.Item("Receiver_Top") = 250
            oRow.Item("Rotate") = True
            oRow.Item("Sender_Font") = SerializeFontObject(New Font("Arial", 14, FontStyle.Bold))
            oRow.Item("Receiver_Font") = SerializeFontObject(New Font("Arial", 14, FontStyle.Bold))
            oRow.Item("PrintImage") = False
            oRow.Item("ImageLogoTop") = 50
            oRow.Item("ImageLogoLeft") = 500
            oRow.Item("ImageLogoHeight") = 150
            oRow.Item("ImageLogoWidth") = 150

            oRow = .NewRow
            .Rows.Add(oRow)
            oRow.Item("Page_ID") = "B5"
            oRow.Item("PageSizeWidth") = 984
            oRow.Item("PageSizeHeight") = 693
            oRow.Item("PageLeftMargin") = 0
            oRow.Item("Receiver") = "Receiver"
            oRow.Item("Sender") = "Sender"
            oRow.Item("PrintSender") = True
            oRow.Item("Sender_Left") = 50
            oRow.Item("Sender_Top") = 50
            oRow.Item("Receiver_Left") = 550
            oRow.Item("Receiver_Top") = 350
            oRow.Item("Rotate") = True
            oRow.Item("Sender_Font") = SerializeFontObject(New Font("Arial", 14, FontStyle.Bold))
            oRow.Item("Receiver_Font") = SerializeFontObject(New Font("Arial", 14, FontStyle.Bold))
            oRow.Item("PrintImage") = False
            oRow.Item("ImageLogoTop") = 50
            oRow.Item("ImageLogoLeft") = 580
            oRow.Item("ImageLogoHeight") = 150
            oRow.Item("ImageLogoWidth") = 150

            ' Written while the rows are still only added and not accepted; WriteXml saves them
            ' all.
            oDataSet.WriteXml(DBListEnvelopes_filename)
            ' RejectChanges removes every row added since the table was created. The shared
            ' DataSet is left with the table and its columns but no rows, and later calls load the
            ' defaults back from the file.
            oDataSet.RejectChanges()

        End With
    End Sub
    Private Function CheckAndRepairTable() As Boolean
        Return True
    End Function


    ''' <summary>
    ''' Copies the millimetre file into the inch file. Each size and position is divided by 25.4 and
    ''' multiplied by 100, so 110 mm becomes about 433.07. The result is not rounded, so the inch
    ''' file may hold fractional values while the defaults and the Integer parameters of the public
    ''' methods are whole numbers. Text, Boolean and font columns are copied unchanged.
    ''' </summary>
    Private Function PrevodTabulkyZ_MM_na_100Inch() As Boolean
        ' This local DataSet hides the field of the same name. The conversion therefore changes
        ' only this copy, and the millimetre file itself is not rewritten here.
        Dim oDataSet As New DataSet
        Dim oTable As New System.Data.DataTable
        ' Needs the file to hold a table named Envelopes; otherwise oTable is Nothing and the loop
        ' below throws.
        oDataSet.ReadXml(DBListEnvelopes_filename_old_mm)
        oTable = oDataSet.Tables("Envelopes")
        For Each oRow As DataRow In oTable.Rows
            ' CDbl turns each stored text into a number. An empty or non-numeric cell makes it
            ' throw, which stops the constructor before the inch file is written.
            oRow.Item("PageSizeWidth") = CDbl(oRow.Item("PageSizeWidth")) / 25.4 * 100
            oRow.Item("PageSizeHeight") = CDbl(oRow.Item("PageSizeHeight")) / 25.4 * 100
            oRow.Item("PageLeftMargin") = CDbl(oRow.Item("PageLeftMargin")) / 25.4 * 100
            oRow.Item("Sender_Left") = CDbl(oRow.Item("Sender_Left")) / 25.4 * 100
            oRow.Item("Sender_Top") = CDbl(oRow.Item("Sender_Top")) / 25.4 * 100
            oRow.Item("Receiver_Left") = CDbl(oRow.Item("Receiver_Left")) / 25.4 * 100
            oRow.Item("Receiver_Top") = CDbl(oRow.Item("Receiver_Top")) / 25.4 * 100
            oRow.Item("ImageLogoTop") = CDbl(oRow.Item("ImageLogoTop")) / 25.4 * 100
            oRow.Item("ImageLogoLeft") = CDbl(oRow.Item("ImageLogoLeft")) / 25.4 * 100
            oRow.Item("ImageLogoHeight") = CDbl(oRow.Item("ImageLogoHeight")) / 25.4 * 100
            oRow.Item("ImageLogoWidth") = CDbl(oRow.Item("ImageLogoWidth")) / 25.4 * 100
        Next
        ' Written under the inch file name, so on the next start the constructor finds it and
        ' skips this conversion.
        oDataSet.WriteXml(DBListEnvelopes_filename)
        Return True
    End Function

    ''' <summary>
    ''' Brings an older millimetre file up to the columns the conversion reads. It adds
    ''' PageLeftMargin with 0 on each row and saves the file in place; when the column already
    ''' exists, nothing is written. The rows are read into the shared field and stay there until the
    ''' next public method clears it.
    ''' </summary>
    Private Function CheckAndRepairTableOld() As Boolean
        oDataSet.ReadXml(DBListEnvelopes_filename_old_mm)
        Dim oRow As System.Data.DataRow
        Dim oTable As System.Data.DataTable
        oTable = oDataSet.Tables("Envelopes")
        ' Only PageLeftMargin is checked. Any other column missing from the old file still makes
        ' the conversion throw when it reads that column.
        If oTable.Columns.Contains("PageLeftMargin") = False Then
            oTable.Columns.Add("PageLeftMargin")
            For Each oRow In oTable.Rows
                oRow.Item("PageLeftMargin") = 0
            Next
            oDataSet.WriteXml(DBListEnvelopes_filename_old_mm)
        Else
            oDataSet.RejectChanges()
        End If
        Return True
    End Function


    ''' <summary>
    ''' Turns a Font into text that fits an XML cell. BinaryFormatter writes the font into a
    ''' MemoryStream, and the bytes are Base64-encoded. Getting the Font back means Base64-decoding
    ''' and then deserializing with BinaryFormatter, in that order.
    ''' </summary>
    Private Function SerializeFontObject(fnt As Font) As String
        Dim bf As New BinaryFormatter
        Dim stream As New MemoryStream
        Try
            bf.Serialize(stream, fnt)

            Return Convert.ToBase64String(stream.ToArray())
        Catch
            ' Any failure in serializing gives an empty string, so callers never see an exception
            ' from here and the row is saved with an empty font cell.
            Return String.Empty
        Finally
            ' Closes the stream on both paths. The Return value from ToArray has already been
            ' computed before this runs, so closing does not affect it.
            stream.Close()
        End Try

    End Function

End Class
