''' <summary>
''' Envelope and label printing: the templates kept in Envelopes.xml and PagesLabels.xml beside the
''' program, and the pages C_ReportObalky and C_ReportLabels draw.
''' </summary>
Public Class EnvelopeLabelTests
    ''' <summary>
    ''' xUnit runs this before every test, so with both XML files gone each test starts from the
    ''' templates the engines create on first read; File.Delete does nothing when a file is missing.
    ''' </summary>
    Public Sub New()
        File.Delete(Application.StartupPath & "/Envelopes.xml")
        File.Delete(Application.StartupPath & "/PagesLabels.xml")
    End Sub

    <Fact>
    Public Sub EnvelopeTemplateIsCreatedChangedReloadedAndRemoved()
        Dim list As C_SeznamEnvelopes = New C_EnvelopesEng().GetEnvelopesAll()
        ' With no file, the engine supplies four envelope templates; the one added here makes five
        ' after the reload.
        Assert.Equal(4, list.Count)
        Dim env As New C_Envelope
        env.IsNew = True
        env.Page_ID = "DL_110_220"
        env.PageSizeWidth = 220
        env.PageSizeHeight = 110
        env.Receiver_Left = 90
        env.Sender_Font = New Font("Arial", 10)
        env.Receiver_Font = New Font("Arial", 14, FontStyle.Bold)
        list.Add(env)
        Assert.True(env.Update())
        ' Edit followed by the list's Update saves the change from 90 to 100, which the reload
        ' reads back.
        env.Edit()
        env.Receiver_Left = 100
        list.Update()

        ' A second template under a taken name is refused and never written.
        Dim twin As New C_Envelope
        twin.IsNew = True
        twin.Page_ID = "DL_110_220"
        list.Add(twin)
        Assert.False(twin.Update())

        Dim reloaded As C_SeznamEnvelopes = New C_EnvelopesEng().GetEnvelopesAll()
        ' Four defaults plus DL_110_220 give 5, so the refused twin added no second row.
        Assert.Equal(5, reloaded.Count)
        Dim back As C_Envelope = reloaded.ItemName("DL_110_220")
        Assert.Equal(220, back.PageSizeWidth)
        Assert.Equal(100, back.Receiver_Left)
        ' A size of 14.0F read back shows the receiver font is stored with its size, not only its
        ' name.
        Assert.Equal(14.0F, back.Receiver_Font.Size)

        ' Removing from a list writes the file at once: a fresh engine reads four templates, and
        ' ItemName gives Nothing for the removed one.
        reloaded.Remove(back)
        Dim afterRemove As C_SeznamEnvelopes = New C_EnvelopesEng().GetEnvelopesAll()
        Assert.Equal(4, afterRemove.Count)
        Assert.Null(afterRemove.ItemName("DL_110_220"))
    End Sub

    <Fact>
    Public Sub LabelTemplateIsCreatedChangedReloadedAndRemoved()
        ' The first read creates the file with template "1" once, its top corner 5 mm.
        Dim list As C_SeznamPagesLabels = New C_PageLabelsEng().GetPagesLabelsAll()
        Assert.Equal(1, list.Count)
        Assert.Equal(5, list(0).UpCornerDistanc)

        Dim page As New C_PageLabels
        page.IsNew = True
        page.Page_ID = "A4_3x8"
        page.PageSizeWidth = 210
        page.PageSizeHeight = 297
        page.UpCornerDistanc = 12
        page.ColumnsCount = 3
        page.RowsCount = 8
        page.PageLabelsFont = New Font("Arial", 10)
        list.Add(page)
        Assert.True(page.Update())
        page.Edit()
        page.UpCornerDistanc = 15
        ' The change from 12 to 15 is saved through the list, as for envelopes above.
        list.Update()

        Dim reloaded As C_SeznamPagesLabels = New C_PageLabelsEng().GetPagesLabelsAll()
        ' The default "1" plus A4_3x8 make two.
        Assert.Equal(2, reloaded.Count)
        Dim back As C_PageLabels = reloaded.ItemName("A4_3x8")
        Assert.Equal(15, back.UpCornerDistanc)
        Assert.Equal(3, back.ColumnsCount)
        Assert.Equal(8, back.RowsCount)

        reloaded.Remove(back)
        Dim afterRemove As C_SeznamPagesLabels = New C_PageLabelsEng().GetPagesLabelsAll()
        Assert.Equal(1, afterRemove.Count)
        Assert.Equal("1", afterRemove(0).Page_ID)
    End Sub

    <Fact>
    Public Sub EnvelopeAndLabelFilesKeepEachTemplateOnceOverCallsOnOneObject()
        Dim f As New Font("Arial", 10)
        Dim env As New DBEnvelopes()
        ' Calls DBEnvelopes directly: four defaults, plus one insert, minus the deleted
        ' C6_114_162, give 4; the update of the same id adds nothing.
        env.InsertPage("DL_110_220", 220, 110, 0, "R", "S", True, 10, 10, 90, 50, False, f, f, False, 10, 10, 50, 50)
        env.UpdatePage("DL_110_220", 220, 110, 0, "R", "S", True, 10, 10, 100, 50, False, f, f, False, 10, 10, 50, 50)
        env.DeletePage("C6_114_162")
        Assert.Equal(4, env.GetAllRecords().Tables(0).Rows.Count)
        ' Reading twice on the same object must return the same four rows, not append the file's
        ' rows again.
        Assert.Equal(4, env.GetAllRecords().Tables(0).Rows.Count)
        Assert.Equal(4, New C_EnvelopesEng().GetEnvelopesAll().Count)

        Dim labels As New DBPagesLabel()
        labels.InsertPage("A4_3x8", "", 210, 297, 0, 12, 700, 370, 3, 8, f)
        labels.InsertPage("A4_2x7", "", 210, 297, 0, 12, 1050, 420, 2, 7, f)
        labels.UpdatePage("A4_3x8", "", 210, 297, 0, 15, 700, 370, 3, 8, f)
        labels.DeletePage("A4_2x7")
        ' One default plus two inserts, minus A4_2x7, leaves 2, again the same on a second read.
        Assert.Equal(2, labels.GetAllRecords().Tables(0).Rows.Count)
        Assert.Equal(2, labels.GetAllRecords().Tables(0).Rows.Count)
        Assert.Equal(2, New C_PageLabelsEng().GetPagesLabelsAll().Count)
    End Sub

    <Fact>
    Public Sub EnvelopeFileWithoutPageLeftMarginIsReadOnceWithMarginZero()
        ' A hand-written file holds two envelopes with no PageLeftMargin element.
        File.WriteAllText(Application.StartupPath & "/Envelopes.xml", "<NewDataSet>" &
            "<Envelopes><Page_ID>C6_114_162</Page_ID><PageSizeWidth>162</PageSizeWidth><PageSizeHeight>114</PageSizeHeight></Envelopes>" &
            "<Envelopes><Page_ID>C5_162_229</Page_ID><PageSizeWidth>229</PageSizeWidth><PageSizeHeight>162</PageSizeHeight></Envelopes>" &
            "</NewDataSet>")
        Dim list As C_SeznamEnvelopes = New C_EnvelopesEng().GetEnvelopesAll()
        Assert.Equal(2, list.Count)
        ' The missing element reads as margin 0 instead of failing the load.
        Assert.Equal(0, list.ItemName("C5_162_229").PageLeftMargin)
        ' After the engine's read the file still has two rows, so reading added neither defaults
        ' nor duplicates.
        Assert.Equal(2, New DBEnvelopes().GetAllRecords().Tables(0).Rows.Count)
    End Sub

    <Fact>
    Public Sub LabelTemplateWithAnUnreadableSizeOrFontIsLeftOut()
        Dim f As New Font("Arial", 10)
        Dim labels As New DBPagesLabel()
        labels.InsertPage("NoFont", "", 210, 297, 0, 12, 700, 370, 3, 8, f)
        labels.InsertPage("NoWidth", "", 210, 297, 0, 12, 700, 370, 3, 8, f)
        ' The file is edited through a DataSet so one template gets a font text that cannot be
        ' parsed and the other a null width.
        Dim ds As New DataSet()
        ds.ReadXml(Application.StartupPath & "/PagesLabels.xml")
        For Each row As DataRow In ds.Tables(0).Rows
            If row("Page_ID").ToString() = "NoFont" Then row("PageLabelsFont") = "not a font"
            If row("Page_ID").ToString() = "NoWidth" Then row("PageSizeWidth") = DBNull.Value
        Next
        ds.WriteXml(Application.StartupPath & "/PagesLabels.xml")

        Dim list As C_SeznamPagesLabels = New C_PageLabelsEng().GetPagesLabelsAll()
        ' Both spoiled templates are skipped instead of aborting the load, leaving only the
        ' default "1" with a usable font.
        Assert.Equal(1, list.Count)
        Assert.Equal("1", list(0).Page_ID)
        Assert.NotNull(list(0).PageLabelsFont)
    End Sub

    <Fact>
    Public Sub EnvelopePageDrawsReceiverAndSenderOnlyWhenAsked()
        ' Positions are in millimetres; a bitmap's Graphics counts 100 units an inch.
        Dim report As New C_ReportObalky
        report.Sender = "Zubní laboratoř" & vbCrLf & "Krátká 5"
        report.Receiver = "Ordinace" & vbCrLf & "Dlouhá 12" & vbCrLf & "110 00 Praha 1"
        report.FontSender = New Font("Arial", 12, FontStyle.Bold)
        report.FontReciever = New Font("Arial", 12, FontStyle.Bold)
        report.LeftMarginSender = 10
        report.TopMarginSender = 10
        report.LeftMarginReciever = 120
        report.TopMarginReciever = 65
        report.PrintSenderYes = True
        Dim page As Bitmap = DrawPage(AddressOf report.PrintPage)
        ' The receiver sits at 120 mm and 65 mm: 120 * 100 / 25.4 = 472.4 and 65 * 100 / 25.4 =
        ' 255.9, hence the box at 472, 256; the sender's 10 mm gives about 39.
        Assert.True(Inked(page, 472, 256, 200, 50))
        Assert.True(Inked(page, 39, 39, 150, 40))
        ' A 30-unit strip, about 7.6 mm, down the whole left edge stays empty, so nothing is drawn
        ' left of either margin.
        Assert.False(Inked(page, 0, 0, 30, 1100))

        report.PrintSenderYes = False
        page = DrawPage(AddressOf report.PrintPage)
        ' Without PrintSenderYes the receiver is still drawn, but the sender's box stays empty.
        Assert.True(Inked(page, 472, 256, 200, 50))
        Assert.False(Inked(page, 39, 39, 150, 40))
    End Sub

    <Fact>
    Public Sub LabelPageDrawsTheReceiverInEveryCellOfTheGrid()
        ' Distances are kept in tenths of a millimetre: 950 is 95 mm between columns.
        Dim report As New C_ReportLabels
        report.Receiver = "Ordinace" & vbCrLf & "Dlouhá 12"
        report.FontReciever = New Font("Arial", 10)
        report.LeftMargin = 20
        report.TopMargin = 5
        report.CountColumns = 2
        report.CountRows = 3
        report.HorizontDistanc = 950
        report.VerticalDistanc = 250
        Dim page As Bitmap = DrawPage(AddressOf report.PrintPage)
        For row As Integer = 0 To 2
            For col As Integer = 0 To 1
                ' For row 1, column 1: x = (20 + 95) * 100 / 25.4 = 452.8, so 453, and y = (5 +
                ' 25) * 100 / 25.4 = 118.1, so 118.
                Assert.True(Inked(page, CInt((20 + 95 * col) * 100 / 25.4), CInt((5 + 25 * row) * 100 / 25.4), 60, 20))
            Next
        Next
        ' The band where a fourth row would start, y = 80 * 100 / 25.4, so 315, is empty across
        ' the page, so only three rows are drawn.
        Assert.False(Inked(page, 0, CInt((5 + 25 * 3) * 100 / 25.4), 850, 100))
        ' A third column would start at 210 * 100 / 25.4, so 827; that strip is blank down the
        ' page, so only two columns are drawn.
        Assert.False(Inked(page, CInt((20 + 95 * 2) * 100 / 25.4), 0, 60, 1100))
    End Sub

    ''' <summary>
    ''' Lets DrawPage call either report's PrintPage through AddressOf, with no printer involved.
    ''' </summary>
    Private Delegate Sub PrintPageHandler(ByRef e As PrintPageEventArgs)

    Private Function DrawPage(ByVal print As PrintPageHandler) As Bitmap
        ' 850 by 1100 units is a letter-size page at 100 units an inch; a new Bitmap starts fully
        ' transparent, which Inked depends on.
        Dim bmp As New Bitmap(850, 1100)
        Dim bounds As New Rectangle(0, 0, 850, 1100)
        Dim e As New PrintPageEventArgs(Graphics.FromImage(bmp), bounds, bounds, New PageSettings())
        print(e)
        ' Only the Graphics is disposed; the drawn bitmap is returned for Inked to read.
        e.Graphics.Dispose()
        Return bmp
    End Function

    ''' <summary>True when anything was drawn inside the rectangle.</summary>
    Private Function Inked(ByVal bmp As Bitmap, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer) As Boolean
        ' The box is clipped to the bitmap, so the third-column check (827 + 60 > 850) reads only
        ' columns 827 to 849; any pixel with alpha above 0 counts as drawn.
        For px As Integer = Math.Max(x, 0) To Math.Min(x + w, bmp.Width) - 1
            For py As Integer = Math.Max(y, 0) To Math.Min(y + h, bmp.Height) - 1
                If bmp.GetPixel(px, py).A > 0 Then Return True
            Next
        Next
        Return False
    End Function
End Class
