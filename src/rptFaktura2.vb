''' <summary>
''' Renders an invoice onto printed pages, one page per call to PrintPage with the event arguments
''' of a PrintDocument page. Page 1 holds the seller block read from Setting, the customer, the
''' invoice number, the dates, the invoice total and its text, and its footer always asks for
''' another page. Each later page lists up to 37 items from Faktura.PolozkyFaktury with page and
''' running subtotals, until the page that reaches the end of the list shows the grand total and
''' stops asking for pages. PageCount, MezisoucetCena and CenaCelkem carry state from page to page,
''' so pages must be drawn in order through one instance. All positions are millimetre offsets from
''' the page margins, converted by mmTOinch to hundredths of an inch.
''' </summary>
Public Class rptFaktura2
    Private Structure Kursor
        Dim X As Integer
        Dim Y As Integer
    End Structure
    ''' <summary>
    ''' Seller details; its fields are read only after PrintPage has called LoadSetting, which it
    ''' does on every page before any drawing that uses them.
    ''' </summary>
    Private oSetting As New Setting
    Private mvarFaktura As Faktura
    ''' <summary>
    ''' Pages drawn so far by this instance: 1 is the summary page and 2 onward are item pages. Only
    ''' PrintPage raises it and nothing in the class sets it back to zero, so one instance covers
    ''' one pass through the pages.
    ''' </summary>
    Private PageCount As Integer = 0
    Private mKursor As Kursor
    ''' <summary>
    ''' Filled from Faktura.Cena while page 1 is drawn and printed as the grand total on the last
    ''' item page, so that total is the invoice's own price rather than a sum of the listed items.
    ''' </summary>
    Private CenaCelkem As Double = 0
    ''' <summary>
    ''' Running sum of item prices over all item pages drawn so far; each item page adds its own
    ''' page sum before printing it as the subtotal.
    ''' </summary>
    Private MezisoucetCena As Double = 0
    Private AktualIDInReport As Integer = 0
    Private ItIsLastPage = True
    ''' <summary>
    ''' Items per item page; it sets both the last-page test and the loop bounds in
    ''' TiskPolozekFaktury, whose vertical layout is sized for this count.
    ''' </summary>
    Private PocetPolozekNaStranku = 37
    ''' <summary>
    ''' Fonts are built once per instance and reused on every page.
    ''' </summary>
    Private FontArial16Bold As New Font("Arial", 16, FontStyle.Bold)
    Private FontArial16 As New Font("Arial", 16, FontStyle.Regular)
    Private FontArial16U As New Font("Arial", 16, FontStyle.Underline)
    Private FontArial12Bold As New Font("Arial", 12, FontStyle.Bold)
    Private FontArial12 As New Font("Arial", 12, FontStyle.Regular)
    Private FontArial12U As New Font("Arial", 12, FontStyle.Underline)
    Private FontArial10Bold As New Font("Arial", 10, FontStyle.Bold)
    Private FontArial10 As New Font("Arial", 10, FontStyle.Regular)
    Private FontArial10U As New Font("Arial", 10, FontStyle.Underline)
    Private FontArial8 As New Font("Arial", 8, FontStyle.Regular)
    Private mvarReport As System.Drawing.Printing.PrintDocument
    Private LinePen As New System.Drawing.Pen(Color.Black)

    ''' <summary>
    ''' Margins in millimetres; every text and line position except the logo is an offset from these
    ''' two values.
    ''' </summary>
    Private mvarLeftPageMargin As Integer = 8
    Private mvarTopPageMargin As Integer = 5

    Private mvarPrintImage As Boolean
    Private mvarImageLogo As Image
    Private mvarImageLogoTop As Integer
    Private mvarImageLogoLeft As Integer
    Private mvarImageLogoHeight As Integer
    Private mvarImageLogoWidth As Integer
 
    Public Property Faktura() As Faktura
        Get
            Return mvarFaktura
        End Get
        Set(ByVal value As Faktura)
            mvarFaktura = value
        End Set
    End Property


    Public Property LeftPageMargin() As Integer
        Get
            LeftPageMargin = mvarLeftPageMargin
        End Get
        Set(ByVal Value As Integer)
            mvarLeftPageMargin = Value
        End Set
    End Property

    Public Property TopPageMargin() As Integer
        Get
            TopPageMargin = mvarTopPageMargin
        End Get
        Set(ByVal Value As Integer)
            mvarTopPageMargin = Value
        End Set
    End Property

    Public Property PrintImage() As Boolean
        Get
            PrintImage = mvarPrintImage
        End Get
        Set(ByVal value As Boolean)
            mvarPrintImage = value
        End Set
    End Property

    Public Property ImageLogo() As Image
        Get
            ImageLogo = mvarImageLogo
        End Get
        Set(ByVal value As Image)
            mvarImageLogo = value
        End Set
    End Property

    Public Property ImageLogoTop() As Integer
        Get
            ImageLogoTop = mvarImageLogoTop
        End Get
        Set(ByVal value As Integer)
            mvarImageLogoTop = value
        End Set
    End Property

    Public Property ImageLogoLeft() As Integer
        Get
            ImageLogoLeft = mvarImageLogoLeft
        End Get
        Set(ByVal value As Integer)
            mvarImageLogoLeft = value
        End Set
    End Property

    Public Property ImageLogoHeight() As Integer
        Get
            ImageLogoHeight = mvarImageLogoHeight
        End Get
        Set(ByVal value As Integer)
            mvarImageLogoHeight = value
        End Set
    End Property

    Public Property ImageLogoWidth() As Integer
        Get
            ImageLogoWidth = mvarImageLogoWidth
        End Get
        Set(ByVal value As Integer)
            mvarImageLogoWidth = value
        End Set
    End Property

    ''' <summary>
    ''' CType raises an InvalidCastException when the value is not a PrintDocument.
    ''' </summary>
    Public WriteOnly Property ReportDokument()
        Set(ByVal Value)
            mvarReport = CType(Value, System.Drawing.Printing.PrintDocument)
        End Set
    End Property

    Public Sub TiskDodavatele(ByRef e As System.Drawing.Printing.PrintPageEventArgs)
        ' Draws the seller block in the left half of the page-1 box from Setting values, so
        ' LoadSetting must already have run. Labels and values share a row at fixed offsets, e.g.
        ' the IČO label at +2 mm with its value at +10, and the DIČ label at +36 with its value at
        ' +45.
        e.Graphics.DrawString("DODAVATEL :", FontArial16Bold, Brushes.Black, mmTOinch(LeftPageMargin + 2), mmTOinch(TopPageMargin + 35))
        e.Graphics.DrawString("IČO : ", FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 2), mmTOinch(TopPageMargin + 42))
        e.Graphics.DrawString(oSetting.ICO, FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 10), mmTOinch(TopPageMargin + 42))
        e.Graphics.DrawString("DIČ : ", FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 36), mmTOinch(TopPageMargin + 42))
        e.Graphics.DrawString(oSetting.DIC, FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 45), mmTOinch(TopPageMargin + 42))
        e.Graphics.DrawString(oSetting.NazevFirmy, FontArial10Bold, Brushes.Black, mmTOinch(LeftPageMargin + 2), mmTOinch(TopPageMargin + 47))
        e.Graphics.DrawString(oSetting.Ulice & " " & oSetting.CP, FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 2), mmTOinch(TopPageMargin + 52))
        ' Splits the postal code into groups of three and two characters: "12345" gives "123 45".
        ' Right works on the trimmed code, so trailing spaces do not shift the second group.
        e.Graphics.DrawString(Left(oSetting.PSC, 3) & " " & Right(Trim(oSetting.PSC), 2) & "  " & oSetting.Mesto, FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 2), mmTOinch(TopPageMargin + 57))

        e.Graphics.DrawString("Spis. zn.: " & oSetting.SpisovaZnacka, FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 2), mmTOinch(TopPageMargin + 62))
        ' Bank lines sit at +77 and +82, below the rule at +74 that PrintPage draws across the
        ' left half only.
        e.Graphics.DrawString("Peněžní ústav : " & oSetting.NazevBanky, FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 2), mmTOinch(TopPageMargin + 77))
        e.Graphics.DrawString("Číslo účtu : " & oSetting.CisloUctu & "/" & oSetting.KodBanky, FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 2), mmTOinch(TopPageMargin + 82))
    End Sub
    Public Sub TiskZakladnichUdaju(ByRef e As System.Drawing.Printing.PrintPageEventArgs)
        ' Invoice number and variable symbol are both printed from CisloFaktury, labels at +90 mm
        ' and values at +130 mm in the right half of the box.
        e.Graphics.DrawString("Faktura číslo : ", FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 90), mmTOinch(TopPageMargin + 35))
        e.Graphics.DrawString(Faktura.CisloFaktury, FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 130), mmTOinch(TopPageMargin + 35))

        e.Graphics.DrawString("Variabilní symbol : ", FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 90), mmTOinch(TopPageMargin + 40))
        e.Graphics.DrawString(Faktura.CisloFaktury, FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 130), mmTOinch(TopPageMargin + 40))

    End Sub
    Public Sub TiskOdberatele(ByRef e As System.Drawing.Printing.PrintPageEventArgs)
        ' Customer block starts at +62, where PrintPage draws the right-half rule, and runs to
        ' +84, above the next rule at +88.
        e.Graphics.DrawString("ODBĚRATEL :", FontArial16Bold, Brushes.Black, mmTOinch(LeftPageMargin + 90), mmTOinch(TopPageMargin + 62))
        e.Graphics.DrawString("IČO", FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 90), mmTOinch(TopPageMargin + 69))
        e.Graphics.DrawString(Faktura.Zakaznik.ICO, FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 98), mmTOinch(TopPageMargin + 69))
        e.Graphics.DrawString("DIČ : ", FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 124), mmTOinch(TopPageMargin + 69))
        e.Graphics.DrawString(Faktura.Zakaznik.DICO, FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 136), mmTOinch(TopPageMargin + 69))
        e.Graphics.DrawString(Faktura.Zakaznik.Nazev, FontArial10Bold, Brushes.Black, mmTOinch(LeftPageMargin + 90), mmTOinch(TopPageMargin + 74))
        e.Graphics.DrawString(Faktura.Zakaznik.Sidlo_firmy_ulice & " " & Faktura.Zakaznik.Sidlo_firmy_cp, FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 90), mmTOinch(TopPageMargin + 79))
        ' Same three-and-two postal code split as in the seller block.
        e.Graphics.DrawString(Left(Faktura.Zakaznik.Sidlo_firmy_PSC, 3) & " " & Right(Trim(Faktura.Zakaznik.Sidlo_firmy_PSC), 2) & "  " & Faktura.Zakaznik.Sidlo_firmy_obec, FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 90), mmTOinch(TopPageMargin + 84))
    End Sub

    Public Sub TiskDatumu(ByRef e As System.Drawing.Printing.PrintPageEventArgs)
        ' Due date is bold; both dates use ToShortDateString, so their format follows the current
        ' culture of the printing thread.
        e.Graphics.DrawString("Den splatnosti :", FontArial10Bold, Brushes.Black, mmTOinch(LeftPageMargin + 90), mmTOinch(TopPageMargin + 92))
        e.Graphics.DrawString(Faktura.DatumSplatnosti.ToShortDateString, FontArial10Bold, Brushes.Black, mmTOinch(LeftPageMargin + 140), mmTOinch(TopPageMargin + 92))

        e.Graphics.DrawString("Forma úhrady :", FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 90), mmTOinch(TopPageMargin + 97))
        e.Graphics.DrawString(Faktura.FormaUhradyPopis, FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 130), mmTOinch(TopPageMargin + 97))

        e.Graphics.DrawString("Den vystavení :", FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 90), mmTOinch(TopPageMargin + 102))
        e.Graphics.DrawString(Faktura.DatumVystaveni.ToShortDateString, FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 140), mmTOinch(TopPageMargin + 102))
    End Sub

    ''' <summary>
    ''' Prints one item page. Page n (n &gt;= 2) lists items (n-2)*37+1 to (n-1)*37, so page 2 has
    ''' 1–37 and page 3 has 38–74.
    ''' </summary>
    Public Sub TiskPolozekFaktury(ByRef e As System.Drawing.Printing.PrintPageEventArgs)
        ' True when this item page reaches the end of the list; it picks the grand-total footer
        ' instead of the subtotals and decides whether another page is requested.
        Dim Last As Boolean
        Dim Radek As Integer
        ' Sum of the prices printed on this page only; it starts at 0 on every call.
        Dim CenaStranka As Double = 0
        Radek = 1
        ' This is the last page once the items up to this page cover the whole list. For example,
        ' 37 items end on page 2 and 38 items need page 3. An empty list also ends on page 2,
        ' where the loop runs zero times.
        If ((PageCount - 1) * PocetPolozekNaStranku) >= Faktura.PolozkyFaktury.Count Then
            Last = True
        Else
            Last = False
        End If

        ' Item pages repeat only this heading and the column titles; the x offsets +10, +40, +70
        ' and +160 match the row values below, whose prices end at +175.
        e.Graphics.DrawString("Fakturujeme Vám následující zakázky:", FontArial10Bold, Brushes.Black, mmTOinch(LeftPageMargin + 10), mmTOinch(TopPageMargin + 10))
        e.Graphics.DrawString("Číslo zakázky", FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 10), mmTOinch(TopPageMargin + 20))
        e.Graphics.DrawString("Rodné číslo", FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 40), mmTOinch(TopPageMargin + 20))
        e.Graphics.DrawString("Jméno", FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 70), mmTOinch(TopPageMargin + 20))
        e.Graphics.DrawString("Cena", FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 160), mmTOinch(TopPageMargin + 20))

        e.Graphics.DrawLine(LinePen, mmTOinch(LeftPageMargin), mmTOinch(TopPageMargin + 25), mmTOinch(LeftPageMargin + 182), mmTOinch(TopPageMargin + 25))

        ' i is 1-based, so items are read at i - 1. The upper bound is cut to Count only on the
        ' last page. Earlier pages always print a full 37 items.
        For i = ((PageCount - 2) * PocetPolozekNaStranku) + 1 To IIf(Last = True, Faktura.PolozkyFaktury.Count, ((PageCount - 2) * PocetPolozekNaStranku) + PocetPolozekNaStranku)

            ' Traced with 40 items: page 2 prints i = 1 to 37 and is not last because 37 < 40;
            ' page 3 is last because 74 >= 40 and prints i = 38 to 40.
            Dim PolozkaFaktury As Zakazka = Faktura.PolozkyFaktury.Item(i - 1)

            ' Rows are 6 mm apart, starting at TopPageMargin + 26 mm. With 37 rows, the lines
            ' below begin at +248 mm, the per-page total starts at +273 mm and the last page's
            ' closing rule lies at +283 mm, inside an A4 sheet. Raising PocetPolozekNaStranku
            ' pushes these past the page.
            e.Graphics.DrawString(PolozkaFaktury.ID, FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 10), mmTOinch(TopPageMargin + 20 + (Radek * 6)))
            e.Graphics.DrawString(PolozkaFaktury.PacientRC, FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 40), mmTOinch(TopPageMargin + 20 + (Radek * 6)))
            e.Graphics.DrawString(PolozkaFaktury.PacientJmeno, FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 70), mmTOinch(TopPageMargin + 20 + (Radek * 6)))
            ' "#,##0.00" always shows two decimals and group separators whose symbols come from
            ' the current culture, e.g. 1234.5 prints as 1,234.50 under an English culture.
            Dim RetezecCena As String = PolozkaFaktury.Cena.ToString("#,##0.00")
            ' Width comes in the same units as the drawing coordinates, so subtracting it from the
            ' +175 mm position makes every price end at one right edge. With LeftPageMargin 8,
            ' mmTOinch(183) is 720, so a price 60 units wide starts at 660.
            Dim RozmerTextu As Integer = e.Graphics.MeasureString(RetezecCena, FontArial10).Width
            e.Graphics.DrawString(RetezecCena, FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 175) - RozmerTextu, mmTOinch(TopPageMargin + 20 + (Radek * 6)))
            Radek = Radek + 1
            CenaStranka = CenaStranka + PolozkaFaktury.Cena
        Next
        ' Added before the footer is drawn, so the subtotal on a page already includes that page.
        ' With page sums 500 and 200, page 2 shows 500 and page 3 shows 700.
        MezisoucetCena = MezisoucetCena + CenaStranka
        ' Radek is already one past the last row, so the rule lands 6 mm below it; with no items
        ' it sits at +26, just under the header rule at +25.
        e.Graphics.DrawLine(LinePen, mmTOinch(LeftPageMargin), mmTOinch(TopPageMargin + 20 + (Radek * 6)), mmTOinch(LeftPageMargin + 182), mmTOinch(TopPageMargin + 20 + (Radek * 6)))

        e.Graphics.DrawString("Laboratoř není plátcem DPH", FontArial10Bold, Brushes.Black, mmTOinch(LeftPageMargin + 10), mmTOinch(TopPageMargin + 25 + (Radek * 6)))

        If Last = True Then
            ' The grand total is CenaCelkem from page 1, not MezisoucetCena.
            e.Graphics.DrawString("Celkem k úhradě :", FontArial16U, Brushes.Black, mmTOinch(LeftPageMargin + 10), mmTOinch(TopPageMargin + 35 + (Radek * 6)))

            Dim MyText As String = CenaCelkem.ToString("#,##0.00")
            Dim SizeOfText As Integer = e.Graphics.MeasureString(MyText, FontArial16Bold).Width
            e.Graphics.DrawString(MyText, FontArial16Bold, Brushes.Black, mmTOinch(LeftPageMargin + 175) - SizeOfText, mmTOinch(TopPageMargin + 35 + (Radek * 6)))

            ' HasMorePages is not set on this path and stays False, so the print job ends after
            ' this page.
            e.Graphics.DrawLine(LinePen, mmTOinch(LeftPageMargin), mmTOinch(TopPageMargin + 55 + (Radek * 6)), mmTOinch(LeftPageMargin + 182), mmTOinch(TopPageMargin + 55 + (Radek * 6)))
        Else

            ' Non-last pages show two amounts: the running subtotal including this page, and this
            ' page's own sum 10 mm below it.
            e.Graphics.DrawString("Mezisoučet :", FontArial16U, Brushes.Black, mmTOinch(LeftPageMargin + 10), mmTOinch(TopPageMargin + 35 + (Radek * 6)))
            Dim MyText As String = MezisoucetCena.ToString("#,##0.00")
            Dim SizeOfText As Integer = e.Graphics.MeasureString(MyText, FontArial16Bold).Width
            e.Graphics.DrawString(MyText, FontArial16Bold, Brushes.Black, mmTOinch(LeftPageMargin + 175) - SizeOfText, mmTOinch(TopPageMargin + 35 + (Radek * 6)))

            e.Graphics.DrawString("Cena na stránku :", FontArial16U, Brushes.Black, mmTOinch(LeftPageMargin + 10), mmTOinch(TopPageMargin + 45 + (Radek * 6)))
            MyText = CenaStranka.ToString("#,##0.00")
            SizeOfText = e.Graphics.MeasureString(MyText, FontArial16Bold).Width
            e.Graphics.DrawString(MyText, FontArial16Bold, Brushes.Black, mmTOinch(LeftPageMargin + 175) - SizeOfText, mmTOinch(TopPageMargin + 45 + (Radek * 6)))
            ' Asks for one more PrintPage call, which draws the next block of items.
            e.HasMorePages = True
        End If

    End Sub

    Public Sub TiskCenyCelkem(ByRef e As System.Drawing.Printing.PrintPageEventArgs)
        ' Stores the invoice price for the last item page, which is why page 1 must be drawn
        ' before any item page.
        CenaCelkem = Faktura.Cena

        ' Page-1 total sits at +120 mm, between the box ending at +114 and the invoice text at
        ' +140.
        e.Graphics.DrawString("Celkem k úhradě :", FontArial16U, Brushes.Black, mmTOinch(LeftPageMargin + 70), mmTOinch(TopPageMargin + 120))

        Dim MyText As String = CenaCelkem.ToString("#,##0.00")
        Dim SizeOfText As Integer = e.Graphics.MeasureString(MyText, FontArial16Bold).Width
        e.Graphics.DrawString(MyText, FontArial16Bold, Brushes.Black, mmTOinch(LeftPageMargin + 175) - SizeOfText, mmTOinch(TopPageMargin + 120))
    End Sub
    Public Sub PrintLogo(ByRef e As System.Drawing.Printing.PrintPageEventArgs)
        If Not ImageLogo Is Nothing Then
            ' Logo coordinates are millimetres from the page origin, not from the margins,
            ' converted with the same factor as mmTOinch; CInt rounds each to the nearest unit.
            e.Graphics.DrawImage(ImageLogo, CInt(ImageLogoLeft * 100 / 25.4), CInt(ImageLogoTop * 100 / 25.4), CInt(ImageLogoWidth * 100 / 25.4), CInt(ImageLogoHeight * 100 / 25.4))
        End If
    End Sub

    Public Sub PrintFirstPageFooter(ByRef e As System.Drawing.Printing.PrintPageEventArgs)
        ' Signature labels at +180 mm, below the rule PrintPage draws at +165.
        e.Graphics.DrawString("Převzal :", FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 10), mmTOinch(TopPageMargin + 180))
        e.Graphics.DrawString("Vystavil :", FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 100), mmTOinch(TopPageMargin + 180))
        ' Requests page 2 in every case, so the item table is printed even for an invoice with no
        ' items.
        e.HasMorePages = True
    End Sub
    Public Sub PrintPage(ByRef e As System.Drawing.Printing.PrintPageEventArgs)
        ' Raised before any drawing, so the first call sees 1 and draws the summary page.
        PageCount = PageCount + 1
        mKursor.Y = 0

        ' The logo is drawn on every page, item pages included, whenever PrintImage is set.
        If PrintImage Then
            PrintLogo(e)
        End If

        ' Reloaded on every page before TiskDodavatele reads the seller fields.
        oSetting.LoadSetting()


        If PageCount = 1 Then

            e.Graphics.DrawString("Faktura", FontArial16U, Brushes.Black, mmTOinch(LeftPageMargin + 2), mmTOinch(TopPageMargin))

            e.Graphics.DrawString(oSetting.UvodniTextFaktury, FontArial10Bold, Brushes.Black, mmTOinch(LeftPageMargin + 32), mmTOinch(TopPageMargin + 2))

            ' Frame of the page-1 box from +34 to +114 mm, split at x = +89: the left half is
            ' divided at +74 (seller above, bank below), the right half at +62 and +88 (invoice
            ' numbers, customer, dates); the rule at +165 separates the body from the footer.
            e.Graphics.DrawLine(LinePen, mmTOinch(LeftPageMargin), mmTOinch(TopPageMargin + 34), mmTOinch(LeftPageMargin + 182), mmTOinch(TopPageMargin + 34))
            e.Graphics.DrawLine(LinePen, mmTOinch(LeftPageMargin), mmTOinch(TopPageMargin + 74), mmTOinch(LeftPageMargin + 89), mmTOinch(TopPageMargin + 74))
            e.Graphics.DrawLine(LinePen, mmTOinch(LeftPageMargin), mmTOinch(TopPageMargin + 114), mmTOinch(LeftPageMargin + 182), mmTOinch(TopPageMargin + 114))
            e.Graphics.DrawLine(LinePen, mmTOinch(LeftPageMargin + 89), mmTOinch(TopPageMargin + 62), mmTOinch(LeftPageMargin + 182), mmTOinch(TopPageMargin + 62))
            e.Graphics.DrawLine(LinePen, mmTOinch(LeftPageMargin + 89), mmTOinch(TopPageMargin + 88), mmTOinch(LeftPageMargin + 182), mmTOinch(TopPageMargin + 88))
            e.Graphics.DrawLine(LinePen, mmTOinch(LeftPageMargin), mmTOinch(TopPageMargin + 34), mmTOinch(LeftPageMargin), mmTOinch(TopPageMargin + 114))
            e.Graphics.DrawLine(LinePen, mmTOinch(LeftPageMargin + 89), mmTOinch(TopPageMargin + 34), mmTOinch(LeftPageMargin + 89), mmTOinch(TopPageMargin + 114))
            e.Graphics.DrawLine(LinePen, mmTOinch(LeftPageMargin + 182), mmTOinch(TopPageMargin + 34), mmTOinch(LeftPageMargin + 182), mmTOinch(TopPageMargin + 114))
            e.Graphics.DrawLine(LinePen, mmTOinch(LeftPageMargin), mmTOinch(TopPageMargin + 165), mmTOinch(LeftPageMargin + 182), mmTOinch(TopPageMargin + 165))


            TiskDodavatele(e)

            TiskOdberatele(e)

            TiskZakladnichUdaju(e)

            TiskDatumu(e)

            ' TiskCenyCelkem must run on page 1 because it is where CenaCelkem gets its value.
            TiskCenyCelkem(e)

            ' Invoice text at +140 mm; DrawString at a point does not wrap, so long text stays on
            ' one line unless it contains line breaks.
            e.Graphics.DrawString(Faktura.Text, FontArial10Bold, Brushes.Black, mmTOinch(LeftPageMargin + 10), mmTOinch(TopPageMargin + 140))

            PrintFirstPageFooter(e)

        End If

        ' Every call after the first draws an item page; which items it shows depends only on
        ' PageCount.
        If PageCount > 1 Then

            TiskPolozekFaktury(e)

        End If


    End Sub

    ''' <summary>
    ''' Converts millimetres to hundredths of an inch, the default unit of a printer page's
    ''' Graphics. The Double result is rounded to Integer on return: 10 mm gives 39.37, so 39, and
    ''' 183 mm gives 720.47, so 720. Each position can thus be off by up to about 0.13 mm.
    ''' </summary>
    Public Function mmTOinch(ByVal x As Integer) As Integer
        Return x * 100 / 25.4
    End Function

End Class
