''' <summary>
''' Holds an image scaled to a chosen height with its aspect ratio kept: a 200 wide by 100 high
''' image set to height 40 on an 80-high label gets width 80 and ratio 0.5.
''' </summary>
Public Class C_ImageLabel
    Public Obrazek As Image
    Public Vyska, Sirka As Integer
    Public PodilVyskaObrazkuKuEtikete As Double

    Public Sub VlozObrazek(ByRef ObrazekAsImage As Image, ByVal NastavVysku As Integer, ByVal VyskaEtikety As Integer)
        Dim ObrazekAspect As Double

        Obrazek = ObrazekAsImage

        ObrazekAspect = Obrazek.Height / Obrazek.Width
        Vyska = NastavVysku
        Sirka = Vyska / ObrazekAspect

        PodilVyskaObrazkuKuEtikete = Vyska / VyskaEtikety

    End Sub


End Class
