' Prints a one-page horizontal bar chart of the turnover from issued invoices for the year in ROK,
' with one bar per month. PrintPage handles each page event: it loads settings, then Vypocet
' fetches the invoices and fills Mesic with monthly sums and the scale mm_odpovida. Only after
' that do TiskGrafu and TiskHodnot draw from this shared state. TiskGrafu draws the title, axes
' and month labels, and TiskHodnot draws the amounts and bars. All positions are worked out in
' millimetres from the page margins and converted by mmTOinch just before drawing.
Imports System
Public Class rptObratFirmy

   ' nastaveni
   Private oSetting As New Setting

   ' souprava tisku
   Private mvarFaktura As Faktura

   ' datumovy rozsah tisku
   Public ROK As Integer = DateTime.Now.Year
   ''' <summary>
   ''' Longest possible bar in millimetres; Vypocet divides the largest monthly sum by it to get the
   ''' scale.
   ''' </summary>
   Private MaxDelkaGrafu As Integer = 140
   ''' <summary>
   ''' Scale: how many currency units one millimetre of bar stands for, kept at 1 or more. Example:
   ''' if the largest month is 28 000, the scale is 28 000 / 140 = 200, so a month of 14 000 draws a
   ''' 70 mm bar.
   ''' </summary>
   Private mm_odpovida As Integer = 1

   ''' <summary>
   ''' Monthly sums indexed by month number 1 to 12; slot 0 is never filled.
   ''' </summary>
   Private Mesic(12) As Double
   Private Barvy(12) As Color
   ''' <summary>
   ''' Height of one month row in millimetres; month rows sit at multiples of it below the top
   ''' margin.
   ''' </summary>
   Private VyskaRadku As Integer = 20

   Public oSeznamVydanychFaktur As FakturaList
   Public oSeznamPrijatychFaktur As FakturaList

   ''''''''''''''''''''''''''''
   ' globalni promenne celkmem
   ''''''''''''''''''''''''''''

   Private PageCount As Integer = 0
   Private mKursor As Kursor
   Private AktualIDInReport As Integer = 0
   Private ItIsLastPage As Object = True
   Private DelkaStranky As Integer
   Private FontStyleHeader As FontStyle = FontStyle.Bold Or FontStyle.Underline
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
   Private mvarReport As System.Drawing.Printing.PrintDocument
   Private LinePen As Pen = New Pen(Color.Black)


   Private mvarLeftPageMargin As Integer = 8
   Private mvarTopPageMargin As Integer = 5
   Private mvarPrintImage As Boolean
   Private mvarImageLogo As Image
   Private mvarImageLogoTop As Integer
   Private mvarImageLogoLeft As Integer
   Private mvarImageLogoHeight As Integer
   Private mvarImageLogoWidth As Integer

   Private Structure Kursor

      Public X As Integer
      Public Y As Integer

   End Structure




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
      Set(ByVal Value As Boolean)
         mvarPrintImage = Value
      End Set
   End Property


   Public Property ImageLogo() As Image
      Get

         ImageLogo = mvarImageLogo
      End Get
      Set(ByVal Value As Image)
         mvarImageLogo = Value
      End Set
   End Property


   Public Property ImageLogoTop() As Integer
      Get
         ImageLogoTop = mvarImageLogoTop

      End Get
      Set(ByVal Value As Integer)
         mvarImageLogoTop = Value
      End Set
   End Property

   Public Property ImageLogoLeft() As Integer
      Get
         ImageLogoLeft = mvarImageLogoLeft
      End Get

      Set(ByVal Value As Integer)
         mvarImageLogoLeft = Value
      End Set
   End Property


   Public Property ImageLogoHeight() As Integer
      Get
         ImageLogoHeight = mvarImageLogoHeight
      End Get

      Set(ByVal Value As Integer)
         mvarImageLogoHeight = Value
      End Set
   End Property


   Public Property ImageLogoWidth() As Integer

      Get
         ImageLogoWidth = mvarImageLogoWidth
      End Get

      Set(ByVal Value As Integer)
         mvarImageLogoWidth = Value
      End Set
   End Property


   Public WriteOnly Property ReportDokument() As Object
      Set(ByVal Value As Object)
         mvarReport = CType(Value, System.Drawing.Printing.PrintDocument)
      End Set
   End Property

   ''' <summary>
   ''' Draws the fixed frame: title, two axes and month labels. Months run from December in row 1 at
   ''' the top to January in row 12, the same order TiskHodnot gets through 13 - month.
   ''' </summary>
   Sub TiskGrafu(ByRef e As System.Drawing.Printing.PrintPageEventArgs)

      With e.Graphics

         .DrawString("Sestava na rok " & ROK.ToString, Me.FontArial16U, Brushes.Black, mmTOinch(Me.LeftPageMargin + 2), mmTOinch(Me.TopPageMargin))


         ' Horizontal axis at 254 mm below the top margin, from 30 to 182 mm. The vertical axis
         ' spans 14 to 254 mm, so the twelve rows at 20 to 240 mm fall between them.
         .DrawLine(LinePen, mmTOinch(Me.LeftPageMargin + 30), mmTOinch(Me.TopPageMargin + 254), mmTOinch(Me.LeftPageMargin + 182), mmTOinch(Me.TopPageMargin + 254))
         .DrawLine(LinePen, mmTOinch(Me.LeftPageMargin + 30), mmTOinch(Me.TopPageMargin + 14), mmTOinch(Me.LeftPageMargin + 30), mmTOinch(Me.TopPageMargin + 254))

         .DrawString("Prosinec :", FontArial12Bold, Brushes.Black, mmTOinch(Me.LeftPageMargin + 2), mmTOinch(Me.TopPageMargin + 1 * VyskaRadku))
         .DrawString("Listopad :", FontArial12Bold, Brushes.Black, mmTOinch(Me.LeftPageMargin + 2), mmTOinch(Me.TopPageMargin + 2 * VyskaRadku))
         .DrawString("Říjen :", FontArial12Bold, Brushes.Black, mmTOinch(Me.LeftPageMargin + 2), mmTOinch(Me.TopPageMargin + 3 * VyskaRadku))
         .DrawString("Září :", FontArial12Bold, Brushes.Black, mmTOinch(Me.LeftPageMargin + 2), mmTOinch(Me.TopPageMargin + 4 * VyskaRadku))
         .DrawString("Srpen :", FontArial12Bold, Brushes.Black, mmTOinch(Me.LeftPageMargin + 2), mmTOinch(Me.TopPageMargin + 5 * VyskaRadku))

         .DrawString("Červenec :", FontArial12Bold, Brushes.Black, mmTOinch(Me.LeftPageMargin + 2), mmTOinch(Me.TopPageMargin + 6 * VyskaRadku))
         .DrawString("Červen :", FontArial12Bold, Brushes.Black, mmTOinch(Me.LeftPageMargin + 2), mmTOinch(Me.TopPageMargin + 7 * VyskaRadku))
         .DrawString("Květen :", FontArial12Bold, Brushes.Black, mmTOinch(Me.LeftPageMargin + 2), mmTOinch(Me.TopPageMargin + 8 * VyskaRadku))

         .DrawString("Duben :", FontArial12Bold, Brushes.Black, mmTOinch(Me.LeftPageMargin + 2), mmTOinch(Me.TopPageMargin + 9 * VyskaRadku))
         .DrawString("Březen :", FontArial12Bold, Brushes.Black, mmTOinch(Me.LeftPageMargin + 2), mmTOinch(Me.TopPageMargin + 10 * VyskaRadku))
         .DrawString("Únor :", FontArial12Bold, Brushes.Black, mmTOinch(Me.LeftPageMargin + 2), mmTOinch(Me.TopPageMargin + 11 * VyskaRadku))
         .DrawString("Leden :", FontArial12Bold, Brushes.Black, mmTOinch(Me.LeftPageMargin + 2), mmTOinch(Me.TopPageMargin + 12 * VyskaRadku))

      End With

   End Sub

   Sub TiskZakladnichUdaju(ByRef e As System.Drawing.Printing.PrintPageEventArgs)

   End Sub

   Sub TiskDatumu(ByRef e As System.Drawing.Printing.PrintPageEventArgs)



   End Sub


   ''' <summary>
   ''' For each month, draws the amount right-aligned and a filled, blue-outlined bar starting 1 mm
   ''' right of the vertical axis, Mesic / mm_odpovida millimetres long. It relies on Vypocet having
   ''' run first in the same PrintPage call. The pen and brush created here are disposed at the end.
   ''' </summary>
   Sub TiskHodnot(ByRef e As System.Drawing.Printing.PrintPageEventArgs)


      Dim MyBluePen As New Pen(Color.Blue)
      Dim myBrush As New SolidBrush(Color.AliceBlue)
      Barvy(1) = Color.AliceBlue
      Barvy(2) = Color.Brown
      Barvy(3) = Color.LawnGreen
      Barvy(4) = Color.MediumPurple
      Barvy(5) = Color.Olive
      Barvy(6) = Color.AliceBlue
      Barvy(7) = Color.Aquamarine
      Barvy(8) = Color.Yellow
      Barvy(9) = Color.Pink
      Barvy(10) = Color.YellowGreen
      Barvy(11) = Color.RosyBrown
      Barvy(12) = Color.Red


      For i = 1 To 12
         myBrush.Color = Barvy(i)
         Dim s As String = Mesic(i).ToString("#,##0.00")
         ' Width in page units; subtracting it right-aligns the text so that it ends at 182 mm
         ' plus 50 hundredths of an inch.
         Dim w As Integer = e.Graphics.MeasureString(s, FontArial12Bold).Width
         e.Graphics.DrawString(s, FontArial12Bold, Brushes.Black, mmTOinch(Me.LeftPageMargin + 182) - w + 50, mmTOinch(Me.TopPageMargin + (13 - i) * VyskaRadku))
         ' The row for month i is 13 - i; the bar top is 7 mm above that row line and the bar is
         ' 16 mm high. Example: March is row 10, so with top margin 5 the bar runs from 198 to 214
         ' mm around the label line at 205 mm.
         e.Graphics.FillRectangle(myBrush, mmTOinch(Me.LeftPageMargin + 31), mmTOinch(Me.TopPageMargin - 7 + (13 - i) * VyskaRadku), mmTOinch(CInt(Mesic(i) / mm_odpovida)), mmTOinch(16))
         e.Graphics.DrawRectangle(MyBluePen, mmTOinch(Me.LeftPageMargin + 31), mmTOinch(Me.TopPageMargin - 7 + (13 - i) * VyskaRadku), mmTOinch(CInt(Mesic(i) / mm_odpovida)), mmTOinch(16))

      Next
      MyBluePen.Dispose()
      myBrush.Dispose()


   End Sub

   '        vypocet

   Private Sub Vypocet()

      ' Vypocet re-queries the invoices on every call and rebuilds the sums, so nothing carries
      ' over between pages or repeated prints.
      Dim pom, max As Integer
      Dim oFakturaEng As New FakturaEng
      oSeznamVydanychFaktur = oFakturaEng.GetFakturaByYear(ROK)

      ' ReDim without Preserve gives a fresh zeroed array with slots 0 to 12, so the month of
      ' DatumVystaveni can be used directly as the index.
      ReDim Mesic(12)
      For Each o As Faktura In oSeznamVydanychFaktur
         Mesic(o.DatumVystaveni.Month) += o.Cena
      Next

      max = 0
      ' pom is an Integer, so each monthly sum is rounded to a whole number before it is compared.
      For Each pom In Mesic
         max = Math.Max(max, pom)
      Next

      ' The quotient is rounded to Integer on assignment. When the largest month is small or zero
      ' it comes out 0, and the next line raises it to 1, so TiskHodnot never divides by zero.
      mm_odpovida = max / MaxDelkaGrafu
      If mm_odpovida < 1 Then mm_odpovida = 1

   End Sub

   ''' <summary>
   ''' The order matters: Vypocet must precede TiskHodnot, which reads Mesic and mm_odpovida.
   ''' e.HasMorePages is not set, so it stays False and printing ends after this page.
   ''' </summary>
   Public Sub PrintPage(ByRef e As System.Drawing.Printing.PrintPageEventArgs)

      PageCount += 1

      mKursor.Y = 0
      oSetting.LoadSetting()

      Vypocet()
      TiskZakladnichUdaju(e)
      TiskGrafu(e)
      TiskDatumu(e)
      TiskHodnot(e)

   End Sub

   ' preveod z mm na inch - x je v mm

   Public Function mmTOinch(ByVal x As Integer) As Integer
      ' Converts millimetres to hundredths of an inch, the default unit of a print page's
      ' Graphics, rounded to Integer. Example: 30 mm gives 3000 / 25.4 = 118.1, so 118.
      mmTOinch = x * 100 / 25.4
   End Function

End Class
