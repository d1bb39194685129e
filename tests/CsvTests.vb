' CSV import (frmImport) and export (frmExport) of a group's addresses, in the three code pages.
Imports System.IO
Imports System.Reflection
Imports System.Text
Imports TiskObalek

Public Class CsvTests

    ''' <summary>
    ''' Each test gets its own new folder under the temp path, because xUnit creates a new instance
    ''' of the class for each test. Files from one test therefore never meet another.
    ''' </summary>
    Private ReadOnly folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "csv-" & Guid.NewGuid().ToString("N"))).FullName
    Private Shared ReadOnly NL As String = Environment.NewLine

    ''' <summary>Runs the action while a timer accepts every modal window it opens (message box, save dialog).</summary>
    Friend Shared Sub AcceptModals(action As Action)
        Using timer As New Timer With {.Interval = 200}
            ' The handler runs on the UI thread while the action's modal windows run their message
            ' loops. Every 200 ms it accepts or closes each modal window until the action returns
            ' and the Using disposes the timer.
            AddHandler timer.Tick, Sub()
                                       ' ToList takes a copy first, because closing a form changes
                                       ' Application.OpenForms while it would otherwise be
                                       ' enumerated.
                                       For Each modal In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToList()
                                           If modal.AcceptButton IsNot Nothing Then modal.AcceptButton.PerformClick() Else modal.Close()
                                       Next
                                   End Sub
            timer.Start()
            action()
        End Using
    End Sub

    ''' <summary>Drops a column header on an address field: the drag carries the column index.</summary>
    Private Shared Sub Drop(field As TextBox, column As Integer)
        ' The DataObject carries the boxed column index as its data, just as a real drag from a
        ' grid header would.
        Dim args As New DragEventArgs(New DataObject(column), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)
        ' OnDragDrop is protected on Control, so it is called through reflection. This raises the
        ' field's DragDrop handlers without a mouse.
        GetType(Control).GetMethod("OnDragDrop", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(field, {args})
    End Sub

    ''' <summary>Reads the file on page one, maps seven columns, sets the header option and goes on with Next.</summary>
    Private Shared Sub ReadAndMap(form As frmImport, codePage As String, delimiter As String, header As Boolean)
        ' The form is shown first so its controls exist before the code page and delimiter are set
        ' for btnReadFile.
        form.Show()
        form.cbCodePage.SelectedItem = codePage
        form.cbComma.Text = delimiter
        AcceptModals(Sub() form.btnReadFile.PerformClick())
        Dim fields = {form.txtCOMPANY, form.txtNAME, form.txtSURNAME, form.txtSTREET_NAME, form.txtHOUSE_NUMBER, form.txtPOSTAL_CODE, form.txtLOCALITY}
        ' Column 0 goes to COMPANY, column 1 to NAME, and so on up to column 6 for LOCALITY,
        ' matching the order that AddedAddresses joins.
        For column = 0 To fields.Length - 1
            Drop(fields(column), column)
        Next
        form.checkFirstRowIsHead.Checked = header
        ' The header option is set before Next, so the next page's grid already leaves out the
        ' first line when it is set.
        form.btnNext1.PerformClick()
    End Sub

    ''' <summary>The mapped fields of the group's addresses added after the given IDs, read back from the database.</summary>
    Private Shared Function AddedAddresses(groupId As String, before As IEnumerable(Of String)) As String()
        ' Reads the group fresh from the database, skips the IDs that existed before the import,
        ' and sorts ordinally. "Účetní…" therefore comes before "Žluť…", since Ú (U+00DA) is below
        ' Ž (U+017D).
        Return New C_AddressGroupEng().GetAddressGroupAll()(CInt(groupId)).Cast(Of C_Address)().
            Where(Function(a) Not before.Contains(a.Address_ID)).
            Select(Function(a) String.Join("|", a.COMPANY, a.NAME, a.SURNAME, a.STREET_NAME, a.HOUSE_NUMBER, a.POSTAL_CODE, a.LOCALITY)).
            OrderBy(Function(s) s, StringComparer.Ordinal).ToArray()
    End Function

    <Fact>
    Public Sub ImportUtf8WithHeaderAddsPickedRows()
        StartProgram("cs-CZ")
        ' Group 2 is the one named Přátelé under this culture.
        Dim group = New C_AddressGroupEng().GetAddressGroupAll()(2)
        Dim before = group.Cast(Of C_Address)().Select(Function(a) a.Address_ID).ToList()
        Dim file = Path.Combine(folder, "utf8.csv")
        System.IO.File.WriteAllText(file, "Firma;Jméno;Příjmení;Ulice;Číslo;PSČ;Obec" & NL &
                                          "Žluťoučký kůň s.r.o.;Jiří;Dvořák;Náměstí Míru;12;120 00;Praha" & NL &
                                          "Nevybraná;Ota;Nový;Dlouhá;1;110 00;Praha" & NL &
                                          "Účetní Šťastná;Šárka;Čermáková;Křižíkova;7;186 00;Plzeň" & NL, Encoding.UTF8)
        Using form As New frmImport With {.FileName = file, .GROUP_ID = group.AddressGroup_ID, .GROUP_NAME = group.GroupName}
            ReadAndMap(form, "UTF8", ";", True)
            ' The surname field shows the dropped column as Field2 together with that column's
            ' header text.
            Assert.Equal("Field2;Příjmení", form.txtSURNAME.Text)
            ' Four lines with the header row taken off leave three rows to choose from.
            Assert.Equal(3, form.DataGridView2.RowCount)
            ' Only the selected rows are imported. Clearing the selection first leaves rows 0 and
            ' 2, so the middle line is skipped and the report counts 2.
            form.DataGridView2.ClearSelection()
            form.DataGridView2.Rows(0).Selected = True
            form.DataGridView2.Rows(2).Selected = True
            form.btnNext2.PerformClick()
            Assert.Equal("2 addresses were added to the group Přátelé.", form.txtReport.Text)
        End Using
        Assert.Equal({"Účetní Šťastná|Šárka|Čermáková|Křižíkova|7|186 00|Plzeň",
                      "Žluťoučký kůň s.r.o.|Jiří|Dvořák|Náměstí Míru|12|120 00|Praha"}, AddedAddresses(group.AddressGroup_ID, before))
    End Sub

    <Fact>
    Public Sub ImportWindows1250WithoutHeaderTakesUnevenQuotedLines()
        ' Danish: a culture whose country is not in the list, so the rows get the US default.
        StartProgram("da-DK")
        Dim group = New C_AddressGroupEng().GetAddressGroupAll()(1)
        Dim before = group.Cast(Of C_Address)().Select(Function(a) a.Address_ID).ToList()
        Dim file = Path.Combine(folder, "cp1250.csv")
        ' The lines have 3, 7 and 4 fields. They include a quoted field padded with spaces outside
        ' its quotes and an empty quoted field, and the expected rows show these as trimmed,
        ' unquoted text and an empty NAME.
        System.IO.File.WriteAllText(file, " ""Ťuhýk"" ,Žofie,""Šťastná""" & NL &
                                          """Škoda Auto a.s."",""Václav"",""Řehoř"",""tř. Václava Klementa"",""869"",""293 01"",""Mladá Boleslav""" & NL &
                                          "Pošta,"""",Žďárská,""Brno""" & NL, Encoding.GetEncoding("Windows-1250"))
        Using form As New frmImport With {.FileName = file, .GROUP_ID = group.AddressGroup_ID, .GROUP_NAME = group.GroupName}
            ReadAndMap(form, "Windows-1250", ",", False)
            ' The grid takes its column count from the longest line, seven fields.
            Assert.Equal(7, form.DataGridView1.ColumnCount)
            form.DataGridView2.SelectAll()
            form.btnNext2.PerformClick()
            ' Without a header every line is imported, so all three are counted. The fields
            ' missing from the short lines stay empty in AddedAddresses.
            Assert.Equal("3 addresses were added to the group Office.", form.txtReport.Text)
        End Using
        Assert.Equal({"Pošta||Žďárská|Brno|||",
                      "Škoda Auto a.s.|Václav|Řehoř|tř. Václava Klementa|869|293 01|Mladá Boleslav",
                      "Ťuhýk|Žofie|Šťastná||||"}, AddedAddresses(group.AddressGroup_ID, before))
    End Sub

    <Theory>
    <InlineData("UTF8", "utf-8")>
    <InlineData("ISO-8859-2", "iso-8859-2")>
    <InlineData("Windows-1250", "windows-1250")>
    Public Sub ReadFileDecodesCzechLetters(codePage As String, encoding As String)
        Dim file = Path.Combine(folder, "letters.csv")
        ' The file is encoded in the code page under test, so the letters come back intact only if
        ' btnReadFile decodes with the page selected in cbCodePage.
        System.IO.File.WriteAllText(file, "Příliš žluťoučký kůň|úpěl ďábelské ódy|ŠŤŽ" & NL, System.Text.Encoding.GetEncoding(encoding))
        Using form As New frmImport With {.FileName = file}
            form.Show()
            form.cbCodePage.SelectedItem = codePage
            ' "|" is the delimiter because it does not occur in the text, so the line splits into
            ' exactly three cells.
            form.cbComma.Text = "|"
            AcceptModals(Sub() form.btnReadFile.PerformClick())
            Assert.Equal({"Příliš žluťoučký kůň", "úpěl ďábelské ódy", "ŠŤŽ"}, form.DataGridView1.Rows(0).Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.Value)))
        End Using
    End Sub

    <Theory>
    <InlineData("UTF8", "utf-8", ";")>
    <InlineData("ISO-8859-2", "iso-8859-2", ",")>
    <InlineData("Windows-1250", "windows-1250", "|")>
    Public Sub ExportWritesGroupInCodePageAndDelimiter(codePage As String, encoding As String, delimiter As String)
        StartProgram("en-US")
        ' Insert returns the new group's ID as a string, which is later indexed with CInt.
        Dim groupId = New DBAddressGroup().Insert("Export")
        ' Address a gets the value "Žluť" & a & "ř" & k in its field k (fields in the order of the CSV header).
        Dim rows = Enumerable.Range(1, 3).Select(Function(a) Enumerable.Range(1, 24).Select(Function(k) "Žluť" & a & "ř" & k).ToArray()).ToList()
        For Each v In rows
            Call New DBAddress().Insert(groupId, "CZE", v(0), v(1), v(2), v(3), v(4), v(5), v(6), v(7), v(8), v(9), v(10), v(11),
                                        v(12), v(13), v(14), v(15), v(16), v(17), v(18), v(19), v(20), v(21), v(22), v(23), True)
        Next
        ' The group is read through the engine after the direct DBAddress inserts, so the form
        ' exports what storage holds.
        Using form As New frmExport With {.oSeznamAdres = New C_AddressGroupEng().GetAddressGroupAll()(CInt(groupId))}
            form.Show()
            form.cbCodePage.SelectedItem = codePage
            form.cbComma.Text = delimiter
            ' The save dialog starts in the test folder with the file name filled in, so
            ' AcceptModals only needs to accept it.
            form.SaveFileDialog1.InitialDirectory = folder
            form.SaveFileDialog1.FileName = Path.Combine(folder, "export.csv")
            AcceptModals(Sub() form.btnExport.PerformClick())
        End Using
        ' There are 24 names, each followed by a comma. Replacing the commas with the delimiter
        ' gives the header line the same trailing delimiter as the data rows.
        Dim header = "COMPANY,SALUTATION,NAME,SURNAME,HOUSE_NUMBER,OFFICE_BOX_NUMBER,BUILDING,SUB_BUILDING,APARTMENT,FLOOR," &
                     "STREET_NAME,STREET_TYPE,BUILDING_NUMBER,POSTAL_CODE,DEPENDENT_LOCALITY,DOUBLE_DEPENDENT_LOCALITY,LOCALITY," &
                     "PROVINCE_ABBREVIATION,PROVINCE,URBANISATION,STREET_NUMBER,STREET_DIRECTION,CIVIC_NUMBER,UNIT_NUMBER,"
        Dim lines = System.IO.File.ReadAllLines(Path.Combine(folder, "export.csv"), System.Text.Encoding.GetEncoding(encoding))
        ' The header is followed by one empty line before the data rows.
        Assert.Equal({header.Replace(",", delimiter), ""}, lines.Take(2))
        ' The rows come in the grid's selection order; each holds all 24 fields and a trailing delimiter.
        Assert.Equal(rows.Select(Function(v) String.Join(delimiter, v) & delimiter), lines.Skip(2).OrderBy(Function(l) l, StringComparer.Ordinal))
    End Sub
End Class
