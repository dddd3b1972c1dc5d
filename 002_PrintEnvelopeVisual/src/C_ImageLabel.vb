Public Class C_ImageLabel
    Public Obrazek As Image

    Public Vyska As Integer
    Public Sirka As Integer

    ''' <summary>
    ''' Podil velikosti obrázku ku velikosti etikety => pouze pro posunuti obrazku
    ''' </summary>
    ''' <remarks></remarks>
    Public PodilVyskaObrazkuKuEtikete As Double

    ''' <summary>
    ''' Keeps the aspect ratio, so the width follows from the set height. Example: a 200 wide, 100
    ''' high image with height 40 gives width 80; a label height of 160 gives a share of 0.25.
    ''' </summary>
    Public Sub VlozObrazek(ByRef ObrazekAsImage As Image, NastavVysku As Integer, VyskaEtikety As Integer)
        Obrazek = ObrazekAsImage
        Dim PomerObrazku As Double
        PomerObrazku = Obrazek.Height / Obrazek.Width
        Vyska = NastavVysku
        Sirka = CInt(Vyska / PomerObrazku)
        PodilVyskaObrazkuKuEtikete = Vyska / VyskaEtikety
    End Sub

End Class
