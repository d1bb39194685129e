' Stand-in for the outside library MimeTra (not available): the program's licence state, price and update check.
Namespace MimeTra
    Public Class clsApplication
        Public Property AplikaceRegName As String
        Public Property AplikaceName As String
        Public Property Verze As String
        Public Property cenaBezDPH_CZK As Decimal
        Public Property ZobrazeniReklamy As Integer
        Private _registered As Boolean = False

        Public ReadOnly Property Registered As Boolean
            Get
                Return _registered
            End Get
        End Property

        ' No licence can be had here: every copy is found unregistered.
        Public Sub CheckRegistering()
            _registered = False
        End Sub

        ' The maker's update service is out of reach: nothing is checked.
        Public Sub CheckUpdate()
        End Sub
    End Class
End Namespace
