' Envelope templates and envelope printing, through frmObalky, C_ReportObalky, C_EnvelopesEng, C_Envelope,
' C_SeznamEnvelopes, DBEnvelopes and clsCfgEnvelopeDB.
Imports System.Drawing.Printing
Imports System.IO
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports TiskObalek

Public Class EnvelopeTests

    ' Both files lie next to the program, here the test host.
    Private ReadOnly templatesFile As String = Path.Combine(Application.StartupPath, "EnvelopesInch.xml")
    Private ReadOnly configFile As String = Path.Combine(Application.StartupPath, "envelopeCFG.xml")

    ''' <summary>Gives every page a Graphics over a white bitmap of the page's size, so no printer is needed.</summary>
    Private Class BitmapPrintController
        Inherits PrintController
        Public ReadOnly Pages As New List(Of Bitmap)

        Public Overrides Function OnStartPage(document As PrintDocument, e As PrintPageEventArgs) As Graphics
            ' The bitmap has one pixel for each unit of PageBounds, so margins in those units can
            ' be used directly as pixel coordinates.
            Dim page As New Bitmap(e.PageBounds.Width, e.PageBounds.Height)
            Pages.Add(page)
            Dim g As Graphics = Graphics.FromImage(page)
            g.Clear(Color.White)
            Return g
        End Function
    End Class

    ''' <summary>
    ''' Reads a private instance field of frmObalky by name. Callers convert the returned Object to
    ''' the field's type.
    ''' </summary>
    Private Shared Function FormField(form As frmObalky, name As String) As Object
        Return GetType(frmObalky).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form)
    End Function

    ''' <summary>Adds addresses to the Friends group as the address tree does; returns the group's ID.</summary>
    Private Function AddFriends(ParamArray surnames() As String) As String
        Dim group As C_AddressGroup = New C_AddressGroupEng().GetAddressGroupAll()(2)
        Dim usa As C_state = New C_StateEng().GetStateAll().ItemID("USA")
        For Each surname As String In surnames
            Dim address As New C_Address With {.IsNew = True, .State = usa}
            address("NAME") = "Ann"
            address("SURNAME") = surname
            address("HOUSE_NUMBER") = "742"
            address("STREET_NAME") = "Evergreen"
            address("LOCALITY") = "Fresno"
            address("POSTAL_CODE") = "93650"
            group.Add(address)
            ' UpdateItems runs after each Add, so each address is saved before the next one is
            ' created.
            group.UpdateItems()
        Next
        Return group.AddressGroup_ID
    End Function

    ''' <summary>
    ''' Prints the form's envelope document page by page into bitmaps through the handlers the form attached, and
    ''' returns what the form's report held as receiver on each page.
    ''' </summary>
    Private Function PrintEnvelopes(form As frmObalky, controller As BitmapPrintController) As List(Of String)
        Dim report As PrintDocument = FormField(form, "report")
        Dim receivers As New List(Of String)
        ' This handler is attached after the form's own PrintPage handlers and runs after them. It
        ' therefore reads the receiver text the form set for that page.
        Dim pagePrinted As PrintPageEventHandler = Sub(sender, e) receivers.Add(CType(FormField(form, "cReportObalky"), C_ReportObalky).Receiver.Text)
        AddHandler report.PrintPage, pagePrinted
        report.PrintController = controller
        report.Print()
        ' The handler is removed so that a later print of the same form does not add receivers to
        ' this list.
        RemoveHandler report.PrintPage, pagePrinted
        Return receivers
    End Function

    ''' <summary>
    ''' Clips the area to the bitmap's right and bottom edges and reports True at the first pixel
    ''' darker than half brightness. For example, black (0) counts and white (1) does not.
    ''' </summary>
    Private Shared Function HasInk(page As Bitmap, area As Rectangle) As Boolean
        For x As Integer = area.Left To Math.Min(area.Right, page.Width) - 1
            For y As Integer = area.Top To Math.Min(area.Bottom, page.Height) - 1
                If page.GetPixel(x, y).GetBrightness() < 0.5 Then Return True
            Next
        Next
        Return False
    End Function

    <Fact>
    Public Sub EnvelopePrintsTheSelectedAddressOrEveryAddressOfTheGroup()
        StartProgram("en-US")
        ' The templates file is removed before and after, so the form starts without one saved by
        ' an earlier test.
        File.Delete(templatesFile)
        Dim groupId As String = AddFriends("Walker", "Svoboda", "Mueller")
        Using owner As New Form, form As New frmObalky
            form.Show(owner)
            form.chkPrintLogo.Checked = False
            form.txtSender.Text = "Jan Novak" & vbCrLf & "Springfield"
            Dim folder As TreeNode = form.AddreesEdit1.TreeView1.Nodes(groupId)

            ' The second node of the folder holds the second surname added, as the receiver check
            ' below confirms.
            form.AddreesEdit1.TreeView1.SelectedNode = folder.Nodes(1)
            Dim oneAddress As New BitmapPrintController
            Dim receivers As List(Of String) = PrintEnvelopes(form, oneAddress)
            Assert.Equal(1, oneAddress.Pages.Count)
            Assert.Equal(1, receivers.Count)
            ' The United States format: name, house number and street, place and postal code, country.
            Assert.Equal("Ann Svoboda|742 Evergreen|Fresno 93650|UNITED STATES", Regex.Replace(receivers(0).Trim(), " +", " ").Replace(vbCrLf, "|"))
            Dim report As C_ReportObalky = FormField(form, "cReportObalky")
            Assert.Equal(form.txtSender.Text, report.Sender)
            ' Ink must appear in a 100×30 area at the sender and at the receiver position of the
            ' report.
            Assert.True(HasInk(oneAddress.Pages(0), New Rectangle(report.LeftMarginSender, report.TopMarginSender, 100, 30)))
            Assert.True(HasInk(oneAddress.Pages(0), New Rectangle(report.LeftMarginReciever, report.TopMarginReciever, 100, 30)))

            ' Selecting the group node instead of an address prints every address of the group,
            ' one page each.
            form.AddreesEdit1.TreeView1.SelectedNode = folder
            Dim group As New BitmapPrintController
            receivers = PrintEnvelopes(form, group)
            Assert.Equal(3, group.Pages.Count)
            Assert.Equal(3, receivers.Count)
            For Each surname As String In {"Walker", "Svoboda", "Mueller"}
                ' Each surname appears on exactly one page, so no address is printed twice or left
                ' out.
                Assert.Single(receivers, Function(text) text.Contains(surname))
            Next
            Assert.All(group.Pages, Sub(page) Assert.True(HasInk(page, New Rectangle(report.LeftMarginReciever, report.TopMarginReciever, 100, 30))))
        End Using
        File.Delete(templatesFile)
    End Sub

    <Fact>
    Public Sub PreviewOfAnUnregisteredCopyDrawsTheLogo()
        StartProgram("en-US")
        File.Delete(templatesFile)
        Dim groupId As String = AddFriends("Walker")
        ' A 40×20 all-black logo ensures any part drawn inside the logo's area leaves ink.
        Using owner As New Form, form As New frmObalky, logo As New Bitmap(40, 20), page As New Bitmap(900, 450)
            form.Show(owner)
            form.AddreesEdit1.TreeView1.SelectedNode = form.AddreesEdit1.TreeView1.Nodes(groupId).Nodes(0)
            Using g As Graphics = Graphics.FromImage(logo)
                g.Clear(Color.Black)
            End Using
            form.PictureBox1.Image = logo
            form.chkPrintLogo.Checked = True
            ' Mono's PrintDocument never reports a preview, so the form's handlers are called as the preview would.
            Dim preview As PrintEventArgs = Activator.CreateInstance(GetType(PrintEventArgs), BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {PrintAction.PrintToPreview}, Nothing)
            ' BeginPrint is called before PrintPage, in the order a preview would call them, so
            ' the report is set up before the page is drawn.
            GetType(frmObalky).GetMethod("report_BeginPrint", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, {FormField(form, "report"), preview})
            Dim report As C_ReportObalky = FormField(form, "cReportObalky")
            Using g As Graphics = Graphics.FromImage(page)
                g.Clear(Color.White)
                Dim bounds As New Rectangle(0, 0, page.Width, page.Height)
                GetType(frmObalky).GetMethod("report_PrintPage", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, {FormField(form, "report"), New PrintPageEventArgs(g, bounds, bounds, Nothing)})
            End Using
            Assert.True(report.PrintImage)
            ' Ink at the report's logo position shows that the logo was drawn on the previewed
            ' page.
            Assert.True(HasInk(page, New Rectangle(report.ImageLogoLeft, report.ImageLogoTop, 10, 10)))
        End Using
        File.Delete(templatesFile)
    End Sub

    <Fact>
    Public Sub SelfMadeTemplatesAloneAreSavedAndReadBack()
        StartProgram("en-US")
        File.Delete(templatesFile)
        Dim templates As C_SeznamEnvelopes = New C_EnvelopesEng().GetEnvelopesAll()
        ' "DL" is already among the templates, so a new template with that ID is not unique.
        Assert.False(templates.IsUnique(New C_Envelope With {.IsNew = True, .Page_ID = "DL"}))
        ' As New... makes them from the form, which sets the sender's text and no Receiver.
        For Each name As String In {"Test envelope", "Second envelope"}
            Dim made As New C_Envelope With {.IsNew = True, .Page_ID = name, .Sender = "", .PageSizeWidth = 900, .PageSizeHeight = 400,
                                             .Sender_Font = New Font("Arial", 10), .Receiver_Font = New Font("Arial", 12, FontStyle.Bold)}
            Assert.True(templates.IsUnique(made))
            templates.Add(made)
            ' Each new template is saved on its own, and the file check below shows it was written
            ' out.
            made.Update()
        Next
        Assert.Contains("<Page_ID>Test envelope</Page_ID>", File.ReadAllText(templatesFile))
        ' ToList copies the list first, because Remove changes it. The restart below shows each
        ' removal was also written to the file.
        For Each template As C_Envelope In templates.Cast(Of C_Envelope)().Where(Function(t) Not t.Page_ID.EndsWith(" envelope")).ToList()
            templates.Remove(template)
        Next

        ' After a restart the file holds only the self-made templates.
        templates = New C_EnvelopesEng().GetEnvelopesAll()
        Dim envelope As C_Envelope = templates.ItemName("Test envelope")
        ' Edit is called before the changes, and the list's Update then saves them. The reread
        ' shows the sender and font changed while the sizes stayed 900 and 400.
        envelope.Edit()
        envelope.Sender = "Jan Novak"
        envelope.Sender_Font = New Font("Arial", 11, FontStyle.Italic)
        templates.Update()
        Dim saved As C_Envelope = New C_EnvelopesEng().GetEnvelopesAll().ItemName("Test envelope")
        Assert.Equal("Jan Novak|900|400", saved.Sender & "|" & saved.PageSizeWidth & "|" & saved.PageSizeHeight)
        Assert.Equal(11.0F, saved.Sender_Font.Size)
        Assert.True(saved.Sender_Font.Italic)

        templates.Remove(envelope)
        ' Remove on the list saves at once, so a fresh read leaves only the second template.
        Assert.Equal({"Second envelope"}, New C_EnvelopesEng().GetEnvelopesAll().Cast(Of C_Envelope)().Select(Function(t) t.Page_ID))
        File.Delete(templatesFile)
    End Sub

    <Fact>
    Public Sub RemoveAgainShowsARemainingTemplateEachTime()
        StartProgram("en-US")
        File.Delete(templatesFile)
        Dim count As Integer
        Using owner As New Form, form As New frmObalky
            form.Show(owner)
            ' This is the same list object the form uses, so its count follows each click on
            ' btnRemoveTemplate.
            Dim templates As C_SeznamEnvelopes = FormField(form, "oSeznamEnvelopes")
            count = templates.Count
            For removed = 1 To 2
                Dim shown As C_Envelope = form.cbEnvelopes.SelectedItem
                form.btnRemoveTemplate.PerformClick()
                Assert.Equal(count - removed, templates.Count)
                Assert.DoesNotContain(shown, templates.Cast(Of C_Envelope)())
                Dim selected As C_Envelope = form.cbEnvelopes.SelectedItem
                Assert.Contains(selected, templates.Cast(Of C_Envelope)())
                ' After each removal the form selects a template that is still in the list, and
                ' the width control shows that template's width.
                Assert.Equal(selected.PageSizeWidth, form.ucLenghtPageWidth.Value_Inch_x_100)
            Next
        End Using
        ' A fresh read after the form has closed shows both removals were saved.
        Assert.Equal(count - 2, New C_EnvelopesEng().GetEnvelopesAll().Count)
        File.Delete(templatesFile)
    End Sub

    <Fact>
    Public Sub SavedTemplateIsSelectedWhenTheFormOpensAgain()
        StartProgram("en-US")
        File.Delete(templatesFile)
        ' With no config file the form opens on "DL", as the assert below expects.
        File.Delete(configFile)
        Using owner As New Form, form As New frmObalky
            form.Show(owner)
            Assert.Equal("DL", CType(form.cbEnvelopes.SelectedItem, C_Envelope).Page_ID)
            form.cbEnvelopes.SelectedItem = CType(FormField(form, "oSeznamEnvelopes"), C_SeznamEnvelopes).ItemName("Monarch")
            form.txtSender.Text = "Jan Novak"
            form.btnSaveSettings.PerformClick()
        End Using
        ' Saving the settings writes the chosen template's ID into the config file. The second
        ' form opens on it.
        Assert.Contains("<Last_Used_ID>Monarch</Last_Used_ID>", File.ReadAllText(configFile))
        Using owner As New Form, form As New frmObalky
            form.Show(owner)
            Assert.Equal("Monarch", form.cbEnvelopes.Text)
            Assert.Equal("Jan Novak", form.txtSender.Text)
            ' Value_Inch_x_100 counts hundredths of an inch, so 750 is Monarch's 7.50 in.
            Assert.Equal(750, form.ucLenghtPageWidth.Value_Inch_x_100)
        End Using
        File.Delete(templatesFile)
        File.Delete(configFile)
    End Sub

    <Fact>
    Public Sub MillimetreTemplatesAreConvertedOnceAndEveryChangeKeepsOneRowEach()
        StartProgram("en-US")
        File.Delete(templatesFile)
        Dim oldFile As String = Path.Combine(Application.StartupPath, "Envelopes.xml")
        Dim lengths = {"PageSizeWidth", "PageSizeHeight", "Sender_Left", "Sender_Top", "Receiver_Left", "Receiver_Top", "ImageLogoTop", "ImageLogoLeft", "ImageLogoHeight", "ImageLogoWidth"}
        ' Builds one <Envelopes> row with every length set to 254 and the other elements left
        ' empty.
        Dim row As Func(Of String, String) = Function(id) "<Envelopes><Page_ID>" & id & "</Page_ID>" & String.Concat(lengths.Select(Function(c) $"<{c}>254</{c}>")) & "<Receiver/><Sender/><PrintSender/><Rotate/><Sender_Font/><Receiver_Font/><PrintImage/></Envelopes>"
        File.WriteAllText(oldFile, "<NewDataSet>" & row("A") & row("B") & "</NewDataSet>")
        ' First start with only an older millimetre file, without PageLeftMargin: 254 mm become 10.00 in.
        Dim templates As C_SeznamEnvelopes = New C_EnvelopesEng().GetEnvelopesAll()
        ' The old file is deleted right after the first read. The reread at the end still finds
        ' "B", so the converted templates were stored in the new file.
        File.Delete(oldFile)
        ' 254 mm / 25.4 = 10.00 in, which is 1000 in hundredths, for both templates.
        Assert.Equal({"A|1000", "B|1000"}, templates.Cast(Of C_Envelope)().Select(Function(t) t.Page_ID & "|" & t.PageSizeWidth))

        ' An edited template that is then deleted saves and deletes through one data layer object.
        Dim envelope As C_Envelope = templates.ItemName("A")
        envelope.Edit()
        envelope.Delete()
        ' An edited template that is then deleted still reports success from a single Update.
        Assert.True(envelope.Update())
        Assert.Equal({"B"}, New C_EnvelopesEng().GetEnvelopesAll().Cast(Of C_Envelope)().Select(Function(t) t.Page_ID))
        File.Delete(templatesFile)
    End Sub

    <Fact>
    Public Sub RestoringTheFormFromMinimizedToMaximizedShowsTheOwnerAgain()
        StartProgram("en-US")
        File.Delete(templatesFile)
        ' Without a window manager Mono neither minimizes nor maximizes, so the form's handler gets a
        ' window in the states a manager would report.
        Dim resize As MethodInfo = GetType(frmObalky).GetMethod("frmObalky_Resize", BindingFlags.NonPublic Or BindingFlags.Instance)
        Using owner As New Form, form As New frmObalky, window As New Form With {.WindowState = FormWindowState.Minimized}
            owner.Show()
            form.Show(owner)
            ' A minimized window hides the owner, and a maximized one shows it again.
            resize.Invoke(form, {window, EventArgs.Empty})
            Assert.False(owner.Visible)
            window.WindowState = FormWindowState.Maximized
            resize.Invoke(form, {window, EventArgs.Empty})
            Assert.True(owner.Visible)
        End Using
        File.Delete(templatesFile)
    End Sub

    <Fact>
    Public Sub ChoosingALogoFileThatIsNoImageLeavesTheFormWorking()
        ' StartProgram returns a folder, in which a text file that is not an image is written.
        Dim notImage As String = Path.Combine(StartProgram("en-US"), "notes.txt")
        File.WriteAllText(notImage, "no image")
        File.Delete(templatesFile)
        Using owner As New Form, form As New frmObalky
            form.Show(owner)
            ' The private FileImage field holds the path the choose-image step works with. Setting
            ' it to the text file makes the dialog offer that file.
            GetType(frmObalky).GetField("FileImage", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(form, notImage)
            ' Accepts the file dialog (it offers notImage) and then the message.
            form.TabControl1.SelectedTab = form.TabPage2
            CsvTests.AcceptModals(Sub() form.btnChooseFileImage.PerformClick())
            ' The path of the rejected file still appears in txtImagePath, and the form keeps
            ' running.
            Assert.Equal(notImage, form.txtImagePath.Text)
        End Using
        File.Delete(templatesFile)
    End Sub
End Class
