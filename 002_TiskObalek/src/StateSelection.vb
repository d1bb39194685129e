''' <summary>
''' A state picker built on a combo box, where choosing a state copies its format into a text box
''' and re-raises the selection event to the host. Admin mode shows that text box and a save button.
''' Save writes the edited format to the database through DBStates, then to the selected item, then
''' raises the same event so listeners see it.
''' </summary>
Public Class StateSelection


    Public Event SelectedIndexChanged(ByRef sender As Object, ByRef e As EventArgs)

    Public Property AdminMode() As Boolean
        Get
            Return btnSave.Visible
        End Get
        Set(ByVal value As Boolean)
            If value Then
                Me.Height = 60
            Else
                Me.Height = 26
            End If
            btnSave.Visible = value
            txtFORMAT.Visible = value
        End Set
    End Property

    Public WriteOnly Property DataSource() As C_SeznamStatu
        Set(ByVal value As C_SeznamStatu)
            ComboBox1.DataSource = value
            ComboBox1.SelectedItem = value.VychoziZeme
        End Set
    End Property

    Public Property SelectState() As C_state
        Get
            Return ComboBox1.SelectedItem
        End Get
        Set(ByVal value As C_state)
            Try
                ' A Nothing value throws here and is swallowed, so the selection stays unchanged.
                ComboBox1.SelectedValue = value.CODE
            Catch ex As Exception

            End Try
        End Set
    End Property

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' With nothing selected, the format box is cleared.
        txtFORMAT.Text = If(ComboBox1.SelectedItem Is Nothing, "", ComboBox1.SelectedItem.format)
        RaiseEvent SelectedIndexChanged(sender, e)
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        Dim cDBStates As New DBStates

        cDBStates.UpdateStateFormat(SelectState.ID_STATE, txtFORMAT.Text)
        ' The selected item is updated only after the database write returns.
        SelectState.FORMAT = txtFORMAT.Text
        RaiseEvent SelectedIndexChanged(sender, e)
    End Sub
End Class
