' Stand-in for the outside library Order (not available): the About window with the program name, version and licence state.
Namespace Order
    Public Class frmOProgramu
        Inherits Form
        Public oApplication As MimeTra.clsApplication
        Private lblText As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}

        Public Sub New()
            Text = "About"
            ClientSize = New Size(360, 160)
            StartPosition = FormStartPosition.CenterScreen
            Dim btnClose As New Button With {.Text = "OK", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.OK}
            Controls.Add(lblText)
            Controls.Add(btnClose)
            AcceptButton = btnClose
        End Sub

        Protected Overrides Sub OnLoad(e As EventArgs)
            lblText.Text = oApplication.AplikaceName & vbCrLf & "Version " & oApplication.Verze & vbCrLf & vbCrLf & If(oApplication.Registered, "Registered copy", "Unregistered copy")
            MyBase.OnLoad(e)
        End Sub
    End Class
End Namespace
