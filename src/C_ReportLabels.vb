''' <summary>
''' Draws a sheet of identical labels onto a print page. The caller sets the receiver text and font,
''' the margins, the grid size and the spacing, then calls PrintPage with the PrintPageEventArgs of
''' a print event. PrintPage walks the grid cell by cell, and PrintLabel turns each cell's row and
''' column number into a position in hundredths of an inch and draws the receiver text there.
''' </summary>
Public Class C_ReportLabels

#Region " Deklarace promenych "

    ''' <summary>
    ''' Counts the PrintPage calls made on this instance.
    ''' </summary>
    Dim PageCount As Integer = 0
    ''' <summary>
    ''' Position of the label being drawn, in hundredths of an inch; each PrintLabel call rewrites
    ''' it.
    ''' </summary>
    Private mKursor As Kursor

    Dim AktualIDInReport As Integer = 0
    Dim ItIsLastPage = True                    ' - pro rozpoznani posledni stranky

    Const c_TopMargin = 50
    Const c_LeftMargin = 40

    Dim DelkaStranky As Integer

    Dim FontStyleHeader As FontStyle = FontStyle.Bold Or FontStyle.Underline
    Dim FontHeader As New Font("Arial", 16, FontStyleHeader)
    Dim FontName As New Font("Arial", 12, FontStyle.Bold)
    Dim FontBodyReport As New Font("Arial", 10)
    Dim FontColumnTitle As New Font("Arial", 10, FontStyle.Italic)

    Dim LinePen As New Pen(Color.Black)

#End Region

#Region " Pomocne struktury "

    Private Structure Kursor
        Dim X As Integer
        Dim Y As Integer
    End Structure

#End Region

#Region " Property "

    Dim mvarReport As ReportDocument

    Dim mvarReciever As String

    Dim mvarLeftMargin As Integer
    Dim mvarTopMargin As Integer
    Dim mvarCountRows As Integer
    Dim mvarCountColumns As Integer
    Dim mvarHorizontDistanc As Integer
    Dim mvarVerticalDistanc As Integer
    Dim mvarFontReciever As Font
    Public Property FontReciever() As Font
        Get
            FontReciever = mvarFontReciever
        End Get
        Set(ByVal value As Font)
            mvarFontReciever = value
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
            LeftMargin = mvarLeftMargin
        End Get
        Set(ByVal value As Integer)
            mvarLeftMargin = value
        End Set
    End Property
    Public Property TopMargin() As Integer
        Get
            TopMargin = mvarTopMargin
        End Get
        Set(ByVal value As Integer)
            mvarTopMargin = value
        End Set
    End Property
    Public WriteOnly Property ReportDokument() As Object
        Set(ByVal value As Object)
            mvarReport = value
        End Set
    End Property
    Public Property CountRows() As Integer
        Get
            CountRows = mvarCountRows
        End Get
        Set(ByVal value As Integer)
            mvarCountRows = value
        End Set
    End Property
    Public Property CountColumns() As Integer
        Get
            CountColumns = mvarCountColumns
        End Get
        Set(ByVal value As Integer)
            mvarCountColumns = value
        End Set
    End Property
    Public Property HorizontDistanc() As Integer
        Get
            HorizontDistanc = mvarHorizontDistanc
        End Get
        Set(ByVal value As Integer)
            mvarHorizontDistanc = value
        End Set
    End Property
    Public Property VerticalDistanc() As Integer
        Get
            VerticalDistanc = mvarVerticalDistanc
        End Get
        Set(ByVal value As Integer)
            mvarVerticalDistanc = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Converts the 1-based cell numbers to a position: margins are read as millimetres and spacing
    ''' as tenths of a millimetre, and the sum times 100/25.4 gives hundredths of an inch, the
    ''' default unit of a print page's Graphics. Example: LeftMargin 10, HorizontDistanc 700 and
    ''' column 2 give (10 + 70 × 1) × 100 / 25.4 ≈ 314.96, stored as 315 in the Integer X; column 1
    ''' gives 39.
    ''' </summary>
    Public Sub PrintLabel(ByVal poradiVert As Short, ByVal poradiHori As Short, ByRef e As System.Drawing.Printing.PrintPageEventArgs)
        mKursor.X = ((LeftMargin + (mvarHorizontDistanc / 10) * (poradiHori - 1)) * 100) / 25.4
        mKursor.Y = ((TopMargin + (mvarVerticalDistanc / 10) * (poradiVert - 1)) * 100) / 25.4
        e.Graphics.DrawString(mvarReciever, FontReciever, Brushes.Black, mKursor.X, mKursor.Y)
    End Sub

    ''' <summary>
    ''' Draws CountRows × CountColumns copies of the same receiver text, row by row and left to
    ''' right within a row; a count of zero or less leaves the page blank.
    ''' </summary>
    Public Sub PrintPage(ByRef e As System.Drawing.Printing.PrintPageEventArgs)

        PageCount += 1
        mKursor.Y = 0

        For poradiVert As Short = 1 To mvarCountRows
            For poradiHori As Short = 1 To mvarCountColumns
                PrintLabel(poradiVert, poradiHori, e)
            Next poradiHori
        Next poradiVert

    End Sub

End Class
