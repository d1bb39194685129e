' A dialog that gathers the addresses of every group in oSeznamAddressGroup into one list sorted
' by company and surname, then shows in the grid only those matching the search text. The caller
' must set oSeznamAddressGroup before the form loads. The chosen grid row is returned in
' SelectedAddress.
Imports System.ComponentModel
Public Class frmAddressSearch
   Public oSeznamAddressGroup As C_SeznamAddressGroup
   ' vytvoření tabulkového seznamu pro filtraci seznamu adres:
   Private tmpList As List(Of C_Address) = New List(Of C_Address)
   ''' <summary>
   ''' The grid stays bound to this same list, and Filtruj clears and refills it in place, so the
   ''' grid follows every change of the search text.
   ''' </summary>
   Private pList As BindingList(Of C_Address) = New BindingList(Of C_Address)
   Public SelectedAddress As C_Address

   Private Sub frmAddressSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
      Dim oAddressEng As New C_AddressEng
      ' nepoužívá generované sloupce > pouze namapované
      Me.DataGridView1.AutoGenerateColumns = False
      ' vyprázdnění referenčních konstant:
      Me.tmpList.Clear()
      For Each partList As C_AddressGroup In Me.oSeznamAddressGroup
         For Each partAddress As C_Address In partList
            Me.tmpList.Add(partAddress)
         Next
      Next
      ' Sorts by company and surname joined together, so a person with no company sorts by
      ' surname: "" + "Novak" comes after "Acme" + "".
      Me.tmpList.Sort(Function(x As C_Address, y As C_Address) _
                         (x.COMPANY + x.SURNAME).CompareTo(y.COMPANY + y.SURNAME) _
                            )
      ' Fills pList before it is bound, so the grid opens already showing all addresses.
      Me.Filtruj()
      ' nastavení, jaká data chci zobrazit zároveň je i vytváří
      Me.DataGridView1.DataSource = Me.pList
   End Sub

   Private Sub Filtruj()
      Me.pList.Clear()
      For Each partAddress As C_Address In Me.tmpList
         ' An empty search field lets every address through.
         If Me.txtSearchField.Text.Length > 0 Then
            ' Case-insensitive substring match on five fields; VB's Or evaluates all five even
            ' after one matches.
            If partAddress.COMPANY.IndexOf(Me.txtSearchField.Text, 0, StringComparison.CurrentCultureIgnoreCase) > -1 Or
               partAddress.NAME.IndexOf(Me.txtSearchField.Text, 0, StringComparison.CurrentCultureIgnoreCase) > -1 Or
               partAddress.SURNAME.IndexOf(Me.txtSearchField.Text, 0, StringComparison.CurrentCultureIgnoreCase) > -1 Or
               partAddress.STREET_NAME.IndexOf(Me.txtSearchField.Text, 0, StringComparison.CurrentCultureIgnoreCase) > -1 Or
               partAddress.LOCALITY.IndexOf(Me.txtSearchField.Text, 0, StringComparison.CurrentCultureIgnoreCase) > -1 Then

               Me.pList.Add(partAddress)
            End If
         Else
            Me.pList.Add(partAddress)
         End If
      Next
   End Sub

   Private Sub txtSearchField_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearchField.TextChanged
      Me.Filtruj()
   End Sub

   Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
      Dim oBindingManager As BindingManagerBase = Me.DataGridView1.BindingContext.Item(Me.DataGridView1.DataSource, Me.DataGridView1.DataMember)
      Try
         ' If the list is empty, reading Current throws, and the catch leaves SelectedAddress as
         ' Nothing.
         Me.SelectedAddress = DirectCast(oBindingManager.Current, C_Address)
      Catch ex As Exception
         Me.SelectedAddress = Nothing
      End Try
   End Sub

   Public Sub New()
      ' This call is required by the designer.
      InitializeComponent()
   End Sub

   Private Sub DataGridView1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
      Me.btnSelect_Click(sender, e)
      ' Setting DialogResult closes a dialog shown with ShowDialog.
      Me.DialogResult = Windows.Forms.DialogResult.OK
   End Sub
End Class
