''' <summary>
''' The order jobs of frmStart and frmZakazky_polozka, run through Zakazka, PolozkaZakazky,
''' ZakazkaEng and ZakazkaList the way those forms join them (their MsgBox paths left out).
''' </summary>
Public Class OrderTests
    Private ReadOnly kral As New Pacient With {.RC = "8001011234", .Jmeno = "Adam", .Prijmeni = "Kral"}
    Private ReadOnly mala As New Pacient With {.RC = "9002022345", .Jmeno = "Eva", .Prijmeni = "Mala"}

    Public Sub New()
        TestDb.Fresh()
    End Sub

    ''' <summary>frmStart New, the three pickers, then "Zadej položky zakázky" (order 2026000n).</summary>
    Private Function NewOrder(ByVal kod As String, ByVal firma As String, ByVal p As Pacient, ByVal technikID As String, ByVal prijmeni As String) As Zakazka
        Dim o As New Zakazka With {.IsNew = True, .Stav = 0, .Parent = New ZakazkaList}
        o.Zakaznik = New Company With {.id = kod, .Nazev = firma}
        o.Pacient = p
        o.PacientRC = p.RC
        o.PacientJmeno = p.Prijmeni & " " & p.Jmeno
        o.Technik = New Technik With {.ID = technikID, .Jmeno = "Jan", .Prijmeni = prijmeni}
        o.TechnikID = o.Technik.ID
        o.TechnikJmeno = o.Technik.Prijmeni & " " & o.Technik.Jmeno
        o.DatumZadani = Today
        o.DatumDokonceni = Today
        o.Update()
        o.IsEdit = True
        Return o
    End Function

    ''' <summary>frmPolozkaZakazky_polozka in Novy mode, then the order total as frmZakazky_polozka sums it.</summary>
    Private Sub AddItem(ByVal o As Zakazka, ByVal items As PolozkaZakazkyList, ByVal vyrobek As String, ByVal cenaMJ As Double, ByVal pocet As Double)
        Dim p As New PolozkaZakazky With {.IsNew = True, .Parent = items, .ZakazkaID = o.ID}
        p.VyrobekID = vyrobek
        p.Nazev_vyrobku = "Vyrobek " & vyrobek
        p.CenaMJ = cenaMJ
        p.PocetMJ = pocet
        p.Update()
        o.Cena = 0
        For Each tmpItem As Object In items
            o.Cena += tmpItem.Cena
        Next
    End Sub

    ''' <summary>frmZakazky_polozka's OK in Delete mode, as frmStart opens it.</summary>
    Private Sub DeleteOrder(ByVal o As Zakazka)
        Dim f As frmZakazky_polozka = TestDb.Bare(Of frmZakazky_polozka)()
        f.Rezim = frmZakazky_polozka.Rezimy.Delete
        f.oZakazka = o
        f.oPolozkaZakazkyList = o.PolozkyZakazky
        TestDb.Click(f, "cmdOK_Click")
    End Sub

    Private Function Stitek() As Integer
        Dim s As New Setting
        s.LoadSetting()
        Return s.CisloStitku
    End Function

    <Fact>
    Public Sub OrderIsStoredWithTwoItemsAndReadBackWithTheirSumAsPrice()
        Dim o As Zakazka = NewOrder("0001", "Alfa Dent", kral, "T1", "Novak")
        Dim items As New PolozkaZakazkyList
        AddItem(o, items, "101", 1200, 2)
        AddItem(o, items, "102", 2500.5, 1)
        o.Update()

        Dim back As Zakazka = New ZakazkaEng().GetAll().Item(0)
        Assert.Equal("20260001", back.ID)
        Assert.Equal(4900.5, back.Cena)
        Assert.Equal("0001", back.ZakaznikID)
        Assert.Equal("Alfa Dent", back.Firma)
        Assert.Equal("8001011234", back.PacientRC)
        Assert.Equal("Kral Adam", back.PacientJmeno)
        Assert.Equal("Novak Jan", back.TechnikJmeno)
        Assert.Equal(2, back.PolozkyZakazky.Count)
        Assert.Equal(2400.0, back.PolozkyZakazky.Item(0).Cena)
        Assert.Equal(2500.5, back.PolozkyZakazky.Item(1).Cena)
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheItemsAndStepsTheLabelBackOnlyForTheNewestOrder()
        AddItem(NewOrder("0001", "Alfa Dent", kral, "T1", "Novak"), New PolozkaZakazkyList, "101", 1200, 1)
        Dim second As Zakazka = NewOrder("0002", "Beta Smile", mala, "T2", "Svoboda")
        Dim items As New PolozkaZakazkyList
        AddItem(second, items, "101", 1200, 1)
        AddItem(second, items, "102", 2500, 1)
        second.Update()
        Assert.Equal(20260002, Stitek())

        Dim list As ZakazkaList = New ZakazkaEng().GetAll()
        DeleteOrder(list.Item(1))
        Assert.Equal(20260002, Stitek())
        DeleteOrder(list.Item(0))
        Assert.Equal(20260001, Stitek())

        Assert.Equal(0, list.Count)
        Assert.Equal(0, New ZakazkaEng().GetAll().Count)
        Assert.Equal(0, New PolozkaZakazkyEng().GetPolozkyZakazkyAll().Count)
        Assert.Equal("20260002", NewOrder("0001", "Alfa Dent", kral, "T1", "Novak").ID)
    End Sub

    <Fact>
    Public Sub EachSearchBoxFindsTheOrderTyped()
        NewOrder("0001", "Alfa Dent", kral, "T1", "Novak")
        NewOrder("0002", "Beta Smile", mala, "T2", "Svoboda")
        Dim list As ZakazkaList = New ZakazkaEng().GetAll()

        ' As frmStart's four TextChanged handlers: sort by the searched field, then Find.
        Dim texts() As String = {"20260001", "alfa", "Novak", "kral a"}
        Dim fields() As ZakazkaList.ZakazkaListFindBy = {ZakazkaList.ZakazkaListFindBy.ID, ZakazkaList.ZakazkaListFindBy.Firma, _
                                                         ZakazkaList.ZakazkaListFindBy.Pracovnik, ZakazkaList.ZakazkaListFindBy.Pacient}
        For s As Integer = 0 To 3
            If list.SortedBy <> fields(s) Then list.Sort(CStr(CInt(fields(s))))
            Dim i As Integer = list.Find(texts(s), fields(s))
            Assert.True(i > -1, "not found: " & texts(s))
            Assert.Equal("20260001", list.Item(i).ID)
        Next
        Assert.Equal(-1, list.Find("Kralova", ZakazkaList.ZakazkaListFindBy.Pacient))
    End Sub

    <Fact>
    Public Sub RepairFillsTheMissingPatientNameFromThePatientRecord()
        Dim p As New Pacient With {.IsNew = True, .Parent = New PacientList, .RC = kral.RC, .Jmeno = "Adam", .Prijmeni = "Kral"}
        p.Update()
        Dim o As Zakazka = NewOrder("0001", "Alfa Dent", kral, "T1", "Novak")
        o.PacientJmeno = Nothing
        o.Update()
        Assert.Null(New ZakazkaEng().GetAll().Item(0).PacientJmeno)

        ' Systém -> Oprava nekonzistencí.
        TestDb.Click(TestDb.Bare(Of frmStart)(), "OpravaNekonzistencíToolStripMenuItem_Click")

        Assert.Equal("Kral Adam", New ZakazkaEng().GetAll().Item(0).PacientJmeno)
    End Sub

    <Fact>
    Public Sub ItemWithoutPriceIsReadWithItsOtherFields()
        Dim o As Zakazka = NewOrder("0001", "Alfa Dent", kral, "T1", "Novak")
        AddItem(o, New PolozkaZakazkyList, "101", 1200, 2)
        TestDb.Sql("update POLOZKY_ZAKAZKY set CENA_MJ = null;")

        For Each items As PolozkaZakazkyList In {New PolozkaZakazkyEng().GetPolozkyZakazkyAll(), New PolozkaZakazkyEng().GetPolozkyZakazkyByIDZakazky(o.ID)}
            Assert.Equal({"101", "Vyrobek 101", o.ID}, {items.Item(0).VyrobekID, items.Item(0).Nazev_vyrobku, items.Item(0).ZakazkaID})
            Assert.Equal({0.0, 2.0}, {items.Item(0).CenaMJ, items.Item(0).PocetMJ})
        Next
    End Sub

    <Fact>
    Public Sub ItemsSortByIdAndBothListsGiveTheirOwnType()
        ' Order items: "0" sorts by id; PolozkaZakazky has no field for "1" to "4".
        Dim items As New PolozkaZakazkyList
        For Each id As String In {"2", "3", "1"}
            items.Add(New PolozkaZakazky With {.id = id, .Nazev_vyrobku = "Vyrobek " & id})
        Next
        For Each key As String In {"1", "2", "3", "4"}
            items.Sort(key)
            Assert.Equal("2,3,1", CodebookTests.Order(items, "id"))
        Next
        items.Sort("0")
        Assert.Equal("1,2,3", CodebookTests.Order(items, "id"))
        Assert.Equal(0, items.SortedBy)
        Assert.IsType(Of PolozkaZakazky)(items.AddNew())

        ' Orders: the default indexer finds the customer by ICO, past a customer without one.
        Dim bez As Company = NovaFirma("Bez ICO")
        bez.ICO = ""
        bez.IsEdit = True
        bez.Update()
        Dim alfa As Company = NovaFirma("Alfa")
        Dim zakazky As New ZakazkaList
        zakazky.Add(New Zakazka With {.ZakaznikID = bez.id})
        zakazky.Add(New Zakazka With {.ZakaznikID = alfa.id})
        Assert.Equal("Alfa", zakazky(11111111).Nazev)
        Assert.IsType(Of Zakazka)(zakazky.AddNew())
    End Sub
End Class
