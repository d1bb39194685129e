''' <summary>
''' Edits one address object (oItem) in a form whose fields are laid out by the format of the state
''' chosen in StateSelection1. On load the state list is filled, ApplyFormat places the fields, and
''' ItemToForm copies the stored values into them. Changing the state after loading lays the fields
''' out again and updates the preview. OK and the refresh button copy field text back into oItem
''' through FormToItem. A format token or property key finds its control by the name "ai" plus that
''' key, and oItem must be set before the form loads.
''' </summary>
Public Class frmAddress
    Public oSeznam As C_AddressGroup
    Private oSeznamStatu As C_SeznamStatu
    Public oItem As C_Address
    ''' <summary>
    ''' FormLoaded stays False until Load ends, so the state-change handler ignores any event raised
    ''' while the picker is being filled.
    ''' </summary>
    Private FormLoaded As Boolean = False
    Public ModeForm As mode = mode.Show

    Enum mode as short
        Add = 1
        Show = 2
        Edit = 3
        Delete = 4
    End Enum

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The state ID is read from the picker's selected item before FormToItem overwrites
        ' oItem.State.
        oItem.ID_STATE = StateSelection1.ComboBox1.SelectedItem.ID_STATE
        Select Case ModeForm
            Case mode.Add
            Case mode.Delete
            Case mode.Edit
            Case mode.Show
        End Select
        FormToItem()

    End Sub

    Private Sub frmAddress_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim StateENg As New C_StateEng
        If UserAdmin Then
            StateSelection1.AdminMode = True
            StateSelection1.Top = 0
            StateSelection1.Height = 60
        End If
        oSeznamStatu = StateENg.GetStateAll()

        StateSelection1.DataSource = oSeznamStatu
        ' SelectState must be set before ApplyFormat, which reads its FORMAT and field lists.
        StateSelection1.SelectState = oItem.State
        ApplyFormat()


        ItemToForm()
        txtShowAddress.Text = oItem.Text
        FormLoaded = True
    End Sub

    Private Sub ApplyFormat()
        Dim oFormat As String = StateSelection1.SelectState.FORMAT

        ' Hide every field first so that only the fields this country lists become visible, each
        ' required unless the format marks it optional.
        For Each nControl As Control In gbFields.Controls
            nControl.Visible = False
        Next

        For Each IDField As String In StateSelection1.SelectState.ViditelnePolozky

            ' The empty Catch skips listed keys that have no matching control in gbFields.
            Try
                getFildControl(IDField).Visible = True
                getFildControl(IDField).Required = True
            Catch ex As Exception

            End Try
        Next
        For Each IDField As String In StateSelection1.SelectState.NepovinnePolozky

            Try
                getFildControl(IDField).Required = False
            Catch ex As Exception

            End Try
        Next

        ' Index is the row, IndexNewLine the column within the row, and every cell is the size of
        ' aiCOMPANY.
        Dim Index As Integer = 0
        Dim IndexNewLine As Integer = 0
        Dim IndexSpace As Integer = 1
        Dim Tab As Integer = 10

        Dim contWidth As Integer = aiCOMPANY.Width
        Dim contHeight As Integer = aiCOMPANY.Height

        Dim maxWidth As Integer = 300
        Dim maxHeight As Integer = 200

        Dim StartPos As Integer
        Dim EndPos As Integer
        Dim subText As String

        ' Each pass takes the text from the first "<" to the first ">", handles it as one token,
        ' then drops everything up to that ">". Text outside the brackets is ignored.
        While oFormat.Contains("<")
            StartPos = oFormat.IndexOf("<")
            EndPos = oFormat.IndexOf(">")

            subText = oFormat.Substring(StartPos, EndPos - StartPos + 1)

            Select Case subText
                Case "<BR>"
                    Index += 1
                    IndexSpace = 1
                    IndexNewLine = 0
                Case "<SPACE>"
                Case Else
                    Try
                        ' With aiCOMPANY at 200x25, the format
                        ' "<COMPANY><BR><STREET_NAME><STREET_NUMBER>" puts COMPANY at (15,15),
                        ' STREET_NAME at (15,40) and STREET_NUMBER at (215,40). Tab order follows
                        ' the token order.
                        getFildControl(subText).Location = New Point(10 + IndexNewLine * contWidth + (IndexSpace * 5), 10 + Index * contHeight + 5)
                        getFildControl(subText).TabIndex = Tab
                        Tab += 1
                        maxWidth = Math.Max(getFildControl(subText).Location.X + contWidth, maxWidth)
                        maxHeight = Math.Max(getFildControl(subText).Location.Y + contHeight, maxHeight)
                        IndexNewLine += 1
                    Catch ex As Exception

                    End Try
            End Select
            oFormat = oFormat.Substring(EndPos + 1)
        End While


        ' The field box never shrinks below 578x218. The preview box and buttons stack beneath it,
        ' and the client area fits the wider of the two boxes plus a 10-pixel margin.
        gbFields.Height = Math.Max(maxHeight + 10, 218)
        gbFields.Width = Math.Max(maxWidth + 10, 578)
        gbNahledAdresy.Top = gbFields.Top + gbFields.Height + 10

        btnCancel.Top = gbNahledAdresy.Top + gbNahledAdresy.Height + 10
        btnOK.Top = btnCancel.Top
        Me.ClientSize = New Size(Math.Max(gbFields.Left + gbFields.Width, gbNahledAdresy.Left + gbNahledAdresy.Width) + 10, btnCancel.Top + btnCancel.Height + 10)
        aiSALUTATION.ComboOptionsParser(StateSelection1.SelectState.OPTION_SALUTATION)
        aiSTREET_NAME.ComboOptionsParser(StateSelection1.SelectState.OPTION_STREET_NAME)
        aiSTREET_TYPE.ComboOptionsParser(StateSelection1.SelectState.OPTION_STREET_TYPE)
        aiPROVINCE_ABBREVIATION.ComboOptionsParser(StateSelection1.SelectState.OPTION_PROVINCE_ABBREVIATION)
        aiPROVINCE.ComboOptionsParser(StateSelection1.SelectState.OPTION_PROVINCE)
    End Sub

    Private Sub StateSelection1_SelectedIndexChanged(ByRef sender As Object, ByRef e As System.EventArgs) Handles StateSelection1.SelectedIndexChanged
        If FormLoaded Then
            ApplyFormat()
            ' The preview uses the values already stored in oItem, so unsaved edits in the fields
            ' don't appear until FormToItem runs.
            oItem.State = StateSelection1.ComboBox1.SelectedItem
            txtShowAddress.Text = oItem.Text
        End If
    End Sub
    Private Function getFildControl(ByVal textID As String) As AddressItem
        ' Removing the angle brackets lets both "<COMPANY>" tokens and plain "COMPANY" keys
        ' resolve to aiCOMPANY.
        Return Me.gbFields.Controls.Item("ai" & textID.Replace("<", "").Replace(">", ""))
    End Function
    Private Sub ItemToForm()
        StateSelection1.SelectState = oItem.State
        chkPrintCountry.Checked = oItem.PRINT_COUNTRY
        For Each KeyValue As KeyValuePair(Of String, String) In oItem.MemoryCollection
            Try
                getFildControl(KeyValue.Key).TextField = oItem.Vlastnost(KeyValue.Key)
            Catch ex As Exception

            End Try

        Next
    End Sub
    Private Sub FormToItem()
        oItem.State = StateSelection1.SelectState
        oItem.PRINT_COUNTRY = chkPrintCountry.Checked
        ' Unlike ItemToForm there is no Try here, so every name in PolePrvku needs a control.
        ' Hidden fields are copied too.
        For Each strPole As String In oItem.PolePrvku
            oItem.Vlastnost(strPole) = getFildControl(strPole).TextField
        Next
    End Sub

    Private Sub btnRefreshShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefreshShow.Click
        FormToItem()
        txtShowAddress.Text = oItem.Text
    End Sub
End Class
