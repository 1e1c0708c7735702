' Holds one set of configuration values: company and bank details, counters for invoices and
' labels, a year and texts. LoadSetting fills the properties from the first table that
' DB_setting.GetSetting returns, and SaveSetting passes all the fields to DB_setting.Update. Until
' LoadSetting has run, the string fields are Nothing and the integer fields are 0.
Imports System.Data

Public Class Setting
    'properties kódovaného formuláře
    Private mvarICO As String
    ''' <summary>
    ''' This field backs the DIC property and is the second argument passed in SaveSetting.
    ''' </summary>
    Private mvarDICO As String
    Private mvarNazevFirmy As String
    Private mvarUlice As String
    Private mvarCP As String
    Private mvarMesto As String
    Private mvarPSC As String
    Private mvarCisloUctu As String
    Private mvarKodBanky As String
    Private mvarNazevBanky As String
    ''' <summary>
    ''' The three Integer fields stay 0 until LoadSetting succeeds, and a NULL column also loads as
    ''' 0.
    ''' </summary>
    Private mvarCisloFaktury As Integer
    Private mvarCisloStitku As Integer
    Private mvarUcetniRok As Integer
    Private mvarUvodniTextFaktury As String
    Private mvarSpisovaZnacka As String

    Public Property ICO() As String
        Get
            ICO = mvarICO
        End Get
        Set(ByVal val As String)
            mvarICO = val
        End Set
    End Property

    Public Property DIC() As String
        Get
            DIC = mvarDICO
        End Get
        Set(ByVal val As String)
            mvarDICO = val
        End Set
    End Property

    Public Property NazevFirmy() As String
        Get
            NazevFirmy = mvarNazevFirmy
        End Get
        Set(ByVal val As String)
            mvarNazevFirmy = val
        End Set
    End Property

    Public Property Ulice() As String
        Get
            Ulice = mvarUlice
        End Get
        Set(ByVal val As String)
            mvarUlice = val
        End Set
    End Property

    Public Property CP() As String
        Get
            CP = mvarCP
        End Get
        Set(ByVal val As String)
            mvarCP = val
        End Set
    End Property

    Public Property Mesto() As String
        Get
            Mesto = mvarMesto
        End Get
        Set(ByVal val As String)
            mvarMesto = val
        End Set
    End Property

    Public Property PSC() As String
        Get
            PSC = mvarPSC
        End Get
        Set(ByVal val As String)
            mvarPSC = val
        End Set
    End Property

    Public Property CisloUctu() As String
        Get
            CisloUctu = mvarCisloUctu
        End Get
        Set(ByVal val As String)
            mvarCisloUctu = val
        End Set
    End Property

    Public Property KodBanky() As String
        Get
            KodBanky = mvarKodBanky
        End Get
        Set(ByVal val As String)
            mvarKodBanky = val
        End Set
    End Property

    Public Property NazevBanky() As String
        Get
            NazevBanky = mvarNazevBanky
        End Get
        Set(ByVal val As String)
            mvarNazevBanky = val
        End Set
    End Property

    Public Property CisloFaktury() As Integer
        Get
            CisloFaktury = mvarCisloFaktury
        End Get
        Set(ByVal val As Integer)
            mvarCisloFaktury = val
        End Set
    End Property

    Public Property CisloStitku() As Integer
        Get
            CisloStitku = mvarCisloStitku
        End Get
        Set(ByVal val As Integer)
            mvarCisloStitku = val
        End Set
    End Property

    Public Property UcetniRok() As Integer
        Get
            UcetniRok = mvarUcetniRok
        End Get
        Set(ByVal val As Integer)
            mvarUcetniRok = val
        End Set
    End Property

    Public Property UvodniTextFaktury() As String
        Get
            UvodniTextFaktury = mvarUvodniTextFaktury
        End Get
        Set(ByVal val As String)
            mvarUvodniTextFaktury = val
        End Set
    End Property

    Public Property SpisovaZnacka() As String
        Get
            SpisovaZnacka = mvarSpisovaZnacka
        End Get
        Set(ByVal val As String)
            mvarSpisovaZnacka = val
        End Set
    End Property

    ''' <summary>
    ''' When GetSetting returns Nothing, the method shows a message and leaves every property
    ''' unchanged.
    ''' </summary>
    Public Sub LoadSetting()

        Dim dbo As New DB_setting
        Dim ds As DataSet
        ds = dbo.GetSetting()

        If ds Is Nothing Then
            MsgBox("Chyba při plnění daty z datové vrstvy", MsgBoxStyle.Information, "Chyba")
            Exit Sub
        End If


        Dim r As DataRow
        ' Selecting with no filter and no sort returns every current row and skips deleted rows.
        ' Each row overwrites all the properties, so with several rows the last one wins, and with
        ' no rows nothing changes.
        Dim rows() As DataRow = ds.Tables(0).Select(Nothing, Nothing, DataViewRowState.CurrentRows)

        'načítám setting
        For Each r In rows
            'zákon velkých čísel, tak odchytávám chyby, dodatkový kód bych dle doby výroby aplikace neměl vůbec potřebovat.
            Try
                ' A NULL column becomes an empty string, and any other value is converted to text
                ' and trimmed. An exception on any line is caught and ignored, so the fields
                ' assigned before it keep their new values and the later ones keep their old
                ' values. For example, the text "abc" in CISLO_FAKTURY fails the conversion to
                ' Integer: ICO through NazevBanky are updated, and CisloFaktury and the fields
                ' after it are not.
                Me.ICO = If(IsDBNull(r("ICO")), "", Trim(CStr(r("ICO"))))
                Me.DIC = If(IsDBNull(r("DIC")), "", Trim(CStr(r("DIC"))))
                Me.NazevFirmy = If(IsDBNull(r("NAZEV_FIRMY")), "", Trim(CStr(r("NAZEV_FIRMY"))))
                Me.Ulice = If(IsDBNull(r("ULICE")), "", Trim(CStr(r("ULICE"))))
                Me.CP = If(IsDBNull(r("CP")), "", Trim(CStr(r("CP"))))
                Me.Mesto = If(IsDBNull(r("MESTO")), "", Trim(CStr(r("MESTO"))))
                Me.PSC = If(IsDBNull(r("PSC")), "", Trim(CStr(r("PSC"))))
                Me.CisloUctu = If(IsDBNull(r("CISLO_UCTU")), "", Trim(CStr(r("CISLO_UCTU"))))
                Me.KodBanky = If(IsDBNull(r("KOD_BANKY")), "", Trim(CStr(r("KOD_BANKY"))))
                Me.NazevBanky = If(IsDBNull(r("NAZEV_BANKY")), "", Trim(CStr(r("NAZEV_BANKY"))))
                ' The trimmed text is converted to Integer implicitly when it is assigned, so text
                ' that is not a number throws here.
                Me.CisloFaktury = If(IsDBNull(r("CISLO_FAKTURY")), 0, Trim(CStr(r("CISLO_FAKTURY"))))
                Me.CisloStitku = If(IsDBNull(r("CISLO_STITKU")), 0, Trim(CStr(r("CISLO_STITKU"))))
                Me.UcetniRok = If(IsDBNull(r("UCETNI_ROK")), 0, Trim(CStr(r("UCETNI_ROK"))))
                Me.UvodniTextFaktury = If(IsDBNull(r("UVODNI_TEXT_FAKTURY")), "", Trim(CStr(r("UVODNI_TEXT_FAKTURY"))))
                Me.SpisovaZnacka = If(IsDBNull(r("SPISOVA_ZNACKA")), "", Trim(CStr(r("SPISOVA_ZNACKA"))))

            Catch ex As Exception

            End Try
        Next


    End Sub

    ''' <summary>
    ''' The arguments follow the order that Update expects, which puts UcetniRok last, after
    ''' SpisovaZnacka. The return value of Update is ignored, so a failed save is not reported.
    ''' </summary>
    Public Sub SaveSetting()
        Dim dbo As New DB_setting
        dbo.Update(mvarICO, mvarDICO, mvarNazevFirmy, mvarUlice, mvarCP, mvarMesto, mvarPSC, mvarCisloUctu, mvarKodBanky, mvarNazevBanky, mvarCisloFaktury, mvarCisloStitku, mvarUvodniTextFaktury, mvarSpisovaZnacka, mvarUcetniRok)

    End Sub

End Class
