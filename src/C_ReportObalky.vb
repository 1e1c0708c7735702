' Three classes live here: one prints an envelope page, and two load and save envelope and
' label-sheet settings. C_ReportObalky prints the page: the caller sets its text, font, margin and
' logo properties, then calls PrintPage from a PrintDocument PrintPage handler. PrintPage draws
' the logo and sender only when their flags are on, and always draws the receiver, converting
' millimetre settings to hundredths of an inch. clsCfgEnvelopeDB and clsCfgLabels keep their
' settings in a single row of a DataSet table named "Nastaveni", written and read as XML. Their
' Load methods fall back to LoadDefaultSettings when the path is blank or the file does not exist.
Imports System.Drawing.Printing
Imports System.Drawing.Font

Public Class C_ReportObalky
    ''' <summary>
    ''' Counts PrintPage calls; only PrintPage changes it and nothing in this class resets it, so
    ''' reusing one instance keeps counting across print jobs.
    ''' </summary>
    Private PageCount As Integer = 0

    'Kursor urcujici pozici v tisku
    'Odpovida prave zpracovavanemu radku
    Private Structure Kursor
        Public X As Integer
        Public Y As Integer
    End Structure
    ''' <summary>
    ''' Scratch drawing position shared by PrintSender and PrintReceiver; each of them overwrites
    ''' both coordinates before drawing, so no value carries over between calls.
    ''' </summary>
    Private mKursor As Kursor
    Private AktualIDInReport As Integer = 0

    'Podminka, ktery rika ze se tiskne posledni stranka
    Private ItIsLastPage = True
    'Konstantky odsazeni od okraju stranky
    Const c_TopMargin As Integer = 50
    Const c_BottomMargin As Integer = 50
    Const c_LeftMargin As Integer = 40
    Const c_RightMargin As Integer = 0

    ''Konstantky sloup
    'Dum Cislo
    Const ColumnPohybLeftMargin As Integer = 60

    'Od data
    Const ColumnOdDataLeftMargin As Integer = 260
    Const ColumnOdDataRightMargin As Integer = 280

    'Od casu
    Const ColumnOdCasuLeftMargin As Integer = 370
    Const ColumnOdCasuRightMargin As Integer = 390

    'Do data
    Const ColumnDoDataRightMargin As Integer = 550

    'Do casu
    Const ColumnDoCasuRightMargin As Integer = 660

    'Vyska stranky
    Private DelkaStranky As Integer

    Dim FontStyleHeader As System.Drawing.FontStyle = System.Drawing.FontStyle.Bold Or _
                                                         System.Drawing.FontStyle.Underline

    ' --------- FONTS -------------------
    'FONTY V REPORTU
    Dim FontHeader As New System.Drawing.Font("Arial", 16, FontStyleHeader)
    Dim FontName As New System.Drawing.Font("Arial", 12, System.Drawing.FontStyle.Bold)
    Dim FontBodyReport As New System.Drawing.Font("Arial", 10)
    Dim FontColumnTitle As New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Italic)
    'VLASTNOSTI STRANKY OBALKY
    Private mvarReport As ReportDocument
    Dim LinePen As New Pen(Color.Black)
    '-------------------------------------------
    'SOUČTY
    '-------------------------------------------
    Dim CelkemOtec As Double
    Dim CelkemMatka As Double
    Dim CelkemPridavky As Double
    Dim CelkemKnizka As Double
    Dim PlatbyCount As Double
    '-------------------------------------------

    'FONT V OBALKACH
    Private mvarFontSender As System.Drawing.Font
    Private mvarFontReciever As System.Drawing.Font
    Property FontSender() As Font
        Get
            Return mvarFontSender
        End Get
        Set(ByVal value As Font)
            mvarFontSender = value
        End Set
    End Property

    Property FontReciever() As Font
        Get
            Return mvarFontReciever
        End Get
        Set(ByVal value As Font)
            mvarFontReciever = value
        End Set
    End Property

    'PARAMETRY OBSAHU
    Private mvarSender As String
    Private mvarReciever As String

    Private mvarPrintSender As Boolean
    Private mvarLeftMarginSender As Integer
    Private mvarTopMarginSender As Integer

    Private mvarLeftMarginReciever As Integer
    Private mvarTopMarginReciever As Integer

    Private mvarPrintImage As Boolean
    Private mvarImageLogo As System.Drawing.Image
    Private mvarImageLogoTop As Integer
    Private mvarImageLogoLeft As Integer
    Private mvarImageLogoHeight As Integer
    Private mvarImageLogoWidth As Integer

    Property Sender() As String
        Get
            Return mvarSender
        End Get
        Set(ByVal value As String)
            mvarSender = value
        End Set
    End Property

    Property Receiver() As String
        Get
            Return mvarReciever
        End Get
        Set(ByVal value As String)
            mvarReciever = value
        End Set
    End Property

    Property PrintSenderYes() As Boolean
        Get
            Return mvarPrintSender
        End Get
        Set(ByVal value As Boolean)
            mvarPrintSender = value
        End Set
    End Property

    ''' <summary>
    ''' Read by PrintSender, which treats the value as millimetres from the page's left edge; the
    ''' other margin and logo properties below are used the same way by PrintReceiver and PrintLogo.
    ''' </summary>
    Property LeftMarginSender() As Integer
        Get
            Return mvarLeftMarginSender
        End Get
        Set(ByVal value As Integer)
            mvarLeftMarginSender = value
        End Set
    End Property

    Property TopMarginSender() As Integer
        Get
            Return mvarTopMarginSender
        End Get
        Set(ByVal value As Integer)
            mvarTopMarginSender = value
        End Set
    End Property

    Property LeftMarginReciever() As Integer
        Get
            Return mvarLeftMarginReciever
        End Get
        Set(ByVal value As Integer)
            mvarLeftMarginReciever = value
        End Set
    End Property

    Property TopMarginReciever() As Integer
        Get
            Return mvarTopMarginReciever
        End Get
        Set(ByVal value As Integer)
            mvarTopMarginReciever = value
        End Set
    End Property

    Property PrintImage() As Boolean
        Get
            Return mvarPrintImage
        End Get
        Set(ByVal value As Boolean)
            mvarPrintImage = value
        End Set
    End Property

    Property ImageLogo() As System.Drawing.Image
        Get
            Return mvarImageLogo
        End Get
        Set(ByVal value As System.Drawing.Image)
            mvarImageLogo = value
        End Set
    End Property

    Property ImageLogoTop() As Integer
        Get
            Return mvarImageLogoTop
        End Get
        Set(ByVal value As Integer)
            mvarImageLogoTop = value
        End Set
    End Property

    Property ImageLogoLeft() As Integer
        Get
            Return mvarImageLogoLeft
        End Get
        Set(ByVal value As Integer)
            mvarImageLogoLeft = value
        End Set
    End Property

    Property ImageLogoHeight() As Integer
        Get
            Return mvarImageLogoHeight
        End Get
        Set(ByVal value As Integer)
            mvarImageLogoHeight = value
        End Set
    End Property

    Property ImageLogoWidth() As Integer
        Get
            Return mvarImageLogoWidth
        End Get
        Set(ByVal value As Integer)
            mvarImageLogoWidth = value
        End Set
    End Property

    ' -------------------------------
    WriteOnly Property ReportDokument()
        Set(val)
            mvarReport = val
        End Set
    End Property

    'PRINT SENDER CONTACT
    Public Sub PrintSender(ByRef e As PrintPageEventArgs)
        'X-ova pozice aktualniho odsazeni
        mKursor.X = Me.LeftMarginSender * 100 / 25.4
        'Y-ova pozice aktualniho odsazeni
        mKursor.Y = Me.TopMarginSender * 100 / 25.4

        ' Draws the sender text at the converted position. Example: LeftMarginSender 20 gives
        ' 20*100/25.4 = 78.74, stored in the Integer cursor as 79 hundredths of an inch.
        e.Graphics.DrawString(Me.Sender, Me.FontSender, Brushes.Black, mKursor.X, mKursor.Y)
    End Sub

    'PRINT RECIEVER CONTACT
    Public Sub PrintReceiver(ByRef e As PrintPageEventArgs)
        'X-ova pozice aktualniho odsazeni
        mKursor.X = Me.LeftMarginReciever * 100 / 25.4
        'Y-ova pozice aktualniho odsazeni
        mKursor.Y = Me.TopMarginReciever * 100 / 25.4
        ' Same millimetre-to-hundredths conversion as PrintSender, but it uses the receiver
        ' margins and font; multi-line receiver text is laid out downward from this top-left
        ' point.
        e.Graphics.DrawString(Me.Receiver, Me.FontReciever, Brushes.Black, mKursor.X, mKursor.Y)
    End Sub

    'PRINT LOGO
    Public Sub PrintLogo(ByRef e As PrintPageEventArgs)
        ' With no image assigned the logo step draws nothing, even when PrintImage is True, so the
        ' flag alone does not require an image.
        If Me.ImageLogo Is Nothing Then
        Else
            ' Position and size all go through the same millimetre conversion, and CInt rounds
            ' each one; the image is stretched to the given width and height, so its aspect ratio
            ' is kept only if those values keep it.
            e.Graphics.DrawImage(Me.ImageLogo, CInt(Me.ImageLogoLeft * 100 / 25.4), CInt(Me.ImageLogoTop * 100 / 25.4), CInt(Me.ImageLogoWidth * 100 / 25.4), CInt(Me.ImageLogoHeight * 100 / 25.4))
        End If
    End Sub

    ''' <summary>
    ''' Entry point for one page: call it once per PrintPage event with that event's arguments. It
    ''' does not set HasMorePages, so the page count depends only on the caller.
    ''' </summary>
    Public Sub PrintPage(ByRef e As PrintPageEventArgs)
        PageCount += 1

        'Pro prvni dalsi strankz se y-sova pozice nastavi na c_TopMargin-ovy bod
        mKursor.Y = 0

        ' The logo is drawn first, so sender and receiver text drawn afterward appear on top of it
        ' wherever they overlap.
        If Me.PrintImage = True Then PrintLogo(e)
        If Me.PrintSenderYes = True Then PrintSender(e)
        ' The receiver is printed unconditionally; only the logo and sender are optional.
        PrintReceiver(e)
    End Sub
