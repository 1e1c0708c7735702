''' <summary>
''' The four codebooks as their detail forms use them: flags set, Update, list reloaded.
''' </summary>
Public Class CodebookTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so TestDb.Fresh resets the database before every
    ''' one.
    ''' </summary>
    Public Sub New()
        TestDb.Fresh()
    End Sub

    <Fact>
    Public Sub ProductsAreAddedEditedAndDeleted()
        Dim list As New VyrobekList
        ' The list is never filled directly: list(0) and list(1) below exist only because Update
        ' of a new product places it in its Parent.
        For Each id As String In {"1", "2"}
            Dim v As New Vyrobek With {.ID = id, .Nazev = "Korunka " & id, .CenaStanov = 100, .IsNew = True}
            v.Parent = list
            v.Update()
        Next
        ' Each Update acts on the flag set just before it: IsEdit saves the changes and IsDeleted
        ' removes the row, so the reload holds only the edited product.
        list(0).Nazev = "Můstek"
        list(0).CenaMaterial = 12.5
        list(0).IsEdit = True
        list(0).Update()
        list(1).IsDeleted = True
        list(1).Update()

        Dim reloaded As VyrobekList = New VyrobekEng().GetAll()
        Assert.Equal(1, reloaded.Count)
        Assert.Equal("Můstek", reloaded(0).Nazev)
        Assert.Equal(12.5, reloaded(0).CenaMaterial)
    End Sub

    <Fact>
    Public Sub ProductWithDecimalPriceIsInsertedInCzechCultureAndAnEmptyIdIsRefused()
        ' Fractional prices would print with a decimal comma under cs-CZ; reading 12.5, 1.25, 3.75
        ' and 0.5 back unchanged shows the insert stores them as numbers.
        Assert.True(New DB_vyrobek().Insert("7", True, "Inlay", 12.5, 1.25, 3.75, 0.5))
        Dim v As Vyrobek = New VyrobekEng().GetVyrobekByID("7")
        Assert.Equal({12.5, 1.25, 3.75, 0.5}, {v.CenaStanov, v.CenaUnie, v.CenaPriv, v.CenaMaterial})

        ' An empty id makes Insert return False and adds no row, so the count stays at the one
        ' product from above.
        Assert.False(New DB_vyrobek().Insert("", True, "Most", 1, 1, 1, 1))
        Assert.Equal(1, New VyrobekEng().GetAll().Count)
    End Sub

    <Fact>
    Public Sub CompaniesAreAddedEditedAndDeleted()
        Dim list As New CompanyList
        For Each name As String In {"Zubní klinika Šťastná", "MUDr. Dvořák"}
            Dim c As New Company With {.Nazev = name, .Sidlo_firmy_obec = "Brno", .IsNew = True}
            c.Parent = list
            c.Update()
        Next
        ' Company ids are not set by the test; after Fresh the first insert yields "0001".
        Assert.Equal("0001", list.Item(0).id)

        ' A customer created in this session is edited through the id its insert returned.
        list.Item(0).Sidlo_firmy_obec = "Plzeň"
        list.Item(0).IsEdit = True
        list.Item(0).Update()
        list.Item(1).IsDeleted = True
        list.Item(1).Update()

        Dim reloaded As CompanyList = New CompanyEng().GetZakazniciAll(True)
        Assert.Equal(1, reloaded.Count)
        Assert.Equal("Plzeň", reloaded.Item(0).Sidlo_firmy_obec)

        ' Cancel after Edit puts every changed field back, the contact person and invoice text too.
        Dim c0 As Company = reloaded.Item(0)
        c0.Edit()
        c0.Nazev = "Jiná" : c0.Jmeno = "Eva" : c0.Prijmeni = "Malá" : c0.NavrhovanyTextFaktury = "Text"
        c0.Cancel()
        ' The empty strings are what the reload gave for fields the test never set, so Cancel must
        ' restore them rather than keep the typed values.
        Assert.Equal({"Zubní klinika Šťastná", "", "", ""}, {c0.Nazev, c0.Jmeno, c0.Prijmeni, c0.NavrhovanyTextFaktury})
        Assert.False(c0.IsEdit)
    End Sub

    <Fact>
    Public Sub PatientsAreAddedEditedAndDeleted()
        Dim list As New PacientList
        For Each rc As String In {"8001011234", "9002022345"}
            Dim p As New Pacient With {.RC = rc, .Prijmeni = "Novák", .Jmeno = "Jiří", .IsNew = True}
            p.Parent = list
            ' Pacient.Update reports success, and it must be True for the inserts, the edit and
            ' the delete alike.
            Assert.True(p.Update())
        Next
        list(1).Prijmeni = "Černá"
        list(1).IsEdit = True
        Assert.True(list(1).Update())
        list(0).IsDeleted = True
        Assert.True(list(0).Update())

        Dim reloaded As PacientList = New PacientEng().GetPacientsAll()
        Assert.Equal(1, reloaded.Count)
        Assert.Equal("Černá", reloaded(0).Prijmeni)
        ' 9002022345 is too large for Integer, so it is a Long literal, converted to the text
        ' "9002022345" when passed as RC.
        Assert.Equal("Černá", New PacientEng().GetPacientByRC(9002022345).Prijmeni)
    End Sub

    <Fact>
    Public Sub TechniciansAreAddedEditedAndDeleted()
        Dim list As New TechnikList
        For Each id As String In {"1", "2"}
            Dim t As New Technik With {.ID = id, .Prijmeni = "Svoboda", .Jmeno = "Petr", .IsNew = True}
            t.Parent = list
            t.Update()
        Next
        list(0).Jmeno = "Lukáš"
        list(0).IsEdit = True
        list(0).Update()
        list(1).IsDeleted = True
        list(1).Update()

        Dim reloaded As TechnikList = New TechnikEng().GetTechnikAll()
        Assert.Equal(1, reloaded.Count)
        Assert.Equal("Lukáš", reloaded(0).Jmeno)
    End Sub

    ''' <summary>The names in list order, as a grid bound to the list shows them.</summary>
    Public Shared Function Order(ByVal list As IEnumerable, ByVal field As String) As String
        ' Reads the named property of each item late-bound with CallByName and joins the values
        ' with commas; three products named Cep, Abc and Bod give "Cep,Abc,Bod".
        Return String.Join(",", list.Cast(Of Object).Select(Function(x) CStr(CallByName(x, field, CallType.Get))))
    End Function

    <Fact>
    Public Sub CodebookListsSortByTheirOwnFieldsOnlyAndAddNewGivesTheirOwnType()
        ' Products: "0" sorts by name; Vyrobek has no field for "1" to "4", so they change nothing.
        Dim vyrobky As New VyrobekList
        For Each n As String In {"Cep", "Abc", "Bod"}
            ' Items are added straight to the lists, with no Update call.
            vyrobky.Add(New Vyrobek With {.ID = n, .Nazev = n})
        Next
        For Each key As String In {"1", "2", "3", "4"}
            vyrobky.Sort(key)
            ' Each of the four keys leaves the insertion order Cep, Abc, Bod in place.
            Assert.Equal("Cep,Abc,Bod", Order(vyrobky, "Nazev"))
        Next
        ' SortedBy is still 0 after those keys, so the ignored keys are not recorded either.
        Assert.Equal(0, vyrobky.SortedBy)
        vyrobky.Sort("0")
        Assert.Equal("Abc,Bod,Cep", Order(vyrobky, "Nazev"))
        Assert.IsType(Of Vyrobek)(vyrobky.AddNew())

        ' Patients: "1" sorts by surname; Pacient has no contact field for "2".
        Dim pacienti As New PacientList
        For Each n As String In {"Cerny", "Adamova", "Bily"}
            pacienti.Add(New Pacient With {.RC = n, .Prijmeni = n, .Ulice = n, .Mesto = n})
        Next
        pacienti.Sort("1")
        pacienti.Sort("2")
        Assert.Equal("Adamova,Bily,Cerny", Order(pacienti, "Prijmeni"))
        ' The ignored "2" neither reorders the list nor changes SortedBy from the "1" before it.
        Assert.Equal(1, pacienti.SortedBy)
        Assert.IsType(Of Pacient)(pacienti.AddNew())

        ' Technicians: "0" sorts by id and "1" by surname, as the grid's first two columns.
        Dim technici As New TechnikList
        ' Ids go in as 2, 3, 1 and the surnames are out of order too, so each sort key visibly
        ' moves the rows.
        For Each t As String() In {({"2", "Cech"}), ({"3", "Adler"}), ({"1", "Bartos"})}
            technici.Add(New Technik With {.ID = t(0), .Prijmeni = t(1)})
        Next
        technici.Sort("0")
        Assert.Equal("1,2,3", Order(technici, "ID"))
        technici.Sort("1")
        Assert.Equal("Adler,Bartos,Cech", Order(technici, "Prijmeni"))
        technici.Sort("2")
        Assert.Equal("Adler,Bartos,Cech", Order(technici, "Prijmeni"))
        Assert.Equal(1, technici.SortedBy)
        Assert.IsType(Of Technik)(technici.AddNew())
    End Sub

    <Fact>
    Public Sub CompanyIsFoundByIcoPastACompanyWithoutOne()
        Dim firmy As New CompanyList
        firmy.Add(New Company With {.Nazev = "Bez ICO", .ICO = ""})
        firmy.Add(New Company With {.Nazev = "Alfa", .ICO = "11111111"})
        ' An Integer index looks up by ICO rather than by position: 11111111 must pass the first
        ' company, whose ICO is empty, and find Alfa.
        Assert.Equal("Alfa", firmy(11111111).Nazev)
    End Sub
End Class
