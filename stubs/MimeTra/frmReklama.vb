' Stand-in for the outside library MimeTra (not available): the advertisement window shown before the envelope and label forms.
Namespace MimeTra
    Public Class frmReklama
        Inherits Form
        Public oApplication As clsApplication
        Private lblText As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}

        Public Sub New()
            Text = "Advertisement"
            ClientSize = New Size(360, 160)
            StartPosition = FormStartPosition.CenterScreen
            Dim btnClose As New Button With {.Text = "Close", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.Cancel}
            Controls.Add(lblText)
            Controls.Add(btnClose)
            CancelButton = btnClose
        End Sub

        Protected Overrides Sub OnLoad(e As EventArgs)
            lblText.Text = "You are using an unregistered copy of " & oApplication.AplikaceName & "."
            MyBase.OnLoad(e)
        End Sub
    End Class
End Namespace
