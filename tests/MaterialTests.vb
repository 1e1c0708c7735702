''' <summary>
''' The materials codebook job: frmMaterial's list from MaterialEng, frmMaterial_polozka's OK
''' through Material.Update and DB_material.
''' </summary>
Public Class MaterialTests
    Public Sub New()
        TestDb.Fresh()
    End Sub

    Private Function NewMaterial(ByVal list As MaterialList, ByVal nazev As String, ByVal mj As String, ByVal cena As Double) As Material
        Dim m As New Material
        m.IsNew = True
        m.Parent = list
        m.Nazev = nazev
        m.MJ = mj
        m.Cena = cena
        m.Update()
        Return m
    End Function

    <Fact>
    Public Sub AddEditDeleteAndReload()
        Dim list As MaterialList = New MaterialEng().GetAll()
        Assert.Equal(0, list.Count)

        Dim first As Material = NewMaterial(list, "Sádra", "kg", 12.5)
        Assert.Equal("1", first.ID)
        Assert.False(first.IsNew)
        Dim second As Material = NewMaterial(list, "Vosk", "ks", 3)
        Assert.Equal("2", second.ID)
        Assert.Equal(2, list.Count)

        first.Cena = 99.75
        first.MJ = "g"
        first.IsEdit = True
        Assert.True(first.Update())

        second.IsDeleted = True
        Assert.True(second.Update())
        Assert.Equal(1, list.Count)

        list = New MaterialEng().GetAll()
        Assert.Equal(1, list.Count)
        Assert.Equal("1", list(0).ID)
        Assert.Equal("Sádra", list(0).Nazev)
        Assert.Equal("g", list(0).MJ)
        Assert.Equal(99.75, list(0).Cena)
        ' A bound grid's new row is a Material.
        Assert.IsType(Of Material)(list.AddNew())
    End Sub
End Class
