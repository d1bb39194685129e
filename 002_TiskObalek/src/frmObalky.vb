' Lets the user design an envelope template, pick a recipient address or an address folder, and
' print envelopes through a print preview or straight to the printer. Templates come as a list
' from C_EnvelopesEng and are bound to cbEnvelopes. EnvelopeToForm and FormToEnvelope copy a
' template's sizes, positions, fonts and logo settings to and from the form, and the combo
' handlers save the template shown before showing the next one. Page setup lives in the shared
' ReportDocument: the print buttons set its paper size, BeginPrint builds a fresh C_ReportObalky
' from the form, and each PrintPage event is handed to it. The logo path and last used template
' name are kept in envelopeCFG.xml in the startup folder.
Imports System.Drawing.Printing
Imports RKControls

Public Class frmObalky
    ''' <summary>
    ''' Shared by every print path. The handlers attached in Load send its BeginPrint and PrintPage
    ''' events to this form, so the paper size a print button sets is the one the preview and
    ''' printer use.
    ''' </summary>
    Dim report As New ReportDocument

    ''' <summary>
    ''' Holds the logo path and last used template name, read from and written to envelopeCFG.xml.
    ''' </summary>
    Dim o_setting As New clsCfgEnvelopeDB
    ''' <summary>
    ''' Both fonts start as Arial 12 bold. EnvelopeToForm or the font buttons replace them.
    ''' </summary>
    Dim FontSender As Font = New Drawing.Font("Arial", 12, FontStyle.Bold)
    Dim FontReciever As Font = New Drawing.Font("Arial", 12, FontStyle.Bold)

    Dim FileImage As String
    ''' <summary>
    ''' The template whose values are currently on the form. cbEnvelopes_SelectedIndexChanged writes
    ''' the form back into it before switching; Nothing means there is nothing to save.
    ''' </summary>
    Dim LastEnvelope As C_Envelope
    Dim oSeznamEnvelopes As C_SeznamEnvelopes

    ''' <summary>
    ''' Created anew in report_BeginPrint for each print run and used by report_PrintPage, so it is
    ''' only valid once printing has begun.
    ''' </summary>
    Dim cReportObalky As C_ReportObalky

    ''' <summary>
    ''' Length controls that give the paper width and height for the current print. With cbRotate90
    ''' checked they point to the page height and page width controls, swapped.
    ''' </summary>
    Dim ControlSirka_printer As ucLenght
    Dim ControlVyska_printer As ucLenght

    ''' <summary>
    ''' Set only at the end of Load, so frmObalky_Resize does not show the owner while the form is
    ''' still being set up.
    ''' </summary>
    Dim FormLoaded As Boolean = False

    Private Sub frmObalky_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The handlers are attached once here, so report raises them for every preview and print
        ' started later.
        AddHandler report.PrintPage, AddressOf report_PrintPage
        AddHandler report.BeginPrint, AddressOf report_BeginPrint
        AddHandler report.QueryPageSettings, AddressOf report_QueryPageSettings

        'hlavni formular ji maximum miri na desetiny, takze desetiny -> do Podrizenych formularu nebudu davat
        If UserUnit = SystemUnits.MM Then
            ucLenghtPageWidth.SelectedUnit = ucLenght.UnitsLenght.MM
            ucLenghtPageHeight.SelectedUnit = ucLenght.UnitsLenght.MM
            ucLenghtPageLeftMargin.SelectedUnit = ucLenght.UnitsLenght.MM
            ucLenghtLeftSender.SelectedUnit = ucLenght.UnitsLenght.MM
            ucLenghtTopSender.SelectedUnit = ucLenght.UnitsLenght.MM
            ucLenghtLeftReceiver.SelectedUnit = ucLenght.UnitsLenght.MM
            ucLenghtTopReceiver.SelectedUnit = ucLenght.UnitsLenght.MM
            ucLenghtLeftImage.SelectedUnit = ucLenght.UnitsLenght.MM
            ucLenghtTopImage.SelectedUnit = ucLenght.UnitsLenght.MM
            ucLenghtWidthImage.SelectedUnit = ucLenght.UnitsLenght.MM
            ucLenghtHeightImage.SelectedUnit = ucLenght.UnitsLenght.MM
            ucLenghtPageWidth.DecimalPlaces = 0
            ucLenghtPageHeight.DecimalPlaces = 0
            ucLenghtPageLeftMargin.DecimalPlaces = 0
            ucLenghtLeftSender.DecimalPlaces = 0
            ucLenghtTopSender.DecimalPlaces = 0
            ucLenghtLeftReceiver.DecimalPlaces = 0
            ucLenghtTopReceiver.DecimalPlaces = 0
            ucLenghtLeftImage.DecimalPlaces = 0
            ucLenghtTopImage.DecimalPlaces = 0
            ucLenghtWidthImage.DecimalPlaces = 0
            ucLenghtHeightImage.DecimalPlaces = 0
        End If

        'Load informace o obalkach  
        Dim oEnvelopeEng As New C_EnvelopesEng
        ' Binding the list can itself select an item and run cbEnvelopes_SelectedIndexChanged.
        ' That happens while LastEnvelope is still Nothing, so it saves nothing.
        oSeznamEnvelopes = oEnvelopeEng.GetEnvelopesAll
        cbEnvelopes.DataSource = oSeznamEnvelopes

        o_setting.Load(Application.StartupPath & "/envelopeCFG.xml")

        txtImagePath.Text = o_setting.PathLogoFile

        ' An empty path skips loading. A file that fails to load only shows a message with the
        ' path; the print buttons later refuse the logo when PictureBox1 has no image.
        If Not o_setting.PathLogoFile = "" Then
            PictureBox1.ImageLocation = o_setting.PathLogoFile
            Try
                PictureBox1.Load()
            Catch ex As Exception
                MsgBox(My.Resources.texty.ImageIsntInFolder + o_setting.PathLogoFile)
            End Try

        End If


        ' The saved template name is resolved to a list item. If this changes the selection, the
        ' SelectedIndexChanged handler stores the previous template and shows the new one. The
        ' call below then refills the form from LastEnvelope and does nothing if it is Nothing.
        cbEnvelopes.SelectedItem = oSeznamEnvelopes.ItemName(o_setting.Last_Used_ID)


        'copy information from page object to form
        EnvelopeToForm(LastEnvelope)
        FormLoaded = True
    End Sub


    Private Sub btnPrintReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintReport.Click

        ' PaperSize has no orientation, so with rotation the page height becomes the paper width.
        ' For example, an envelope 866 wide and 433 high in hundredths of an inch, when rotated,
        ' gives paper 433 wide and 866 high. Landscape is set from the same check box below.
        If cbRotate90.Checked Then
            ControlSirka_printer = Me.ucLenghtPageHeight
            ControlVyska_printer = Me.ucLenghtPageWidth
        Else
            ControlSirka_printer = Me.ucLenghtPageWidth
            ControlVyska_printer = Me.ucLenghtPageHeight
        End If


        ' A folder and a single address are both accepted; printing needs at least one of them.
        If AddreesEdit1.SelectedAddress Is Nothing And AddreesEdit1.SelectedFolder Is Nothing Then
            MsgBox(My.Resources.texty.isnt_select_address_or_folder, MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Printing.PrinterSettings.InstalledPrinters.Count = 0 Then

            MsgBox(My.Resources.texty.not_printer, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        'Message about big folder 

        If Not AddreesEdit1.SelectedFolder Is Nothing Then


            ' An empty folder is refused, and printing a non-empty folder needs an OK from the
            ' user.
            If AddreesEdit1.SelectedFolder.Count < 1 Then
                MsgBox(My.Resources.texty.folder_address_is_empty, MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If Not MsgBox(My.Resources.texty.do_you_want_print_folder & " " & AddreesEdit1.SelectedFolder.GroupName & " ?", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                Exit Sub
            End If
        End If


        With Me.report
            .DocumentName = My.Resources.texty.print_envelope
            .DefaultPageSettings.Landscape = Me.cbRotate90.Checked

            Dim oVlastniFormat As New PaperSize()


            'Create Papersize
            oVlastniFormat.PaperName = Me.cbEnvelopes.Text
            ' A Custom paper kind, with width and height in hundredths of an inch. That is the
            ' unit PaperSize uses and the unit Value_Inch_x_100 returns.
            oVlastniFormat.RawKind = PaperKind.Custom
            oVlastniFormat.Width = ControlSirka_printer.Value_Inch_x_100
            oVlastniFormat.Height = ControlVyska_printer.Value_Inch_x_100

            .DefaultPageSettings.PaperSize = oVlastniFormat

        End With


        ' Unchecking the logo box here makes report_BeginPrint skip the logo, so printing goes on
        ' without it.
        If PictureBox1.Image Is Nothing And chkPrintLogo.Checked Then
            MsgBox(My.Resources.texty.LogoPathEmpty, MsgBoxStyle.Exclamation)
            chkPrintLogo.Checked = False
        End If


        Dim oPreview As New PrintPreviewDialog

        oPreview.Document = report
        ' The RKControls printer dialog gets the same report object as the preview. The preview
        ' opens only when this dialog returns OK, and both dialogs are disposed either way.
        Dim tDialogPrint As New RKControls.frmMyPrinterDialog
        tDialogPrint.printDoc = Me.report
        PrintDialog1.Document = Me.report
        oPreview.WindowState = FormWindowState.Maximized
        Dim frmDialogPreview = oPreview.FindForm
        frmDialogPreview.Text = My.Resources.texty.oFrmDialogPreview_Text
        frmDialogPreview.Icon = Me.Icon
        oPreview.PrintPreviewControl.BackColor = Color.Goldenrod
        oPreview.PrintPreviewControl.ForeColor = Color.WhiteSmoke


        tDialogPrint.Metric = (UserUnit = SystemUnits.MM)

        If tDialogPrint.ShowDialog = Windows.Forms.DialogResult.OK Then

            oPreview.Document.DocumentName = My.Resources.texty.print_envelope

            oPreview.Name = My.Resources.texty.print_envelope
            oPreview.ShowDialog()
        End If
        oPreview.Dispose()
        tDialogPrint.Dispose()
    End Sub
    ''' <summary>
    ''' A different print flow. It shows PrintDialog1 first, and only after OK does it set the paper
    ''' size with the PaperSize constructor. When cbRotate90 is checked it swaps width and height
    ''' and sets Landscape.
    ''' </summary>
    Private Sub btnPrintReport_Click_DoVerze3112(ByVal sender As System.Object, ByVal e As System.EventArgs)


        If AddreesEdit1.SelectedAddress Is Nothing And AddreesEdit1.SelectedFolder Is Nothing Then
            MsgBox(My.Resources.texty.isnt_select_address_or_folder, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Not AddreesEdit1.SelectedFolder Is Nothing Then

            If AddreesEdit1.SelectedFolder.Count < 1 Then
                MsgBox(My.Resources.texty.folder_address_is_empty, MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If Not MsgBox(My.Resources.texty.do_you_want_print_folder & " " & AddreesEdit1.SelectedFolder.GroupName & " ?", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                Exit Sub
            End If
        End If
        With Me.report
            .DocumentName = My.Resources.texty.print_envelope


        End With


        If PictureBox1.Image Is Nothing And chkPrintLogo.Checked Then
            MsgBox(My.Resources.texty.LogoPathEmpty, MsgBoxStyle.Exclamation)
            chkPrintLogo.Checked = False
        End If

        '2. cast okna pro zobrazeni dialogu tisku
        Dim oPreview As New PrintPreviewDialog

        oPreview.Document = report
        PrintDialog1.Document = report
        oPreview.WindowState = FormWindowState.Maximized
        Dim frmDialogPreview = oPreview.FindForm
        frmDialogPreview.Text = My.Resources.texty.oFrmDialogPreview_Text
        frmDialogPreview.Icon = Me.Icon

        If PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            If cbRotate90.Checked Then
                oPreview.Document.DefaultPageSettings.PaperSize = New PaperSize(Me.cbEnvelopes.Text, Me.ucLenghtPageHeight.Value_Inch_x_100, Me.ucLenghtPageWidth.Value_Inch_x_100)

                oPreview.Document.DefaultPageSettings.Landscape = True
            Else

                oPreview.Document.DefaultPageSettings.PaperSize = New PaperSize(Me.cbEnvelopes.Text, Me.ucLenghtPageWidth.Value_Inch_x_100, Me.ucLenghtPageHeight.Value_Inch_x_100)

                oPreview.Document.DefaultPageSettings.Landscape = False

            End If

            oPreview.Document.DocumentName = My.Resources.texty.print_envelope

            oPreview.Name = My.Resources.texty.print_envelope
            oPreview.ShowDialog()


        End If
    End Sub
    ''' <summary>
    ''' Prints without any dialog. After the same checks as btnPrintReport_Click, it picks the
    ''' printer's own paper size nearest to the template instead of a custom size.
    ''' </summary>
    Private Sub btnPrintReportQuickly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


        If cbRotate90.Checked Then
            ControlSirka_printer = Me.ucLenghtPageHeight
            ControlVyska_printer = Me.ucLenghtPageWidth
        Else
            ControlSirka_printer = Me.ucLenghtPageWidth
            ControlVyska_printer = Me.ucLenghtPageHeight
        End If


        If AddreesEdit1.SelectedAddress Is Nothing And AddreesEdit1.SelectedFolder Is Nothing Then
            MsgBox(My.Resources.texty.isnt_select_address_or_folder, MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Printing.PrinterSettings.InstalledPrinters.Count = 0 Then

            MsgBox(My.Resources.texty.not_printer, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        'Message about big folder 

        If Not AddreesEdit1.SelectedFolder Is Nothing Then


            If AddreesEdit1.SelectedFolder.Count < 1 Then
                MsgBox(My.Resources.texty.folder_address_is_empty, MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If Not MsgBox(My.Resources.texty.do_you_want_print_folder & " " & AddreesEdit1.SelectedFolder.GroupName & " ?", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                Exit Sub
            End If
        End If
        With Me.report
            .DocumentName = My.Resources.texty.print_envelope
            .DefaultPageSettings.Landscape = Me.cbRotate90.Checked

            Dim oVlastniFormat As New PaperSize()
            Dim iOdchylkaMEN As Integer = 0
            Dim iVybranaOdchyla As Integer = 0


            'Create Papersize
            oVlastniFormat.PaperName = Me.cbEnvelopes.Text
            oVlastniFormat.RawKind = PaperKind.Custom
            oVlastniFormat.Width = ControlSirka_printer.Value_Inch_x_100
            oVlastniFormat.Height = ControlVyska_printer.Value_Inch_x_100

            'Found size papersize for my printer
            For iVelikostTise = 0 To .PrinterSettings.PaperSizes.Count - 1
                Dim velikostVObalce = .PrinterSettings.PaperSizes(iVelikostTise)
                ' The distance is the sum of the height and width differences in hundredths of an
                ' inch. For example, a 433 by 866 template against Letter at 850 by 1100 gives 417
                ' + 234 = 651, and against a 433 by 866 size it gives 0.
                Dim iOdchylka As Integer = (Math.Abs(oVlastniFormat.Height - velikostVObalce.Height) + Math.Abs(oVlastniFormat.Width - velikostVObalce.Width))
                ' Index 0 seeds the minimum. A later size replaces it only when strictly closer,
                ' so on a tie the earlier size in the printer's list wins.
                If iVelikostTise > 0 Then
                    If iOdchylka < iOdchylkaMEN Then
                        iVybranaOdchyla = iVelikostTise
                        iOdchylkaMEN = iOdchylka
                    End If

                Else
                    iOdchylkaMEN = iOdchylka
                End If

            Next
            Dim velikostVObalce2 = .PrinterSettings.PaperSizes(iVybranaOdchyla)

            Me.report.DefaultPageSettings.PaperSize = velikostVObalce2

        End With


        If PictureBox1.Image Is Nothing And chkPrintLogo.Checked Then
            MsgBox(My.Resources.texty.LogoPathEmpty, MsgBoxStyle.Exclamation)
            chkPrintLogo.Checked = False
        End If

        ' Print raises BeginPrint and then PrintPage, so the report object is built from the form
        ' as it stands at this moment.
        Me.report.Print()

    End Sub

    ''' <summary>
    ''' Drawing is left to cReportObalky, which report_BeginPrint creates before any page is
    ''' requested.
    ''' </summary>
    Private Sub report_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        'Dokument Via Function 
        cReportObalky.PrintPage(e)

    End Sub

    Private Sub report_QueryPageSettings(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.QueryPageSettingsEventArgs)


    End Sub
    Private Sub report_BeginPrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs)

        ' A new object for each print run, so the preview and a later printout each start from the
        ' current form values.
        cReportObalky = New C_ReportObalky

        cReportObalky.Sender = Me.txtSender.Text
        ' A selected folder takes precedence over a single selected address.
        If Me.AddreesEdit1.SelectedFolder Is Nothing Then
            cReportObalky.Receiver = Me.AddreesEdit1.SelectedAddress
        Else
            cReportObalky.Receivers = Me.AddreesEdit1.SelectedFolder
        End If


        ' All positions are passed in hundredths of an inch.
        cReportObalky.LeftMarginSender = ucLenghtLeftSender.Value_Inch_x_100
        cReportObalky.TopMarginSender = ucLenghtTopSender.Value_Inch_x_100
        cReportObalky.LeftMarginReciever = ucLenghtLeftReceiver.Value_Inch_x_100
        cReportObalky.TopMarginReciever = ucLenghtTopReceiver.Value_Inch_x_100

        cReportObalky.FontReciever = Me.FontReciever
        cReportObalky.FontSender = Me.FontSender
        cReportObalky.PrintSenderYes = Me.cbPrintSender.Checked

        If Me.chkPrintLogo.Checked Then
            ' The logo is printed on paper only when the application is registered; a preview
            ' always shows it. Otherwise the user gets a message and none of the image properties
            ' are set.
            If oApplication.Registered Or e.PrintAction = PrintAction.PrintToPreview Then
                cReportObalky.PrintImage = True
                cReportObalky.ImageLogo = Me.PictureBox1.Image
                cReportObalky.ImageLogoLeft = ucLenghtLeftImage.Value_Inch_x_100
                cReportObalky.ImageLogoTop = ucLenghtTopImage.Value_Inch_x_100
                cReportObalky.ImageLogoWidth = ucLenghtWidthImage.Value_Inch_x_100
                cReportObalky.ImageLogoHeight = ucLenghtHeightImage.Value_Inch_x_100
            Else
                MsgBox(My.Resources.texty.lite_version_withoutLogo, MsgBoxStyle.Information)
            End If
        End If

        cReportObalky.ReportDokument = Me.report
    End Sub

    Private Sub btnSelectFontSender_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectFontSender.Click
        Me.FontDialog1.Font = FontSender

        ' Any non-zero DialogResult converts to True here, Cancel included. Because the dialog is
        ' first given the current font, a cancelled dialog hands back that same font.
        If FontDialog1.ShowDialog Then
            FontSender = FontDialog1.Font
        End If
        tbFontSender.Text = FontSender.ToString
    End Sub

    Private Sub btnSelectFontReceiver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectFontReceiver.Click
        Me.FontDialog1.Font = FontReciever

        If FontDialog1.ShowDialog Then
            FontReciever = FontDialog1.Font
        End If
        tbFontReceiver.Text = FontReciever.ToString

    End Sub

    Private Sub btnRemoveTemplate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveTemplate.Click

        ' At least one template stays in the list; with fewer than two, removal is refused.
        If oSeznamEnvelopes.Count < 2 Then
            MsgBox("It is Last template !!!", MsgBoxStyle.Information)
        Else
            oSeznamEnvelopes.Remove(cbEnvelopes.SelectedItem)
            cbEnvelopes.SelectedIndex = 0
        End If

        ' Called directly because setting SelectedIndex to the value it already had raises no
        ' event. This refreshes the form either way.
        cbEnvelopes_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Records the template shown before the user picks another from the list, so the index-changed
    ''' handler saves into the right one.
    ''' </summary>
    Private Sub cbEnvelopes_MouseCaptureChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbEnvelopes.MouseCaptureChanged

        'uschovam si predeslou sablonu
        LastEnvelope = cbEnvelopes.SelectedItem

    End Sub

    Private Sub cbEnvelopes_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbEnvelopes.SelectedIndexChanged


        Dim IsUpdated As Boolean
        'pokud jsem nemel predeslou sablonu, tak nic neukladam
        If Not LastEnvelope Is Nothing Then


            ' FormToEnvelope puts the template into edit mode and copies every form value into it.
            ' Update is then attempted only when the template reports Dirty.
            FormToEnvelope(LastEnvelope)

            If LastEnvelope.Dirty Then
                IsUpdated = LastEnvelope.Update()
                ' If saving fails, the selection goes back to the old template and the new one is
                ' not shown, so the unsaved values stay on the form.
                If Not IsUpdated Then

                    cbEnvelopes.SelectedItem = LastEnvelope
                    Exit Sub
                End If
            End If
        End If


        ' LastEnvelope changes only after the form shows the new template, so the next switch
        ' saves into this one.
        EnvelopeToForm(CType(cbEnvelopes.SelectedItem, C_Envelope))


        LastEnvelope = cbEnvelopes.SelectedItem

    End Sub

    Private Sub btnChooseFileImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChooseFileImage.Click

        OpenFileDialog1.FileName = FileImage
        OpenFileDialog1.Filter = "Image Files(*.BMP;*.JPG;*.GIF)|*.BMP;*.JPG;*.GIF|All files (*.*)|*.*"

        ' Cancelling leaves the path, the preview and the image size untouched.
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            FileImage = OpenFileDialog1.FileName
        Else
            Exit Sub
        End If
        txtImagePath.Text = FileImage
        PictureBox1.ImageLocation = FileImage
        Try
            PictureBox1.Load()
        Catch ex As Exception
            MsgBox(My.Resources.texty.ImageIsntInFolder + FileImage)
            Exit Sub
        End Try

        ' The image's pixel dimensions become hundredths of an inch, each side capped at 600,
        ' which is 6 inches. For example, a 1200 by 300 pixel image gets width 600 and height 300.
        ' Setting these values raises ValueChanged, which resizes PictureBox1.
        ucLenghtHeightImage.Value_Inch_x_100 = Math.Min(PictureBox1.Image.Height, 600)
        ucLenghtWidthImage.Value_Inch_x_100 = Math.Min(PictureBox1.Image.Width, 600)

    End Sub

    Private Sub btnToSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnToSize.Click
        If PictureBox1.Image Is Nothing Then
            MsgBox(My.Resources.texty.LogoPathEmpty, MsgBoxStyle.Information)
        Else
            ' Unlike the file chooser, this uses the full pixel size with no cap, one pixel per
            ' hundredth of an inch.
            ucLenghtHeightImage.Value_Inch_x_100 = PictureBox1.Image.Height
            ucLenghtWidthImage.Value_Inch_x_100 = PictureBox1.Image.Width
        End If
    End Sub

    Private Sub btnToScale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnToScale.Click
        If PictureBox1.Image Is Nothing Then
            MsgBox(My.Resources.texty.LogoPathEmpty, MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Keeps the image's aspect ratio by deriving the width from the current height. For
        ' example, height 200 with a 400 by 100 pixel image gives width 800.
        ucLenghtWidthImage.Value_Inch_x_100 = (ucLenghtHeightImage.Value_Inch_x_100 * PictureBox1.Image.Width) / PictureBox1.Image.Height
    End Sub

    ''' <summary>
    ''' The preview box follows the logo size, reading hundredths of an inch as pixels.
    ''' </summary>
    Private Sub ucLenghtHeightImage_ValueChanged() Handles ucLenghtHeightImage.ValueChanged
        PictureBox1.Height = ucLenghtHeightImage.Value_Inch_x_100
    End Sub

    Private Sub ucLenghtWidthImage_ValueChanged() Handles ucLenghtWidthImage.ValueChanged
        PictureBox1.Width = ucLenghtWidthImage.Value_Inch_x_100
    End Sub

    Private Sub btnSaveSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveSettings.Click

        'save last envelope
        Dim tmpEnvelope As C_Envelope
        ' tmpEnvelope is Nothing when nothing is selected.
        tmpEnvelope = cbEnvelopes.SelectedItem

        ' With no selection, only the list and the design options are saved.
        If Not tmpEnvelope Is Nothing Then
            FormToEnvelope(tmpEnvelope)
        Else
            MsgBox(My.Resources.texty.save_template_without_templ, MsgBoxStyle.Information)
        End If
        'save trying one 
        oSeznamEnvelopes.Update()
        '----- and save design options
        o_setting.Last_Used_ID = Trim(cbEnvelopes.Text)
        o_setting.PathLogoFile = txtImagePath.Text

        ' The same path frmObalky_Load reads, in the application's startup folder.
        o_setting.Save(Application.StartupPath & "/envelopeCFG.xml")

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbout.Click
        Dim oAbout As New Order.frmOProgramu
        ' The About form gets the same oApplication object whose Registered flag report_BeginPrint
        ' checks.
        oAbout.oApplication = oApplication
        oAbout.ShowDialog()
    End Sub

#Region "Very_TempFunction_for_envelopeCD"

    ''' <summary>
    ''' Does nothing when given Nothing. Setting the image size controls raises their ValueChanged
    ''' handlers, so the preview box is resized too.
    ''' </summary>
    Private Sub EnvelopeToForm(ByRef tmpEnvelope As C_Envelope)
        If (Not tmpEnvelope Is Nothing) Then
            With tmpEnvelope

                Me.ucLenghtPageHeight.Value_Inch_x_100 = .PageSizeHeight
                Me.ucLenghtPageWidth.Value_Inch_x_100 = .PageSizeWidth
                Me.ucLenghtPageLeftMargin.Value_Inch_x_100 = .PageLeftMargin

                Me.txtSender.Text = .Sender
                Me.cbPrintSender.Checked = .PrintSender
                Me.ucLenghtLeftSender.Value_Inch_x_100 = .Sender_Left
                Me.ucLenghtTopSender.Value_Inch_x_100 = .Sender_Top
                Me.ucLenghtTopReceiver.Value_Inch_x_100 = .Receiver_Top
                Me.ucLenghtLeftReceiver.Value_Inch_x_100 = .Receiver_Left

                Me.cbRotate90.Checked = .Rotate

                Me.FontSender = .Sender_Font
                Me.FontReciever = .Receiver_Font
                ' If a template font is Nothing, ToString throws and the catch leaves the font
                ' text boxes as they were.
                Try
                    Me.tbFontSender.Text = FontSender.ToString
                    Me.tbFontReceiver.Text = FontReciever.ToString
                Catch ex As Exception

                End Try

                Me.chkPrintLogo.Checked = .PrintImage

                Me.ucLenghtTopImage.Value_Inch_x_100 = .ImageLogoTop
                Me.ucLenghtLeftImage.Value_Inch_x_100 = .ImageLogoLeft
                Me.ucLenghtHeightImage.Value_Inch_x_100 = .ImageLogoHeight
                Me.ucLenghtWidthImage.Value_Inch_x_100 = .ImageLogoWidth

            End With

        End If

    End Sub

    ''' <summary>
    ''' Copies every form value into the template, calling Edit first unless it is already Dirty.
    ''' Callers then decide whether to call Update.
    ''' </summary>
    Private Function FormToEnvelope(ByRef tmpEnvelope As C_Envelope) As Boolean

        With tmpEnvelope

            If Not .Dirty Then .Edit()
            .PageSizeHeight = Me.ucLenghtPageHeight.Value_Inch_x_100
            .PageSizeWidth = Me.ucLenghtPageWidth.Value_Inch_x_100
            .PageLeftMargin = Me.ucLenghtPageLeftMargin.Value_Inch_x_100

            .Sender = Me.txtSender.Text
            .PrintSender = Me.cbPrintSender.Checked
            .Sender_Left = Me.ucLenghtLeftSender.Value_Inch_x_100
            .Sender_Top = Me.ucLenghtTopSender.Value_Inch_x_100
            .Receiver_Top = Me.ucLenghtTopReceiver.Value_Inch_x_100
            .Receiver_Left = Me.ucLenghtLeftReceiver.Value_Inch_x_100

            .Rotate = Me.cbRotate90.Checked

            .Sender_Font = Me.FontSender
            .Receiver_Font = Me.FontReciever

            .PrintImage = Me.chkPrintLogo.Checked
            .ImageLogoTop = Me.ucLenghtTopImage.Value_Inch_x_100
            .ImageLogoLeft = Me.ucLenghtLeftImage.Value_Inch_x_100
            .ImageLogoHeight = Me.ucLenghtHeightImage.Value_Inch_x_100
            .ImageLogoWidth = Me.ucLenghtWidthImage.Value_Inch_x_100

        End With

    End Function
#End Region

    Private Sub btnNewEnvelope_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewEnvelope.Click

        Dim new_envelope As New C_Envelope
        new_envelope.IsNew = True
        ' InputBox returns an empty string when cancelled, so the empty check below also handles
        ' cancel.
        new_envelope.Page_ID = InputBox(My.Resources.texty.unique_templ)

        If String.IsNullOrEmpty(new_envelope.Page_ID) Then
            MsgBox(My.Resources.texty.not_empty_string, MsgBoxStyle.Exclamation)
            Exit Sub
        End If


        ' Uniqueness is checked against the loaded list before anything is added.
        If Not oSeznamEnvelopes.IsUnique(new_envelope) Then
            MsgBox(My.Resources.texty.string_is_not_unique, MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' The new template starts as a copy of the values now on the form.
        FormToEnvelope(new_envelope)
        oSeznamEnvelopes.Add(new_envelope)

        new_envelope.Update()
        ' Selecting it runs cbEnvelopes_SelectedIndexChanged, which first writes the form into the
        ' previously shown template and then shows this one.
        cbEnvelopes.SelectedItem = new_envelope


    End Sub


    ''' <summary>
    ''' Minimizing this form hides its owner as well. Restoring, to normal or maximized, shows the
    ''' owner again, but only once loading has finished.
    ''' </summary>
    Private Sub frmObalky_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Dim resizedForm As Form = sender
        If resizedForm.WindowState = FormWindowState.Minimized Then
            ' Owner is used without a check, so this form must be shown with an owner.
            Me.Owner.Visible = False
        ElseIf FormLoaded Then
            Me.Owner.Visible = True
        End If
    End Sub

End Class
