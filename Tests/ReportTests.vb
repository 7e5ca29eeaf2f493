Imports System.Drawing.Printing
Imports System.IO
Imports Elrovo.DLL

Public Class ReportTests

    <Fact>
    Public Sub TimeBankSummaryHoldsItsTransactions()
        Dim uTimeBank As New Tempus.cTimeBank
        For Each uDetails As String In {"Heures supplémentaires", "Congé <férié>"}
            Dim uTransaction As New Tempus.cTransaction
            uTransaction.DateWritten = New Date(2024, 3, 4)
            uTransaction.Details = uDetails
            uTransaction.TimeAdd = New TimeSpan(2, 30, 0)
            uTransaction.TimeBalance = New TimeSpan(2, 30, 0)
            uTimeBank.ListTransaction.Add(uTransaction)
        Next

        Dim uHtml As String = New Tempus.cTimeBankReport().GetSummary(uTimeBank)

        ' Title row, column names, then one row per transaction.
        Assert.Equal(4, System.Text.RegularExpressions.Regex.Matches(uHtml, "<tr[ >]").Count)
        Dim uText As String = System.Net.WebUtility.HtmlDecode(uHtml)
        For Each uCell As String In {"Liste des transactions", "Débit (-)", "Heures supplémentaires", "Congé <férié>", "- -"}
            Assert.Contains(uCell, uText)
        Next
    End Sub

    <Fact>
    Public Sub TwoPagesPrintToThePdfPrinterWithTheirNumbers()
        Dim uStart As Date = Now.AddSeconds(-1)
        Dim uDocument As New cDocumentToPrint(New PrinterSettings)
        For i As Integer = 1 To 2
            Dim uPage As New cPage
            uPage.AddElementRectangle(1, 20, 40, 760, 28, True, Color.Black, Brushes.LightGray)
            uPage.AddElementString("Page " & cPage.PageInfo.PageNumber & " de " & cPage.PageInfo.PageNBR, 68, 45, New Font("Arial", 11), Brushes.Black)
            uDocument.AddPage(uPage)
        Next
        uDocument.Print()

        Dim uPdf As String = WaitForPdf(uStart)
        Assert.Matches("Pages:\s+2\n", RunTool("pdfinfo", uPdf))
        Dim uText As String = RunTool("pdftotext", """" & uPdf & """ -")
        Assert.Contains("Page 1 de 2", uText)
        Assert.Contains("Page 2 de 2", uText)
    End Sub

    <Fact>
    Public Sub StringWrapKeepsEveryWordWithinTheWidth()
        Dim uCommon As New Common
        Dim uImage As New Bitmap(16, 16)
        Dim uFont As New Font("Arial", 10)
        Dim uText As String = "Installer les fenêtres du deuxième étage et vérifier l'étanchéité des joints avant la fin de semaine"

        Dim uLines As List(Of String) = uCommon.StringWrap(uImage, uText, uFont, 200)

        Assert.True(uLines.Count > 1)
        Assert.Equal(uText, String.Join(" ", uLines))
        For Each uLine As String In uLines
            Assert.True(uCommon.GetTextWidth(uImage, uLine, uFont) <= 200, uLine)
        Next
        Assert.Empty(uCommon.StringWrap(uImage, "", uFont, 200))
    End Sub

    ''' <summary>
    ''' The newest PDF that CUPS-PDF wrote since Start (~/PDF, or its ANONYMOUS spool folder).
    ''' </summary>
    Friend Shared Function WaitForPdf(ByVal Start As Date) As String
        Dim uFolders() As String = {Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF"), "/var/spool/cups-pdf/ANONYMOUS"}
        For i As Integer = 1 To 120
            For Each uFolder As String In uFolders
                If Directory.Exists(uFolder) Then
                    For Each uFile As FileInfo In New DirectoryInfo(uFolder).GetFiles("*.pdf")
                        ' CUPS-PDF writes the file in place: wait until pdfinfo can read it whole.
                        If uFile.LastWriteTime >= Start AndAlso RunTool("pdfinfo", uFile.FullName).Contains("Pages:") Then Return uFile.FullName
                    Next
                End If
            Next
            Threading.Thread.Sleep(500)
        Next
        Throw New TimeoutException("Aucun PDF de l'imprimante PDF")
    End Function

    Friend Shared Function RunTool(ByVal Tool As String, ByVal Arguments As String) As String
        Dim uInfo As New ProcessStartInfo(Tool, Arguments)
        uInfo.UseShellExecute = False
        uInfo.RedirectStandardOutput = True
        uInfo.RedirectStandardError = True
        Using uProcess As Process = Process.Start(uInfo)
            Dim uOut As String = uProcess.StandardOutput.ReadToEnd()
            uProcess.WaitForExit()
            Return uOut
        End Using
    End Function

End Class
