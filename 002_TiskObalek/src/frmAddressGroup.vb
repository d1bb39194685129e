''' <summary>
''' Form for viewing or naming a single address group, working directly on the shared oAddressGroup
''' object. The caller must assign oAddressGroup and ModeForm before showing it. Load copies the
''' name into the text box, and OK writes the edited text back to that same object.
''' </summary>
Public Class frmAddressGroup
    Public oSeznamAddressGroup As C_SeznamAddressGroup

    Public oAddressGroup As C_AddressGroup
    Public ModeForm As mode = mode.Show
    Public Enum mode As Short
        Add = 1
        Show = 2
        Edit = 3
        Delete = 4
    End Enum
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        ' The typed name is stored on the shared group object only when adding or renaming.
        If ModeForm = mode.Add Or ModeForm = mode.Edit Then oAddressGroup.GroupName = txtGroupName.Text
        Select Case ModeForm
            Case mode.Add

            Case mode.Edit

            Case mode.Delete

            Case mode.Show

        End Select
    End Sub

    Private Sub frmAddressGroup_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Throws if oAddressGroup was not assigned before the form loaded.
        txtGroupName.Text = oAddressGroup.GroupName
    End Sub


End Class
