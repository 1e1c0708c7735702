' Prints a one-page bar chart of order value per technician for the year in ROK, with each month's
' row split into one thin bar per technician. PrintPage runs Vypocet first, which loads the year's
' orders and all technicians and fills the Technik array with each technician's monthly sums.
' Vypocet also sets the shared scale mm_odpovida and the per-technician bar height VyskaObdelnika.
' TiskGrafu then draws the frame and month labels, and TiskHodnot draws amounts, bars and names
' from that state. Coordinates are in millimetres from the margins, converted by mmTOinch.
Imports System
Public Class rptObratTechnici

   ' nastaveni
   Private oSetting As New Setting

   ' souprava tisku
   Private mvarFaktura As Faktura

   ' datumovy rozsah tisku
   Public ROK As Integer = DateTime.Now.Year
   ''' <summary>
   ''' Longest possible bar in millimetres, shared by all technicians so that their bars are
   ''' comparable.
   ''' </summary>
   Private MaxDelkaGrafu As Integer = 140
   ''' <summary>
   ''' Currency units per millimetre of bar, at least 1, taken from the largest single
   ''' technician-month.
   ''' </summary>
   Private mm_odpovida As Integer = 1

   ''' <summary>
   ''' Height of one technician's bar in millimetres; Vypocet overwrites it with VyskaRadku divided
   ''' by the number of technicians.
   ''' </summary>
   Private VyskaObdelnika = 20
   ''' <summary>
   ''' One entry per technician, in the order GetTechnikAll returns them; that order fixes each
   ''' technician's position within a month row and its colour.
   ''' </summary>
   Private Technik() As TechnikObrat
   Private Barvy(12) As Color
   ''' <summary>
   ''' Height in millimetres of the band for one month, shared by all of that month's technician
   ''' bars.
   ''' </summary>
   Private VyskaRadku As Integer = 20

   Private oSeznamZakazek As ZakazkaList

   ' promenne
   Private oSeznamTechniku As TechnikList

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


   ''' <summary>
   ''' Monthly sums for one technician, with Mesic indexed by month 1 to 12. ID is used to match
   ''' orders, and Jmeno is the full name printed on the bar.
   ''' </summary>
   Private Structure TechnikObrat
      Public Mesic() As Double
      Public ID As String
      Public Jmeno As String
   End Structure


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
   ''' Draws the title, axes and month labels. December is in row 1 at the top and January in row
   ''' 12, matching the 13 - j rows in TiskHodnot.
   ''' </summary>
   Sub TiskGrafu(ByRef e As System.Drawing.Printing.PrintPageEventArgs)

      With e.Graphics

         .DrawString("Sestava na rok " & ROK.ToString, Me.FontArial16U, Brushes.Black, mmTOinch(Me.LeftPageMargin + 2), mmTOinch(Me.TopPageMargin))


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
   ''' For each month j, stacks every technician's bar downward inside that month's band, which
   ''' starts 7 mm above the month label line. Technician i starts (i - 1) * VyskaObdelnika mm below
   ''' the band top. Each entry gets its amount at the right, a filled and outlined bar, and the
   ''' name in 8 pt. Example: with 4 technicians the bars are 5 mm high, and the third technician in
   ''' December (row 1) starts at 5 - 7 + 20 + 10 = 28 mm.
   ''' </summary>
   Sub TiskHodnot(ByRef e As System.Drawing.Printing.PrintPageEventArgs)


      Dim i As Integer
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

      For j = 1 To 12
         i = 1
         For Each oObrat As TechnikObrat In Technik
            ' The colour follows the technician's position, so a technician keeps the same colour
            ' in every month. Barvy has slots 1 to 12 only, so from the 13th technician the colours
            ' repeat.
            myBrush.Color = Barvy((i - 1) Mod 12 + 1)
            Dim s As String = oObrat.Mesic(j).ToString("#,##0.00")
            Dim w As Integer = e.Graphics.MeasureString(s, FontArial12Bold).Width
            ' Subtracting the measured width right-aligns the amount at 182 mm plus 50 hundredths
            ' of an inch, level with the top of its bar.
            e.Graphics.DrawString(s, FontArial12Bold, Brushes.Black, mmTOinch(Me.LeftPageMargin + 182) - w + 50, mmTOinch(Me.TopPageMargin - 7 + (13 - j) * VyskaRadku + (i - 1) * VyskaObdelnika))
            e.Graphics.FillRectangle(myBrush, mmTOinch(Me.LeftPageMargin + 31), mmTOinch(Me.TopPageMargin - 7 + (13 - j) * VyskaRadku + (i - 1) * VyskaObdelnika), mmTOinch(CInt(oObrat.Mesic(j) / mm_odpovida)), mmTOinch(VyskaObdelnika))
            e.Graphics.DrawRectangle(MyBluePen, mmTOinch(Me.LeftPageMargin + 31), mmTOinch(Me.TopPageMargin - 7 + (13 - j) * VyskaRadku + (i - 1) * VyskaObdelnika), mmTOinch(CInt(oObrat.Mesic(j) / mm_odpovida)), mmTOinch(VyskaObdelnika))
            ' The name is drawn 1 mm right of where the bar starts, so it shows even when the bar
            ' has zero length.
            e.Graphics.DrawString(oObrat.Jmeno, FontArial8, Brushes.Black, mmTOinch(Me.LeftPageMargin + 32), mmTOinch(Me.TopPageMargin - 7 + (13 - j) * VyskaRadku + (i - 1) * VyskaObdelnika))
            i += 1
         Next
      Next
      MyBluePen.Dispose()
      myBrush.Dispose()

   End Sub

   '        vypocet

   Private Sub Vypocet()


      ' Vypocet re-reads orders and technicians on every call and rebuilds Technik from scratch,
      ' so sums never carry over between pages.
      Dim max, i, j, k As Integer
      max = 0
      Dim oTechnikEng As TechnikEng
      Dim oZakazkaEng As New ZakazkaEng

      oSeznamZakazek = oZakazkaEng.GetZakazkaByYear(ROK)

      'Spočítám použité zdroje pro dané měsíce

      oTechnikEng = New TechnikEng
      oSeznamTechniku = oTechnikEng.GetTechnikAll()
      ' One slot per technician; with no technicians the array is empty and TiskHodnot draws no
      ' bars.
      ReDim Technik(oSeznamTechniku.Count - 1)

      i = 0
      For Each p As Technik In oSeznamTechniku
         Technik(i).ID = p.ID
         Technik(i).Jmeno = p.Jmeno + " " + p.Prijmeni
         ' Thirteen zeroed slots, 0 to 12, so the month of DatumZadani indexes directly; slot 0
         ' stays unused.
         ReDim Technik(i).Mesic(12)
         For j = 0 To 11
            Technik(i).Mesic(j) = 0
         Next
         ' Every order is checked against every technician, so the work grows with technicians
         ' times orders. An order whose technician ID matches no listed technician is left out of
         ' the chart.
         For Each z As Zakazka In oSeznamZakazek
            If Technik(i).ID = z.Technik.ID Then
               Technik(i).Mesic(z.DatumZadani.Month) += z.Cena
            End If

         Next
         i += 1
      Next


      ' The scale comes from the single largest technician-month across all entries, so every bar
      ' on the page uses the same amount per millimetre.
      For Each o In Technik
         For k = 1 To 12
            max = Math.Max(max, o.Mesic(k))
         Next
      Next

      ' Rounded to Integer on assignment, then raised to 1 when the largest sum is small or zero,
      ' which avoids division by zero in TiskHodnot. Example: a largest month of 7 000 gives 50,
      ' so a 3 500 month draws a 70 mm bar.
      mm_odpovida = max / MaxDelkaGrafu
      If mm_odpovida < 1 Then mm_odpovida = 1
      ' Splits the 20 mm month band evenly among the technicians so that all their bars fit in one
      ' row; with 4 technicians each bar gets 5 mm.
      VyskaObdelnika = VyskaRadku / oSeznamTechniku.Count

   End Sub

   ''' <summary>
   ''' Vypocet must run before TiskHodnot because it sets Technik, mm_odpovida and VyskaObdelnika.
   ''' HasMorePages is left False, so the document is a single page.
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
      ' Millimetres to hundredths of an inch, rounded to Integer; for example, 20 mm gives 78.7,
      ' so 79.
      mmTOinch = x * 100 / 25.4
   End Function

End Class
