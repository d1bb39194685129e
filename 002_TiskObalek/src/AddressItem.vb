''' <summary>
''' A user control that pairs a combo box with a description label used as a placeholder. The label
''' shows while the combo text is empty and hides on focus or when text is set. ComboOptionsParser
''' fills an internal key/description table from a pipe-and-semicolon string and binds it to the
''' combo. TextField then maps the shown description back to its key through ExploreDataset.
''' Required tints both controls, and Formatovani can capitalise the first typed character.
''' </summary>
Public Class AddressItem
    Public Enum Formaty
        nic
        PrvniZnakVelky
    End Enum

    ''' <summary>
    ''' The colour only changes when the Required setter runs, so this default of True does not tint
    ''' the combo by itself.
    ''' </summary>
    Private mvarRequired As Boolean = True
    '-|-|-| Properties |-|-|-|  
    Private mvarFormatovani As Formaty = Formaty.nic
    <ComponentModel.Localizable(True)> _
    Public Property Description() As String
        Get
            Return lblDescription.Text
        End Get
        Set(ByVal val As String)
            lblDescription.Text = val
            ' The same tooltip goes on both controls, so hovering over the combo or the
            ' placeholder shows the description.
            ToolTip1.SetToolTip(ComboBox1, val)
            ToolTip1.SetToolTip(lblDescription, val)
        End Set
    End Property
    Public Property TextField() As String
        Get
            ' Returns the matching key when the text equals an option's description; otherwise it
            ' returns the typed text unchanged.
            Return ExploreDataset(ComboBox1.Text)
        End Get
        Set(ByVal val As String)
            ComboBox1.Text = val
            ' Setting a non-empty value hides the placeholder so it does not cover the value.
            If ComboBox1.Text.Length > 0 Then
                lblDescription.Visible = False
            Else
                lblDescription.Visible = True
            End If
        End Set
    End Property
    Public Property MaxLenght() As Integer
        Get
            Return ComboBox1.MaxLength
        End Get
        Set(ByVal val As Integer)
            ComboBox1.MaxLength = val
        End Set
    End Property
    Public Property Required() As Boolean
        Get
            Return mvarRequired
        End Get
        Set(ByVal val As Boolean)

            If val = True Then
                ComboBox1.BackColor = Color.LightYellow
            Else
                ComboBox1.BackColor = Color.White
            End If
            ' The label copies the combo's colour so the placeholder blends into the field.
            lblDescription.BackColor = ComboBox1.BackColor

            mvarRequired = val
        End Set
    End Property

    Dim oOptions_dataset As New System.Data.DataSet

    Public Sub ComboOptionsParser(ByVal textstring As String)

        Dim comboboxitemstring As String = ""

        ' Example: "A;Street|B;Road" gives rows with key "A" and description "A Street ", and key
        ' "B" and description "B Road ". Every part, including the key, is joined with a trailing
        ' space.
        Dim OptionsList() As String = textstring.Split("|")
        Dim vCurrentComboText As String = ComboBox1.Text
        Dim dRow As System.Data.DataRow

        Dim splitted() As String
        Dim slovo As String
        Dim polozka As String

        ' The table is created on the first call only; later calls reuse it and clear its rows.
        If oOptions_dataset.Tables.Count = 0 Then
            oOptions_dataset.Tables.Add("OPTIONS")
            oOptions_dataset.Tables("OPTIONS").Columns.Add("key")
            oOptions_dataset.Tables("OPTIONS").Columns.Add("description")
        End If


        oOptions_dataset.Tables("OPTIONS").Rows.Clear()

        For Each slovo In OptionsList

            splitted = slovo.Split(";")
            comboboxitemstring = ""

            For Each polozka In splitted
                comboboxitemstring = comboboxitemstring & polozka & " "
            Next

            dRow = oOptions_dataset.Tables("OPTIONS").NewRow

            dRow("key") = splitted(0)
            dRow("description") = comboboxitemstring

            oOptions_dataset.Tables("OPTIONS").Rows.Add(dRow)
        Next

        ComboBox1.DataSource = oOptions_dataset.Tables("OPTIONS")
        ComboBox1.DisplayMember = "description"
        ComboBox1.ValueMember = "key"
        ' Binding a data source can replace the combo text with the first item, so the text
        ' captured before binding is restored here.
        ComboBox1.Text = vCurrentComboText


    End Sub

    Private Sub ComboBox1_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox1.KeyUp

        If Formatovani = Formaty.PrvniZnakVelky Then
            ' Only a single-character text is uppercased, which affects just the first keystroke.
            ' The caret is then moved to the end because replacing Text resets the selection.
            If sender.Text.ToString.Length = 1 Then

                sender.Text = sender.Text.ToUpper
                sender.Select(sender.Text.Length, 0)
            End If
        End If

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged

    End Sub

    Private Function ExploreDataset(ByVal porovnavanyText As String) As String

        Dim frow As System.Data.DataRow

        If porovnavanyText.Trim.Length > 0 Then
            If oOptions_dataset.Tables.Count > 0 Then
                If oOptions_dataset.Tables(0).Rows.Count > 0 Then
                    For Each frow In oOptions_dataset.Tables(0).Rows
                        ' Trimming removes the trailing space the parser appends. The first
                        ' matching row wins, and column 0 holds its key.
                        If frow("description").trim = porovnavanyText.Trim Then
                            Return frow(0)
                        End If
                    Next
                Else
                    Return porovnavanyText
                End If

                Return porovnavanyText
            Else
                Return porovnavanyText
            End If
        Else
            Return porovnavanyText
        End If

    End Function

    Public Property Formatovani() As Formaty
        Get
            Return mvarFormatovani
        End Get
        Set(ByVal val As Formaty)
            mvarFormatovani = val
        End Set
    End Property

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Me_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.GotFocus, lblDescription.GotFocus, lblDescription.Click
        lblDescription.Visible = False
        ' A click on the placeholder label sends focus on to the combo.
        Me.ActiveControl = ComboBox1
    End Sub

    Private Sub Me_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.LostFocus, lblDescription.LostFocus
        ' Leaving the field empty shows the placeholder again.
        If ComboBox1.Text.Length > 0 Then
            lblDescription.Visible = False
        Else
            lblDescription.Visible = True
        End If
    End Sub
End Class
