' Imports lines of a delimited text file as address records into a group, in a three-tab wizard.
' Reading the file fills myTable1 with generic Field0..FieldN columns. The user maps columns to
' address textboxes by dragging grid column headers onto them. The first Next step uses those
' mappings to build myTable2 with one column per textbox. The second step copies the rows selected
' in its grid into myTable3 and inserts each one through DBAddress. The caller sets FileName,
' GROUP_ID and GROUP_NAME before the form loads, and each step reads the table built by the step
' before it.
Partial Public Class frmImport

    'parametry pro predani
    Public FileName As String
    ''' <summary>
    ''' GROUP_ID goes into every insert, while GROUP_NAME is used only in the final report text.
    ''' </summary>
    Public GROUP_ID As String
    Public GROUP_NAME As String
    ''' <summary>
    ''' Holds the raw delimiter text from cbComma as it was when the file was last read.
    ''' </summary>
    Private delimiter As String

    ''' <summary>
    ''' Replaced by a fresh DataSet on each read, so it holds only the latest myTable1.
    ''' </summary>
    Private ds1 As New DataSet
    ''' <summary>
    ''' myTable1 is the file as read, myTable2 the mapped address columns, and myTable3 the rows
    ''' chosen for insert.
    ''' </summary>
    Private myTable1 As DataTable
    Private myTable2 As DataTable
    Private myTable3 As DataTable
    ''' <summary>
    ''' Address textboxes in the order gbAddress enumerates them. That order fixes the column order
    ''' of myTable2 and myTable3 and the slots of the mapping array in btnNext1_Click.
    ''' </summary>
    Private oControlsField As New ArrayList

    ''' <summary>
    ''' Every TextBox in gbAddress gets the drag handlers and joins oControlsField, so a textbox
    ''' placed there becomes both a drop target and an output column.
    ''' </summary>
    Private Sub frmImport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim oControl As Control

        gbSourceFile.Text = FileName
        cbCodePage.SelectedIndex = 0

        'priprav eventy pro textboxy v kontorlne gbAddress
        For Each oControl In gbAddress.Controls
            If TypeOf oControl Is TextBox Then
                oControlsField.Add(oControl)
                AddHandler oControl.DragEnter, AddressOf txtField_DragEnter
                AddHandler oControl.DragDrop, AddressOf txtField_DragDrop
            End If
        Next
    End Sub

    ''' <summary>
    ''' Trims the value, then drops at most one quote from each end and keeps inner quotes. For
    ''' example, a padded "Praha" gives Praha, and a"b stays a"b.
    ''' </summary>
    Private Function OdstranKrajniUvozovky(ByVal text As String) As String
        'vraci text bez krajich uvozovek

        Dim strText As String
        strText = text.Trim

        If InStr(strText, """") = 1 Then
            strText = strText.Substring(1)
        End If

        If strText.Length > 0 Then
            ' Once the leading quote is gone, a lone remaining quote counts as both ends, so it is
            ' cleared rather than trimmed a second time.
            If strText.Contains("""") And strText.Length = 1 Then
                strText = ""
            Else
                If InStrRev(strText, """") = strText.Length Then
                    strText = strText.Substring(0, strText.Length - 1)
                End If
            End If
        End If

        Return strText

    End Function

    ''' <summary>
    ''' Decodes the file with the code page picked in cbCodePage, or UTF-8 for any other choice. It
    ''' makes one row per line, including a first line that holds headers.
    ''' </summary>
    Private Function BuildDataTable(ByVal fileName As String, ByVal delimiter As Char) As DataTable
        'nacte soubor do tabulky, jeden radek na radek souboru, sloupce Field0, Field1, ...
        Dim dt As New DataTable("Adresar1")
        Dim arrLines As String()
        Dim arrFields As String()
        Dim sLine As String
        Dim oRow As DataRow
        Dim iIndex As Integer
        Dim iColCount As Integer = 0
        Dim oEncoding As System.Text.Encoding

        If cbCodePage.Text = "ISO-8859-2" Then
            oEncoding = System.Text.Encoding.GetEncoding("iso-8859-2")
        ElseIf cbCodePage.Text = "Windows-1250" Then
            oEncoding = System.Text.Encoding.GetEncoding("Windows-1250")
        Else
            oEncoding = System.Text.Encoding.UTF8
        End If

        arrLines = System.IO.File.ReadAllLines(fileName, oEncoding)

        ' The first pass finds the widest line so every row fits. With lines a;b and c;d;e the
        ' columns are Field0 to Field2, and the first row's Field2 stays DBNull.
        For Each sLine In arrLines
            iColCount = Math.Max(iColCount, sLine.Split(delimiter).Length)
        Next
        For iIndex = 0 To iColCount - 1
            dt.Columns.Add("Field" + iIndex.ToString)
        Next

        For Each sLine In arrLines
            arrFields = sLine.Split(delimiter)
            oRow = dt.NewRow
            For iIndex = 0 To arrFields.Length - 1
                oRow.Item(iIndex) = OdstranKrajniUvozovky(arrFields(iIndex))
            Next
            dt.Rows.Add(oRow)
        Next

        Return dt
    End Function

    ''' <summary>
    ''' The field test adds up the text lengths of all mapping textboxes. A total of one character
    ''' or less keeps Next disabled, while any single drop, which writes at least Field0; into a
    ''' box, is enough.
    ''' </summary>
    Private Sub CheckData()
        'overuje jestli datagridView1 obsahuje alespon jeden radek a alespon jeden sloupec
        'overuje jestli je prirazeno alespon jedno pole
        'pokud ANO => btnNext

        Dim bvalid As Boolean
        Dim sum As Integer
        Dim tx As TextBox
        bvalid = True

        If DataGridView1.RowCount < 1 Then bvalid = False
        If DataGridView1.ColumnCount < 1 Then bvalid = False

        sum = 0
        For Each tx In oControlsField
            sum = sum + tx.TextLength
        Next

        If sum <= 1 Then bvalid = False

        btnNext1.Enabled = bvalid
    End Sub

    Private Sub DataGridView1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDown
        ' Only a press on a column header starts the drag. The drag carries the column
        ' index as an Integer, and that is the only payload the address textboxes accept.
        Dim oHit As DataGridView.HitTestInfo = DataGridView1.HitTest(e.X, e.Y)
        If e.Button = Windows.Forms.MouseButtons.Left And oHit.Type = DataGridViewHitTestType.ColumnHeader Then
            Dim iColIndex As Integer
            iColIndex = oHit.ColumnIndex
            DataGridView1.DoDragDrop(iColIndex, DragDropEffects.Copy)
        End If
    End Sub

    ''' <summary>
    ''' Writes FieldN; followed by the first file line's value in that column as a preview. For
    ''' example, dropping column 2 when the first line is Jan;Novak;Praha gives Field2;Praha. Only
    ''' the part before the semicolon is parsed later. sender is accessed late-bound through Text.
    ''' </summary>
    Private Sub txtField_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Dim iColIndex As Integer
        If e.Data.GetDataPresent(GetType(Integer)) Then
            iColIndex = CInt(e.Data.GetData(GetType(Integer)))
            sender.Text = "Field" + iColIndex.ToString + ";"
            sender.text += myTable1.Rows(0).Item(iColIndex)

            CheckData()
        End If
    End Sub

    ''' <summary>
    ''' Refuses any drop that does not carry an Integer column index from the grid header drag.
    ''' </summary>
    Private Sub txtField_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        If e.Data.GetDataPresent(GetType(Integer)) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub

    Private Sub DataGridView2_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView2.SelectionChanged
        ' Step two needs at least one selected row, because btnNext2_Click imports only the
        ' selection.
        btnNext2.Enabled = (DataGridView2.SelectedRows.Count > 0)
    End Sub

    Private Sub btnReadFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadFile.Click
        Dim dt As DataTable
        Dim iRowCount As Integer

        delimiter = cbComma.Text
        Dim charDelimiter As Char

        ' Only the first character of the text is used as the delimiter, so a space or tab stays one.
        charDelimiter = CChar(delimiter)

        dt = BuildDataTable(FileName, charDelimiter)
        myTable1 = dt

        ds1 = New DataSet
        ds1.Tables.Add(dt)
        DataGridView1.DataSource = dt
        iRowCount = DataGridView1.RowCount - 1

        MessageBox.Show(iRowCount & " rows were loaded into the datagrid!", "www.vendor.example", MessageBoxButtons.OK, MessageBoxIcon.Information)
        CheckData()
    End Sub

    ''' <summary>
    ''' Column names are the textbox names minus their first three characters. btnNext2_Click later
    ''' reads COMPANY, NAME and the rest by exactly these names.
    ''' </summary>
    Private Sub btnNext1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext1.Click
        Dim iIndex As Integer = 0
        Dim oRow As DataRow
        Dim oNewRow As DataRow
        Dim arrFieldParts As String()
        Dim tx, tx2 As TextBox
        Dim ctrl As Control

        'nazvy sloupců
        myTable2 = New DataTable("Adresar2")
        For Each tx In oControlsField
            myTable2.Columns.Add(tx.Name.Substring(3))
        Next

        ' iField(i) holds the myTable1 column for myTable2 column i. Both loops walk
        ' oControlsField in the same order, which keeps the two aligned.
        Dim iField(myTable2.Columns.Count - 1) As Integer

        'vytvoreni pole contained pozic sloupcu
        For Each tx2 In oControlsField
            arrFieldParts = tx2.Text.Split(";"c)
            ' An empty box, or text not of the form FieldN;, fails the conversion and gets 1000.
            ' The copy loop below treats 1000 as unmapped and leaves that column empty.
            Try
                iField(iIndex) = CType(arrFieldParts(0).Replace("Field", ""), Integer)
            Catch pexc As Exception
                iField(iIndex) = 1000
            End Try
            iIndex += 1
        Next

        'naplneni sloupcu daty
        Dim Header As Boolean = True
        ' Only the first file line can be skipped, and only when checkFirstRowIsHead is ticked.
        For Each oRow In myTable1.Rows
            If Header Then
                Header = False
                If checkFirstRowIsHead.Checked Then Continue For
            End If
            oNewRow = myTable2.NewRow

            For iIndex = 0 To iField.Length - 1
                If Not (iField(iIndex) = 1000) Then
                    oNewRow.Item(iIndex) = oRow.Item(iField(iIndex)).ToString

                End If
            Next iIndex

            myTable2.Rows.Add(oNewRow)

        Next oRow

        DataGridView2.DataSource = myTable2
        ' Locks the first tab, so the mappings stay as they were when myTable2 was built.
        For Each ctrl In TabControl1.TabPages(0).Controls
            ctrl.Enabled = False
        Next

        TabControl1.SelectTab(1)
    End Sub

    ''' <summary>
    ''' Copies the selected rows of DataGridView2 into myTable3, inserts each one under GROUP_ID
    ''' with a single state ID, then shows a report and locks the wizard.
    ''' </summary>
    Private Sub btnNext2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext2.Click
        Dim oNewRow As DataRow
        Dim ctrl As Control
        Dim sGeoID As String
        Dim oControl As TextBox
        Dim MyDbAddress As New DBAddress
        Dim oSeznamStatu As C_SeznamStatu
        Dim oStateEng As C_StateEng
        Dim selectedRow As DataGridViewRow
        Dim iIndex As Integer = 0

        'nazvy sloupců
        myTable3 = New DataTable("Adresar3")
        For Each oControl In oControlsField
            myTable3.Columns.Add(oControl.Name.Substring(3))
        Next

        'geo code current geo code ID
        oStateEng = New C_StateEng
        ' Every imported record gets the default state's ID; the US one when the culture's country is not in the list.
        oSeznamStatu = oStateEng.GetStateAll
        sGeoID = If(oSeznamStatu.VychoziZeme, oSeznamStatu.ItemID("USA")).ID_STATE

        'naplneni sloupcu daty
        For Each selectedRow In DataGridView2.SelectedRows
            oNewRow = myTable3.NewRow

            For iIndex = 0 To myTable3.Columns.Count - 1
                Try
                    oNewRow.Item(iIndex) = selectedRow.Cells(iIndex).Value.ToString()
                Catch ex As Exception
                    oNewRow.Item(iIndex) = ""
                End Try


            Next

            myTable3.Rows.Add(oNewRow)
        Next

        DataGridView3.DataSource = myTable3

        ' Each row is inserted with the same group and state ID. Every value passes through
        ' strLeft with its own limit, such as 40 for COMPANY and 10 for POSTAL_CODE. Reading by
        ' name needs each listed column to exist in myTable3.
        Dim drow As DataRow
        For Each drow In myTable3.Rows
            MyDbAddress.Insert(GROUP_ID, sGeoID, _
                                            strLeft(CStr(drow("COMPANY")), 40), _
                                            strLeft(CStr(drow("SALUTATION")), 20), _
                                            strLeft(CStr(drow("NAME")), 20), _
                                            strLeft(CStr(drow("SURNAME")), 20), _
                                            strLeft(CStr(drow("HOUSE_NUMBER")), 15), _
                                            strLeft(CStr(drow("OFFICE_BOX_NUMBER")), 15), _
                                            strLeft(CStr(drow("BUILDING")), 15), _
                                            strLeft(CStr(drow("SUB_BUILDING")), 30), _
                                            strLeft(CStr(drow("APARTMENT")), 15), _
                                            strLeft(CStr(drow("FLOOR")), 15), _
                                            strLeft(CStr(drow("STREET_NAME")), 50), _
                                            strLeft(CStr(drow("STREET_TYPE")), 30), _
                                            strLeft(CStr(drow("BUILDING_NUMBER")), 15), _
                                            strLeft(CStr(drow("POSTAL_CODE")), 10), _
                                            strLeft(CStr(drow("DEPENDENT_LOCALITY")), 30), _
                                            strLeft(CStr(drow("DOUBLE_DEPENDENT_LOCALITY")), 30), _
                                            strLeft(CStr(drow("LOCALITY")), 50), _
                                            strLeft(CStr(drow("PROVINCE_ABBREVIATION")), 10), _
                                            strLeft(CStr(drow("PROVINCE")), 30), _
                                            strLeft(CStr(drow("URBANISATION")), 30), _
                                            strLeft(CStr(drow("STREET_NUMBER")), 30), _
                                            strLeft(CStr(drow("STREET_DIRECTION")), 30), _
                                            strLeft(CStr(drow("CIVIC_NUMBER")), 30), _
                                            strLeft(CStr(drow("UNIT_NUMBER")), 30), False)
        Next

        ' The resource text carries the markers mGroup and mCount, which are replaced by the group
        ' name and the number of inserted rows.
        txtReport.Text = My.Resources.texty.to_groups_added_records.Replace("mGroup", GROUP_NAME).Replace("mCount", myTable3.Rows.Count.ToString)

        ' Moves to the report tab and disables reading, both Next buttons and the second tab's
        ' controls, so the import is not repeated from this form.
        TabControl1.TabPages(1).Hide()
        TabControl1.SelectTab(2)
        btnClose.Enabled = True
        btnNext1.Enabled = False
        btnNext2.Enabled = False
        btnReadFile.Enabled = False

        'disable ctrl na 2.strance
        For Each ctrl In TabControl1.TabPages(1).Controls
            ctrl.Enabled = False
        Next

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

End Class
