''' <summary>
''' The start job: what frmStart's Load reads from a fresh database.
''' </summary>
Public Class StartTests
    Public Sub New()
        TestDb.Fresh()
    End Sub

    <Fact>
    Public Sub FreshDatabaseGivesEmptyOrderListAndEmptyCodebooks()
        Dim orders As ZakazkaList = New ZakazkaEng().GetAll()
        Assert.NotNull(orders)
        Assert.Equal(0, orders.Count)
        Assert.Equal(0L, New DB_vyrobek().PocetVyrobku())
        Assert.Equal(0L, New DB_technik().PocetTechniku())
        Assert.Equal(0L, New DB_companies().PocetOdberatelu())
    End Sub
End Class
