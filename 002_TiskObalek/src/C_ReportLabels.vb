' Draws a grid of labels onto printed pages from the PrintPageEventArgs of a print-page event.
' Each PrintPage call increments its own page counter. For every row and column it asks
' odkazLabelsSelection for that cell's item and passes it to PrintLabel. PrintLabel turns the
' one-based row and column into a position from the margins and spacings, then draws an image, an
' address text or a plain string there. The layout properties, FontReciever and
' odkazLabelsSelection must be set before printing. PageCount is never reset here, so a second run
' on the same instance continues the numbering.
Imports System.Drawing.Printing


Public Class C_ReportLabels
    ''' <summary>
    ''' One-based number of the page being drawn. PrintPage increments it before drawing, so the
    ''' first call draws page 1; it is passed to PrvekKTisku and compared with PocetStranek.
    ''' </summary>
    Private PageCount As Integer = 0
    ''' <summary>
    ''' Top-left point of the cell being drawn; PrintLabel recomputes both coordinates on every
    ''' call.
    ''' </summary>
    Private mKursor As Kursor
    Private AktualIDInReport As Integer = 0
    Private ItIsLastPage = True
    Private Const c_TopMargin As Integer = 50
    Private Const c_LeftMargin As Integer = 40
    Private DelkaStranky As Integer
    Private FontStyleHeader As FontStyle = FontStyle.Bold Or FontStyle.Underline
    Private FontHeader As New System.Drawing.Font("Arial", 16, FontStyleHeader)
    Private FontName As New System.Drawing.Font("Arial", 12, FontStyle.Bold)
    Private FontBodyReport As New System.Drawing.Font("Arial", 10)
    Private FontColumnTitle As New System.Drawing.Font("Arial", 10, FontStyle.Italic)
    Private mvarReport As ReportDocument
    Private LinePen As New System.Drawing.Pen(System.Drawing.Color.Black)
    Private mvarReciever As String
    Private mvarLeftMargin As Integer
    Private mvarTopMargin As Integer
    ''' <summary>
    ''' Rows per page; PrintPage loops from 1 to this value, so zero draws no labels but still sets
    ''' HasMorePages.
    ''' </summary>
    Private mvarCountRows As Integer
    Private mvarCountColumns As Integer
    ''' <summary>
    ''' Horizontal step between the left edges of neighbouring columns; PrintLabel multiplies it by
    ''' the zero-based column index.
    ''' </summary>
    Private mvarHorizontDistanc As Integer
    ''' <summary>
    ''' Vertical step between the top edges of neighbouring rows, used the same way for the row
    ''' index.
    ''' </summary>
    Private mvarVerticalDistanc As Integer
    Private mvarFontReciever As Font
    ''' <summary>
    ''' Supplies the item for each cell and the total page count. PrintPage uses it without a
    ''' Nothing check, so it must be assigned first.
    ''' </summary>
    Public odkazLabelsSelection As LabelsSelection
    Private mvarImageLogo As Image
    Private mvarImageLogoTop As Integer
    Private mvarImageLogoLeft As Integer


    Private mvarImageLogoHeight As Integer

    Private mvarImageLogoWidth As Integer
    Public Property ImageLogoHeight() As Integer

        Get
            Return mvarImageLogoHeight
        End Get
        Set(ByVal Value As Integer)
            mvarImageLogoHeight = Value
        End Set
    End Property
    Public Property ImageLogoWidth() As Integer

        Get
            Return mvarImageLogoWidth
        End Get
        Set(ByVal Value As Integer)
            mvarImageLogoWidth = Value
        End Set
    End Property

    Public Property FontReciever() As Font
        Get
            Return mvarFontReciever
        End Get
        Set(ByVal vData As Font)
            mvarFontReciever = vData
        End Set
    End Property

    Public Property Receiver() As String
        Get
            Receiver = mvarReciever
        End Get
        Set(ByVal value As String)
            mvarReciever = value
        End Set
    End Property
    Public Property LeftMargin() As Integer
        Get
            Return mvarLeftMargin
        End Get
        Set(ByVal value As Integer)
            mvarLeftMargin = value
        End Set
    End Property
    Public Property TopMargin() As Integer
        Get
            Return mvarTopMargin
        End Get
        Set(ByVal value As Integer)
            mvarTopMargin = value
        End Set
    End Property

    Public WriteOnly Property ReportDokument()
        Set(ByVal value)
            mvarReport = value
        End Set
    End Property

    Public Property CountRows() As Integer
        Get
            Return mvarCountRows
        End Get
        Set(ByVal value As Integer)
            mvarCountRows = value
        End Set

    End Property
    Public Property CountColumns() As Integer
        Get
            Return mvarCountColumns
        End Get
        Set(ByVal value As Integer)
            mvarCountColumns = value
        End Set

    End Property
    Public Property HorizontDistanc() As Integer
        Get
            Return mvarHorizontDistanc
        End Get
        Set(ByVal value As Integer)
            mvarHorizontDistanc = value
        End Set
    End Property
    Public Property VerticalDistanc() As Integer
        Get
            Return mvarVerticalDistanc
        End Get
        Set(ByVal value As Integer)
            mvarVerticalDistanc = value
        End Set
    End Property
    ''' <summary>
    ''' Row poradiVert and column poradiHori are one-based. With LeftMargin 40, HorizontDistanc 200
    ''' and column 3, X = 40 + 200*2 = 440; Y follows the same rule from TopMargin and
    ''' VerticalDistanc.
    ''' </summary>
    Public Sub PrintLabel(ByVal poradiVert As Short, ByVal poradiHori As Short, ByRef e As Printing.PrintPageEventArgs, ByRef Tisknuty_objekt As Object)

        Dim tiskovy_prvek As String
        Dim tisk_odkaz As C_ImageLabel

        mKursor.X = LeftMargin + mvarHorizontDistanc * (poradiHori - 1)
        mKursor.Y = TopMargin + mvarVerticalDistanc * (poradiVert - 1)
        ' A Nothing cell draws nothing. The Select has no Case Else, so types other than the three
        ' listed are skipped silently.
        If Not Tisknuty_objekt Is Nothing Then
            ' Matching is on the exact runtime type, so an object whose type derives from
            ' C_ImageLabel or C_Address matches no Case and is not drawn.
            Select Case Tisknuty_objekt.GetType

                Case GetType(C_ImageLabel)

                    tisk_odkaz = CType(Tisknuty_objekt, C_ImageLabel)
                    ' The image is scaled to the label's own Sirka and Vyska, not to the cell
                    ' spacing.
                    e.Graphics.DrawImage(tisk_odkaz.Obrazek, mKursor.X, mKursor.Y, tisk_odkaz.Sirka, tisk_odkaz.Vyska)

                Case GetType(C_Address)

                    ' The text member is resolved by late binding at run time, which needs Option
                    ' Strict Off.
                    tiskovy_prvek = Tisknuty_objekt.text
                    ' Text items use FontReciever, so it must be set before any address or string
                    ' cell is printed.
                    e.Graphics.DrawString(tiskovy_prvek, FontReciever, Brushes.Black, mKursor.X, mKursor.Y)

                Case GetType(String)

                    tiskovy_prvek = Tisknuty_objekt
                    e.Graphics.DrawString(tiskovy_prvek, FontReciever, Brushes.Black, mKursor.X, mKursor.Y)

            End Select

        End If

    End Sub

    Private Structure Kursor
        Dim X As Integer
        Dim Y As Integer
    End Structure

    Public Sub PrintPage(ByRef e As PrintPageEventArgs)

        PageCount += 1
        'Pozice výchozího bodu
        'Nastavení kurzoru na levý horní roh.
        mKursor.Y = 0
        For j As Short = 1 To mvarCountRows

            For i As Short = 1 To mvarCountColumns

                ' Row, column and page are passed in that order; the returned object may be
                ' Nothing, which PrintLabel treats as an empty cell.
                PrintLabel(j, i, e, odkazLabelsSelection.PrvekKTisku(j, i, PageCount))
            Next i
        Next j
        ' With PocetStranek 3, calls 1 and 2 ask for another page and call 3 ends the job. With
        ' PocetStranek 0, one page is still drawn, because the check comes after drawing.
        If odkazLabelsSelection.PocetStranek > PageCount Then
            e.HasMorePages = True

        Else
            e.HasMorePages = False
        End If

    End Sub


End Class
