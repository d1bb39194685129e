''' <summary>
''' Keeps a grid of buttons, one per label position on a sheet, and a flat list of the items to
''' print (an address, an image or Nothing) for every position on every page. Setting StrankaEtiket
''' rebuilds the buttons, resizes the list to Labels_Count times PocetStranek and shows page 1. The
''' item for position i on page p is at (p - 1) * Labels_Count + i, and every display, edit,
''' drag-drop and print lookup uses that formula. Items are assigned by clicking, by dragging, or by
''' filling empty slots, and PrvekKTisku reads them back by row, column and page.
''' </summary>
Public Class LabelsSelection

    ''' <summary>
    ''' Buttons are stored in row-major order, so a button's index here is its label position on the
    ''' shown page.
    ''' </summary>
    Private oListOfButtons As New List(Of Button)
    ''' <summary>
    ''' Nothing marks an empty label. For example, 24 labels on 2 pages give 48 entries, and page 2
    ''' starts at 24.
    ''' </summary>
    Private oListOfTisknutyPrvek As New List(Of Object)
    Property StrankaEtiket As C_PageLabels
        Set(value As C_PageLabels)
            Me._StrankaEtiket = value
            ZmenaPageLabel()
        End Set
        Get
            ' Assigning to the property name sets the getter's return value.
            StrankaEtiket = _StrankaEtiket
        End Get
    End Property
    Property PocetStranek As Integer = 1
    Property ZvolenaStranka As Integer = 1
    Private _StrankaEtiket As C_PageLabels

    ''' <summary>
    ''' Does nothing until a page layout has been assigned.
    ''' </summary>
    Sub ZmenaPageLabel()
        If _StrankaEtiket IsNot Nothing Then
            PrizpusobPoleTlacitek()
            SrovnejPocetTisknutychPrvku()
            Me.ZobrazZvolenouStranku(1)
        End If
    End Sub

    Private Sub SrovnejPocetTisknutychPrvku()
        Dim iPocet As Integer = _StrankaEtiket.Labels_Count
        ' Entries are trimmed from the end, so items on trailing pages are lost first when the
        ' layout or page count shrinks.
        Do While iPocet * PocetStranek < oListOfTisknutyPrvek.Count
            oListOfTisknutyPrvek.RemoveAt(oListOfTisknutyPrvek.Count - 1)
        Loop
        Do While iPocet * PocetStranek > oListOfTisknutyPrvek.Count
            oListOfTisknutyPrvek.Add(Nothing)
        Loop
    End Sub

    Private Sub PrizpusobPoleTlacitek()
        gbSelection.Controls.Clear()
        oListOfButtons.Clear()
        If _StrankaEtiket IsNot Nothing Then
            ' Each cell's height is the inner height over the rows, less 10% as a gap. For
            ' example, a height of 220 with 4 rows gives 200 / 4 = 50, minus 5, so 45.
            Dim iVyskaButtonu As Integer = ((gbSelection.Height - 20) / _StrankaEtiket.RowsCount) - ((gbSelection.Height - 20) / _StrankaEtiket.RowsCount) / 10
            Dim iSirkaButtonu As Integer = ((gbSelection.Width - 10) / _StrankaEtiket.ColumnsCount) - ((gbSelection.Width - 10) / _StrankaEtiket.ColumnsCount) / 10
            For iRadek = 1 To _StrankaEtiket.RowsCount
                For iSl = 1 To _StrankaEtiket.ColumnsCount
                    oListOfButtons.Add(New Button)
                    With oListOfButtons(oListOfButtons.Count - 1)
                        .Size = New Size(iSirkaButtonu, iVyskaButtonu)
                        .FlatStyle = FlatStyle.Popup
                        .BackColor = Color.WhiteSmoke
                        ' Cells are offset 10 px from the left and 16 px from the top, clear of
                        ' the group box caption.
                        .Location = New Point((((iSl - 1) * (gbSelection.Width - 10)) / StrankaEtiket.ColumnsCount) + 10, ((iRadek - 1) * (gbSelection.Height - 20) / StrankaEtiket.RowsCount) + 16)
                        ' Without AllowDrop the DragEnter and DragDrop handlers would never fire.
                        .AllowDrop = True
                        AddHandler .Click, AddressOf btnTestNumButtons_Click
                        AddHandler .DragDrop, AddressOf btnTestNumButtons_DragDrop
                        AddHandler .DragEnter, AddressOf btnTestNumButtons_DragEnter
                    End With

                Next
            Next

        End If
        ' This runs outside the If, so the old buttons are removed even when no layout is set.
        gbSelection.Controls.AddRange(oListOfButtons.ToArray)
    End Sub

    Public Sub ZobrazZvolenouStranku(ByVal stranka As Integer)
        ZvolenaStranka = stranka
        ' Index of the first entry of the requested page, matched one-to-one with the buttons in
        ' order.
        Dim iPoziceVListu As Integer = (stranka - 1) * StrankaEtiket.Labels_Count
        If _StrankaEtiket IsNot Nothing Then
            For Each tlacitko As Button In oListOfButtons
                ZobrazTisknutyPrvek(oListOfTisknutyPrvek(iPoziceVListu), iPoziceVListu, tlacitko)
                iPoziceVListu += 1
            Next
        End If
    End Sub

    ''' <summary>
    ''' Appends an empty page after the last one and switches to it, growing the list by
    ''' Labels_Count Nothing entries.
    ''' </summary>
    Sub ButtonAddPage()
        PocetStranek += 1
        ZvolenaStranka = PocetStranek
        SrovnejPocetTisknutychPrvku()
        ZobrazZvolenouStranku(PocetStranek)
    End Sub

    Private Sub ZobrazTisknutyPrvek(ByRef PrintedObject As Object, ByRef index As Integer, ByRef Tlacitko As Button)
        ' The previous thumbnail is disposed before being replaced, so repeated redraws do not
        ' keep old bitmaps alive.
        If Tlacitko.Image IsNot Nothing Then Tlacitko.Image.Dispose()
        If PrintedObject Is Nothing Then
            Tlacitko.Text = (index + 1).ToString
            Tlacitko.Image = Nothing
        ElseIf TypeOf PrintedObject Is C_ImageLabel Then
            Dim oTiskObrazek As C_ImageLabel = CType(PrintedObject, C_ImageLabel)
            ' Works on a clone, so the item's own image is left intact when this copy is disposed
            ' below.
            Dim newImage As Bitmap = DirectCast(oTiskObrazek.Obrazek, Bitmap).Clone
            Dim oMereni As Single
            ' Uses the larger of the width and height ratios so the thumbnail fits the button. For
            ' example, a 400x100 image in a 100x50 button gives ratios 4 and 2, so 4, and a 100x25
            ' thumbnail.
            If newImage.Width / Tlacitko.Width < newImage.Height / Tlacitko.Height Then
                oMereni = newImage.Height / Tlacitko.Height
            Else
                oMereni = newImage.Width / Tlacitko.Width
            End If
            Dim newImage2 = New Bitmap(CInt(newImage.Width / oMereni), CInt(newImage.Height / oMereni))
            Dim newGraphic As Graphics = Graphics.FromImage(newImage2)
            ' The drawn size is scaled by the item's PodilVyskaObrazkuKuEtikete, so the picture
            ' can fill only part of the thumbnail.
            newGraphic.DrawImage(newImage, 0, 0, CSng((newImage2.Width + 1) * oTiskObrazek.PodilVyskaObrazkuKuEtikete), CSng((newImage2.Height + 1) * oTiskObrazek.PodilVyskaObrazkuKuEtikete))
            newGraphic.Dispose()
            newImage.Dispose()
            Tlacitko.Image = newImage2
            Tlacitko.Text = (index + 1).ToString
        ElseIf TypeOf PrintedObject Is C_Address Then
            Tlacitko.Text = NazevAdresy(PrintedObject)
            Tlacitko.Image = Nothing
        Else
            Tlacitko.Text = (index + 1).ToString
            Tlacitko.Image = Nothing
        End If
    End Sub

    Private Function NazevAdresy(ByRef oAdresa As C_Address) As String
        ' Shows "company... surname" when a company is set, otherwise "surname name".
        Return IIf(oAdresa.COMPANY.Length > 0, oAdresa.COMPANY + "... " + oAdresa.SURNAME, oAdresa.SURNAME + " " + oAdresa.NAME)
    End Function

    Private Sub btnTestNumButtons_Click(sender As Button, e As EventArgs)
        Dim frmLabelEditForm As New frmLabel_edit
        ' The dialog edits the item in the clicked slot of the shown page, and its result is
        ' written back and redrawn after it closes.
        frmLabelEditForm.TisknutyPrvek = oListOfTisknutyPrvek(oListOfButtons.IndexOf(sender) + (ZvolenaStranka - 1) * StrankaEtiket.Labels_Count)
        frmLabelEditForm.ShowDialog()

        oListOfTisknutyPrvek(oListOfButtons.IndexOf(sender) + (ZvolenaStranka - 1) * StrankaEtiket.Labels_Count) = frmLabelEditForm.TisknutyPrvek
        Me.ZobrazTisknutyPrvek(frmLabelEditForm.TisknutyPrvek, oListOfButtons.IndexOf(sender) + (ZvolenaStranka - 1) * StrankaEtiket.Labels_Count, sender)
    End Sub

    ''' <summary>
    ''' True as soon as any slot on any page holds an item.
    ''' </summary>
    Function PripravenKTisku() As Boolean
        For Each prvek In oListOfTisknutyPrvek
            If prvek IsNot Nothing Then
                Return True
            End If
        Next
        Return False
    End Function

    Public Function PrvekKTisku(ByRef radek As Integer, ByRef sloupec As Integer, ByVal page As Integer) As Object
        ' Row and column are 1-based. For example, row 2, column 3 with 4 columns on page 1 gives
        ' 4 + 2 = index 6.
        Return oListOfTisknutyPrvek((radek - 1) * _StrankaEtiket.ColumnsCount + sloupec - 1 + (page - 1) * StrankaEtiket.Labels_Count)
    End Function
    Private Sub btnTestNumButtons_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs)
        ' Relies on the button's TabIndex equaling its position in oListOfButtons.
        Dim index As Integer = (ZvolenaStranka - 1) * StrankaEtiket.Labels_Count + sender.TabIndex
        If e.Data.GetDataPresent(GetType(C_Address)) Then
            'pritnu adresu
            oListOfTisknutyPrvek(index) = DirectCast(e.Data.GetData(GetType(C_Address)), C_Address)
        End If

        ' Checked after the address, so if both formats are present the image is kept.
        If e.Data.GetDataPresent(GetType(C_ImageLabel)) Then
            oListOfTisknutyPrvek(index) = DirectCast(e.Data.GetData(GetType(C_ImageLabel)), C_ImageLabel)
        End If
        ZobrazTisknutyPrvek(oListOfTisknutyPrvek(index), index, oListOfButtons(sender.TabIndex))

    End Sub

    ''' <summary>
    ''' Only address or image data gets the Copy effect, and anything else is refused.
    ''' </summary>
    Private Sub btnTestNumButtons_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs)
        If e.Data.GetDataPresent(GetType(C_Address)) Then
            e.Effect = DragDropEffects.Copy
        Else
            If e.Data.GetDataPresent(GetType(C_ImageLabel)) Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If

        End If
    End Sub

    ''' <summary>
    ''' Empties the slots shown by the buttons, then drops back to one page. The trim discards the
    ''' remaining pages, and the redraw replaces the texts set here.
    ''' </summary>
    Public Sub Clear()
        For iTecka = 0 To oListOfButtons.Count - 1
            oListOfButtons(iTecka).Text = iTecka.ToString
            oListOfTisknutyPrvek(iTecka) = Nothing
        Next
        ZvolenaStranka = 1
        PocetStranek = 1
        SrovnejPocetTisknutychPrvku()
        ZobrazZvolenouStranku(1)
    End Sub

    ''' <summary>
    ''' The same address object goes into every empty slot on all pages.
    ''' </summary>
    Public Sub AddressToLabels(ByRef oAddress As C_Address)
        For iPoziceVListu = 0 To oListOfTisknutyPrvek.Count - 1
            If oListOfTisknutyPrvek(iPoziceVListu) Is Nothing Then
                oListOfTisknutyPrvek(iPoziceVListu) = oAddress
            End If
        Next
        ZobrazZvolenouStranku(ZvolenaStranka)
    End Sub

    Sub ImageToLabels(ByRef oImage As C_ImageLabel)
        For iPoziceVListu = 0 To oListOfTisknutyPrvek.Count - 1
            If oListOfTisknutyPrvek(iPoziceVListu) Is Nothing Then
                oListOfTisknutyPrvek(iPoziceVListu) = oImage
            End If
        Next
        ZobrazZvolenouStranku(ZvolenaStranka)
    End Sub

    ''' <summary>
    ''' Places each address of the group into the next empty slot, resuming the scan where the
    ''' previous one stopped.
    ''' </summary>
    Sub AddGroupToLabels(ByRef oGroup As C_AddressGroup)
        Dim iPoziceList As Integer = 0
        For Each oAdresa As C_Address In oGroup
            Do While iPoziceList < oListOfTisknutyPrvek.Count And oListOfTisknutyPrvek(iPoziceList) IsNot Nothing
                ' The scan stops at the last index so the lookup below stays in range. If that
                ' slot is also filled, the address is appended.
                If iPoziceList > oListOfTisknutyPrvek.Count - 2 Then Exit Do
                iPoziceList += 1
            Loop
            If oListOfTisknutyPrvek(iPoziceList) Is Nothing Then
                oListOfTisknutyPrvek(iPoziceList) = oAdresa
            Else
                oListOfTisknutyPrvek.Add(oAdresa)
            End If
        Next
        ' Rounds up to whole pages. For example, 50 entries with 24 labels give 3 pages, and the
        ' list is then padded to 72.
        PocetStranek = Math.Ceiling(oListOfTisknutyPrvek.Count / StrankaEtiket.Labels_Count)

        SrovnejPocetTisknutychPrvku()
        ZobrazZvolenouStranku(ZvolenaStranka)
    End Sub
End Class
