' Stand-in for the outside library RKControls (not available): picks an installed printer for printDoc and shows its paper size.
Namespace RKControls
    Public Class frmMyPrinterDialog
        Inherits Form

        Public printDoc As PrintDocument
        Public Metric As Boolean
        Private WithEvents cbPrinters As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(80, 12), .Width = 268}
        Private lblPaper As New Label With {.AutoSize = True, .Location = New Point(12, 50)}

        Public Sub New()
            Text = "Printer"
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            StartPosition = FormStartPosition.CenterParent
            ClientSize = New Size(360, 125)
            Dim btnOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(192, 88)}
            Dim btnCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Location = New Point(273, 88)}
            Controls.AddRange({New Label With {.Text = "Printer:", .AutoSize = True, .Location = New Point(12, 15)}, cbPrinters, lblPaper, btnOK, btnCancel})
            AcceptButton = btnOK
            CancelButton = btnCancel
        End Sub

        Protected Overrides Sub OnLoad(e As EventArgs)
            For Each name As String In PrinterSettings.InstalledPrinters
                cbPrinters.Items.Add(name)
            Next
            cbPrinters.SelectedItem = printDoc.PrinterSettings.PrinterName
            If cbPrinters.SelectedIndex < 0 AndAlso cbPrinters.Items.Count > 0 Then cbPrinters.SelectedIndex = 0
            ShowPaper()
            MyBase.OnLoad(e)
        End Sub

        ' The paper size the caller set is kept when another printer is chosen.
        Private Sub cbPrinters_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbPrinters.SelectedIndexChanged
            Dim paper As PaperSize = printDoc.DefaultPageSettings.PaperSize
            printDoc.PrinterSettings.PrinterName = CStr(cbPrinters.SelectedItem)
            printDoc.DefaultPageSettings.PaperSize = paper
            ShowPaper()
        End Sub

        Private Sub ShowPaper()
            Dim paper As PaperSize = printDoc.DefaultPageSettings.PaperSize
            If Metric Then
                lblPaper.Text = String.Format("Paper: {0}, {1:0} x {2:0} mm", paper.PaperName, paper.Width * 0.254, paper.Height * 0.254)
            Else
                lblPaper.Text = String.Format("Paper: {0}, {1:0.00} x {2:0.00} in", paper.PaperName, paper.Width / 100, paper.Height / 100)
            End If
        End Sub
    End Class
End Namespace
