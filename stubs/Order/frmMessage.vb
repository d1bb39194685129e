' Stand-in for the outside library Order (not available): the ordering window; no payment can be made, so it always answers unpaid.
Namespace Order
    Public Class frmMessage
        Inherits Form
        Public oApplication As MimeTra.clsApplication
        Private lblText As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}

        Public Sub New()
            Text = "Order"
            ClientSize = New Size(360, 160)
            StartPosition = FormStartPosition.CenterScreen
            Dim btnClose As New Button With {.Text = "Close", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.Cancel}
            Controls.Add(lblText)
            Controls.Add(btnClose)
            CancelButton = btnClose
        End Sub

        Protected Overrides Sub OnLoad(e As EventArgs)
            lblText.Text = oApplication.AplikaceName & vbCrLf & "Price: " & oApplication.cenaBezDPH_CZK.ToString() & " CZK excl. VAT" & vbCrLf & vbCrLf & "Payment status: unpaid"
            MyBase.OnLoad(e)
        End Sub
    End Class
End Namespace
