' Label-sheet templates and label printing, through C_SeznamPagesLabels, C_PageLabels, DBPagesLabel and frmLabels.
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.IO
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports TiskObalek

Public Class LabelTests

    ' The templates file lies next to the program, here the test host.
    Private ReadOnly templatesFile As String = Path.Combine(Application.StartupPath, "PagesLabelsInch.xml")
    Private ReadOnly settingsFile As String = Path.Combine(Application.StartupPath, "labelsCFG.xml")

    ''' <summary>
    ''' With the templates file deleted, GetPagesLabelsAll is expected to give the two built-in
    ''' templates. A new sheet added, updated, edited, cancelled and removed is checked against the
    ''' file each time, by reading it back through a fresh C_PageLabelsEng.
    ''' </summary>
    <Fact>
    Public Sub TemplateNewSaveDeleteReachTheFile()
        StartProgram("en-US")
        File.Delete(templatesFile)
        Dim templates As C_SeznamPagesLabels = New C_PageLabelsEng().GetPagesLabelsAll()
        Assert.Equal(2, templates.Count)
        Dim sheet As New C_PageLabels With {.IsNew = True, .Page_ID = "Test sheet", .RowsCount = 4, .ColumnsCount = 2, .PageLabelsFont = New Font("Arial", 10)}
        ' Uniqueness goes by Page_ID alone: a bare object that only copies an existing template's
        ' Page_ID already counts as taken.
        Assert.False(templates.IsUnique(New C_PageLabels With {.Page_ID = templates(0).Page_ID}))
        Assert.True(templates.IsUnique(sheet))
        templates.Add(sheet)
        ' Update on the single sheet is expected to write the file at once, before any save of the
        ' whole list.
        sheet.Update()
        Assert.Contains("Test sheet", File.ReadAllText(templatesFile))

        sheet.Edit()
        sheet.RowsCount = 7
        ' The edit is saved through the list's Update, not the sheet's own. The fresh engine on
        ' the next line proves the new row count reached the file.
        templates.Update()
        Assert.Equal(7, New C_PageLabelsEng().GetPagesLabelsAll().ItemName("Test sheet").RowsCount)

        ' Cancel after an edit brings back every field, the font included.
        sheet.Edit()
        sheet.PageLabelsFont = New Font("Arial", 20)
        sheet.Cancel()
        Assert.Equal(10.0F, sheet.PageLabelsFont.Size)

        ' Remove on the list both drops the sheet from memory, back to 2, and deletes it from the
        ' file, as the fresh read shows.
        templates.Remove(sheet)
        Assert.Equal(2, templates.Count)
        Assert.Null(New C_PageLabelsEng().GetPagesLabelsAll().ItemName("Test sheet"))
        File.Delete(templatesFile)
    End Sub

    <Fact>
    Public Sub PrintPutsLabelsInTheirCellsAndAGroupOverflowOnASecondPage()
        StartProgram("en-US")
        File.Delete(templatesFile)
        File.Delete(settingsFile)
        Using owner As New Form, form As New frmLabels
            form.Show(owner)
            ' Template A4 (830 x 1170), cut to 2 x 2 labels; the pitches and corner are the form's fields.
            form.NudCountRows.Value = 2
            ' The row pitch of 300, corner of (50, 40) and image height of 80 feed the expected
            ' cell positions and picture size built below.
            form.UcLenghtVerticalDistanc.Value_Inch_x_100 = 300
            form.UcLenghtLeftCorner.Value_Inch_x_100 = 50
            form.UcLenghtTopCorner.Value_Inch_x_100 = 40
            form.UcLenghtImageHeight.Value_Inch_x_100 = 80

            ' Five addresses in Customers, added one by one as the address book does, then the group and a picture.
            Dim customers As C_AddressGroup = form.AddreesEdit1.oSeznamAddressGroup(3)
            Dim usa As C_state = New C_StateEng().GetStateAll().VychoziZeme
            For i = 1 To 5
                customers.Add(New C_Address With {.IsNew = True, .State = usa, .NAME = "Ann", .SURNAME = "Label" & i,
                              .HOUSE_NUMBER = CStr(i), .STREET_NAME = "Main", .LOCALITY = "Springfield", .POSTAL_CODE = "6270" & i})
                customers.UpdateItems()
            Next
            form.AddreesEdit1.TreeView1.SelectedNode = form.AddreesEdit1.TreeView1.Nodes(customers.AddressGroup_ID)
            form.btnGroupToLabels.PerformClick()
            ' Five addresses on 2 x 2 = 4 labels a page need two pages, since 5 / 4 rounds up to
            ' 2.
            Assert.Equal(2, form.UcNavigateCount1.RecordCount)
            Dim picture As New Bitmap(40, 20)
            Graphics.FromImage(picture).Clear(Color.Black)
            form.TabControl1.SelectedTab = form.TabPage2
            form.PicBoxImage.Image = picture
            form.btnImageToLabels.PerformClick()

            ' Page 1: the first four addresses row by row; page 2: the fifth, then the picture in the empty labels.
            Dim font As Font = CType(form.cbTemplates.SelectedItem, C_PageLabels).PageLabelsFont
            ' Cell origin is the corner plus one pitch per earlier row or column. For example, row
            ' 2, column 2 gives (50 + 400, 40 + 300) = (450, 340).
            Dim cell = Function(row As Integer, column As Integer) New Point(50 + 400 * (column - 1), 40 + 300 * (row - 1))
            Dim expected As New List(Of Bitmap)
            For Each pageCells As C_Address() In {New C_Address() {customers(0), customers(1), customers(2), customers(3)}, New C_Address() {customers(4), Nothing, Nothing, Nothing}}
                Dim page = NewPage()
                Using g = Graphics.FromImage(page)
                    For i = 0 To 3
                        ' Index i fills row by row: i = 3 gives row 3 \ 2 + 1 = 2 and column 3 Mod
                        ' 2 + 1 = 2.
                        Dim at = cell(i \ 2 + 1, i Mod 2 + 1)
                        ' Empty cells get the picture at the form's image height of 80. The 40 x
                        ' 20 bitmap keeps its 2:1 shape there, so it is 160 wide.
                        If pageCells(i) Is Nothing Then g.DrawImage(picture, at.X, at.Y, 160, 80) Else g.DrawString(pageCells(i).Text, font, Brushes.Black, at.X, at.Y)
                    Next
                End Using
                expected.Add(page)
            Next

            ' Printing starts again for the preview and for the print from it: both passes give the same two pages.
            Dim report = CType(GetType(frmLabels).GetField("report", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form), PrintDocument)
            ' PrintDocument's protected OnBeginPrint and OnPrintPage are called by reflection, so
            ' the form's print handlers run with no printer or preview window.
            Dim raise = Sub(name As String, args As EventArgs) GetType(PrintDocument).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(report, {args})
            ' Each pass starts with BeginPrint, so the form must reset its place in the address
            ' list there. Otherwise the second pass would start past the first two pages.
            For pass = 1 To 2
                raise("OnBeginPrint", New PrintEventArgs())
                Dim printed As New List(Of Bitmap)
                Dim more As Boolean
                Do
                    Dim page = NewPage()
                    Using g = Graphics.FromImage(page)
                        ' Margin and page bounds both cover the whole 830 x 1170 page, and no page
                        ' settings are given.
                        Dim args As New PrintPageEventArgs(g, New Rectangle(0, 0, 830, 1170), New Rectangle(0, 0, 830, 1170), Nothing)
                        raise("OnPrintPage", args)
                        more = args.HasMorePages
                    End Using
                    printed.Add(page)
                Loop While more AndAlso printed.Count < 5
                Assert.Equal(2, printed.Count)
                For p = 0 To 1
                    ' Pages are compared pixel by pixel, so text, font and picture placement must
                    ' match exactly.
                    Assert.True(Pixels(expected(p)).SequenceEqual(Pixels(printed(p))), "pass " & pass & ", page " & (p + 1) & " differs")
                Next
            Next
        End Using
        File.Delete(templatesFile)
        File.Delete(settingsFile)
    End Sub

    <Fact>
    Public Sub TemplateFileHoldsEachTemplateOnceAndConvertsMillimetres()
        ' Only the templates file is removed, so DBPagesLabel starts from its built-in templates.
        File.Delete(templatesFile)
        ' One data layer read twice, and a template edited and deleted in one Update (UpdatePage, then DeletePage).
        Dim db As New DBPagesLabel
        db.GetAllRecords()
        ' A second GetAllRecords on the same object must not add the rows again: the table still
        ' holds 2.
        Assert.Equal(2, db.GetAllRecords().Tables(0).Rows.Count)
        Dim templates As C_SeznamPagesLabels = New C_PageLabelsEng().GetPagesLabelsAll()
        ' Edit, Delete and Update on one template make up one Update that both changes and deletes
        ' it. Afterwards only A5 is left in the file.
        templates(0).Edit()
        templates(0).Delete()
        templates(0).Update()
        Assert.Equal({"A5"}, New C_PageLabelsEng().GetPagesLabelsAll().Cast(Of C_PageLabels)().Select(Function(t) t.Page_ID))

        ' The old millimetre file (here A5 with pitches of 220 and 100 mm) becomes hundredths of an inch.
        Dim mmFile As String = Path.Combine(Application.StartupPath, "PagesLabels.xml")
        ' Moving the inch file to the millimetre file name leaves only that one, so it is read as
        ' millimetres. Each value is converted by x 100 / 25.4: for example 583 becomes 2295 and
        ' the pitch of 220 becomes 866.
        File.Move(templatesFile, mmFile)
        Dim a5 As C_PageLabels = New C_PageLabelsEng().GetPagesLabelsAll()(0)
        File.Delete(mmFile)
        File.Delete(templatesFile)
        Assert.Equal({2295, 3256, 866, 394}, {a5.PageSizeWidth, a5.PageSizeHeight, a5.ColumnsDistanc, a5.RowsDistanc})
    End Sub

    <Fact>
    Public Sub DroppingAnAddressThenAPictureOnALabelShowsEachInThatLabel()
        StartProgram("en-US")
        File.Delete(templatesFile)
        File.Delete(settingsFile)
        Using owner As New Form, form As New frmLabels
            form.Show(owner)
            ' The second button of the label grid stands for label 2. Drops go straight to its
            ' protected OnDragDrop by reflection.
            Dim label2 As Button = form.LabelsSelection1.gbSelection.Controls.OfType(Of Button)()(1)
            Dim drop = Sub(item As Object) GetType(Control).GetMethod("OnDragDrop", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(label2, {New DragEventArgs(New DataObject(item), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)})
            drop(New C_Address With {.NAME = "Ann", .SURNAME = "Drop"})
            ' A dropped address shows as surname then name, with no image.
            Assert.Equal("Drop Ann", label2.Text)
            Assert.Null(label2.Image)

            Dim picture As New C_ImageLabel
            picture.VlozObrazek(New Bitmap(40, 20), 80, 100)
            drop(picture)
            ' A dropped picture replaces the address: the button shows its label number and the
            ' image. PrvekKTisku returns the very C_ImageLabel object that was dropped.
            Assert.Equal("2", label2.Text)
            Assert.NotNull(label2.Image)
            Assert.Same(picture, form.LabelsSelection1.PrvekKTisku(1, 2, 1))
        End Using
    End Sub

    <Fact>
    Public Sub LabelsFormTakesAStrayClickANonPictureAndAFailedSave()
        Dim folder As String = StartProgram("en-US")
        File.Delete(templatesFile)
        File.Delete(settingsFile)
        Using owner As New Form, form As New frmLabels
            form.Show(owner)
            ' A click on the label grid's own surface, outside its buttons, opens nothing.
            GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form.LabelsSelection1, {EventArgs.Empty})

            ' The image button before any picture is chosen fills nothing; a file that is no picture, accepted in the file dialog, gives a message.
            form.TabControl1.SelectedTab = form.TabPage2
            form.btnImageToLabels.PerformClick()
            ' With no picture chosen, the image button leaves the labels not ready to print.
            Assert.False(form.LabelsSelection1.PripravenKTisku)
            Dim notes As String = Path.Combine(folder, "notes.txt")
            File.WriteAllText(notes, "no picture")
            ' The private FileImage field is set by reflection to a text file.
            ' CsvTests.AcceptModals closes the file dialog and the message with their accept
            ' buttons.
            GetType(frmLabels).GetField("FileImage", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(form, notes)
            CsvTests.AcceptModals(Sub() form.btnChooseFileImage.PerformClick())
            Assert.Equal(notes, form.txtImagePath.Text)

            ' A new template under a taken name can't be saved when the user leaves it: it stays selected and takes later edits.
            Dim taken As New C_PageLabels With {.IsNew = True, .Page_ID = "A5", .PageSizeWidth = 583, .PageSizeHeight = 827, .RowsDistanc = 100, .RowsCount = 8, .ColumnsCount = 2, .PageLabelsFont = New Font("Arial", 10)}
            Dim templates = CType(form.cbTemplates.DataSource, C_SeznamPagesLabels)
            templates.Add(taken)
            form.cbTemplates.SelectedItem = taken
            ' Leaving the new "A5" duplicate tries to save it, which fails on the taken name. Once
            ' the message is accepted the selection stays on the duplicate.
            CsvTests.AcceptModals(Sub() form.cbTemplates.SelectedItem = templates(0))
            Assert.Same(taken, form.cbTemplates.SelectedItem)
            form.NudCountRows.Value = 5
            ' The row count control still writes into the duplicate, so it stays the template
            ' being edited.
            Assert.Equal(5, taken.RowsCount)
        End Using
        File.Delete(templatesFile)
        File.Delete(settingsFile)
    End Sub

    Private Shared Function NewPage() As Bitmap
        ' A white page matches the printed pages, whose untouched areas are also white.
        Dim page As New Bitmap(830, 1170)
        Graphics.FromImage(page).Clear(Color.White)
        Return page
    End Function

    Private Shared Function Pixels(page As Bitmap) As Byte()
        ' Both bitmaps are locked as 32bppArgb with the same size. That gives equal-length byte
        ' arrays, so SequenceEqual compares every pixel, stride padding included.
        Dim data = page.LockBits(New Rectangle(Point.Empty, page.Size), ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb)
        Dim bytes(data.Stride * data.Height - 1) As Byte
        Marshal.Copy(data.Scan0, bytes, 0, bytes.Length)
        page.UnlockBits(data)
        Return bytes
    End Function
End Class
