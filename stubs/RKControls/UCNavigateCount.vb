' Stand-in for the outside library RKControls (not available): moves between pages 1..RecordCount and adds pages.
Namespace RKControls
    Public Class UCNavigateCount
        Inherits UserControl

        Public Event ButtonAddPage()
        Public Event ButtonGoToPage(PageIndex As Integer)

        Private _count As Integer = 1
        Private _value As Integer = 1
        Private lblPage As New Label With {.AutoSize = False, .Size = New Size(60, 25), .Margin = New Padding(3), .TextAlign = ContentAlignment.MiddleCenter}

        Public Sub New()
            Dim bar As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .WrapContents = False}
            bar.Controls.Add(NewButton("|<", Sub() MoveTo(1)))
            bar.Controls.Add(NewButton("<", Sub() MoveTo(_value - 1)))
            bar.Controls.Add(lblPage)
            bar.Controls.Add(NewButton(">", Sub() MoveTo(_value + 1)))
            bar.Controls.Add(NewButton(">|", Sub() MoveTo(_count)))
            bar.Controls.Add(NewButton("+", Sub() AddPage()))
            Controls.Add(bar)
            ShowPage()
        End Sub

        Private Function NewButton(text As String, action As Action) As Button
            Dim btn As New Button With {.Text = text, .Size = New Size(30, 25), .BackColor = SystemColors.Control}
            AddHandler btn.Click, Sub() action()
            Return btn
        End Function

        Public Property RecordCount As Integer
            Get
                Return _count
            End Get
            Set(value As Integer)
                _count = Math.Max(1, value)
                _value = Math.Min(_value, _count)
                ShowPage()
            End Set
        End Property

        Public Property Value As Integer
            Get
                Return _value
            End Get
            Set(value As Integer)
                _value = Math.Max(1, Math.Min(value, _count))
                ShowPage()
            End Set
        End Property

        Private Sub MoveTo(page As Integer)
            page = Math.Max(1, Math.Min(page, _count))
            If page = _value Then Return
            _value = page
            ShowPage()
            RaiseEvent ButtonGoToPage(page)
        End Sub

        ' The caller adds and shows the new page itself; the control counts it and moves to it.
        Private Sub AddPage()
            _count += 1
            _value = _count
            ShowPage()
            RaiseEvent ButtonAddPage()
        End Sub

        Private Sub ShowPage()
            lblPage.Text = _value & " / " & _count
        End Sub
    End Class
End Namespace
