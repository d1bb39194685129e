''' <summary>
''' Edits one label: shows what TisknutyPrvek holds, replaces it with typed text (a String) or
''' clears it (Nothing). Cancel leaves TisknutyPrvek unchanged.
''' </summary>
Public Class frmLabel_edit
    Public TisknutyPrvek As Object

    Private Sub frmLabel_edit_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        If TypeOf TisknutyPrvek Is C_Address Then
            txtText.Text = CType(TisknutyPrvek, C_Address).Text
        ElseIf TypeOf TisknutyPrvek Is C_ImageLabel Then
            PictureBox1.Image = CType(TisknutyPrvek, C_ImageLabel).Obrazek
        ElseIf TypeOf TisknutyPrvek Is String Then
            txtText.Text = TisknutyPrvek
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        ' Only a typed text replaces the label, so an untouched address or image stays as it was.
        If txtText.Modified Then TisknutyPrvek = txtText.Text
    End Sub

    Private Sub btnClear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClear.Click
        TisknutyPrvek = Nothing
    End Sub
End Class