End Class

''' <summary>
''' Holds envelope settings (logo path, last-used ID, sender text) and persists them as one XML row;
''' callers must call Load or LoadDefaultSettings before reading, since the fields start out as
''' Nothing.
''' </summary>
Public Class clsCfgEnvelopeDB

    Private mvar_PathLogoFile As String
    Private mvar_Last_Used_ID As String
    Private mvar_Sender As String

    ''' <summary>
    ''' Typed as Object but backed by a String field, so any value set here is implicitly converted
    ''' to text; the other two properties work the same way.
    ''' </summary>
    Public Property PathLogoFile() As Object
        Get
            PathLogoFile = mvar_PathLogoFile
        End Get
        Set(ByVal value As Object)
            mvar_PathLogoFile = value
        End Set
    End Property

    Public Property Last_Used_ID() As Object
        Get
            Last_Used_ID = mvar_Last_Used_ID
        End Get
        Set(ByVal value As Object)
            mvar_Last_Used_ID = value
        End Set
    End Property

    Public Property Sender() As Object
        Get
            Sender = mvar_Sender
        End Get
        Set(ByVal value As Object)
            mvar_Sender = value
        End Set
    End Property

    ''' <summary>
    ''' Reads settings from the XML file written by Save, so the table name and column names used
    ''' here must match Save exactly.
    ''' </summary>
    Public Sub Load(ByVal ConfigFile As String)
        Dim nastavObal As New DataSet
        Dim DocData As System.IO.FileInfo

        ' A blank or whitespace-only path loads defaults instead of raising an error; nothing is
        ' read from disk.
        If Len(Trim(ConfigFile)) = 0 Then LoadDefaultSettings() : Exit Sub

        DocData = New System.IO.FileInfo(ConfigFile)
        ' Pokud soubor neexistuje, změní se jméno a cesta na výchozí hodnoty
        If DocData.Exists = False Then LoadDefaultSettings() : Exit Sub

        ' ReadXml is outside the Try, so a malformed XML file raises to the caller rather than
        ' falling back to defaults.
        nastavObal.ReadXml(ConfigFile)
        Dim dbTable As DataTable = nastavObal.Tables("Nastaveni")

        ' Any failure while reading the three values is caught here: a missing "Nastaveni" table
        ' (dbTable is then Nothing), an empty table, a missing column, or a DBNull value that
        ' cannot become a String.
        Try
            mvar_Last_Used_ID = (dbTable.Rows(0)("Last_Used_ID"))
            mvar_Sender = (dbTable.Rows(0)("Sender"))
            mvar_PathLogoFile = (dbTable.Rows(0)("PathLogoFile"))

        Catch ex As Exception
            ' All three fields are reset together, so a partial read never leaves a mix of file
            ' values and old values; these literals repeat LoadDefaultSettings and must be kept in
            ' step with it.
            mvar_PathLogoFile = ""
            mvar_Last_Used_ID = "C6_114_162"
            mvar_Sender = "Sender"

        End Try
    End Sub

    Public Sub LoadDefaultSettings()
        mvar_PathLogoFile = ""
        mvar_Last_Used_ID = "C6_114_162"
        mvar_Sender = "Sender"

    End Sub

    ''' <summary>
    ''' Rebuilds a fresh one-row DataSet from the current fields and writes it out; WriteXml
    ''' replaces any existing file at that path.
    ''' </summary>
    Public Sub Save(ByVal ConfigFile As String)

        Dim nastavObal As New DataSet
        Dim RowNastaveni As DataRow

        ' An empty name only shows a message box and returns, so the caller gets no exception and
        ' no indication that nothing was saved.
        If Len(Trim(ConfigFile)) = 0 Then
            MsgBox("Bohužel má název souboru nulovou délku ! Data nelze uložit !")
            Exit Sub
        End If


        'Vytvoreni tabulky NASTAVENI do datasetu
        nastavObal.Tables.Add("Nastaveni")

        ' vytvoření záhlaví tabulky
        Dim dbTable = nastavObal.Tables("Nastaveni")
        With dbTable
            '--------------------
            .Columns.Add("PathLogoFile")
            .Columns.Add("Last_Used_ID")
            .Columns.Add("Sender")

            '---------------------------

            ' Vytvoreni noveho radku v cilove tabulce
            RowNastaveni = .NewRow
            ' The row is added before its values are set; that is allowed because a DataRow stays
            ' editable after it joins the table.
            .Rows.Add(RowNastaveni)


        End With

        ' A nakonec zkopirovat obsah radku do nove tabulky
        RowNastaveni("PathLogoFile") = mvar_PathLogoFile
        RowNastaveni("Last_Used_ID") = mvar_Last_Used_ID
        RowNastaveni("Sender") = mvar_Sender

        ' The columns were added without a type, so every value is written as text; Load relies on
        ' that text coming back as strings.
        nastavObal.WriteXml(ConfigFile)

    End Sub

End Class

''' <summary>
''' Holds the label-sheet layout (page size, corner offsets, row and column spacing and counts,
''' address text, font) and persists it the same one-row XML way as clsCfgEnvelopeDB, with the font
''' stored as text.
''' </summary>
Public Class clsCfgLabels

    'Nastavovaci konstanty
    Private mvar_Last_Used_ID As String
    Private mvar_Address As String
    Private mvar_PageSizeWidth As Integer
    Private mvar_PageSizeHeight As Integer
    Private mvar_LeftCornerDistanc As Integer
    Private mvar_UpCornerDistanc As Integer
    Private mvar_ColumnsDistanc As Integer
    Private mvar_RowsDistanc As Integer
    Private mvar_ColumnsCount As Integer
    Private mvar_RowsCount As Integer

    Private mvar_PageLabelsFont As System.Drawing.Font

    Public Property Last_Used_ID() As Object
        Get
            Last_Used_ID = mvar_Last_Used_ID
        End Get
        Set(ByVal value As Object)
            mvar_Last_Used_ID = value
        End Set
    End Property

    Public Property Address() As Object
        Get
            Address = mvar_Address
        End Get
        Set(ByVal value As Object)
            mvar_Address = value
        End Set
    End Property
    ''' <summary>
    ''' The value is stored in an Integer field, so a string such as "210" is parsed on assignment
    ''' and non-numeric text throws; the other size and count properties behave alike.
    ''' </summary>
    Public Property PageSizeWidth() As Object
        Get
            PageSizeWidth = mvar_PageSizeWidth
        End Get
        Set(ByVal value As Object)
            mvar_PageSizeWidth = value
        End Set
    End Property
    Public Property PageSizeHeight() As Object
        Get
            PageSizeHeight = mvar_PageSizeHeight
        End Get
        Set(ByVal value As Object)
            mvar_PageSizeHeight = value
        End Set
    End Property
    Public Property LeftCornerDistanc() As Object
        Get
            LeftCornerDistanc = mvar_LeftCornerDistanc
        End Get
        Set(ByVal value As Object)
            mvar_LeftCornerDistanc = value
        End Set
    End Property
    Public Property UpCornerDistanc() As Object
        Get
            UpCornerDistanc = mvar_UpCornerDistanc
        End Get
        Set(ByVal value As Object)
            mvar_UpCornerDistanc = value
        End Set
    End Property
    Public Property ColumnsDistanc() As Object
        Get
            ColumnsDistanc = mvar_ColumnsDistanc
        End Get
        Set(ByVal value As Object)
            mvar_ColumnsDistanc = value
        End Set
    End Property
    Public Property RowsDistanc() As Object
        Get
            RowsDistanc = mvar_RowsDistanc
        End Get
        Set(ByVal value As Object)
            mvar_RowsDistanc = value
        End Set
    End Property
    Public Property ColumnsCount() As Object
        Get
            ColumnsCount = mvar_ColumnsCount
        End Get
        Set(ByVal value As Object)
            mvar_ColumnsCount = value
        End Set
    End Property
    Public Property RowsCount() As Object
        Get
            RowsCount = mvar_RowsCount
        End Get
        Set(ByVal value As Object)
            mvar_RowsCount = value
        End Set
    End Property
    Public Property PageLabelsFont() As Object
        Get
            PageLabelsFont = mvar_PageLabelsFont
        End Get
        Set(ByVal value As Object)
            mvar_PageLabelsFont = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike clsCfgEnvelopeDB.Load, nothing here is guarded: a missing table, row or column, a
    ''' value that will not convert, or a bad font string throws straight to the caller.
    ''' </summary>
    Public Sub Load(ByVal ConfigFile As String)

        Dim nastavStitku As New DataSet
        Dim DocData As System.IO.FileInfo
        Dim fontConvertor As New FontConverter()

        If Len(Trim(ConfigFile)) = 0 Then LoadDefaultSettings() : Exit Sub

        DocData = New System.IO.FileInfo(ConfigFile)
        ' Pokud soubor neexistuje, změní se jméno a cesta na výchozí hodnoty
        If DocData.Exists = False Then LoadDefaultSettings() : Exit Sub

        ' Without a schema, ReadXml brings every column back as text, so each assignment below to
        ' an Integer field relies on implicit parsing of what Save wrote.
        nastavStitku.ReadXml(ConfigFile)

        With nastavStitku.Tables("Nastaveni")
            mvar_Last_Used_ID = (.Rows(0)("Last_Used_ID"))
            mvar_Address = (.Rows(0)("Address"))
            mvar_PageSizeWidth = (.Rows(0)("PageSizeWidth"))
            mvar_PageSizeHeight = (.Rows(0)("PageSizeHeight"))
            mvar_LeftCornerDistanc = (.Rows(0)("LeftCornerDistanc"))
            mvar_UpCornerDistanc = (.Rows(0)("UpCornerDistanc"))
            mvar_ColumnsDistanc = (.Rows(0)("ColumnsDistanc"))
            mvar_RowsDistanc = (.Rows(0)("RowsDistanc"))
            mvar_ColumnsCount = (.Rows(0)("ColumnsCount"))
            mvar_RowsCount = (.Rows(0)("RowsCount"))

            ' Rebuilds the font from the invariant text that SerializeFontObject produced during
            ' Save.
            mvar_PageLabelsFont = DeserializeFontObject(.Rows(0)("PageLabelsFont"))

        End With

    End Sub
    ''' <summary>
    ''' The values used when no settings file is available; Save writes them out unchanged if
    ''' nothing is modified in between.
    ''' </summary>
    Public Sub LoadDefaultSettings()
        '------------------------------------------------
        mvar_Last_Used_ID = "1"
        mvar_Address = "Testing address"
        mvar_PageSizeWidth = 210
        mvar_PageSizeHeight = 300
        mvar_LeftCornerDistanc = 20
        mvar_UpCornerDistanc = 5
        mvar_ColumnsDistanc = 950
        mvar_RowsDistanc = 250
        mvar_ColumnsCount = 2
        mvar_RowsCount = 12

        ' Serialized by Save as the invariant string "Arial, 12pt, style=Bold".
        mvar_PageLabelsFont = New Font("Arial", 12, FontStyle.Bold)
    End Sub

    ''' <summary>
    ''' Follows the same pattern as clsCfgEnvelopeDB.Save. Every column Load reads is created here,
    ''' including the font column, so adding a setting means changing Load, Save and
    ''' LoadDefaultSettings together.
    ''' </summary>
    Public Sub Save(ByVal ConfigFile As String)

        Dim nastavStitku As New DataSet
        Dim RowNastaveni As DataRow

        If Len(Trim(ConfigFile)) = 0 Then
            MsgBox("Bohužel má název souboru nulovou délku ! Data nelze uložit !")

            Exit Sub
        End If

        'Vytvoreni tabulky NASTAVENI do datasetu
        nastavStitku.Tables.Add("Nastaveni")
        ' vytvoření záhlaví tabulky
        With nastavStitku.Tables("Nastaveni")
            '-----------------------------

            .Columns.Add("Last_Used_ID")
            .Columns.Add("Address")
            .Columns.Add("PageSizeWidth")
            .Columns.Add("PageSizeHeight")
            .Columns.Add("LeftCornerDistanc")
            .Columns.Add("UpCornerDistanc")
            .Columns.Add("ColumnsDistanc")
            .Columns.Add("RowsDistanc")
            .Columns.Add("ColumnsCount")
            .Columns.Add("RowsCount")

            .Columns.Add("PageLabelsFont")

            ' Vytvoreni noveho radku v cilove tabulce
            RowNastaveni = .NewRow
            .Rows.Add(RowNastaveni)


        End With

        ' A nakonec zkopirovat obsah radku do nove tabulky
        RowNastaveni("Last_Used_ID") = mvar_Last_Used_ID
        RowNastaveni("Address") = mvar_Address
        RowNastaveni("PageSizeWidth") = mvar_PageSizeWidth
        RowNastaveni("PageSizeHeight") = mvar_PageSizeHeight
        RowNastaveni("LeftCornerDistanc") = mvar_LeftCornerDistanc
        RowNastaveni("UpCornerDistanc") = mvar_UpCornerDistanc
        RowNastaveni("ColumnsDistanc") = mvar_ColumnsDistanc
        RowNastaveni("RowsDistanc") = mvar_RowsDistanc
        RowNastaveni("ColumnsCount") = mvar_ColumnsCount
        RowNastaveni("RowsCount") = mvar_RowsCount

        ' The font cannot go into the text column as an object, so it is turned into its converter
        ' string; on failure the column holds an empty string instead.
        RowNastaveni("PageLabelsFont") = SerializeFontObject(Me.mvar_PageLabelsFont)


        nastavStitku.WriteXml(ConfigFile)

    End Sub

    ''' <summary>
    ''' The invariant culture keeps the stored text, including the size's decimal separator, the
    ''' same on every machine, so a file saved under one locale loads under another.
    ''' </summary>
    Private Function SerializeFontObject(ByVal fnt As Font) As String

        Dim fontConvertor As New FontConverter()
        Try
            Return fontConvertor.ConvertToInvariantString(fnt)

        Catch : Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Must use the invariant form to match SerializeFontObject; a string that FontConverter cannot
    ''' parse raises an exception, which reaches the caller of Load.
    ''' </summary>
    Private Function DeserializeFontObject(ByVal fnt As String) As Font

        Dim fontConvertor As New FontConverter()
        Return CType(fontConvertor.ConvertFromInvariantString(fnt), Font)
    End Function

End Class
