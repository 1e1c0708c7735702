''' <summary>
''' Invoice jobs: a new invoice takes the next number and its customer's free orders at their sum,
''' delete releases the orders and hands the number back, the settings the invoices print and both
''' invoice layouts.
''' </summary>
Public Class InvoiceTests
    Public Sub New()
        TestDb.Fresh()
    End Sub

    <Fact>
    Public Sub NewInvoiceTakesNextNumberAndFreeOrdersOfItsCustomerAtTheirSum()
        Dim alfa As Company = NovaFirma("Alfa")
        Dim beta As Company = NovaFirma("Beta")
        NovaZakazka(alfa, "1", #3/10/2026#, 2400)
        NovaZakazka(alfa, "2", #11/20/2026#, 2800)
        NovaZakazka(beta, "1", #12/15/2026#, 1200)

        Dim f As Faktura = NovaFaktura(alfa, #12/15/2026#, New FakturaEng().GetAll())
        PripojVolne(f)

        Assert.Equal("20260001", f.ID)
        Dim ulozena As Faktura = New FakturaEng().GetFakturaByID(f.ID)
        Assert.Equal(5200.0, ulozena.Cena)
        Assert.Equal(2, ulozena.PolozkyFaktury.Count)
        Assert.Equal(0, New ZakazkaEng().GetVolneZakazkyByIDFirmy(alfa.id).Count)
        Assert.Equal(1, New ZakazkaEng().GetVolneZakazkyByIDFirmy(beta.id).Count)

        Smaz(f)
        Assert.Equal(2, New ZakazkaEng().GetVolneZakazkyByIDFirmy(alfa.id).Count)
        Assert.Equal(0, New FakturaEng().GetAll().Count)
    End Sub

    <Fact>
    Public Sub DeleteHandsTheNumberBackOnlyForTheNewestInvoice()
        Dim alfa As Company = NovaFirma("Alfa")
        Dim seznam As FakturaList = New FakturaEng().GetAll()
        Dim f1 As Faktura = NovaFaktura(alfa, #12/15/2026#, seznam)
        Dim f2 As Faktura = NovaFaktura(alfa, #12/15/2026#, seznam)

        Smaz(f1)
        Assert.Equal(20260002, CisloFaktury())
        Smaz(f2)
        Assert.Equal(20260001, CisloFaktury())
        Assert.Equal("20260002", NovaFaktura(alfa, #12/15/2026#, seznam).ID)
    End Sub

    <Fact>
    Public Sub SettingsComeBackAsSaved()
        Dim s As New Setting
        s.LoadSetting()
        s.ICO = "12345678" : s.DIC = "CZ12345678" : s.NazevFirmy = "Zubni laborator Novak"
        s.Ulice = "Dlouha" : s.CP = "12" : s.Mesto = "Praha 1" : s.PSC = "11000"
        s.CisloUctu = "1234567890" : s.KodBanky = "0100" : s.NazevBanky = "Komercni banka"
        s.UvodniTextFaktury = "Fakturujeme" : s.SpisovaZnacka = "C 12345"
        s.CisloFaktury = 20260100 : s.CisloStitku = 20260200 : s.UcetniRok = 2027
        s.SaveSetting()

        Dim n As New Setting
        n.LoadSetting()
        Assert.Equal({"12345678", "CZ12345678", "Zubni laborator Novak", "Dlouha", "12", "Praha 1", "11000", "1234567890", "0100", "Komercni banka", "Fakturujeme", "C 12345"},
                     {n.ICO, n.DIC, n.NazevFirmy, n.Ulice, n.CP, n.Mesto, n.PSC, n.CisloUctu, n.KodBanky, n.NazevBanky, n.UvodniTextFaktury, n.SpisovaZnacka})
        Assert.Equal({20260100, 20260200, 2027}, {n.CisloFaktury, n.CisloStitku, n.UcetniRok})
    End Sub

    <Fact>
    Public Sub BothLayoutsPrintAStoredInvoice()
        Dim alfa As Company = NovaFirma("Alfa")
        NovaZakazka(alfa, "1", #3/10/2026#, 2400)
        NovaZakazka(alfa, "2", #11/20/2026#, 2800)
        Dim f As Faktura = NovaFaktura(alfa, #12/15/2026#, New FakturaEng().GetAll())
        PripojVolne(f)
        Dim ulozena As Faktura = New FakturaEng().GetFakturaByID(f.ID)

        Dim r1 As New rptFaktura
        r1.Faktura = ulozena
        Dim e As PrintPageEventArgs = Stranka()
        r1.PrintPage(e)
        Assert.False(e.HasMorePages)

        ' Layout 2 prints a summary page, then the item pages.
        Dim r2 As New rptFaktura2
        r2.Faktura = ulozena
        Dim stranek As Integer = 0
        Do
            e = Stranka()
            r2.PrintPage(e)
            stranek += 1
        Loop While e.HasMorePages And stranek < 5
        Assert.Equal(2, stranek)
    End Sub

    <Fact>
    Public Sub BothLayoutsPageALongInvoiceWithinTheSheet()
        Dim alfa As Company = NovaFirma("Alfa")
        For k As Integer = 1 To 45
            NovaZakazka(alfa, "1", #3/10/2026#, 100 * k)
        Next
        Dim f As Faktura = NovaFaktura(alfa, #12/15/2026#, New FakturaEng().GetAll())
        PripojVolne(f)
        Dim ulozena As Faktura = New FakturaEng().GetFakturaByID(f.ID)

        ' Layout 1 lists 23 items a page; layout 2 a summary page, then 37 items a page. No page
        ' draws into the last 5 mm of an A4 sheet (1169 hundredths of an inch) or below it.
        For Each r As Object In {New rptFaktura, New rptFaktura2}
            r.Faktura = ulozena
            Dim e As PrintPageEventArgs
            Dim stranek As Integer = 0
            Do
                e = ArchA4()
                r.PrintPage(e)
                stranek += 1
                Assert.True(NejnizsiRadek() < 1150, r.GetType().Name & " page " & stranek)
            Loop While e.HasMorePages And stranek < 5
            Assert.Equal(If(TypeOf r Is rptFaktura, 2, 3), stranek)
        Next
    End Sub

    Private Shared Function CisloFaktury() As Integer
        Dim s As New Setting
        s.LoadSetting()
        Return s.CisloFaktury
    End Function

    <Fact>
    Public Sub InvoiceListAddNewGivesAnInvoice()
        Assert.IsType(Of Faktura)(New FakturaList().AddNew())
    End Sub
End Class

''' <summary>
''' Stores rows the way the program's screens do. Forms need an X display, so the steps of their
''' OK handlers are taken here through the same classes.
''' </summary>
Public Module InvoiceData
    Public Function NovaFirma(ByVal nazev As String) As Company
        Dim c As New Company
        c.Parent = New CompanyList
        c.IsNew = True
        c.Nazev = nazev : c.ICO = "11111111" : c.DICO = "CZ11111111"
        c.Sidlo_firmy_ulice = "Hlavni" : c.Sidlo_firmy_cp = "5" : c.Sidlo_firmy_obec = "Brno" : c.Sidlo_firmy_PSC = "60200"
        c.Update()
        Return c
    End Function

    Public Function NovyTechnik(ByVal id As String, ByVal prijmeni As String) As Technik
        Dim t As New Technik
        t.Parent = New TechnikList
        t.IsNew = True
        t.ID = id : t.Jmeno = "Jan" : t.Prijmeni = prijmeni
        t.Update()
        Return t
    End Function

    Public Function NovaZakazka(ByVal firma As Company, ByVal technikID As String, ByVal zadani As Date, ByVal cena As Double) As Zakazka
        Dim z As New Zakazka
        z.Parent = New ZakazkaList
        z.IsNew = True
        z.Zakaznik = firma
        z.PacientRC = "8001011234" : z.PacientJmeno = "Novotny Pavel"
        z.TechnikID = technikID : z.TechnikJmeno = "Technik " & technikID
        z.DatumZadani = zadani : z.DatumDokonceni = zadani
        z.Cena = cena
        z.Update()
        Return z
    End Function

    ''' <summary>
    ''' frmFaktury's New and "Zadej položky faktury" in frmFaktury_polozka.
    ''' </summary>
    Public Function NovaFaktura(ByVal firma As Company, ByVal vystaveni As Date, ByVal seznam As FakturaList, Optional ByVal cena As Double = 0) As Faktura
        Dim f As New Faktura
        f.IsNew = True
        f.Parent = seznam
        f.Zakaznik = firma
        f.DatumVystaveni = vystaveni
        f.DatumSplatnosti = vystaveni.AddDays(21)
        f.Text = "Faktura za provedené práce"
        f.Cena = cena
        f.Update()
        Return f
    End Function

    ''' <summary>
    ''' frmFaktury_polozka.btnVyberPolozkyFaktury after every free order was moved into the invoice.
    ''' </summary>
    Public Sub PripojVolne(ByVal f As Faktura)
        Dim cena As Double = 0
        For Each z As Zakazka In New ZakazkaEng().GetVolneZakazkyByIDFirmy(f.ZakaznikID)
            z.PridanoDoFaktury = True
            z.Faktura = f
            z.Update()
            cena = cena + z.Cena
        Next
        f.Cena = cena
        f.IsEdit = True
        f.Update()
    End Sub

    ''' <summary>
    ''' OK of frmFaktury_polozka in Delete mode, as frmFaktury opens it.
    ''' </summary>
    Public Sub Smaz(ByVal f As Faktura)
        Dim frm As frmFaktury_polozka = TestDb.Bare(Of frmFaktury_polozka)()
        frm.Rezim = frmFaktury_polozka.Rezimy.Delete
        frm.oFaktura = f
        frm.oZakazkaList = f.PolozkyFaktury
        TestDb.Click(frm, "cmdOK_Click")
    End Sub

    ''' <summary>
    ''' Held here for the whole run: under Mono a Graphics does not keep its Bitmap alive.
    ''' </summary>
    Private ReadOnly platno As New Bitmap(850, 1100)

    ''' <summary>
    ''' A page to draw on, as a printer would hand it to PrintPage.
    ''' </summary>
    Public Function Stranka() As PrintPageEventArgs
        Dim r As New Rectangle(0, 0, 850, 1100)
        Return New PrintPageEventArgs(Graphics.FromImage(platno), r, r, New PageSettings())
    End Function

    ''' <summary>
    ''' A blank A4 page on a canvas that reaches below the sheet, so what falls off it shows.
    ''' </summary>
    Private ReadOnly arch As New Bitmap(850, 1300)

    Public Function ArchA4() As PrintPageEventArgs
        Dim g As Graphics = Graphics.FromImage(arch)
        g.Clear(Color.White)
        Dim r As New Rectangle(0, 0, 827, 1169)
        Return New PrintPageEventArgs(g, r, r, New PageSettings())
    End Function

    ''' <summary>
    ''' The lowest row of ArchA4's canvas with anything drawn on it.
    ''' </summary>
    Public Function NejnizsiRadek() As Integer
        For y As Integer = arch.Height - 1 To 0 Step -1
            For x As Integer = 0 To arch.Width - 1
                If arch.GetPixel(x, y).ToArgb() <> Color.White.ToArgb() Then Return y
            Next
        Next
        Return -1
    End Function
End Module
