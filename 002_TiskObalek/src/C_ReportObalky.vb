' Draws one address per printed page onto the graphics that a print handler passes in through
' PrintPageEventArgs. PrintPage is the entry point for each page. It draws the optional logo and
' sender, picks the next address from Receivers when a group is set, draws it through
' PrintReceiver, and tells the print job whether another page follows. Positions, fonts and the
' image come from properties that must be set before printing starts. The address position and the
' page counter are fields, so they carry over from one PrintPage call to the next.
Option Explicit On
Imports System.Drawing.Printing
Public Class C_ReportObalky
    Private PageCount As Integer = 0
    ''' <summary>
    ''' Holds the point where the next string is drawn; PrintSender and PrintReceiver set both
    ''' coordinates from their margin properties just before drawing.
    ''' </summary>
    Private Structure Kursor
        Public X As Integer
        Public Y As Integer
    End Structure
    Private mKursor As Kursor
    ''' <summary>
    ''' One-based position of the next address to take from Receivers, so page 1 asks for item 0.
    ''' Nothing in this class resets it, so it keeps counting for as long as the instance lives.
    ''' </summary>
    Private poradiAdresyVeSlozce As Integer = 1
    Private AktualIDInReport As Integer = 0
    ''' <summary>
    ''' Declared without a type, so it holds a Boolean as Object; PrintPage sets it to False once a
    ''' page reports that more pages follow, and nothing here sets it back.
    ''' </summary>
    Private ItIsLastPage = True

    'velikost papiru
    'vyska strank tiskarny
    Private Const c_TopMargin As Integer = 50  'zacátek tisku
    Private Const c_BottomMargin As Integer = 50 'konec tisku

    'sirka strank tiskarny
    ' pocatek radku
    Private Const c_LeftMargin As Integer = 40
    Private Const c_RightMargin As Integer = 0

    ''' <summary>
    ''' Column offsets measured from c_LeftMargin; for example, ColumnOdDataLeftMargin is 40 + 220 =
    ''' 260.
    ''' </summary>
    Private Const ColumnPohybLeftMargin As Integer = c_LeftMargin + 20
    Private Const ColumnOdDataLeftMargin As Integer = c_LeftMargin + 220
    Private Const ColumnOdDataRightMargin As Integer = c_LeftMargin + 240

    Private Const ColumnOdCasuLeftMargin As Integer = c_LeftMargin + 330
    Private Const ColumnOdCasuRightMargin As Integer = c_LeftMargin + 350

    Private Const ColumnDoDataRightMargin As Integer = c_LeftMargin + 510
    Private Const ColumnDoCasuRightMargin As Integer = c_LeftMargin + 620

    Private DelkaStranky As Integer


    ' fonty
    Dim FontStyleHeader As FontStyle = FontStyle.Bold Or FontStyle.Underline
    Dim FontHeader As Font = New System.Drawing.Font("Arial", 16, FontStyleHeader)
    Dim FontName As Font = New System.Drawing.Font("Arial", 12, FontStyle.Bold)
    Dim FontBodyReport As Font = New System.Drawing.Font("Arial", 10)
    Dim FontColumnTitle As Font = New System.Drawing.Font("Arial", 10, FontStyle.Italic)

    'Document directives - dokument
    Private mvarReport As ReportDocument
    Dim LinePen As Pen = New System.Drawing.Pen(Color.Black)

    Private CelkemOtec As Double
    Private CelkemMatka As Double
    Private CelkemPridavky As Double
    Private CelkemKnizka As Double
    Private PlatbyCount As Double

    Private mvarSender As String
    Public Property Sender() As String
        Get
            Sender = mvarSender
        End Get
        Set(ByVal value As String)
            mvarSender = value
        End Set
    End Property

    Private mvarReciever As C_Address
    Public Property Receiver() As C_Address
        Get
            Receiver = mvarReciever
        End Get
        Set(ByVal value As C_Address)
            mvarReciever = value
        End Set
    End Property

    Private mvarRecievers As C_AddressGroup
    Public Property Receivers() As C_AddressGroup
        Get
            Receivers = mvarRecievers
        End Get
        Set(ByVal value As C_AddressGroup)
            mvarRecievers = value
        End Set
    End Property

    Private mvarPrintSender As Boolean
    Public Property PrintSenderYes() As Boolean
        Get
            PrintSenderYes = mvarPrintSender
        End Get
        Set(ByVal value As Boolean)
            mvarPrintSender = value
        End Set
    End Property

    Private mvarFontSender As System.Drawing.Font
    Public Property FontSender() As Font
        Get
            FontSender = mvarFontSender
        End Get
        Set(ByVal value As Font)
            mvarFontSender = value
        End Set
    End Property

    Private mvarFontReciever As System.Drawing.Font
    Public Property FontReciever() As Font
        Get
            FontReciever = mvarFontReciever
        End Get
        Set(ByVal value As Font)
            mvarFontReciever = value
        End Set
    End Property

    Private mvarLeftMarginSender As Integer
    Public Property LeftMarginSender() As Integer
        Get
            LeftMarginSender = mvarLeftMarginSender
        End Get
        Set(ByVal value As Integer)
            mvarLeftMarginSender = value
        End Set
    End Property

    Private mvarTopMarginSender As Integer
    Public Property TopMarginSender() As Integer
        Get
            TopMarginSender = mvarTopMarginSender
        End Get
        Set(ByVal value As Integer)
            mvarTopMarginSender = value
        End Set
    End Property

    Private mvarLeftMarginReciever As Integer
    Public Property LeftMarginReciever() As Integer
        Get
            LeftMarginReciever = mvarLeftMarginReciever
        End Get
        Set(ByVal value As Integer)
            mvarLeftMarginReciever = value
        End Set
    End Property

    Private mvarTopMarginReciever As Integer
    Public Property TopMarginReciever() As Integer
        Get
            TopMarginReciever = mvarTopMarginReciever
        End Get
        Set(ByVal value As Integer)
            mvarTopMarginReciever = value
        End Set
    End Property

    Private mvarPrintImage As Boolean
    Public Property PrintImage() As Boolean
        Get
            PrintImage = mvarPrintImage
        End Get
        Set(ByVal value As Boolean)
            mvarPrintImage = value
        End Set
    End Property

    Private mvarImageLogo As Image
    Public Property ImageLogo() As Image
        Get
            ImageLogo = mvarImageLogo
        End Get
        Set(ByVal value As Image)
            mvarImageLogo = value
        End Set
    End Property

    Private mvarImageLogoTop As Integer
    Public Property ImageLogoTop() As Integer
        Get
            ImageLogoTop = mvarImageLogoTop
        End Get
        Set(ByVal value As Integer)
            mvarImageLogoTop = value
        End Set
    End Property

    Private mvarImageLogoLeft As Integer
    Public Property ImageLogoLeft() As Integer
        Get
            ImageLogoLeft = mvarImageLogoLeft
        End Get
        Set(ByVal value As Integer)
            mvarImageLogoLeft = value
        End Set
    End Property

    Private mvarImageLogoHeight As Integer
    Public Property ImageLogoHeight() As Integer
        Get
            ImageLogoHeight = mvarImageLogoHeight
        End Get
        Set(ByVal value As Integer)
            mvarImageLogoHeight = value
        End Set
    End Property

    Private mvarImageLogoWidth As Integer
    Public Property ImageLogoWidth() As Integer
        Get
            ImageLogoWidth = mvarImageLogoWidth
        End Get
        Set(ByVal value As Integer)
            mvarImageLogoWidth = value
        End Set
    End Property

    ''' <summary>
    ''' Accepts any value and converts it to ReportDocument on assignment, so a value of another
    ''' type fails at that point.
    ''' </summary>
    Public WriteOnly Property ReportDokument()
        Set(ByVal value)
            mvarReport = value
        End Set
    End Property

    ''' <summary>
    ''' Draws the Sender text with its top-left corner at (LeftMarginSender, TopMarginSender);
    ''' FontSender must be set first, because DrawString rejects a null font.
    ''' </summary>
    Public Sub PrintSender(ByRef e As PrintPageEventArgs)
        mKursor.X = LeftMarginSender
        mKursor.Y = TopMarginSender

        e.Graphics.DrawString(mvarSender, FontSender, Brushes.Black, _
        mKursor.X, mKursor.Y)

    End Sub

    ''' <summary>
    ''' Draws the current Receiver's Text at the receiver margins; Receiver must be set, either
    ''' directly or by PrintPage taking it from Receivers.
    ''' </summary>
    Public Sub PrintReceiver(ByRef e As PrintPageEventArgs)
        mKursor.X = LeftMarginReciever
        mKursor.Y = TopMarginReciever
        e.Graphics.DrawString(mvarReciever.Text, FontReciever, Brushes.Black, _
        mKursor.X, mKursor.Y)

    End Sub

    Public Sub PrintLogo(ByRef e As PrintPageEventArgs)
        ' With no image loaded nothing is drawn, so PrintImage may be True without a logo.
        If Not (ImageLogo Is Nothing) Then
            ' The image is scaled into the ImageLogoWidth by ImageLogoHeight box at
            ' (ImageLogoLeft, ImageLogoTop).
            e.Graphics.DrawImage(ImageLogo, ImageLogoLeft, ImageLogoTop, ImageLogoWidth, ImageLogoHeight)
        End If
    End Sub

    ''' <summary>
    ''' Draws the logo first, then the sender, then the receiver, so where they overlap the later
    ''' items cover the earlier ones.
    ''' </summary>
    Public Sub PrintPage(ByRef e As PrintPageEventArgs)

        PageCount = PageCount + 1
        ' Each draw routine sets its own coordinates before use, so this reset does not affect
        ' where anything lands.
        mKursor.Y = 0

        If PrintImage Then
            Call PrintLogo(e)
        End If
        If PrintSenderYes Then
            Call PrintSender(e)
        End If

        If (Not (Receivers Is Nothing)) Then
            ' With a group set, this page's address replaces any Receiver set earlier. Without a
            ' group, the single Receiver is printed and HasMorePages is left untouched, which
            ' gives a one-page job.
            Receiver = Receivers(poradiAdresyVeSlozce - 1)
        End If
        Call PrintReceiver(e)
        If (Not (Receivers Is Nothing)) Then
            ' Compares the group size with the position just printed. With 3 addresses, page 1 (1
            ' < 3) and page 2 (2 < 3) ask for more pages, and page 3 (3 = 3) ends the job.
            If Receivers.Count > poradiAdresyVeSlozce Then
                e.HasMorePages = True
                ItIsLastPage = False
            Else
                e.HasMorePages = False
            End If
            ' The counter advances after the test, so the next PrintPage call takes the following
            ' address.
            poradiAdresyVeSlozce = poradiAdresyVeSlozce + 1

        End If
    End Sub

End Class
