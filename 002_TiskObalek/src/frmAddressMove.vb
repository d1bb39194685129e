''' <summary>
''' Lets the user move one address from its current group into a folder chosen in the opposite tree,
''' using two side-by-side address trees. CheckVyber enables each direction button only when the
''' source tree has an address selected and the target tree has a folder other than that address's
''' current group. It runs on load and after every selection change in either tree. A click first
''' saves the new group in the database through DBAddress.ZmenaSkupiny, then tells both trees to
''' relocate the address.
''' </summary>
Public Class frmAddressMove
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub frmAddressMove_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        AddreesEdit1.SelectionOnly = True
        AddreesEdit2.SelectionOnly = True
        ' Sets the buttons before the first selection event so neither direction starts enabled by
        ' mistake.
        CheckVyber()
    End Sub

    Private Sub AddreesEdit1_ZmenaVyberu() Handles AddreesEdit1.ZmenaVyberu
        CheckVyber()
    End Sub

    Private Sub AddreesEdit2_ZmenaVyberu() Handles AddreesEdit2.ZmenaVyberu
        CheckVyber()
    End Sub

    Public Sub CheckVyber()
        ' Both buttons start enabled and each is then switched off by its own rule, so one
        ' direction can stay available while the other is not.
        Me.btnRigtToLeft.Enabled = True
        Me.btnLeftToRight.Enabled = True
        If (AddreesEdit1.SelectedFolder Is Nothing) Or (AddreesEdit2.SelectedAddress Is Nothing) Then
            Me.btnRigtToLeft.Enabled = False
        ElseIf (AddreesEdit1.SelectedFolder.AddressGroup_ID = AddreesEdit2.SelectedAddress.Parent.AddressGroup_ID) Then
            Me.btnRigtToLeft.Enabled = False
        End If


        If (AddreesEdit2.SelectedFolder Is Nothing) Or (AddreesEdit1.SelectedAddress Is Nothing) Then
            Me.btnLeftToRight.Enabled = False
        ElseIf (AddreesEdit2.SelectedFolder.AddressGroup_ID = AddreesEdit1.SelectedAddress.Parent.AddressGroup_ID) Then
            Me.btnLeftToRight.Enabled = False
        End If

    End Sub

    Private Sub btnLeftToRight_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLeftToRight.Click
        Dim oDbAdress As New DBAddress
        Dim oOldAdress As C_Address = AddreesEdit1.SelectedAddress
        Dim oNewFolder As C_AddressGroup = AddreesEdit2.SelectedFolder
        ' The source folder is read before anything moves, so both trees receive the group the
        ' address is leaving.
        Dim oOldFolder As C_AddressGroup = oOldAdress.Parent

        oDbAdress.ZmenaSkupiny(oOldAdress.Address_ID, oNewFolder.AddressGroup_ID)

        ' Both trees are updated because either may be showing the source folder or the target
        ' folder.
        AddreesEdit1.PresunAdresuDoSlozky(oOldAdress.Address_ID, oOldFolder.AddressGroup_ID, oNewFolder.AddressGroup_ID)
        AddreesEdit2.PresunAdresuDoSlozky(oOldAdress.Address_ID, oOldFolder.AddressGroup_ID, oNewFolder.AddressGroup_ID)
    End Sub

    ''' <summary>
    ''' Mirrors btnLeftToRight_Click with source and target trees swapped.
    ''' </summary>
    Private Sub btnRigtToLeft_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRigtToLeft.Click
        Dim oDbAdress As New DBAddress
        Dim oOldAdress As C_Address = AddreesEdit2.SelectedAddress
        Dim oNewFolder As C_AddressGroup = AddreesEdit1.SelectedFolder
        Dim oOldFolder As C_AddressGroup = oOldAdress.Parent

        oDbAdress.ZmenaSkupiny(oOldAdress.Address_ID, oNewFolder.AddressGroup_ID)

        AddreesEdit1.PresunAdresuDoSlozky(oOldAdress.Address_ID, oOldFolder.AddressGroup_ID, oNewFolder.AddressGroup_ID)
        AddreesEdit2.PresunAdresuDoSlozky(oOldAdress.Address_ID, oOldFolder.AddressGroup_ID, oNewFolder.AddressGroup_ID)
    End Sub
End Class
