' Builds an HTML statement of one employee's time bank by assembling tables from the cHtml helper
' classes and joining their tags into one string. GetHtmlReport is the entry point: it loads the
' employee named by the time bank, then concatenates the header, the employee identification block
' and the transaction list, separated by empty text tags. Each section method builds its own
' tables from scratch and returns finished markup, so it can also be called on its own. The only
' shared state is a cTimeBank created in the constructor, used just to format durations, while the
' transactions come from the time bank passed in.
Imports Elrovo.DLL

Public Class cTimeBankReport
    ''' <summary>
    ''' Used only for its Timespan_ToString formatter; none of its own data is read here.
    ''' </summary>
    Private mTimeBank As cTimeBank

    Public Sub New()
        mTimeBank = New cTimeBank
    End Sub

    ''' <summary>
    ''' uTStart and uTEnd are only printed in the identification block; they do not filter the
    ''' transactions, and every entry of uTimeBank.ListTransaction appears.
    ''' </summary>
    Public Function GetHtmlReport(ByVal uTimeBank As cTimeBank, ByVal uSettings As cSettings, ByVal uTStart As Date, ByVal uTEnd As Date) As String
        Dim mHTml As New cHtmlDocument("")
        Dim e As New cEmployee
        e.LoadEmployee(uTimeBank.EmployeeID, False)

        ' The empty text tags act as spacers between the three sections.
        Return GetHtmlHeader(uSettings) + _
                    (New cHtmlText("").GetHtmlTag) + _
                    GetEmployeeInfoTable(e, uTStart, uTEnd) + _
                    (New cHtmlText("").GetHtmlTag) + _
                    GetSummary(uTimeBank)
    End Function


    ''' <summary>
    ''' Lays out one outer row of two cells, 16% for the logo and 84% for the title; the title cell
    ''' holds a nested table with a gray title row above a white row of company details from
    ''' uSettings.
    ''' </summary>
    Public Function GetHtmlHeader(ByVal uSettings As cSettings) As String
        Dim mRow As cHtmlTableRow
        Dim mLogo, mTitle, mSummary As cHtmlTableCell
        Dim mHtml As cHtmlElement
        Dim mTable As New cHtmlTable

        mRow = New cHtmlTableRow
        mTable.TableWidth = 100
        mTable.BorderColor = Color.White

        'LOGO
        mLogo = New cHtmlTableCell(Color.White, Color.White)
        mLogo.CellWidth = 16
        ' The logo text is only written when the company name equals this fixed string; otherwise
        ' the cell is still added empty, so the title keeps its 84% width.
        If uSettings.CompanyName = "Elrovo" Then
            mHtml = New cHtmlText(".:Elrovo", New Font("Century Gothic", 22, FontStyle.Bold, GraphicsUnit.Point), cHtmlElement.ObjAlignement.Center)
            mLogo.AddElement(mHtml)
            mLogo.AddElement(New cHtmlText(""))
            mHtml = New cHtmlText("Services aux", New Font("Arial", 16, FontStyle.Italic, GraphicsUnit.Point), cHtmlElement.ObjAlignement.Left)
            mLogo.AddElement(mHtml)
            mHtml = New cHtmlText("Employés", New Font("Arial", 16, FontStyle.Italic, GraphicsUnit.Point), cHtmlElement.ObjAlignement.Right)
            mLogo.AddElement(mHtml)
        End If
        mRow.AddColumn(mLogo)


        'TITLE
        mTitle = New cHtmlTableCell
        mTitle.CellWidth = 84

        Dim mTable2 As New cHtmlTable
        mTable2.TableWidth = 100

        Dim mRow2 As cHtmlTableRow

        mSummary = New cHtmlTableCell(Color.LightGray, Color.LightGray)
        mHtml = New cHtmlText("Relevé de la banque d'heures", New Font("Arial", 22, FontStyle.Bold, GraphicsUnit.Point), cHtmlElement.ObjAlignement.Left)
        mSummary.AddElement(mHtml)

        mRow2 = New cHtmlTableRow
        ' A height of 60 gives the title band room for the 22-point heading.
        mRow2.Height = 60

        mRow2.AddColumn(mSummary)
        mTable2.AddRow(mRow2)
        mRow2 = New cHtmlTableRow

        'SUMMARY
        mSummary = New cHtmlTableCell(Color.White, Color.White)
        mSummary.AddElement(New cHtmlText(uSettings.CompanyName, New Font("Arial", 12, FontStyle.Bold, GraphicsUnit.Point), cHtmlElement.ObjAlignement.Left))
        ' Fields are joined with commas in the order address, town, country, state, zip; an empty
        ' setting still leaves its commas, e.g. an empty state gives ", , " between country and
        ' zip.
        mSummary.AddElement(New cHtmlText(String.Concat(uSettings.Address, ", ", uSettings.Town, ", ", uSettings.Country, ", ", uSettings.State, ", ", uSettings.Zip), New Font("Arial", 12, FontStyle.Regular, GraphicsUnit.Point), cHtmlElement.ObjAlignement.Left))
        mSummary.AddElement(New cHtmlText("Téléphone: " + uSettings.Phone + "   Télécopieur: " + uSettings.Fax, New Font("Arial", 12, FontStyle.Regular, GraphicsUnit.Point), cHtmlElement.ObjAlignement.Left))
        mSummary.AddElement(New cHtmlText("Internet: " + uSettings.Website, New Font("Arial", 12, FontStyle.Regular, GraphicsUnit.Point), cHtmlElement.ObjAlignement.Left))
        mSummary.CellWidth = 100
        mRow2.AddColumn(mSummary)
        mTable2.AddRow(mRow2)

        mTitle.AddElement(mTable2)

        mRow.AddColumn(mTitle)
        mTable.AddRow(mRow)
        Return mTable.GetHtmlTag
    End Function


    ''' <summary>
    ''' Returns two tables back to back: a one-cell gray heading, then a two-by-two grid with name
    ''' and badge on the first row and the period dates on the second, each cell 50% wide.
    ''' </summary>
    Public Function GetEmployeeInfoTable(ByVal Employee As cEmployee, ByVal DateStart As Date, ByVal DateEnd As Date) As String
        Dim mTable1 As New cHtmlTable
        Dim mTable2 As New cHtmlTable
        Dim mRow As cHtmlTableRow
        Dim mCell As cHtmlTableCell
        Dim mText As cHtmlText
        mTable1.TableWidth = 100

        'CELL SCHEDULEITEM SECTION TITLE
        mText = New cHtmlText("Identification de l'employé", New Font("Arial", 12, FontStyle.Bold, GraphicsUnit.Point), cHtmlElement.ObjAlignement.Center)
        mCell = New cHtmlTableCell(Color.Black, Color.Gray)
        mRow = New cHtmlTableRow
        mCell.AddElement(mText)
        mCell.CellWidth = 100
        mRow.AddColumn(mCell)

        mTable1.TableWidth = 100
        mTable1.AddRow(mRow)
        mTable1.BorderColor = Color.Black
        mTable1.BorderWidth = 1

        mTable2.TableWidth = 100

        'LINE 2
        mText = New cHtmlText(String.Concat("Employé: ", Employee.FirstName, " ", Employee.LastName, " (", Employee.Badge, ")"), _
                              New Font("Arial", 10, FontStyle.Bold, GraphicsUnit.Point), cHtmlElement.ObjAlignement.Left)
        mCell = New cHtmlTableCell(Color.Black, Color.White)
        mRow = New cHtmlTableRow
        mCell.AddElement(mText)
        mCell.CellWidth = 50
        ' The badge appears twice on this row, after the name and again before the numeric ID in
        ' parentheses.
        mRow.AddColumn(mCell)

        'EMPLOYEEID
        mText = New cHtmlText(String.Concat("Matricule: ", Employee.Badge, " (", CStr(Employee.ID), ")"), _
                              New Font("Arial", 10, FontStyle.Bold, GraphicsUnit.Point), cHtmlElement.ObjAlignement.Left)
        mCell = New cHtmlTableCell(Color.Black, Color.White)
        mCell.AddElement(mText)
        mCell.CellWidth = 50
        mRow.AddColumn(mCell)
        mTable2.AddRow(mRow)

        'DATESTART
        mText = New cHtmlText("Début: " + DateStart.ToShortDateString, New Font("Arial", 10, FontStyle.Bold, GraphicsUnit.Point), cHtmlElement.ObjAlignement.Left)
        ' Dates are shown with ToShortDateString, so their format follows the current culture.
        mCell = New cHtmlTableCell(Color.Black, Color.White)
        mCell.AddElement(mText)
        mCell.CellWidth = 50
        ' A new row starts here so the dates sit below the name and badge row.
        mRow = New cHtmlTableRow
        mRow.AddColumn(mCell)

        'DATEEND
        mText = New cHtmlText("Fin: " + DateEnd.ToShortDateString, New Font("Arial", 10, FontStyle.Bold, GraphicsUnit.Point), cHtmlElement.ObjAlignement.Left)
        mCell = New cHtmlTableCell(Color.Black, Color.White)
        mCell.AddElement(mText)
        mCell.CellWidth = 50
        mRow.AddColumn(mCell)
        mTable2.AddRow(mRow)

        mTable2.BorderColor = Color.Black
        mTable2.BorderWidth = 1

        Return mTable1.GetHtmlTag + mTable2.GetHtmlTag
    End Function

    ''' <summary>
    ''' The heading and the column grid are separate tables, so the heading spans the full width
    ''' while the grid has five columns of 15, 40, 15, 15 and 15 percent, totalling 100.
    ''' </summary>
    Public Function GetSummary(ByVal uTimeBank As cTimeBank) As String
        Dim mTable2 As New cHtmlTable
        Dim mTable As New cHtmlTable
        Dim mRow As cHtmlTableRow
        Dim mCell As cHtmlTableCell
        Dim mHTml As cHtmlText
        Dim mText As String

        mTable2.TableWidth = 100
        mTable.TableWidth = 100
        mTable.BorderWidth = 0

        mText = String.Empty

        'COLUMN NAME

        mRow = New cHtmlTableRow
        mRow.Height = 30
        mCell = New cHtmlTableCell(Color.Black, Color.Gray)

        mHTml = New cHtmlText("Liste des transactions", New Font("Arial", 12, FontStyle.Bold, GraphicsUnit.Point), cHtmlElement.ObjAlignement.Center)
        mCell.AddElement(mHTml)
        mRow.AddColumn(mCell)
        mTable.AddRow(mRow)

        mRow = New cHtmlTableRow
        mHTml = New cHtmlText("Date", New Font("Arial", 10, FontStyle.Bold, GraphicsUnit.Point), cHtmlElement.ObjAlignement.Center)
        mCell = New cHtmlTableCell(Color.Black, Color.LightGray)
        mCell.AddElement(mHTml)
        mCell.CellWidth = 15
        mRow.AddColumn(mCell)

        mHTml = New cHtmlText("Details", New Font("Arial", 10, FontStyle.Bold, GraphicsUnit.Point), cHtmlElement.ObjAlignement.Center)
        mCell = New cHtmlTableCell(Color.Black, Color.LightGray)
        mCell.AddElement(mHTml)
        mCell.CellWidth = 40
        mRow.AddColumn(mCell)

        mHTml = New cHtmlText("Débit (-)", New Font("Arial", 10, FontStyle.Bold, GraphicsUnit.Point), cHtmlElement.ObjAlignement.Center)
        mCell = New cHtmlTableCell(Color.Black, Color.LightGray)
        mCell.AddElement(mHTml)
        mCell.CellWidth = 15
        mRow.AddColumn(mCell)

        mHTml = New cHtmlText("Crédit (+)", New Font("Arial", 10, FontStyle.Bold, GraphicsUnit.Point), cHtmlElement.ObjAlignement.Center)
        mCell = New cHtmlTableCell(Color.Black, Color.LightGray)
        mCell.AddElement(mHTml)
        mCell.CellWidth = 15
        mRow.AddColumn(mCell)

        mHTml = New cHtmlText("Cumulatif", New Font("Arial", 10, FontStyle.Bold, GraphicsUnit.Point), cHtmlElement.ObjAlignement.Center)
        mCell = New cHtmlTableCell(Color.Black, Color.LightGray)
        mCell.AddElement(mHTml)
        mCell.CellWidth = 15
        mRow.AddColumn(mCell)
        mTable2.AddRow(mRow)

        ' One row per transaction in list order, with no sorting or date filter; an empty list
        ' leaves only the heading and the column names.
        For Each mTransaction As cTransaction In uTimeBank.ListTransaction
            mRow = New cHtmlTableRow
            mHTml = New cHtmlText(mTransaction.DateWritten.ToShortDateString, New Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Point), cHtmlElement.ObjAlignement.Center)
            mCell = New cHtmlTableCell(Color.Black, Color.LightGray)
            mCell.AddElement(mHTml)
            mCell.CellWidth = 15
            ' Data cells set BorderSize to 0, while the column-name cells leave it unset.
            mCell.BorderSize = 0
            mRow.AddColumn(mCell)

            mHTml = New cHtmlText(mTransaction.Details, New Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Point), cHtmlElement.ObjAlignement.Left)
            mCell = New cHtmlTableCell(Color.Black, Color.LightGray)
            mCell.AddElement(mHTml)
            mCell.CellWidth = 40
            mCell.BorderSize = 0
            mRow.AddColumn(mCell)

            ' Exactly zero ticks shows "- -", so a transaction that only adds time shows a dash in
            ' its debit cell; any non-zero value, negative included, is formatted.
            If mTransaction.TimeWithDrawn.Ticks = 0 Then
                mText = "- -"
            Else
                mText = mTimeBank.Timespan_ToString(mTransaction.TimeWithDrawn)
            End If
            mHTml = New cHtmlText(mText, New Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Point), cHtmlElement.ObjAlignement.Center)
            mCell = New cHtmlTableCell(Color.Black, Color.LightGray)
            mCell.AddElement(mHTml)
            mCell.CellWidth = 15
            mCell.BorderSize = 0
            mRow.AddColumn(mCell)

            ' The credit column follows the same rule, so a transaction that only withdraws time
            ' shows "- -" here.
            If mTransaction.TimeAdd.Ticks = 0 Then
                mText = "- -"
            Else
                mText = mTimeBank.Timespan_ToString(mTransaction.TimeAdd)
            End If
            mHTml = New cHtmlText(mText, New Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Point), cHtmlElement.ObjAlignement.Center)
            mCell = New cHtmlTableCell(Color.Black, Color.LightGray)
            mCell.AddElement(mHTml)
            mCell.CellWidth = 15
            mCell.BorderSize = 0
            mRow.AddColumn(mCell)

            ' The running balance is always formatted, even when zero, and it is the only bold
            ' value in the row.
            mText = mTimeBank.Timespan_ToString(mTransaction.TimeBalance)

            mHTml = New cHtmlText(mText, New Font("Arial", 10, FontStyle.Bold, GraphicsUnit.Point), cHtmlElement.ObjAlignement.Center)
            mCell = New cHtmlTableCell(Color.Black, Color.LightGray)
            mCell.AddElement(mHTml)
            mCell.CellWidth = 15
            mCell.BorderSize = 0
            mRow.AddColumn(mCell)

            mRow.Height = 30
            mTable2.AddRow(mRow)
        Next

        ' The heading table comes first, so the title sits above the column names.
        Return mTable.GetHtmlTag + mTable2.GetHtmlTag
    End Function
End Class
