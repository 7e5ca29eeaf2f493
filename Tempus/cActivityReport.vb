' Builds an activity report for one employee over a date range in two forms: an HTML string and a
' printed document. GetHtmlReport joins four HTML sections in a fixed order: a header with company
' details, identification tables for customers, projects, employee and period, one row per punch,
' and a summary of the period and total time. Each section comes from its own method, built from
' nested cHtml table, row, cell and text objects. PrintReport draws similar content directly on
' cPage objects at absolute coordinates. It moves a running vertical position down the page and
' starts a new page when a block would pass a bottom limit. The font fields and the mTools helper
' are shared by both paths, and each finished page must be added to the cDocumentToPrint before
' Print is called.
Imports Elrovo.DLL
Imports System.ServiceModel

''' <summary>
''' Keeps no report data between calls; every method takes what it needs as arguments, so the HTML
''' section methods can also be called on their own.
''' </summary>
Public Class cActivityReport
    ''' <summary>
    ''' Shared helper used for time formatting in both output paths and for scaling the logo in
    ''' PrintReport.
    ''' </summary>
    Private mTools As New cTools
    ''' <summary>
    ''' Point-sized fonts reused by PrintReport, bold for labels and headings and regular for
    ''' values; the HTML methods build their own font objects inline instead.
    ''' </summary>
    Private mArial10 As New System.Drawing.Font("Arial", 10, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point)
    Private mArial10B As New System.Drawing.Font("Arial", 10, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point)
    Private mArial12 As New System.Drawing.Font("Arial", 12, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point)
    Private mArial12B As New System.Drawing.Font("Arial", 12, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point)
    Private mArial14 As New System.Drawing.Font("Arial", 14, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point)
    Private mArial14B As New System.Drawing.Font("Arial", 14, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point)

    ''' <summary>
    ''' Returns the whole HTML report as one string: header, identification tables, activity list,
    ''' then summary. The tag of a fresh empty cHtmlText is placed between each pair of sections as
    ''' a spacer. TimeWorked is shown as given in the summary and is not recomputed from ListPunch,
    ''' so the caller must pass a total that matches the punches.
    ''' </summary>
    Function GetHtmlReport(ByVal ProjectList As List(Of cProject), ByVal Employee As cEmployee, ByVal DateStart As Date, _
                           ByVal DateEnd As Date, ByVal ListPunch As List(Of cPunch), ByVal TimeWorked As TimeSpan, _
                           ByVal ListCustomers As List(Of hCustomers), ByVal uSettings As cSettings) As String
        Dim htmlDoc As New cHtmlDocument("")
        Dim strHtmlReport As String

        strHtmlReport = GetHtmlHeader(uSettings) + (New cHtmlText("")).GetHtmlTag + GetHtmlCutomerInfoTable(ProjectList, Employee, DateStart, DateEnd, ListCustomers) _
        + (New cHtmlText("")).GetHtmlTag + GetHtmlActivityGrid(Employee, DateStart, DateEnd, ListPunch) + (New cHtmlText("")).GetHtmlTag + GetHtmlCompiledGrid(DateStart, DateEnd, TimeWorked)
        Return strHtmlReport
    End Function

    ''' <summary>
    ''' Returns a one-row page table split 16/84. The left cell gets a text logo only when the
    ''' configured company name equals the literal compared below. The right cell nests a two-row
    ''' title table: the report title on a light-gray band, then the company contact lines.
    ''' </summary>
    Function GetHtmlHeader(ByVal uSettings As cSettings) As String
        Dim PageTable As New cHtmlTable
        Dim LeftColumn As cHtmlTableCell
        Dim RightColumn As cHtmlTableCell
        Dim TitleCell As cHtmlTableCell
        Dim TitleTable As cHtmlTable
        Dim PageRow As cHtmlTableRow
        Dim TitleRow As cHtmlTableRow
        Dim Element As cHtmlText

        PageRow = New cHtmlTableRow
        PageTable.TableWidth = 100
        PageTable.BorderColor = Color.White
        LeftColumn = New cHtmlTableCell(Color.White, Color.White, 1, cHtmlTableCell.BorderStyle.bsPlain)
        LeftColumn.CellWidth = 16

        ' Any other company name leaves the left column without content, but it is still added so
        ' the title keeps its 84 width.
        If uSettings.CompanyName = "Elrovo" Then
            Element = New cHtmlText(".:Elrovo", New System.Drawing.Font("Century Gothic", 22, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point), cHtmlText.ObjAlignement.Left)
            LeftColumn.AddElement(Element)
            ' An empty text element acts as a spacing line between the name and the tagline.
            LeftColumn.AddElement(New cHtmlText(""))
            Element = New cHtmlText("Services aux", New System.Drawing.Font("Arial", 16, Drawing.FontStyle.Italic, Drawing.GraphicsUnit.Point), cHtmlText.ObjAlignement.Center)
            LeftColumn.AddElement(Element)
            Element = New cHtmlText("Entreprises", New System.Drawing.Font("Arial", 16, Drawing.FontStyle.Italic, Drawing.GraphicsUnit.Point), cHtmlText.ObjAlignement.Right)
            LeftColumn.AddElement(Element)
        End If
        PageRow.AddColumn(LeftColumn)

        RightColumn = New cHtmlTableCell
        RightColumn.CellWidth = 84


        TitleTable = New cHtmlTable
        TitleTable.TableWidth = 100

        TitleCell = New cHtmlTableCell(Color.LightGray, Color.LightGray, 1, cHtmlTableCell.BorderStyle.bsPlain)
        Element = New cHtmlText("Rapport d'activités", New System.Drawing.Font("Arial", 22, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point), cHtmlText.ObjAlignement.Center)
        TitleCell.AddElement(Element)

        TitleRow = New cHtmlTableRow
        ' Only the title row gets a fixed height; the contact row below sizes to its content.
        TitleRow.Height = 60

        TitleRow.AddColumn(TitleCell)
        TitleTable.AddRow(TitleRow)

        TitleRow = New cHtmlTableRow

        TitleCell = New cHtmlTableCell(Color.White, Color.White, 1, cHtmlTableCell.BorderStyle.bsPlain)
        TitleCell.AddElement(New cHtmlText(uSettings.CompanyName, New System.Drawing.Font("Arial", 12, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point), cHtmlText.ObjAlignement.Center))

        ' Parts are joined with comma separators even when blank, so an empty field gives
        ' consecutive commas. The order is address, town, country, state, zip; the printed header
        ' leaves country out.
        TitleCell.AddElement(New cHtmlText(uSettings.Address & ", " & uSettings.Town & ", " & uSettings.Country & ", " & uSettings.State & ", " & uSettings.Zip, New System.Drawing.Font("Arial", 12, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point), cHtmlText.ObjAlignement.Center))
        TitleCell.AddElement(New cHtmlText("Téléphone: " & uSettings.Phone & "   Télécopieur: " & uSettings.Fax, New System.Drawing.Font("Arial", 12, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point), cHtmlText.ObjAlignement.Center))
        TitleCell.AddElement(New cHtmlText("Internet: " & uSettings.Website, New System.Drawing.Font("Arial", 12, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point), cHtmlText.ObjAlignement.Center))
        TitleCell.CellWidth = 100
        TitleRow.AddColumn(TitleCell)
        TitleTable.AddRow(TitleRow)


        ' The whole title table is nested as a single element inside the right cell.
        RightColumn.AddElement(TitleTable)
        PageRow.AddColumn(RightColumn)
        PageTable.AddRow(PageRow)
        ' Assigning to the function name sets the return value, which is returned at End Function.
        GetHtmlHeader = PageTable.GetHtmlTag
    End Function

    ''' <summary>
    ''' Returns three adjacent HTML tables: a one-cell section heading, a table of customer and
    ''' project rows, and a table of employee and period rows. The lists are only read. An empty
    ''' customer or project list just gives no rows for it, but Employee must not be Nothing because
    ''' its fields are read without a check.
    ''' </summary>
    Function GetHtmlCutomerInfoTable(ByVal ProjectList As List(Of cProject), ByVal Employee As cEmployee, ByVal DateStart As Date, ByVal DateEnd As Date, ByVal ListCustomers As List(Of hCustomers)) As String
        Dim Table As New cHtmlTable
        Dim CustomerTable As New cHtmlTable
        Dim ProjectTable As New cHtmlTable
        Dim Cell As cHtmlTableCell
        Dim Row As cHtmlTableRow
        Dim Element As cHtmlText


        CustomerTable.TableWidth = 100
        ProjectTable.TableWidth = 100

        Element = New cHtmlText("Identification de l'entreprise", New System.Drawing.Font("Arial", 12, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point), cHtmlText.ObjAlignement.Left)
        Cell = New cHtmlTableCell(Color.Black, Color.Gray, 1, cHtmlTableCell.BorderStyle.bsPlain)
        Row = New cHtmlTableRow
        Cell.AddElement(Element)
        Cell.CellWidth = 100

        Row.AddColumn(Cell)
        Table.TableWidth = 100
        Table.AddRow(Row)

        ' Each customer adds two rows holding one half-width cell each, name first and contact
        ' second, rather than one row with both cells.
        For Each Customer As hCustomers In ListCustomers
            Element = New cHtmlText("Nom: " & Customer.Info_Name, New System.Drawing.Font("Arial", 10, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point), cHtmlText.ObjAlignement.Center)
            Cell = New cHtmlTableCell(Color.Black, Color.White, 1, cHtmlTableCell.BorderStyle.bsPlain)
            Row = New cHtmlTableRow

            Cell.AddElement(Element)
            Cell.CellWidth = 50
            Row.AddColumn(Cell)
            CustomerTable.AddRow(Row)

            Element = New cHtmlText("Responsable: " & Customer.Info_Contact, New System.Drawing.Font("Arial", 10, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point), cHtmlText.ObjAlignement.Center)
            Cell = New cHtmlTableCell(Color.Black, Color.White, 1, cHtmlTableCell.BorderStyle.bsPlain)
            Row = New cHtmlTableRow

            Cell.AddElement(Element)
            Cell.CellWidth = 50
            Row.AddColumn(Cell)
            CustomerTable.AddRow(Row)
        Next
        ' Each project adds three rows to the same CustomerTable, after all customers: job number
        ' and title in half-width cells, then the details in a full-width cell.
        For Each curProject As cProject In ProjectList
            Element = New cHtmlText("Projet: " & curProject.JobNumber, New System.Drawing.Font("Arial", 10, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point), cHtmlText.ObjAlignement.Center)
            Cell = New cHtmlTableCell(Color.Black, Color.White, 1, cHtmlTableCell.BorderStyle.bsPlain)
            Row = New cHtmlTableRow

            Cell.AddElement(Element)
            Cell.CellWidth = 50
            Row.AddColumn(Cell)
            CustomerTable.AddRow(Row)


            Element = New cHtmlText("Titre: " & curProject.Title, New System.Drawing.Font("Arial", 10, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point), cHtmlText.ObjAlignement.Center)
            Cell = New cHtmlTableCell(Color.Black, Color.White, 1, cHtmlTableCell.BorderStyle.bsPlain)
            Row = New cHtmlTableRow

            Cell.AddElement(Element)
            Cell.CellWidth = 50
            Row.AddColumn(Cell)
            CustomerTable.AddRow(Row)

            Element = New cHtmlText("Description: " & curProject.Details, New System.Drawing.Font("Arial", 10, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point), cHtmlText.ObjAlignement.Center)
            Cell = New cHtmlTableCell(Color.Black, Color.White, 1, cHtmlTableCell.BorderStyle.bsPlain)
            Row = New cHtmlTableRow

            Cell.AddElement(Element)
            Cell.CellWidth = 100
            Row.AddColumn(Cell)
            CustomerTable.AddRow(Row)

        Next

        ' This row holds two half-width cells: employee name with badge, then badge with ID. It
        ' becomes the first row of ProjectTable.
        Element = New cHtmlText("Chargé: " & Employee.FirstName & " " & Employee.LastName & " (" & Employee.Badge & ")", New System.Drawing.Font("Arial", 10, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point), cHtmlText.ObjAlignement.Center)
        Cell = New cHtmlTableCell(Color.Black, Color.White, 1, cHtmlTableCell.BorderStyle.bsPlain)
        Row = New cHtmlTableRow

        Cell.AddElement(Element)
        Cell.CellWidth = 50
        Row.AddColumn(Cell)

        Element = New cHtmlText("Matricule: " & Employee.Badge & " (" & Employee.ID & ")", New System.Drawing.Font("Arial", 10, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point), cHtmlText.ObjAlignement.Center)
        Cell = New cHtmlTableCell(Color.Black, Color.White, 1, cHtmlTableCell.BorderStyle.bsPlain)
        Cell.AddElement(Element)
        Cell.CellWidth = 50
        Row.AddColumn(Cell)
        ProjectTable.AddRow(Row)

        ' Second row: period start and end side by side, each formatted with the current culture's
        ' short date pattern.
        Element = New cHtmlText("Début: " & DateStart.ToShortDateString, New System.Drawing.Font("Arial", 10, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point), cHtmlText.ObjAlignement.Center)
        Cell = New cHtmlTableCell(Color.Black, Color.White, 1, cHtmlTableCell.BorderStyle.bsPlain)
        Cell.AddElement(Element)
        Cell.CellWidth = 50
        Row = New cHtmlTableRow
        Row.AddColumn(Cell)

        Element = New cHtmlText("Fin: " & DateEnd.ToShortDateString, New System.Drawing.Font("Arial", 10, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point), cHtmlText.ObjAlignement.Center)
        Cell = New cHtmlTableCell(Color.Black, Color.White, 1, cHtmlTableCell.BorderStyle.bsPlain)
        Cell.AddElement(Element)
        Cell.CellWidth = 50
        Row.AddColumn(Cell)
        ProjectTable.AddRow(Row)

        ' Only the two data tables get a black border of width 1; the heading Table keeps its
        ' defaults.
        CustomerTable.BorderColor = Color.Black
        CustomerTable.BorderWidth = 1
        ProjectTable.BorderColor = Color.Black
        ProjectTable.BorderWidth = 1
        Return Table.GetHtmlTag & CustomerTable.GetHtmlTag & ProjectTable.GetHtmlTag
    End Function

    ''' <summary>
    ''' Returns a heading table followed by a grid with one header row and one row per punch. Rows
    ''' follow ListPunch order with no filtering or sorting, so an empty list leaves only the header
    ''' row.
    ''' </summary>
    Function GetHtmlActivityGrid(ByVal Employee As cEmployee, ByVal DateStart As Date, ByVal DateEnd As Date, _
                                 ByVal ListPunch As List(Of cPunch)) As String
        Dim Table As New cHtmlTable
        Dim TitleTable As New cHtmlTable
        Dim Cell As cHtmlTableCell
        Dim Row As cHtmlTableRow
        Dim Element As cHtmlText

        Table.TableWidth = 100
        TitleTable.TableWidth = 100

        Row = New cHtmlTableRow
        Cell = New cHtmlTableCell(Color.Black, Color.Gray, 1, cHtmlTableCell.BorderStyle.bsPlain)
        Element = New cHtmlText("Liste des activités", New System.Drawing.Font("Arial", 12, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point), cHtmlText.ObjAlignement.Left)
        Cell.AddElement(Element)
        Row.AddColumn(Cell)
        Table.AddRow(Row)

        ' Column widths 20, 65 and 15 add up to 100 and are repeated on every punch row, so the
        ' header and data columns line up.
        Row = New cHtmlTableRow
        Element = New cHtmlText("Debut, Fin", New System.Drawing.Font("Arial", 12, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point), cHtmlText.ObjAlignement.Left)
        Cell = New cHtmlTableCell(Color.Black, Color.LightGray, 1, cHtmlTableCell.BorderStyle.bsPlain)
        Cell.AddElement(Element)
        Cell.CellWidth = 20
        Row.AddColumn(Cell)

        Element = New cHtmlText("Description", New System.Drawing.Font("Arial", 12, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point), cHtmlText.ObjAlignement.Left)
        Cell = New cHtmlTableCell(Color.Black, Color.LightGray, 1, cHtmlTableCell.BorderStyle.bsPlain)
        Cell.AddElement(Element)
        Cell.CellWidth = 65
        Row.AddColumn(Cell)

        Element = New cHtmlText("Temps cumulé", New System.Drawing.Font("Arial", 12, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point), cHtmlText.ObjAlignement.Left)
        Cell = New cHtmlTableCell(Color.Black, Color.LightGray, 1, cHtmlTableCell.BorderStyle.bsPlain)
        Cell.AddElement(Element)
        Cell.CellWidth = 15
        Row.AddColumn(Cell)
        TitleTable.AddRow(Row)

        For Each objPunch As cPunch In ListPunch
            Row = New cHtmlTableRow
            ' Start and end share one cell as two stacked text elements. The Date values are
            ' passed straight to cHtmlText, unlike PrintReport, which formats them explicitly with
            ' short date and time.
            Element = New cHtmlText(objPunch.TimeIN, New System.Drawing.Font("Arial", 10, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point), cHtmlText.ObjAlignement.Center)
            Cell = New cHtmlTableCell(Color.Black, Color.White, 1, cHtmlTableCell.BorderStyle.bsPlain)
            Cell.AddElement(Element)
            Element = New cHtmlText(objPunch.TimeOUT, New System.Drawing.Font("Arial", 10, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point), cHtmlText.ObjAlignement.Center)
            Cell.AddElement(Element)
            Cell.CellWidth = 20
            Row.AddColumn(Cell)

            Element = New cHtmlText(objPunch.Details, New System.Drawing.Font("Arial", 10, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point), cHtmlText.ObjAlignement.Center)
            Cell = New cHtmlTableCell(Color.Black, Color.White, 1, cHtmlTableCell.BorderStyle.bsPlain)
            Cell.AddElement(Element)
            Cell.CellWidth = 65
            Row.AddColumn(Cell)

            ' Whole hours, then minutes padded to two digits, so 1 h 5 min shows as 1:05.
            Element = New cHtmlText(mTools.ConvTimeToString(objPunch.TimeWorked), New System.Drawing.Font("Arial", 10, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point), cHtmlText.ObjAlignement.Center)
            Cell = New cHtmlTableCell(Color.Black, Color.White, 1, cHtmlTableCell.BorderStyle.bsPlain)
            Cell.AddElement(Element)
            Cell.CellWidth = 15
            Row.AddColumn(Cell)

            ' Punch rows go into TitleTable under the header row, so the header and data share one
            ' bordered table.
            TitleTable.AddRow(Row)
        Next

        Table.BorderColor = Color.Black
        Table.BorderWidth = 1
        TitleTable.BorderColor = Color.Black
        TitleTable.BorderWidth = 1
        Return Table.GetHtmlTag & TitleTable.GetHtmlTag

    End Function

    ''' <summary>
    ''' Returns a heading table and a three-row summary: period, total time in hours and minutes,
    ''' and the total as returned by ConvTimeToLong. Timeworked is the caller's total and is
    ''' displayed as given.
    ''' </summary>
    Function GetHtmlCompiledGrid(ByVal DateStart As Date, ByVal DateEnd As Date, ByVal Timeworked As TimeSpan) As String
        Dim Table As New cHtmlTable
        Dim CompileTable As New cHtmlTable
        Dim Cell As cHtmlTableCell
        Dim Row As cHtmlTableRow
        Dim Element As cHtmlText

        Table.TableWidth = 100
        CompileTable.TableWidth = 100

        Row = New cHtmlTableRow
        Cell = New cHtmlTableCell(Color.Black, Color.Gray, 1, cHtmlTableCell.BorderStyle.bsPlain)
        Element = New cHtmlText("Compilation du rapport", New System.Drawing.Font("Arial", 12, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point), cHtmlText.ObjAlignement.Left)
        Cell.AddElement(Element)
        Row.AddColumn(Cell)
        Table.AddRow(Row)

        Row = New cHtmlTableRow
        Cell = New cHtmlTableCell(Color.Black, Color.White, 1, cHtmlTableCell.BorderStyle.bsPlain)
        Element = New cHtmlText("Période:", New System.Drawing.Font("Arial", 10, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point), cHtmlText.ObjAlignement.Right)
        Cell.AddElement(Element)
        Row.AddColumn(Cell)

        Cell = New cHtmlTableCell(Color.Black, Color.White, 1, cHtmlTableCell.BorderStyle.bsPlain)
        Element = New cHtmlText(DateStart.ToShortDateString & " au " & DateEnd.ToShortDateString, New System.Drawing.Font("Arial", 10, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point), cHtmlText.ObjAlignement.Center)
        Cell.AddElement(Element)
        Row.AddColumn(Cell)
        CompileTable.AddRow(Row)

        Row = New cHtmlTableRow
        Cell = New cHtmlTableCell(Color.Black, Color.White, 1, cHtmlTableCell.BorderStyle.bsPlain)
        Element = New cHtmlText("Temps compilé:", New System.Drawing.Font("Arial", 10, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point), cHtmlText.ObjAlignement.Right)
        Cell.AddElement(Element)
        Row.AddColumn(Cell)

        Cell = New cHtmlTableCell(Color.Black, Color.White, 1, cHtmlTableCell.BorderStyle.bsPlain)
        ' Uses the same mTools formatting as each punch row in the activity grid, so the total
        ' reads in the same form.
        Element = New cHtmlText(mTools.ConvTimeToString(Timeworked), New System.Drawing.Font("Arial", 10, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point), cHtmlText.ObjAlignement.Center)
        Cell.AddElement(Element)
        Row.AddColumn(Cell)
        CompileTable.AddRow(Row)

        Row = New cHtmlTableRow
        Cell = New cHtmlTableCell(Color.Black, Color.White, 1, cHtmlTableCell.BorderStyle.bsPlain)
        Element = New cHtmlText("Temps decimal:", New System.Drawing.Font("Arial", 10, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point), cHtmlText.ObjAlignement.Right)
        Cell.AddElement(Element)
        Row.AddColumn(Cell)

        Cell = New cHtmlTableCell(Color.Black, Color.White, 1, cHtmlTableCell.BorderStyle.bsPlain)


        Element = New cHtmlText(mTools.ConvTimeToLong(Timeworked).ToString, New System.Drawing.Font("Arial", 10, Drawing.FontStyle.Italic, Drawing.GraphicsUnit.Point), cHtmlText.ObjAlignement.Center)
        Cell.AddElement(Element)
        Row.AddColumn(Cell)

        CompileTable.AddRow(Row)

        Table.BorderColor = Color.Black
        Table.BorderWidth = 1
        CompileTable.BorderColor = Color.Black
        CompileTable.BorderWidth = 1

        Return Table.GetHtmlTag & CompileTable.GetHtmlTag
    End Function

    ''' <summary>
    ''' Draws the report onto cPage objects at absolute coordinates and prints it with the given
    ''' PrinterSettings. iPosY holds the top of the next block; each block draws its rectangles and
    ''' strings at iPosY and then advances it by its own height. Only the activity list and the
    ''' final summary check for page overflow, so the header and identification blocks are all
    ''' placed on the first page.
    ''' </summary>
    Sub PrintReport(ByVal PrinterSettings As System.Drawing.Printing.PrinterSettings, ByVal ProjectList As List(Of cProject), ByVal Employee As cEmployee, ByVal DateStart As Date, _
                    ByVal DateEnd As Date, ByVal ListPunch As List(Of cPunch), ByVal TimeWorked As TimeSpan, _
                    ByVal ListCustomers As List(Of hCustomers), ByVal uSettings As cSettings)
        Dim Document As New cDocumentToPrint(PrinterSettings)
        Dim Page As cPage
        Dim Common As New Elrovo.DLL.Common
        Dim iPosY As Integer
        Dim BizPlusImage As System.Drawing.Image
        Dim Logo As System.Drawing.Image
        Dim RecordLines As New List(Of String)
        Dim Offset As Integer = 0
        Dim ItemHeight As Integer
        Dim intPages As Integer
        Dim strPages As String

        ItemHeight = 0
        iPosY = 0
        ' This image is passed only to the GetTextWidth and StringWrap calls below and is never
        ' drawn.
        BizPlusImage = My.Resources.ResShared.EmployeeMan16

        'Colonne Logo
        Logo = uSettings.GetLogo
        ' The logo is scaled to fit 160 by 70 first, and the centering math in the Else branch
        ' below uses the scaled size.
        Logo = mTools.FitImage(Logo, 160, 70)
        ' The day count in the title is inclusive: a start and end two days apart gives 3, shown
        ' as "3 jours". TimeSpan.Days keeps only whole days. Any result of 1 or less, whether the
        ' same day or an end before the start, uses the singular " jour".
        intPages = (DateEnd - DateStart).Days + 1
        strPages = " jours"
        If intPages <= 1 Then strPages = " jour"

        Page = New cPage
        ' Light-gray title band right of the logo area; the company lines below start at the same
        ' x of 210.
        Page.AddElementRectangle(1, 200, 40, 550, 70, True, Color.LightGray, Brushes.LightGray)
        Page.AddElementString("Rapport d'activités (" & intPages.ToString & strPages & ")", 210, 60, New System.Drawing.Font("Arial", 22, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point), Brushes.Black)
        Page.AddElementString(uSettings.CompanyName, 210, 120, mArial10B, Brushes.Black)

        Page.AddElementString(uSettings.Address & ", " & uSettings.Town & ", " & uSettings.State & ", " & uSettings.Zip, 210, 140, mArial10, Brushes.Black)
        Page.AddElementString("Téléphone : " & uSettings.Phone & "   Télécopieur : " & uSettings.Fax, 210, 160, mArial10, Brushes.Black)
        Page.AddElementString("Internet : " & uSettings.Website, 210, 180, mArial10, Brushes.Black)

        ' Same company-name test as in GetHtmlHeader: that one name gets a drawn text logo, and
        ' every other name gets the image logo.
        If uSettings.CompanyName = "Elrovo" Then
            Page.AddElementString(".:", 25, 60, New System.Drawing.Font("Arial Black", 20, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point), Brushes.Blue)
            Page.AddElementString("Elrovo", 44, 60, New System.Drawing.Font("Century Gothic", 22, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point), Brushes.Black)

            Page.AddElementString("Services aux", 25, 120, New System.Drawing.Font("Arial", 16, Drawing.FontStyle.Bold Or Drawing.FontStyle.Italic, Drawing.GraphicsUnit.Point), Brushes.Gray)
            Page.AddElementStringRight("Entreprises", 195, 150, New System.Drawing.Font("Arial", 16, Drawing.FontStyle.Bold Or Drawing.FontStyle.Italic, Drawing.GraphicsUnit.Point), Brushes.Gray)
        Else
            ' Subtracting half the scaled width and height centers the logo on the point (110,
            ' 75); a full 160 by 70 logo starts at (30, 40).
            Page.AddElementImage(Logo, (110 - Logo.Width / 2), (75 - Logo.Height / 2))
        End If

        iPosY = 220
        Page.AddElementRectangle(1, 20, iPosY, 760, 28, True, Color.Black, Brushes.Black)
        Page.AddElementStringCenter("Informations de base du rapport", 10, iPosY, 800, 28, mArial12B, Brushes.White)
        iPosY += 28
        ' When no customers are given, one customer is loaded per project by its CustomerID and
        ' added to the caller's list. The entries remain there after the call, and two projects
        ' with the same customer give two rows. With both lists empty, nothing is added.
        If ListCustomers.Count = 0 Then
            If ProjectList.Count = 0 Then
            Else
                'Remplir la liste
                Dim objCustomer As hCustomers
                For Each objProject As cProject In ProjectList
                    objCustomer = New hCustomers
                    objCustomer.LoadCustomerInfo(objProject.CustomerID)
                    ListCustomers.Add(objCustomer)
                Next
            End If
        End If
        ' One 23-high row per customer, with the name box starting at x 20 and the contact box
        ' drawn over it from x 400.
        For Each objCustomer As hCustomers In ListCustomers
            Page.AddElementRectangle(1, 20, iPosY, 760, 23, True, Color.Black, Brushes.White)

            Page.AddElementString("Nom: ", 25, iPosY + 2, mArial10B, Brushes.Black)
            ' The value is drawn just after the bold label by shifting x by the label's measured
            ' width; every label and value pair below uses the same pattern.
            Offset = Common.GetTextWidth(BizPlusImage, "Nom: ", mArial10B)
            Page.AddElementString(objCustomer.Info_Name, 25 + Offset, iPosY + 2, mArial10, Brushes.Black)
            Page.AddElementRectangle(1, 400, iPosY, 380, 23, True, Color.Black, Brushes.White)
            Page.AddElementString("Responsable: ", 405, iPosY + 2, mArial10B, Brushes.Black)
            Offset = Common.GetTextWidth(BizPlusImage, "Responsable: ", mArial10B)
            Page.AddElementString(objCustomer.Info_Contact, 405 + Offset, iPosY + 2, mArial10, Brushes.Black)
            iPosY += 23
        Next

        For Each objProject As cProject In ProjectList
            Page.AddElementRectangle(1, 20, iPosY, 280, 23, False, Color.Black, Brushes.White)

            Page.AddElementString("Projet #: ", 25, iPosY + 2, mArial10B, Brushes.Black)
            Offset = Common.GetTextWidth(BizPlusImage, "Projet #: ", mArial10B)
            Page.AddElementString(objProject.JobNumber, 25 + Offset, iPosY + 2, mArial10, Brushes.Black)
            Page.AddElementRectangle(1, 300, iPosY, 480, 23, False, Color.Black, Brushes.White)

            Page.AddElementString("Titre: ", 305, iPosY + 2, mArial10B, Brushes.Black)
            Offset = Common.GetTextWidth(BizPlusImage, "Titre: ", mArial10B)
            Page.AddElementString(objProject.Title, 305 + Offset, iPosY + 2, mArial10, Brushes.Black)
            iPosY += 23
            ' Details are wrapped to a width of 660; appending an empty string turns a Nothing
            ' value into an empty string before wrapping.
            RecordLines = Common.StringWrap(BizPlusImage, objProject.Details & "", mArial10B, 660)

            ' Box height keeps one spare 17-high line: a description wrapped to 2 lines gets a
            ' 51-high box, and iPosY then moves down by the same 51.
            Page.AddElementRectangle(1, 20, iPosY, 760, 17 * RecordLines.Count + 17, True, Color.Black, Brushes.White)
            Page.AddElementString("Description: ", 25, iPosY + 2, mArial10B, Brushes.Black)
            Offset = Common.GetTextWidth(BizPlusImage, "Description: ", mArial10B)
            For iLine As Integer = 0 To RecordLines.Count - 1
                Page.AddElementString(RecordLines(iLine), 25 + Offset, iPosY + 2 + 17 * iLine, mArial10, Brushes.Black)
            Next
            iPosY += 17 * (RecordLines.Count + 1)
        Next

        'Ligne 1
        Page.AddElementRectangle(1, 20, iPosY, 380, 23, False, Color.Black, Brushes.White)
        Page.AddElementString("Employé: ", 25, iPosY + 2, mArial10B, Brushes.Black)
        Offset = Common.GetTextWidth(BizPlusImage, "Employé : ", mArial10B)
        Page.AddElementString(Employee.FirstName & " " & Employee.LastName, 25 + Offset, iPosY + 2, mArial10, Brushes.Black)

        Page.AddElementRectangle(1, 400, iPosY, 380, 23, False, Color.Black, Brushes.White)
        Page.AddElementString("Matricule: ", 405, iPosY + 2, mArial10B, Brushes.Black)
        Offset = Common.GetTextWidth(BizPlusImage, "Matricule : ", mArial10B)
        Page.AddElementString(Employee.Badge & "  (ID=" & Employee.ID.ToString & ")", 405 + Offset, iPosY + 2, mArial10, Brushes.Black)

        iPosY += 23
        Page.AddElementRectangle(1, 20, iPosY, 380, 23, False, Color.Black, Brushes.White)
        Page.AddElementString("Début du Rapport: ", 25, iPosY + 2, mArial10B, Brushes.Black)
        Offset = Common.GetTextWidth(BizPlusImage, "Début du Rapport: ", mArial10B)
        Page.AddElementString(DateStart.ToShortDateString, 25 + Offset, iPosY + 2, mArial10, Brushes.Black)

        Page.AddElementRectangle(1, 400, iPosY, 380, 23, False, Color.Black, Brushes.White)
        Page.AddElementString("Fin du Rapport: ", 405, iPosY + 2, mArial10B, Brushes.Black)
        Offset = Common.GetTextWidth(BizPlusImage, "Fin du Rapport: ", mArial10B)
        Page.AddElementString(DateEnd.ToShortDateString, 405 + Offset, iPosY + 2, mArial10, Brushes.Black)

        iPosY += 70
        'Ligne vide; additionner ligne +Ligne vide = 70  text = 40
        Page.AddElementRectangle(1, 20, iPosY, 760, 28, True, Color.Black, Brushes.Black)
        'Titre cellule
        Page.AddElementStringCenter("Liste des activités", 10, iPosY, 800, 28, mArial12B, Brushes.White)

        iPosY += 28
        ' Column boxes run from 20 to 205, 205 to 605 and 605 to 780, and every punch block below
        ' reuses exactly these x ranges.
        Page.AddElementRectangle(1, 20, iPosY, 185, 23, True, Color.Black, Brushes.LightGray)
        'Titre cellule
        Page.AddElementStringCenter("Début,Fin", 20, iPosY, 185, 23, mArial12B, Brushes.Black)

        Page.AddElementRectangle(1, 205, iPosY, 400, 23, True, Color.Black, Brushes.LightGray)
        'Titre cellule
        Page.AddElementStringCenter("Détails des séquences", 205, iPosY, 400, 23, mArial12B, Brushes.Black)

        Page.AddElementRectangle(1, 605, iPosY, 175, 23, True, Color.Black, Brushes.LightGray)
        'Titre cellule
        Page.AddElementStringCenter("Temps", 605, iPosY, 175, 23, mArial12B, Brushes.Black)
        iPosY += 23

        For Each objPunch As cPunch In ListPunch
            RecordLines = Common.StringWrap(BizPlusImage, objPunch.Details, mArial10, 380)
            ' Each punch block reserves 30, plus 20 per wrapped detail line, plus 10, so two lines
            ' give 80. The two time strings at offsets 2 and 22 fit inside the first 30.
            ItemHeight = 30 + RecordLines.Count * 20 + 10

            ' If the block would end below 1000, the current page is added to the document and
            ' drawing resumes at 30 on a new page, so a block is not split across pages.
            If (iPosY + ItemHeight) > 1000 Then
                iPosY = 30
                ' The page is added before Page is replaced; otherwise its content would not reach
                ' the document.
                Document.AddPage(Page)
                Page = New cPage
            End If
            Page.AddElementRectangle(1, 205, iPosY, 400, ItemHeight, True, Color.Black, Brushes.White)
            For iLine As Integer = 0 To RecordLines.Count - 1
                Page.AddElementString(RecordLines(iLine), 210, 2 + iPosY + iLine * 20, mArial10, Brushes.Black)
            Next

            Page.AddElementRectangle(1, 20, iPosY, 185, ItemHeight, True, Color.Black, Brushes.White)
            ' Start and end each show date and time in the current culture's short formats, on two
            ' lines in the left column.
            Page.AddElementString(objPunch.TimeIN.ToShortDateString & " " & objPunch.TimeIN.ToShortTimeString, 20, iPosY + 2, mArial10, Brushes.Black)
            Page.AddElementString(objPunch.TimeOUT.ToShortDateString & " " & objPunch.TimeOUT.ToShortTimeString, 20, iPosY + 22, mArial10, Brushes.Black)

            Page.AddElementRectangle(1, 605, iPosY, 175, ItemHeight, True, Color.Black, Brushes.White)
            ' Hours include whole days, so 1 day 3 h 5 min shows as 27h05, with minutes padded to
            ' two digits.
            Page.AddElementStringCenter((objPunch.TimeWorked.Days * 24 + objPunch.TimeWorked.Hours).ToString & "h" & objPunch.TimeWorked.Minutes.ToString.PadLeft(2, "0"c), 605, iPosY, 175, 25, mArial12B, Brushes.Black)

            iPosY += ItemHeight
        Next

        ' The summary needs a 25 gap, a 28 heading and three 25-high rows, 128 in all. It moves to
        ' a new page when the last position plus the last punch's height passes 900; with an empty
        ' ListPunch, ItemHeight is 0 and only iPosY is tested.
        If (iPosY + ItemHeight) > 900 Then
            iPosY = 30
            Document.AddPage(Page)
            Page = New cPage
        End If

        iPosY += 25
        Page.AddElementRectangle(1, 20, iPosY, 760, 28, True, Color.Black, Brushes.Black)
        'Titre cellule
        Page.AddElementStringCenter("Compilation du rapport", 10, iPosY, 800, 28, mArial12B, Brushes.White)

        iPosY += 28
        Page.AddElementRectangle(1, 20, iPosY, 300, 25, False, Color.Black, Brushes.White)
        Page.AddElementStringRight("Période: ", 320, iPosY + 2, mArial10B, Brushes.Black)
        Page.AddElementRectangle(1, 320, iPosY, 460, 25, False, Color.Black, Brushes.White)
        Page.AddElementString(DateStart.ToShortDateString & " au " & DateEnd.ToShortDateString, 345, iPosY + 2, mArial12, Brushes.Black)

        iPosY += 25
        Page.AddElementRectangle(1, 20, iPosY, 300, 25, False, Color.Black, Brushes.White)
        ' Same hours-and-minutes form as each punch row, built from the caller's TimeWorked total.
        Page.AddElementStringRight("Temps compilé(/:60): ", 320, iPosY + 2, mArial10B, Brushes.Black)
        Page.AddElementRectangle(1, 320, iPosY, 460, 25, False, Color.Black, Brushes.White)
        Page.AddElementString((TimeWorked.Days * 24 + TimeWorked.Hours).ToString & "h" & TimeWorked.Minutes.ToString.PadLeft(2, "0"c), 345, iPosY + 2, mArial12B, Brushes.Black)

        iPosY += 25
        Page.AddElementRectangle(1, 20, iPosY, 300, 25, False, Color.Black, Brushes.White)
        Page.AddElementStringRight("Temps décimal(/.100): ", 320, iPosY + 2, mArial10B, Brushes.Black)
        Page.AddElementRectangle(1, 320, iPosY, 460, 25, False, Color.Black, Brushes.White)
        ' Minutes become hundredths of an hour by dividing by 0.6 and rounding with CInt. For
        ' example, 45 min gives 75, so 2 h 45 min shows as 2.75, and 5 min gives 8.33, rounded to
        ' 8 and padded to "08".
        Page.AddElementString((TimeWorked.Days * 24 + TimeWorked.Hours).ToString & "." & CInt(TimeWorked.Minutes / 0.6).ToString.PadLeft(2, "0"c), 345, iPosY + 2, New System.Drawing.Font("Arial", 12, Drawing.FontStyle.Bold Or Drawing.FontStyle.Italic, Drawing.GraphicsUnit.Point), Brushes.Black)

        ' The last page is added only here, after the summary, and Print runs once for the whole
        ' document.
        Document.AddPage(Page)
        Document.Print()
    End Sub

End Class
