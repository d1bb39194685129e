' Stand-in for the outside library RKControls (not available): a length field kept in hundredths of an inch, shown in inches or mm.
Namespace RKControls
    Public Class ucLenght
        Inherits UserControl

        Public Enum UnitsLenght
            Inch
            MM
        End Enum

        Public Event ValueChanged(ByRef sender As Object, ByRef e As EventArgs)

        Private WithEvents nud As New NumericUpDown With {.Dock = DockStyle.Fill}
        Private lblUnit As New Label With {.Dock = DockStyle.Right, .AutoSize = True, .TextAlign = ContentAlignment.MiddleLeft}
        Private _value As Double = 0
        Private _maximum As Double = 100000
        Private _unit As UnitsLenght = UnitsLenght.Inch
        Private _decimals As Short = 2
        Private showing As Boolean

        Public Sub New()
            Controls.Add(nud)
            Controls.Add(lblUnit)
            ShowValue()
        End Sub

        Public Property Value_Inch_x_100 As Double
            Get
                Return _value
            End Get
            Set(value As Double)
                value = Math.Max(0, Math.Min(value, _maximum))
                If value = _value Then Return
                _value = value
                ShowValue()
                RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Maximum_Inch_x_100 As Double
            Get
                Return _maximum
            End Get
            Set(value As Double)
                _maximum = Math.Max(0, value)
                Dim old As Double = _value
                _value = Math.Min(_value, _maximum)
                ShowValue()
                If _value <> old Then RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property SelectedUnit As UnitsLenght
            Get
                Return _unit
            End Get
            Set(value As UnitsLenght)
                _unit = value
                ShowValue()
            End Set
        End Property

        Public Property DecimalPlaces As Short
            Get
                Return _decimals
            End Get
            Set(value As Short)
                _decimals = value
                ShowValue()
            End Set
        End Property

        Private Function ToUnit(inch_x_100 As Double) As Decimal
            Return CDec(If(_unit = UnitsLenght.MM, inch_x_100 * 0.254, inch_x_100 / 100))
        End Function

        Private Sub ShowValue()
            showing = True
            nud.DecimalPlaces = _decimals
            nud.Increment = If(_unit = UnitsLenght.MM, 1D, 0.1D)
            nud.Maximum = ToUnit(_maximum)
            nud.Value = Math.Min(ToUnit(_value), nud.Maximum)
            lblUnit.Text = If(_unit = UnitsLenght.MM, "mm", "in")
            showing = False
        End Sub

        Private Sub nud_ValueChanged(sender As Object, e As EventArgs) Handles nud.ValueChanged
            If showing Then Return
            Value_Inch_x_100 = If(_unit = UnitsLenght.MM, CDbl(nud.Value) / 0.254, CDbl(nud.Value) * 100)
        End Sub

        Protected Overrides Sub OnBackColorChanged(e As EventArgs)
            MyBase.OnBackColorChanged(e)
            If BackColor.A = 255 Then nud.BackColor = BackColor
        End Sub
    End Class
End Namespace
