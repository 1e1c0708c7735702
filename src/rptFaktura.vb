' Prints an invoice, one call of PrintPage per printed page, each drawing onto that page's
' Graphics from a Faktura and from supplier data loaded into oSetting. Every page gets the logo
' when enabled, the title, a framed header with supplier, customer, invoice number and dates, then
' a slice of the item table and the footer note. PageCount and Sucet persist between calls, so the
' item slice and the running total depend on pages being printed in order. Text and line positions
' are millimetres from the page margins, turned into printer units by mmTOinch just before each
' draw.
Imports System.Drawing.Printing

Public Class rptFaktura
    ''' <summary>
    ''' Holds the supplier details for the header. PrintPage loads it on each page before
    ''' TiskDodavatele reads its values.
    ''' </summary>
    Private oSetting As New Setting
    Private mvarFaktura As Faktura
    ''' <summary>
    ''' Starts at zero before the first page. PrintPage raises it to 1 before any drawing, so
    ''' TiskPolozekFaktury sees a 1-based page number.
    ''' </summary>
    Private PageCount As Integer = 0
    Private mKursor As Kursor
    Private AktualIDInReport As Integer = 0
    Private ItIsLastPage As Object = True
    ''' <summary>
    ''' Sets the number of item rows per page. Both the slice bounds and the HasMorePages test use
    ''' it, so changing it also changes how far down the page the table reaches, at 6 mm per row
    ''' from 106 mm.
    ''' </summary>
    Private PocetPolozekNaStranku As Integer = 23
    ' The total adds up the items of every page, so it carries from one PrintPage call to the next.
    Private Sucet As Double = 0


    Private Structure Kursor
        Dim X As Integer
        Dim Y As Integer
    End Structure

    Private DelkaStranky As Integer

    'definice fontu a stylu
    Private FontStyleHeader As FontStyle = FontStyle.Bold Or FontStyle.Underline
    ''' <summary>
    ''' Each font is created once with the object and reused on every page.
    ''' </summary>
    Private FontHeader As New Font("Arial", 16, FontStyleHeader)
    Private FontName As New Font("Arial", 12, FontStyle.Bold)
    Private FontBodyReport As New Font("Arial", 10)
    Private FontColumnTitle As New Font("Arial", 10, FontStyle.Italic)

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

    Private mvarReport As PrintDocument

    Private LinePen As New Pen(Color.Black)
    ''' <summary>
    ''' Margins are in millimetres. Text and line coordinates add fixed offsets to them, so changing
    ''' a margin shifts that whole layout together.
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
            Return mvarLeftPageMargin
        End Get
        Set(ByVal Value As Integer)
            mvarLeftPageMargin = Value
        End Set
    End Property

    Public Property TopPageMargin() As Integer
        Get
            Return mvarTopPageMargin
        End Get
        Set(ByVal Value As Integer)
            mvarTopPageMargin = Value
        End Set
    End Property

    Public Property PrintImage() As Boolean
        Get
            Return mvarPrintImage
        End Get
        Set(ByVal Value As Boolean)
            mvarPrintImage = Value
        End Set
    End Property

    ''' <summary>
    ''' The logo is drawn only when PrintImage is True and this is set. The position and size
    ''' properties below are millimetres from the page corner and are not offset by the margins.
    ''' </summary>
    Public Property ImageLogo() As Image
        Get
            Return mvarImageLogo
        End Get
        Set(ByVal Value As Image)
            mvarImageLogo = Value
        End Set
    End Property

    Public Property ImageLogoTop() As Integer
        Get
            Return mvarImageLogoTop
        End Get
        Set(ByVal Value As Integer)
            mvarImageLogoTop = Value
        End Set
    End Property

    Public Property ImageLogoLeft() As Integer
        Get
            Return mvarImageLogoLeft
        End Get
        Set(ByVal Value As Integer)
            mvarImageLogoLeft = Value
        End Set
    End Property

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

    Public WriteOnly Property ReportDokument() As Object
        Set(ByVal Value As Object)
            mvarReport = Value
        End Set
    End Property


    Public Sub TiskDodavatele(ByRef e As System.Drawing.Printing.PrintPageEventArgs)
        ' Draws the supplier block in the left half of the header frame, between x 0 and 89 mm.
        ' Every value comes from oSetting, so LoadSetting must have run first.
        e.Graphics.DrawString("DODAVATEL :", FontArial16Bold, Brushes.Black, mmTOinch(LeftPageMargin + 2), mmTOinch(TopPageMargin + 15))

        e.Graphics.DrawString("IČO : ", FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 2), mmTOinch(TopPageMargin + 22))
        e.Graphics.DrawString(oSetting.ICO, FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 10), mmTOinch(TopPageMargin + 22))

        e.Graphics.DrawString("DIČ : ", FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 36), mmTOinch(TopPageMargin + 22))
        e.Graphics.DrawString(oSetting.DIC, FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 45), mmTOinch(TopPageMargin + 22))

        e.Graphics.DrawString(oSetting.NazevFirmy, FontArial10Bold, Brushes.Black, mmTOinch(LeftPageMargin + 2), mmTOinch(TopPageMargin + 27))
        e.Graphics.DrawString(oSetting.Ulice & " " & oSetting.CP, FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 2), mmTOinch(TopPageMargin + 32))
        ' PSC is split into its first three characters, a space, and its last two after trimming.
        ' A value 12345 prints as 123 45, and one already stored as 123 45 prints the same.
        e.Graphics.DrawString(Left(oSetting.PSC, 3) & " " & Right(Trim(oSetting.PSC), 2) & "  " & oSetting.Mesto, FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 2), mmTOinch(TopPageMargin + 37))

        e.Graphics.DrawString("Peněžní ústav : " & oSetting.NazevBanky, FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 2), mmTOinch(TopPageMargin + 57))
        ' Prints the account as CisloUctu and KodBanky joined by a slash.
        e.Graphics.DrawString("Číslo účtu : " & oSetting.CisloUctu & "/" & oSetting.KodBanky, FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 2), mmTOinch(TopPageMargin + 62))
    End Sub

    Public Sub TiskZakladnichUdaju(ByRef e As System.Drawing.Printing.PrintPageEventArgs)
        ' Fills the right half of the header above the rule at 42 mm. The variable symbol row
        ' prints CisloFaktury as well.
        e.Graphics.DrawString("Faktura číslo : ", FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 90), mmTOinch(TopPageMargin + 15))
        e.Graphics.DrawString(Me.Faktura.CisloFaktury, FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 130), mmTOinch(TopPageMargin + 15))

        e.Graphics.DrawString("Variabilní symbol : ", FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 90), mmTOinch(TopPageMargin + 20))
        e.Graphics.DrawString(Me.Faktura.CisloFaktury, FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 130), mmTOinch(TopPageMargin + 20))
    End Sub

    Public Sub TiskOdberatele(ByRef e As System.Drawing.Printing.PrintPageEventArgs)
        ' Fills the customer block between the rules at 42 and 68 mm in the right half. Its PSC
        ' line uses the same three-plus-two split as the supplier address.
        e.Graphics.DrawString("ODBĚRATEL :", FontArial16Bold, Brushes.Black, mmTOinch(LeftPageMargin + 90), mmTOinch(TopPageMargin + 42))
        e.Graphics.DrawString("IČO", FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 90), mmTOinch(TopPageMargin + 49))
        e.Graphics.DrawString(Me.Faktura.Zakaznik.ICO, FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 98), mmTOinch(TopPageMargin + 49))
        e.Graphics.DrawString("DIČ : ", FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 124), mmTOinch(TopPageMargin + 49))
        e.Graphics.DrawString(Me.Faktura.Zakaznik.DICO, FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 136), mmTOinch(TopPageMargin + 49))
        e.Graphics.DrawString(Me.Faktura.Zakaznik.Nazev, FontArial10Bold, Brushes.Black, mmTOinch(LeftPageMargin + 90), mmTOinch(TopPageMargin + 54))
        e.Graphics.DrawString(Me.Faktura.Zakaznik.Sidlo_firmy_ulice & " " & Me.Faktura.Zakaznik.Sidlo_firmy_cp, FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 90), mmTOinch(TopPageMargin + 59))
        e.Graphics.DrawString(Left(Me.Faktura.Zakaznik.Sidlo_firmy_PSC, 3) & " " & Right(Trim(Me.Faktura.Zakaznik.Sidlo_firmy_PSC), 2) & "  " & Me.Faktura.Zakaznik.Sidlo_firmy_obec, FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 90), mmTOinch(TopPageMargin + 64))
    End Sub

    Public Sub TiskDatumu(ByRef e As System.Drawing.Printing.PrintPageEventArgs)
        e.Graphics.DrawString("Den splatnosti :", FontArial10Bold, Brushes.Black, mmTOinch(LeftPageMargin + 90), mmTOinch(TopPageMargin + 72))
        ' Dates use the current culture's short date format. The due date is printed in bold.
        e.Graphics.DrawString(Me.Faktura.DatumSplatnosti.ToShortDateString, FontArial10Bold, Brushes.Black, mmTOinch(LeftPageMargin + 140), mmTOinch(TopPageMargin + 72))
        e.Graphics.DrawString("Forma úhrady :", FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 90), mmTOinch(TopPageMargin + 77))
        e.Graphics.DrawString(Me.Faktura.FormaUhradyPopis, FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 130), mmTOinch(TopPageMargin + 77))
        e.Graphics.DrawString("Den vystavení :", FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 90), mmTOinch(TopPageMargin + 82))
        e.Graphics.DrawString(Me.Faktura.DatumVystaveni.ToShortDateString, FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 140), mmTOinch(TopPageMargin + 82))
    End Sub

    ''' <summary>
    ''' Draws this page's slice of the item table and adds each printed price to Sucet. It then sets
    ''' HasMorePages, and on the last page it adds the total and the signature labels. Rows are 6 mm
    ''' apart, with the first at 106 mm below the margin, just under the rule at 105 mm.
    ''' </summary>
    Public Sub TiskPolozekFaktury(ByRef e As System.Drawing.Printing.PrintPageEventArgs)
        Dim Radek As Integer
        Dim FormatovanaCastka As String
        Dim Sirka As Integer
        Dim oZakazka As Zakazka

        ' Radek counts rows on this page only and restarts at 1 on every page, while i indexes the
        ' whole item list.
        Radek = 1

        e.Graphics.DrawString("Číslo štítku", FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 10), mmTOinch(TopPageMargin + 100))
        e.Graphics.DrawString("Rodné číslo", FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 40), mmTOinch(TopPageMargin + 100))
        e.Graphics.DrawString("Jméno", FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 70), mmTOinch(TopPageMargin + 100))
        e.Graphics.DrawString("Cena", FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 160), mmTOinch(TopPageMargin + 100))
        e.Graphics.DrawLine(LinePen, mmTOinch(LeftPageMargin), mmTOinch(TopPageMargin + 105), mmTOinch(LeftPageMargin + 182), mmTOinch(TopPageMargin + 105))

        ' Page n lists items (n-1)*23+1 to n*23. With n items on the last page the signature line
        ' falls at 120 + (n + 1) * 6 mm, e.g. 23 items put it at 264 mm, above the footer at 272 mm.
        ' An empty list prints only the header, rules and a zero total.
        For i = (PageCount - 1) * PocetPolozekNaStranku To Math.Min(PageCount * PocetPolozekNaStranku, Me.Faktura.PolozkyFaktury.Count) - 1
            oZakazka = Me.Faktura.PolozkyFaktury.Item(i)

            e.Graphics.DrawString(oZakazka.ID, FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 10), mmTOinch(TopPageMargin + 100 + (Radek * 6)))
            e.Graphics.DrawString(oZakazka.PacientRC, FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 40), mmTOinch(TopPageMargin + 100 + (Radek * 6)))
            e.Graphics.DrawString(oZakazka.PacientJmeno, FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 70), mmTOinch(TopPageMargin + 100 + (Radek * 6)))


            Sucet = Sucet + oZakazka.Cena

            ' The format "#,##0.00" gives two decimals and the current culture's separators. For
            ' example, 1234.5 becomes 1,234.50 under an English culture.
            FormatovanaCastka = oZakazka.Cena.ToString("#,##0.00")

            'zaokrouhleni
            Sirka = e.Graphics.MeasureString(FormatovanaCastka, FontArial10).Width

            ' Right-aligns the price on x = margin + 175 mm. With margin 8 that is 183 mm, or 720
            ' units, so a string measured at 60 units starts at 660. MeasureString returns a
            ' Single, which is rounded when stored in the Integer Sirka.
            e.Graphics.DrawString(FormatovanaCastka, FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 175) - Sirka, mmTOinch(TopPageMargin + 100 + (Radek * 6)))
            Radek = Radek + 1
        Next

        ' Draws the closing rule one row below the last item, because Radek has already moved past
        ' it. With 3 items it lies at 100 + 4*6 = 124 mm.
        e.Graphics.DrawLine(LinePen, mmTOinch(LeftPageMargin), mmTOinch(TopPageMargin + 100 + (Radek * 6)), mmTOinch(LeftPageMargin + 182), mmTOinch(TopPageMargin + 100 + (Radek * 6)))
        ' Items left over go to a further page; only the last page prints the total and signatures.
        e.HasMorePages = PageCount * PocetPolozekNaStranku < Me.Faktura.PolozkyFaktury.Count
        ' On a page that is not the last, the total and signatures are skipped, but PrintPage
        ' still draws the footer afterwards.
        If e.HasMorePages Then Exit Sub


        ' Prints Sucet, the total gathered over all pages, 5 mm below the closing rule. It is
        ' right-aligned on the same 175 mm edge as the prices and measured in the larger bold font
        ' it is drawn with.
        e.Graphics.DrawString("Celkem k úhradě :", FontArial16U, Brushes.Black, mmTOinch(LeftPageMargin + 70), mmTOinch(TopPageMargin + 105 + (Radek * 6)))
        FormatovanaCastka = Sucet.ToString("#,##0.00")
        Sirka = e.Graphics.MeasureString(FormatovanaCastka, FontArial16Bold).Width
        e.Graphics.DrawString(FormatovanaCastka, FontArial16Bold, Brushes.Black, mmTOinch(LeftPageMargin + 175) - Sirka, mmTOinch(TopPageMargin + 105 + (Radek * 6)))

        ' Places the signature labels 15 mm below the total row.
        e.Graphics.DrawString("Převzal :", FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 10), mmTOinch(TopPageMargin + 120 + (Radek * 6)))
        e.Graphics.DrawString("Vystavil :", FontArial10, Brushes.Black, mmTOinch(LeftPageMargin + 100), mmTOinch(TopPageMargin + 120 + (Radek * 6)))
    End Sub

    Public Sub PrintLogo(ByRef e As System.Drawing.Printing.PrintPageEventArgs)
        'pri tisku je potreba obrazek prevest z mm na inch
        If Me.ImageLogo IsNot Nothing Then
            ' Uses the same millimetre to hundredth-inch conversion as mmTOinch, done inline with
            ' CInt. For example, a left position of 10 mm gives 39.
            e.Graphics.DrawImage(ImageLogo, CInt(ImageLogoLeft * 100 / 25.4), CInt(ImageLogoTop * 100 / 25.4), CInt(ImageLogoWidth * 100 / 25.4), CInt(ImageLogoHeight * 100 / 25.4))
        End If


    End Sub

    ''' <summary>
    ''' Draws the footer note at 272 mm below the top margin, on every page.
    ''' </summary>
    Public Sub PrintReportFooter(ByRef e As System.Drawing.Printing.PrintPageEventArgs)
        'vypis

        e.Graphics.DrawString("NEJSEM PLÁTCE DPH", FontArial12Bold, Brushes.Black, mmTOinch(LeftPageMargin + 70), mmTOinch(TopPageMargin + 272))

    End Sub

    ''' <summary>
    ''' Faktura and its Zakaznik must be set before this runs. The section routines dereference them
    ''' without checks. Every page repeats the header; TiskPolozekFaktury asks for a further page
    ''' while items are left.
    ''' </summary>
    Public Sub PrintPage(ByRef e As System.Drawing.Printing.PrintPageEventArgs)

        ' Counts the page before drawing, so this call's item slice starts at index (PageCount -
        ' 1) * 23.
        PageCount = PageCount + 1

        mKursor.Y = 0

        ' Draws the logo first, so the text and lines drawn after it paint over it.
        If PrintImage = True Then PrintLogo(e)

        ' Must run before TiskDodavatele, which reads the loaded values. It runs again on every
        ' page.
        oSetting.LoadSetting()

        e.Graphics.DrawString("Faktura", FontArial16U, Brushes.Black, mmTOinch(LeftPageMargin + 2), mmTOinch(TopPageMargin))

        ' Draws the header frame: an outer box from 14 to 94 mm, 182 mm wide, split at x 89 mm
        ' into supplier and customer halves. The left rule at 54 mm separates the address from the
        ' bank details. The right rules at 42 and 68 mm bound the customer block.
        e.Graphics.DrawLine(LinePen, mmTOinch(LeftPageMargin), mmTOinch(TopPageMargin + 14), mmTOinch(LeftPageMargin + 182), mmTOinch(TopPageMargin + 14))
        e.Graphics.DrawLine(LinePen, mmTOinch(LeftPageMargin), mmTOinch(TopPageMargin + 54), mmTOinch(LeftPageMargin + 89), mmTOinch(TopPageMargin + 54))
        e.Graphics.DrawLine(LinePen, mmTOinch(LeftPageMargin), mmTOinch(TopPageMargin + 94), mmTOinch(LeftPageMargin + 182), mmTOinch(TopPageMargin + 94))
        e.Graphics.DrawLine(LinePen, mmTOinch(LeftPageMargin + 89), mmTOinch(TopPageMargin + 42), mmTOinch(LeftPageMargin + 182), mmTOinch(TopPageMargin + 42))
        e.Graphics.DrawLine(LinePen, mmTOinch(LeftPageMargin + 89), mmTOinch(TopPageMargin + 68), mmTOinch(LeftPageMargin + 182), mmTOinch(TopPageMargin + 68))
        e.Graphics.DrawLine(LinePen, mmTOinch(LeftPageMargin), mmTOinch(TopPageMargin + 14), mmTOinch(LeftPageMargin), mmTOinch(TopPageMargin + 94))
        e.Graphics.DrawLine(LinePen, mmTOinch(LeftPageMargin + 89), mmTOinch(TopPageMargin + 14), mmTOinch(LeftPageMargin + 89), mmTOinch(TopPageMargin + 94))
        e.Graphics.DrawLine(LinePen, mmTOinch(LeftPageMargin + 182), mmTOinch(TopPageMargin + 14), mmTOinch(LeftPageMargin + 182), mmTOinch(TopPageMargin + 94))

        ' Each section draws at fixed coordinates and shares only e. Of these sections, only
        ' TiskPolozekFaktury sets HasMorePages.
        TiskDodavatele(e)
        TiskOdberatele(e)
        TiskZakladnichUdaju(e)
        TiskDatumu(e)
        TiskPolozekFaktury(e)

        PrintReportFooter(e)

    End Sub
    ''' <summary>
    ''' Converts millimetres to hundredths of an inch, the default unit of the printer Graphics, so
    ''' 25.4 mm gives 100. The Double quotient is converted implicitly to Integer and rounded to the
    ''' nearest unit; for example, 10 mm gives 39.37, which becomes 39.
    ''' </summary>
    Public Function mmTOinch(ByVal x As Integer) As Integer
        Return (x * 100) / 25.4
    End Function
End Class
