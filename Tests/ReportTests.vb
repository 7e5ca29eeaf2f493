Imports System.Drawing.Printing
Imports System.IO
Imports Elrovo.DLL

Public Class ReportTests

    <Fact>
    Public Sub TimeBankSummaryHoldsItsTransactions()
        Dim uTimeBank As New Tempus.cTimeBank
        ' The second detail holds "<" and ">", which must reach the HTML escaped yet read back
        ' intact after decoding.
        For Each uDetails As String In {"Heures supplémentaires", "Congé <férié>"}
            Dim uTransaction As New Tempus.cTransaction
            uTransaction.DateWritten = New Date(2024, 3, 4)
            uTransaction.Details = uDetails
            uTransaction.TimeAdd = New TimeSpan(2, 30, 0)
            uTransaction.TimeBalance = New TimeSpan(2, 30, 0)
            uTimeBank.ListTransaction.Add(uTransaction)
        Next

        ' GetSummary needs only the transactions in the list; no database is selected at this
        ' point.
        Dim uHtml As String = New Tempus.cTimeBankReport().GetSummary(uTimeBank)

        ' Title row, column names, then one row per transaction.
        Assert.Equal(4, System.Text.RegularExpressions.Regex.Matches(uHtml, "<tr[ >]").Count)
        ' Entities are decoded so the accented and bracketed text can be compared as written. "-
        ' -" is one of the cells the summary must show.
        Dim uText As String = System.Net.WebUtility.HtmlDecode(uHtml)
        For Each uCell As String In {"Liste des transactions", "Débit (-)", "Heures supplémentaires", "Congé <férié>", "- -"}
            Assert.Contains(uCell, uText)
        Next

        ' A deposit of today is in the list of a span that ends today.
        TestDatabase.Use()
        Dim uEmployee As Integer = TestDatabase.PutEmployee(Nothing, "Rapport7602")
        uTimeBank.AddTime(uEmployee, New TimeSpan(2, 0, 0), "Dépôt")
        Assert.Equal("Dépôt", Assert.Single(uTimeBank.GetTimeBank(uEmployee, Today, Today)).Details)
    End Sub

    <Fact>
    Public Sub ActivityReportGivesTheDecimalTimeWithItsHundredths()
        ' 34 h 30 min must show both as 34:30 and, after "Temps decimal:", as 34.5, since 30
        ' minutes is 0.5 hour; the regex also checks that order.
        Dim uHtml As String = New Tempus.cActivityReport().GetHtmlCompiledGrid(New Date(2038, 3, 7), New Date(2038, 3, 13), New TimeSpan(34, 30, 0))

        Assert.Matches(">34:30<[\s\S]*Temps decimal:[\s\S]*>34\.5<", uHtml)
    End Sub

    <Fact>
    Public Sub BudgetReportCarriesWholeDaysIntoThePaddedDays()
        TestDatabase.Use()
        Dim uEmployee As Integer = TestDatabase.PutEmployee(Nothing, "Rapport7601")
        Dim uPunches As New List(Of Tempus.cPunch)
        ' Sunday to Tuesday 12:00, 12:00 and 10:30: 34:30 by Tuesday.
        For Each uHours As Double In {12, 12, 10.5}
            Dim uPunch As New Tempus.cPunch
            uPunch.EmployeeID = uEmployee
            uPunch.TimeIN = New Date(2038, 3, 7 + uPunches.Count, 8, 0, 0)
            uPunch.TimeOUT = uPunch.TimeIN.AddHours(uHours)
            uPunches.Add(uPunch)
        Next

        Dim uReport As New Tempus.cPrintBudgetReport
        uReport.AddPunchList(uPunches, New Date(2038, 3, 7))

        ' The first department's first summary element holds the employee's week, one entry per
        ' day.
        Dim uWeek As List(Of Tempus.cWeekTime) = uReport.ListDept(0).ListSummaryElement(0).ListWeekTime
        ' The running total is 12, 24, then 34.5 hours. Wednesday to Saturday have no punch and
        ' carry 34:30, making seven entries.
        Assert.Equal({"12:00", "24:00", "34:30", "34:30", "34:30", "34:30", "34:30"}, uWeek.Select(Function(w) w.TimeCumulToString))

        ' A week with no punch is still the seven days asked.
        uWeek = New Tempus.cWeekTime().GetList(New List(Of Tempus.cPunch), New Tempus.cEmployee, New Date(2038, 3, 7), New Date(2038, 3, 14))
        Assert.Equal(Enumerable.Range(7, 7), uWeek.Select(Function(w) w.uDate.Day))
    End Sub

    <Fact>
    Public Sub ReportLogoIsShrunkIntoItsBoxWhateverItsShape()
        ' A wide 400 × 100 and a tall 100 × 400 picture must both land within the 160 × 70 box,
        ' each side at least 1 pixel.
        For Each uSize As Drawing.Size In {New Drawing.Size(400, 100), New Drawing.Size(100, 400)}
            Dim uLogo As Drawing.Bitmap = New Tempus.cTools().FitImage(New Drawing.Bitmap(uSize.Width, uSize.Height), 160, 70)
            Assert.InRange(uLogo.Width, 1, 160)
            Assert.InRange(uLogo.Height, 1, 70)
        Next
    End Sub

    ''' <summary>
    ''' Eight employees with one 8-hour punch each on March 8 fill one department. The printed PDF
    ''' must reach the last one, Budget7608, and the week's end date, March 13.
    ''' </summary>
    <Fact>
    Public Sub BudgetReportPrintsADepartmentOfEightEmployeesToItsSeventhDay()
        TestDatabase.Use()
        Dim uReport As New Tempus.cPrintBudgetReport
        For i As Integer = 1 To 8
            Dim uPunch As New Tempus.cPunch
            uPunch.EmployeeID = TestDatabase.PutEmployee(Nothing, "Budget760" & i)
            uPunch.TimeIN = New Date(2038, 3, 8, 8, 0, 0)
            uPunch.TimeOUT = uPunch.TimeIN.AddHours(8)
            uReport.AddPunchList(New List(Of Tempus.cPunch)({uPunch}), New Date(2038, 3, 7))
        Next
        ' The PDFs present before printing are listed so that WaitForPdf picks only the new one.
        Dim uBefore As List(Of String) = PdfFiles()

        uReport.Print(New PrinterSettings)

        ' The path is quoted for spaces, and "-" makes pdftotext write the text to standard
        ' output.
        Dim uText As String = RunTool("pdftotext", """" & WaitForPdf(uBefore) & """ -")
        Assert.Contains("Budget7608", uText)
        Assert.Contains("au: " & New Date(2038, 3, 13).ToShortDateString, uText)
    End Sub

    <Fact>
    Public Sub TwoPagesPrintToThePdfPrinterWithTheirNumbers()
        Dim uBefore As List(Of String) = PdfFiles()
        Dim uDocument As New cDocumentToPrint(New PrinterSettings)
        For i As Integer = 1 To 2
            Dim uPage As New cPage
            uPage.AddElementRectangle(1, 20, 40, 760, 28, True, Color.Black, Brushes.LightGray)
            ' The text is built from cPage.PageInfo's members when the page is made, yet each
            ' printed page must read "Page n de 2" with its own number.
            uPage.AddElementString("Page " & cPage.PageInfo.PageNumber & " de " & cPage.PageInfo.PageNBR, 68, 45, New Font("Arial", 11), Brushes.Black)
            uDocument.AddPage(uPage)
        Next
        uDocument.Print()

        Dim uPdf As String = WaitForPdf(uBefore)
        ' pdfinfo must report exactly 2 pages.
        Assert.Matches("Pages:\s+2\n", RunTool("pdfinfo", uPdf))
        Dim uText As String = RunTool("pdftotext", """" & uPdf & """ -")
        Assert.Contains("Page 1 de 2", uText)
        Assert.Contains("Page 2 de 2", uText)
    End Sub

    <Fact>
    Public Sub ShippingLabelPrintsInLandscape()
        TestDatabase.Use()
        Dim uBefore As List(Of String) = PdfFiles()
        Dim uCustomer As New Tempus.hCustomers
        uCustomer.Info_Name = "Quincaillerie Dubé"
        uCustomer.Info_Address = "12 rue des Érables"
        uCustomer.Info_Town = "Québec"

        uCustomer.PrintShippingLabel("Marie Tremblay", New PrinterSettings)

        Dim uPdf As String = WaitForPdf(uBefore)
        ' pdfinfo gives "Page size: W x H". A landscape label needs W greater than H, and the
        ' matched text is shown if the assertion fails.
        Dim uSize As Text.RegularExpressions.Match = Text.RegularExpressions.Regex.Match(RunTool("pdfinfo", uPdf), "Page size:\s+([\d.]+) x ([\d.]+)")
        Assert.True(Val(uSize.Groups(1).Value) > Val(uSize.Groups(2).Value), uSize.Value)
        Dim uText As String = RunTool("pdftotext", """" & uPdf & """ -")
        ' The contact name is printed after "A/S: ", and the accented address lines must come
        ' through unchanged.
        For Each uLine As String In {"Quincaillerie Dubé", "A/S: Marie Tremblay", "12 rue des Érables"}
            Assert.Contains(uLine, uText)
        Next
    End Sub

    <Fact>
    Public Sub StringWrapKeepsEveryWordWithinTheWidth()
        Dim uCommon As New Common
        Dim uImage As New Bitmap(16, 16)
        Dim uFont As New Font("Arial", 10)
        Dim uText As String = "Installer les fenêtres du deuxième étage et vérifier l'étanchéité des joints avant la fin de semaine"

        ' The text is wrapped to 200 pixels, measured with the font on the given image.
        Dim uLines As List(Of String) = uCommon.StringWrap(uImage, uText, uFont, 200)

        Assert.True(uLines.Count > 1)
        ' Joining the lines with single spaces must give back the text, so no word is lost, split
        ' or reordered.
        Assert.Equal(uText, String.Join(" ", uLines))
        For Each uLine As String In uLines
            Assert.True(uCommon.GetTextWidth(uImage, uLine, uFont) <= 200, uLine)
        Next
        ' Empty text gives no lines at all.
        Assert.Empty(uCommon.StringWrap(uImage, "", uFont, 200))
    End Sub

    <Fact>
    Public Sub BadgeBarcodeReadsBackAsItsCode()
        ' As cEmployee.GetBadgeImageT makes it, drawn three times larger as a printer would.
        Dim uBarcode As New cBarcode93(1)
        ' The width passed is 400, yet the test expects the image width to equal the barcode's own
        ' Width.
        Dim uImage As Image = uBarcode.GenerateBarcode("EMP-0421b", 400, 50)
        ' The bars are drawn three times wider on a white background, with 30 pixels of margin on
        ' each side. Nearest-neighbour scaling keeps each bar edge sharp for the scanner.
        Dim uScan As New Bitmap(uBarcode.Width * 3 + 60, 150)
        Using g As Graphics = Graphics.FromImage(uScan)
            g.Clear(Color.White)
            g.InterpolationMode = Drawing2D.InterpolationMode.NearestNeighbor
            g.DrawImage(uImage, 30, 0, uBarcode.Width * 3, 150)
        End Using
        Dim uFile As String = Path.Combine(Path.GetTempPath(), "badge-barcode.png")
        uScan.Save(uFile, Imaging.ImageFormat.Png)

        Assert.Equal(uBarcode.Width, uImage.Width)
        ' zbarimg -q prints only the symbol type and the data, such as "CODE-93:EMP-0421b", ending
        ' with a line break that Trim removes.
        Assert.Equal("CODE-93:EMP-0421b", RunTool("zbarimg", "-q """ & uFile & """").Trim)
    End Sub

    ''' <summary>
    ''' The PDFs that CUPS-PDF has written (~/PDF, or its ANONYMOUS spool folder).
    ''' </summary>
    Friend Shared Function PdfFiles() As List(Of String)
        Dim uFiles As New List(Of String)
        ' Folders that do not exist are skipped, and full paths are returned so they compare with
        ' the list WaitForPdf is given.
        For Each uFolder As String In {Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF"), "/var/spool/cups-pdf/ANONYMOUS"}
            If Directory.Exists(uFolder) Then uFiles.AddRange(Directory.GetFiles(uFolder, "*.pdf"))
        Next
        Return uFiles
    End Function

    ''' <summary>
    ''' The first PDF not in Before, once pdfinfo can read it whole (CUPS-PDF writes it in place).
    ''' </summary>
    Friend Shared Function WaitForPdf(ByVal Before As List(Of String)) As String
        ' Up to 120 rounds, 500 ms apart, give the printer about a minute. A new file counts only
        ' once pdfinfo can read a page count from it, meaning it has been written whole.
        For i As Integer = 1 To 120
            For Each uFile As String In PdfFiles()
                If Not Before.Contains(uFile) AndAlso RunTool("pdfinfo", """" & uFile & """").Contains("Pages:") Then Return uFile
            Next
            Threading.Thread.Sleep(500)
        Next
        Throw New TimeoutException("Aucun PDF de l'imprimante PDF")
    End Function

    Friend Shared Function RunTool(ByVal Tool As String, ByVal Arguments As String) As String
        ' Output can only be redirected when the shell is not used.
        Dim uInfo As New ProcessStartInfo(Tool, Arguments)
        uInfo.UseShellExecute = False
        uInfo.RedirectStandardOutput = True
        uInfo.RedirectStandardError = True
        Using uProcess As Process = Process.Start(uInfo)
            ' Standard output is read to its end before waiting, so the tool never blocks on a
            ' full pipe while the test waits for it to exit.
            Dim uOut As String = uProcess.StandardOutput.ReadToEnd()
            uProcess.WaitForExit()
            Return uOut
        End Using
    End Function

End Class
