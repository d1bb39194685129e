' Lets the user lay out address and image labels on a page and print them. Page size, corner
' offsets, row and column counts and spacing are edited in hundredths of an inch and kept in a
' list of named templates. Selecting a template copies its values into the controls through
' TemlateToForm, and edits flow back through FormToTemlate before switching, saving or closing.
' Change handlers act only while FormLoaded is True, and the form clears it briefly so its own
' control updates do not re-enter them. Printing builds a fresh C_ReportLabels from the current
' controls in BeginPrint and hands each page to it.
Imports System.Threading
Imports RKControls

Public Class frmLabels
    ''' <summary>
    ''' Print document whose PrintPage and BeginPrint events are wired in Load; its
    ''' DefaultPageSettings get the custom paper size just before the print dialog is shown.
    ''' </summary>
    Dim report As New ReportDocument
    ''' <summary>
    ''' Template list bound to cbTemplates; adding, removing and updating templates all go through
    ''' it, and the combo box shows its items.
    ''' </summary>
    Dim oSeznamSablon As C_SeznamPagesLabels
    ''' <summary>
    ''' Font for the recipient text. It is replaced by each loaded template's font and written back
    ''' into the template and into the settings.
    ''' </summary>
    Dim FontReciever As Font = New Font("Arial", 12, FontStyle.Bold)
    ''' <summary>
    ''' Template that was selected before the current selection change. SelectedIndexChanged writes
    ''' the form values into it before loading the new one.
    ''' </summary>
    Dim LastTemplate As C_PageLabels
    Dim o_setting As New clsCfgLabels
    ''' <summary>
    ''' Stays Nothing until BeginPrint runs, so report_PrintPage relies on the print document
    ''' raising BeginPrint before any page.
    ''' </summary>
    Dim cReportLabels As C_ReportLabels
    Dim FileImage As String
    ''' <summary>
    ''' Guard flag. While False, value-change and selection handlers exit at once, so programmatic
    ''' control updates during load or template switching do not cascade.
    ''' </summary>
    Dim FormLoaded As Boolean = False

    Private Sub frmLabels_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SaveSettings()
    End Sub

    ''' <summary>
    ''' Handlers are attached first, then units are chosen, templates are bound and the last used
    ''' template is loaded; FormLoaded turns True only at the end so the setup itself fires no
    ''' recalculation.
    ''' </summary>
    Private Sub frmLabels_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddHandler report.PrintPage, New System.Drawing.Printing.PrintPageEventHandler(AddressOf report_PrintPage)
        AddHandler report.BeginPrint, New System.Drawing.Printing.PrintEventHandler(AddressOf report_BeginPrint)

        Dim oPageLabelsEng As New C_PageLabelsEng

        ' In metric mode, page size, image height and corners show whole millimetres, while the
        ' two spacing values keep one decimal because label pitch is often a fraction of a
        ' millimetre.
        If UserUnit = SystemUnits.MM Then
            ucLenghtPageWidth.SelectedUnit = ucLenght.UnitsLenght.mm
            ucLenghtPageHeight.SelectedUnit = ucLenght.UnitsLenght.mm
            UcLenghtHorizontDistanc.SelectedUnit = ucLenght.UnitsLenght.mm
            UcLenghtVerticalDistanc.SelectedUnit = ucLenght.UnitsLenght.mm
            UcLenghtImageHeight.SelectedUnit = ucLenght.UnitsLenght.mm
            UcLenghtLeftCorner.SelectedUnit = ucLenght.UnitsLenght.mm
            UcLenghtTopCorner.SelectedUnit = ucLenght.UnitsLenght.mm

            ucLenghtPageWidth.DecimalPlaces = 0
            ucLenghtPageHeight.DecimalPlaces = 0
            UcLenghtHorizontDistanc.DecimalPlaces = 1
            UcLenghtVerticalDistanc.DecimalPlaces = 1
            UcLenghtImageHeight.DecimalPlaces = 0
            UcLenghtLeftCorner.DecimalPlaces = 0
            UcLenghtTopCorner.DecimalPlaces = 0
        End If

        ' Binding the DataSource can raise SelectedIndexChanged, which returns at once because
        ' FormLoaded is still False.
        oSeznamSablon = oPageLabelsEng.GetPagesLabelsAll : cbTemplates.DataSource = oSeznamSablon

        o_setting.Load(Application.StartupPath & "/labelsCFG.xml")


        ' Last_Used_ID holds the combo box text stored by SaveSettings, so the lookup is by
        ' template name.
        cbTemplates.SelectedItem = oSeznamSablon.ItemName(CStr(o_setting.Last_Used_ID))
        TemlateToForm(cbTemplates.SelectedItem)
        FormLoaded = True

    End Sub

    Private Sub btnSelectFontReceiver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectFontReceiver.Click
        FontDialog1.Font = FontReciever
        ' The text box is refreshed after the dialog whatever it returns, so it always shows the
        ' font currently held.
        If FontDialog1.ShowDialog Then
            FontReciever = FontDialog1.Font
        End If
        tbFontReceiver.Text = FontReciever.ToString
    End Sub

    ''' <summary>
    ''' Mouse capture changes as the user opens the drop-down, so the template shown before the new
    ''' pick is recorded here.
    ''' </summary>
    Private Sub cbTemplates_MouseCaptureChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbTemplates.MouseCaptureChanged
        LastTemplate = cbTemplates.SelectedItem
    End Sub

    Private Sub cbTemplates_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbTemplates.SelectedIndexChanged
        If FormLoaded = False Then
            Exit Sub
        End If

        ' Cleared while switching so that TemlateToForm's control writes, and the possible
        ' reselection below, do not run this handler or Vypocet again.
        FormLoaded = False

        If LastTemplate IsNot Nothing Then
            FormToTemlate(LastTemplate)

            ' Only an edited template is written through Update. If that write fails, the combo
            ' box goes back to the old template and the new one is never loaded.
            If LastTemplate.Dirty Then
                If LastTemplate.Update = False Then
                    cbTemplates.SelectedItem = LastTemplate
                    FormLoaded = True
                    Exit Sub
                End If
            End If
        End If

        TemlateToForm(cbTemplates.SelectedItem)
        LastTemplate = cbTemplates.SelectedItem
        FormLoaded = True


    End Sub


    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        SaveSettings()
        Me.Close()
    End Sub
    Private Sub btnAbout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAbout.Click
        Dim frm As New Order.frmOProgramu
        frm.oApplication = oApplication
        frm.ShowDialog()
    End Sub


    ''' <summary>
    ''' Creates a template from the current form values under a name the user types. InputBox
    ''' returns an empty string on cancel, so cancelling takes the same path as an empty name.
    ''' </summary>
    Private Sub btnNewUsersPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewUsersPage.Click
        Dim NewPage As New C_PageLabels

        NewPage.IsNew = True

        NewPage.Page_ID = InputBox(My.Resources.texty.unique_templ)

        If String.IsNullOrEmpty(NewPage.Page_ID) Then
            MsgBox(My.Resources.texty.not_empty_string, vbExclamation)
            Exit Sub
        End If

        If oSeznamSablon.IsUnique(NewPage) = False Then
            MsgBox(My.Resources.texty.string_is_not_unique, vbExclamation)
            Exit Sub
        End If

        ' Values are copied and the template is stored before it is selected, so the selection
        ' handler finds it complete.
        FormToTemlate(NewPage)
        oSeznamSablon.Add(NewPage)
        NewPage.Update()
        cbTemplates.SelectedItem = NewPage
    End Sub

    Private Sub btnSaveSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveSettings.Click
        SaveSettings()
    End Sub


    Private Sub btnRemoveTemplate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveTemplate.Click
        ' At least one template always stays in the list; with one left the removal is refused.
        If oSeznamSablon.Count < 2 Then
            MsgBox(My.Resources.texty.last_templ_warning, MsgBoxStyle.Information)
            Exit Sub
        End If

        oSeznamSablon.Remove(cbTemplates.SelectedItem)
        ' Selecting index 0 runs the selection handler, which loads the first remaining template
        ' into the form.
        cbTemplates.SelectedIndex = 0
    End Sub

    Private Sub btnPrintReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintReport.Click
        If LabelsSelection1.PripravenKTisku = False Then
            MsgBox(My.Resources.texty.please_select_address, vbExclamation)
            Exit Sub
        End If

        If Printing.PrinterSettings.InstalledPrinters.Count = 0 Then
            MsgBox(My.Resources.texty.not_printer, vbExclamation)
            Exit Sub
        End If

        ' PaperSize width and height are in hundredths of an inch, the same unit as
        ' Value_Inch_x_100, so the control values go in unchanged. For example, 210 mm gives about
        ' 827.
        Dim NewPageSize As New Printing.PaperSize

        NewPageSize.PaperName = "Page Label"
            NewPageSize.RawKind = Printing.PaperKind.Custom
            NewPageSize.Width = ucLenghtPageWidth.Value_Inch_x_100
            NewPageSize.Height = ucLenghtPageHeight.Value_Inch_x_100

            report.DefaultPageSettings.PaperSize = NewPageSize

        Dim objPreview As New PrintPreviewDialog

        ' The preview and the custom printer dialog share the same document, so printer choices
        ' made in the dialog apply to the preview and to printing.
        objPreview.Document = report
        
        Dim frmPrintDialog As New frmMyPrinterDialog
        frmPrintDialog.printDoc = report

            objPreview.WindowState = FormWindowState.Maximized

            ' The preview dialog is itself a Form, so FindForm returns the dialog.
            Dim MyPrintFrm As System.Windows.Forms.Form = objPreview.FindForm
            ' allow to change things like form text
            MyPrintFrm.Text = My.Resources.texty.print_labels_preview_befor_printing
            MyPrintFrm.Icon = Me.Icon

            ' change the controls behavior
            objPreview.PrintPreviewControl.BackColor = Color.Goldenrod
            objPreview.PrintPreviewControl.ForeColor = Color.WhiteSmoke


            ' Tells the printer dialog to show millimetres when the user works in metric units.
            frmPrintDialog.Metric = (UserUnit = SystemUnits.MM)

            ' The preview opens only after the printer dialog is confirmed; both dialogs are
            ' disposed whichever way it ends.
            If frmPrintDialog.ShowDialog() = DialogResult.OK Then
                objPreview.Document.DocumentName = My.Resources.texty.print_labels
                objPreview.Name = My.Resources.texty.print_labels
                objPreview.ShowDialog()
            End If
        frmPrintDialog.Dispose()
        objPreview.Dispose()
    End Sub

    Private Sub report_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        'Call the Print method and pass the PrintPageEventArgs to it
        cReportLabels.PrintPage(e)
    End Sub
    ''' <summary>
    ''' Runs at the start of every print or preview pass and builds a fresh renderer from the
    ''' controls as they are now, so edits made between passes are picked up.
    ''' </summary>
    Private Sub report_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
        cReportLabels = New C_ReportLabels
        cReportLabels.odkazLabelsSelection = LabelsSelection1
        cReportLabels.LeftMargin = UcLenghtLeftCorner.Value_Inch_x_100
        cReportLabels.TopMargin = UcLenghtTopCorner.Value_Inch_x_100
        ' Row and column counts come from the numeric boxes, while margins and spacing are in
        ' hundredths of an inch.
        cReportLabels.CountColumns = NudCountColumns.Value
        cReportLabels.CountRows = NudCountRows.Value
        cReportLabels.HorizontDistanc = UcLenghtHorizontDistanc.Value_Inch_x_100
        cReportLabels.VerticalDistanc = UcLenghtVerticalDistanc.Value_Inch_x_100
        cReportLabels.FontReciever = FontReciever
        cReportLabels.ReportDokument = report
    End Sub
    ''' <summary>
    ''' Copies every layout control and the recipient font into the given template. Edit is called
    ''' first when the template is not already dirty, so the change is marked for a later Update.
    ''' </summary>
    Private Function FormToTemlate(ByRef tmpSablona As C_PageLabels) As Boolean


        If tmpSablona.Dirty = False Then
            tmpSablona.Edit()
        End If

        tmpSablona.PageSizeHeight = ucLenghtPageHeight.Value_Inch_x_100
        tmpSablona.PageSizeWidth = ucLenghtPageWidth.Value_Inch_x_100
        tmpSablona.LeftCornerDistanc = UcLenghtLeftCorner.Value_Inch_x_100
        tmpSablona.UpCornerDistanc = UcLenghtTopCorner.Value_Inch_x_100

        tmpSablona.ColumnsDistanc = UcLenghtHorizontDistanc.Value_Inch_x_100
        tmpSablona.RowsDistanc = UcLenghtVerticalDistanc.Value_Inch_x_100

        tmpSablona.ColumnsCount = NudCountColumns.Value
        tmpSablona.RowsCount = NudCountRows.Value

        tmpSablona.PageLabelsFont = FontReciever


    End Function
    ''' <summary>
    ''' Loads a template into the controls and hands it to LabelsSelection1 so the label grid
    ''' matches it. The callers clear FormLoaded first, so these writes trigger no recalculation.
    ''' </summary>
    Private Function TemlateToForm(ByRef tmpSablona As C_PageLabels) As Boolean

        ucLenghtPageHeight.Value_Inch_x_100 = tmpSablona.PageSizeHeight
        ucLenghtPageWidth.Value_Inch_x_100 = tmpSablona.PageSizeWidth
        UcLenghtLeftCorner.Value_Inch_x_100 = tmpSablona.LeftCornerDistanc
        UcLenghtTopCorner.Value_Inch_x_100 = tmpSablona.UpCornerDistanc

        NudCountColumns.Value = tmpSablona.ColumnsCount
        NudCountRows.Value = tmpSablona.RowsCount

        UcLenghtHorizontDistanc.Value_Inch_x_100 = tmpSablona.ColumnsDistanc
        UcLenghtVerticalDistanc.Value_Inch_x_100 = tmpSablona.RowsDistanc

        FontReciever = tmpSablona.PageLabelsFont

        tbFontReceiver.Text = FontReciever.ToString

        LabelsSelection1.StrankaEtiket = tmpSablona

        ' The image height is capped at the row pitch and then set to it, so a newly loaded
        ' template starts with images filling the full row height.
        UcLenghtImageHeight.Maximum_Inch_x_100 = UcLenghtVerticalDistanc.Value_Inch_x_100
        UcLenghtImageHeight.Value_Inch_x_100 = UcLenghtVerticalDistanc.Value_Inch_x_100
        Try
            tbFontReceiver.Text = FontReciever.ToString
        Catch ex As Exception

        End Try


    End Function

    ''' <summary>
    ''' Writes the form into the selected template, persists the template list, and then stores the
    ''' same values, the template name and the font in labelsCFG.xml beside the executable.
    ''' </summary>
    Private Sub SaveSettings()
        Dim tmpSablona As C_PageLabels
        tmpSablona = cbTemplates.SelectedItem
        FormToTemlate(tmpSablona)
        oSeznamSablon.Update()

        o_setting.PageSizeHeight = ucLenghtPageHeight.Value_Inch_x_100
        o_setting.PageSizeWidth = ucLenghtPageWidth.Value_Inch_x_100

        o_setting.ColumnsCount = NudCountColumns.Value
        o_setting.RowsCount = NudCountRows.Value

        o_setting.ColumnsDistanc = UcLenghtHorizontDistanc.Value_Inch_x_100
        o_setting.RowsDistanc = UcLenghtVerticalDistanc.Value_Inch_x_100

        o_setting.Last_Used_ID = cbTemplates.Text

        o_setting.UpCornerDistanc = UcLenghtTopCorner.Value_Inch_x_100
        o_setting.LeftCornerDistanc = UcLenghtLeftCorner.Value_Inch_x_100

        o_setting.PageLabelsFont = FontReciever

        o_setting.Save(Application.StartupPath & "/labelsCFG.xml")
    End Sub

    Private Sub btnChooseFileImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChooseFileImage.Click
 
        ' Starts the dialog at the last chosen file. If loading the picture fails, the path stays
        ' in the text box and the user gets a message.
        OpenFileDialog1.FileName = FileImage
        OpenFileDialog1.Filter = "Image Files(*.BMP;*.JPG;*.GIF)|*.BMP;*.JPG;*.GIF|All files (*.*)|*.*"
        If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Return
        End If
        FileImage = OpenFileDialog1.FileName

        txtImagePath.Text = FileImage
        PicBoxImage.ImageLocation = FileImage
        Try
            PicBoxImage.Load()
        Catch ex As Exception
            MsgBox(My.Resources.texty.ImageIsntInFolder + FileImage)
        End Try
    End Sub

    ''' <summary>
    ''' A left-button press on a loaded picture starts a copy drag carrying a C_ImageLabel sized by
    ''' the image height control and capped by its maximum.
    ''' </summary>
    Private Sub PicBoxImage_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PicBoxImage.MouseDown
        If e.Button <> Windows.Forms.MouseButtons.Left OrElse PicBoxImage.Image Is Nothing Then Return

        Dim Label As C_ImageLabel
        Dim PicBox As PictureBox = CType(sender, PictureBox) 'Převod řídícího na daný prvek


        Label = New C_ImageLabel
        Label.VlozObrazek(PicBox.Image, UcLenghtImageHeight.Value_Inch_x_100, UcLenghtImageHeight.Maximum_Inch_x_100)
        PicBoxImage.DoDragDrop(Label, DragDropEffects.Copy)
    End Sub

    ''' <summary>
    ''' Keeps the layout consistent after a value change: the row pitch may not exceed the usable
    ''' height per row, and the image height may not exceed the row pitch. The edited template is
    ''' then updated. The caller is identified by control name through late binding.
    ''' </summary>
    Private Sub Vypocet(sender As Object, e As System.EventArgs) Handles NudCountColumns.ValueChanged, NudCountRows.ValueChanged


        If FormLoaded = False Then
            Exit Sub
        End If

        Dim Caller As String = sender.name

        Select Case Caller
            Case "ucLenghtPageHeight"

                ' Usable height is the page height minus the top corner, divided by rows. For
                ' example, (1169 - 50) / 8 gives a row pitch of about 139.9 hundredths of an inch
                ' at most; a larger pitch is pulled down to that.
                UcLenghtVerticalDistanc.Maximum_Inch_x_100 = (ucLenghtPageHeight.Value_Inch_x_100 - UcLenghtTopCorner.Value_Inch_x_100) / NudCountRows.Value
                If UcLenghtVerticalDistanc.Value_Inch_x_100 > (ucLenghtPageHeight.Value_Inch_x_100 - UcLenghtTopCorner.Value_Inch_x_100) / NudCountRows.Value Then
                    UcLenghtVerticalDistanc.Value_Inch_x_100 = UcLenghtVerticalDistanc.Maximum_Inch_x_100
                End If

                ' The image maximum follows the possibly reduced row pitch, and an image taller
                ' than it is cut back.
                UcLenghtImageHeight.Maximum_Inch_x_100 = UcLenghtVerticalDistanc.Value_Inch_x_100
                If UcLenghtImageHeight.Value_Inch_x_100 > UcLenghtVerticalDistanc.Value_Inch_x_100 Then
                    UcLenghtImageHeight.Value_Inch_x_100 = UcLenghtImageHeight.Maximum_Inch_x_100
                End If
            Case "NudCountRows"

                NudCountRows.Value = NudCountRows.Value

                UcLenghtVerticalDistanc.Maximum_Inch_x_100 = (ucLenghtPageHeight.Value_Inch_x_100 - UcLenghtTopCorner.Value_Inch_x_100) / NudCountRows.Value
                If UcLenghtVerticalDistanc.Value_Inch_x_100 > (ucLenghtPageHeight.Value_Inch_x_100 - UcLenghtTopCorner.Value_Inch_x_100) / NudCountRows.Value Then
                    UcLenghtVerticalDistanc.Value_Inch_x_100 = UcLenghtVerticalDistanc.Maximum_Inch_x_100
                End If

                UcLenghtImageHeight.Maximum_Inch_x_100 = UcLenghtVerticalDistanc.Value_Inch_x_100
                If UcLenghtImageHeight.Value_Inch_x_100 > UcLenghtVerticalDistanc.Value_Inch_x_100 Then
                    UcLenghtImageHeight.Value_Inch_x_100 = UcLenghtImageHeight.Maximum_Inch_x_100
                End If
            Case "UcLenghtTopCorner"


                UcLenghtVerticalDistanc.Maximum_Inch_x_100 = (ucLenghtPageHeight.Value_Inch_x_100 - UcLenghtTopCorner.Value_Inch_x_100) / NudCountRows.Value
                If UcLenghtVerticalDistanc.Value_Inch_x_100 > (ucLenghtPageHeight.Value_Inch_x_100 - UcLenghtTopCorner.Value_Inch_x_100) / NudCountRows.Value Then
                    UcLenghtVerticalDistanc.Value_Inch_x_100 = UcLenghtVerticalDistanc.Maximum_Inch_x_100
                End If

                UcLenghtImageHeight.Maximum_Inch_x_100 = UcLenghtVerticalDistanc.Value_Inch_x_100
                If UcLenghtImageHeight.Value_Inch_x_100 > UcLenghtVerticalDistanc.Value_Inch_x_100 Then
                    UcLenghtImageHeight.Value_Inch_x_100 = UcLenghtImageHeight.Maximum_Inch_x_100
                End If
            Case "UcLenghtVerticalDistanc"
                UcLenghtVerticalDistanc.Maximum_Inch_x_100 = (ucLenghtPageHeight.Value_Inch_x_100 - UcLenghtTopCorner.Value_Inch_x_100) / NudCountRows.Value
                If UcLenghtVerticalDistanc.Value_Inch_x_100 > (ucLenghtPageHeight.Value_Inch_x_100 - UcLenghtTopCorner.Value_Inch_x_100) / NudCountRows.Value Then
                    UcLenghtVerticalDistanc.Value_Inch_x_100 = UcLenghtVerticalDistanc.Maximum_Inch_x_100
                End If

                UcLenghtImageHeight.Maximum_Inch_x_100 = UcLenghtVerticalDistanc.Value_Inch_x_100
                If UcLenghtImageHeight.Value_Inch_x_100 > UcLenghtVerticalDistanc.Value_Inch_x_100 Then
                    UcLenghtImageHeight.Value_Inch_x_100 = UcLenghtImageHeight.Maximum_Inch_x_100
                End If
        End Select

        ' The column count and the image height match no case above, so for them only this
        ' write-back into the template runs.
        If FormLoaded Then
            FormToTemlate(cbTemplates.SelectedItem)

            ' A change in row or column count alters the grid itself, so the template is handed to
            ' LabelsSelection1 again to rebuild it.
            If Caller = "NudCountColumns" Or Caller = "NudCountRows" Then
                LabelsSelection1.StrankaEtiket = cbTemplates.SelectedItem
            End If

        End If

    End Sub

    ''' <summary>
    ''' Every length control forwards to Vypocet once loading is done, so the control's name chooses
    ''' the recalculation branch.
    ''' </summary>
    Private Sub ucLenghtPageHeight_ValueChanged(ByRef sender As Object, ByRef e As System.EventArgs) Handles ucLenghtPageHeight.ValueChanged
        If FormLoaded = False Then
            Exit Sub
        End If
        Vypocet(sender, e)
    End Sub

    Private Sub UcLenghtTopCorner_ValueChanged(ByRef sender As Object, ByRef e As System.EventArgs) Handles UcLenghtTopCorner.ValueChanged
        If FormLoaded = False Then
            Exit Sub
        End If
        Vypocet(sender, e)
    End Sub

    Private Sub UcLenghtVerticalDistanc_ValueChanged(ByRef sender As Object, ByRef e As System.EventArgs) Handles UcLenghtVerticalDistanc.ValueChanged
        If FormLoaded = False Then
            Exit Sub
        End If
        Vypocet(sender, e)
    End Sub

    Private Sub UcLenghtImageHeight_ValueChanged(ByRef sender As Object, ByRef e As System.EventArgs) Handles UcLenghtImageHeight.ValueChanged
        If FormLoaded = False Then
            Exit Sub
        End If
        Vypocet(sender, e)
    End Sub

    Private Sub NudCountColumns_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NudCountColumns.ValueChanged
        If FormLoaded = False Then
            Exit Sub
        End If
        Vypocet(sender, e)
    End Sub

    Private Sub NudCountRows_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NudCountRows.ValueChanged
        If FormLoaded = False Then
            Exit Sub
        End If
        Vypocet(sender, e)
    End Sub

    Private Sub btnAddressToLabels_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddressToLabels.Click
        LabelsSelection1.AddressToLabels(AddreesEdit1.SelectedAddress)
    End Sub

    Private Sub btnClearLabels_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearLabels.Click
        LabelsSelection1.Clear()
        ' After clearing, the page navigator goes back to a single page.
        UcNavigateCount1.RecordCount = 1
        UcNavigateCount1.Value = 1
    End Sub

    Private Sub UcNavigateCount1_ButtonAddPage() Handles UcNavigateCount1.ButtonAddPage
        LabelsSelection1.ButtonAddPage()
    End Sub

    Private Sub UcNavigateCount1_ButtonGoToPage(PageIndex As Integer) Handles UcNavigateCount1.ButtonGoToPage
        LabelsSelection1.ZobrazZvolenouStranku(PageIndex)
    End Sub

    Private Sub btnGroupToLabels_Click(sender As System.Object, e As System.EventArgs) Handles btnGroupToLabels.Click

        If AddreesEdit1.SelectedFolder Is Nothing Then
            Return
        End If

        LabelsSelection1.AddGroupToLabels(AddreesEdit1.SelectedFolder)
        ' Adding a whole group can span several pages, so the navigator's page count is taken from
        ' LabelsSelection1.
        UcNavigateCount1.RecordCount = LabelsSelection1.PocetStranek
    End Sub

    Private Sub btnTutorial_Click(sender As System.Object, e As System.EventArgs) Handles btnTutorial.Click
        ' Picks one of two tutorial videos by the current thread culture; Czech gets its own.
        If Thread.CurrentThread.CurrentCulture.Name = "cs-CZ" Then
            OpenUrl("https://youtu.be/XpmFweGMdfM")
        Else
            OpenUrl("https://youtu.be/_cs9f4nnWa4")
        End If

    End Sub

    ''' <summary>
    ''' Places the picture straight into the labels with the same size limits as the drag path,
    ''' without a drag.
    ''' </summary>
    Private Sub btnImageToLabels_Click(sender As System.Object, e As System.EventArgs) Handles btnImageToLabels.Click
        If PicBoxImage.Image Is Nothing Then Return

        Dim Label As New C_ImageLabel
        Label.VlozObrazek(PicBoxImage.Image, UcLenghtImageHeight.Value_Inch_x_100, UcLenghtImageHeight.Maximum_Inch_x_100)
        LabelsSelection1.ImageToLabels(Label)

    End Sub

    Private Sub frmLabels_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Minimizing this form hides its owner as well. Returning to the normal state shows the
        ' owner again, but only once loading is done.
        Dim zmenseny As Boolean = CType(sender, Form).WindowState = FormWindowState.Minimized
        If zmenseny Then
            Owner.Visible = False
            Exit Sub
        End If

        If CType(sender, Form).WindowState = FormWindowState.Normal And FormLoaded Then
            Owner.Visible = True
        End If

    End Sub
End Class
