''' <summary>
''' Builds an HTML project analysis report made of a title, a project header block with job number,
''' title and periods, and a table with one column per employee showing time or cost for the project
''' and each subproject. GetHtmlReport builds the table first, then puts the two headers in front of
''' it. GetHtmlTable clears the shared column lists, and HtmlGenerateContentRows writes the heading
''' row, then either walks the subproject tree through HtmlGenerateAxis_Y or writes a single total
''' row. HtmlGenerateAxisX works in two modes: while the column lists are empty it writes employee
''' headings and fills the lists, and after that it writes one data cell per recorded column in that
''' order. Every data row reads rates by index from those lists, so the heading row must be built
''' before any data row.
''' </summary>
Public Class cProjectReport

#Region "Properties"


    Public Enum AxisDataType
        Employees
        LastSubProject
    End Enum

    Private mIncludeTimeRequired As Boolean
    Private mRealCost As Boolean
    ''' <summary>
    ''' True only when more than 15 employee columns were recorded by the last table build, so 16
    ''' employees gives True and 15 gives False; read it after GetHtmlTable, since before that it
    ''' reflects the previous report.
    ''' </summary>
    Public ReadOnly Property Landscape() As Boolean
        Get
            If Me.mFlagPattern.Count > 15 Then Return True
            Return False
        End Get
    End Property
    ''' <summary>
    ''' When set, HtmlGenerateAxisX adds a "T.Req" heading and a required-time cell after the Total
    ''' column of every row it writes.
    ''' </summary>
    Public Property IncludeTimeRequired() As Boolean
        Get
            Return mIncludeTimeRequired
        End Get
        Set(ByVal Value As Boolean)
            mIncludeTimeRequired = Value
        End Set
    End Property
    ''' <summary>
    ''' When set, data and total cells show cost values; otherwise they show formatted time.
    ''' </summary>
    Public Property RealCost() As Boolean
        Get
            Return Me.mRealCost
        End Get
        Set(ByVal Value As Boolean)
            Me.mRealCost = Value
        End Set
    End Property

#End Region

#Region "Members"
    ''' <summary>
    ''' Employee IDs in column order. It is filled by the first HtmlGenerateAxisX call while empty,
    ''' and every later row lays out its cells in this order. It is cleared at the start of each
    ''' GetHtmlTable call, so each report builds its own columns.
    ''' </summary>
    Private mFlagPattern As New ArrayList
    ''' <summary>
    ''' Parallel to mFlagPattern: the rate at index i belongs to the employee ID at index i, and
    ''' later rows copy it onto their matching time entries.
    ''' </summary>
    Private mFlagRate As New Generic.List(Of Double)
#End Region

#Region "Functions and calling procedures"

    ''' <summary>
    ''' The table is built before the headers are read, and the result is the report title, then the
    ''' project header block, then the table document text.
    ''' </summary>
    Public Function GetHtmlReport(ByVal Project As cProject, ByVal ID As Integer) As String

        Dim doc As New Elrovo.DLL.cHtmlDocument("")
        Dim Table As Elrovo.DLL.cHtmlTable = Me.GetHtmlTable(Project)
        doc.AddElement(Table)

        Return Me.GetReportHeader(Project) & Me.GetProjectHeader(Project) & doc.DocumentText

    End Function
    ''' <summary>
    ''' Clearing both lists puts HtmlGenerateAxisX back into heading mode, so the first row of this
    ''' table defines the columns; without it, a reused instance would treat the heading row as a
    ''' data row.
    ''' </summary>
    Public Function GetHtmlTable(ByVal Project As cProject) As Elrovo.DLL.cHtmlTable

        Dim RTable As New Elrovo.DLL.cHtmlTable
        Me.mFlagPattern.Clear()
        Me.mFlagRate.Clear()
        HtmlGenerateContentRows(RTable, Project, Me.mFlagPattern, Me.mFlagRate)
        Return RTable

    End Function
    ''' <summary>
    ''' The heading row gets one italic cell per project-type level, then the employee headings. A
    ''' project with subprojects gets one row per subproject and a closing total row. A project
    ''' without subprojects gets a single total row, but only when it has employee details.
    ''' </summary>
    Public Sub HtmlGenerateContentRows(ByRef RefTable As Elrovo.DLL.cHtmlTable, ByVal UsingProject As cProject, ByRef FlagPattern As ArrayList, ByRef FlagRate As Generic.List(Of Double))

        Dim row As New Elrovo.DLL.cHtmlTableRow
        Dim RowCol As Elrovo.DLL.cHtmlTableCell
        Dim oProjType As New cProjectType
        Dim ProjectTypes As New Generic.List(Of cProjectType)

        'Porte Entete
        ProjectTypes = oProjType.GetLevels(UsingProject.ProjectTypeID)
        ' The number of level cells here is the column count that later rows pad to, so that
        ' employee columns line up under their headings.
        For Each oType As cProjectType In ProjectTypes
            RowCol = New Elrovo.DLL.cHtmlTableCell(Color.Black, Color.White, 1, Elrovo.DLL.cHtmlElement.BorderStyle.Inset)
            RowCol.AddElement(New Elrovo.DLL.cHtmlText(oType.Name, New Font("Arial", 10, FontStyle.Italic, GraphicsUnit.Point), Elrovo.DLL.cHtmlElement.ObjAlignement.Center))
            row.AddColumn(RowCol)
        Next

        'Ajout des noms des employees et du total avec les colonnes.
        HtmlGenerateAxisX(row, UsingProject, FlagPattern, FlagRate)
        'Si le projet a une branche

        If UsingProject.SubProjects.Count > 0 Then

            'Ajout des sous-projets
            RefTable.AddRow(row)
            ' Subproject rows are appended right after the heading row and before the project's
            ' own total row.
            HtmlGenerateAxis_Y(RefTable, UsingProject, FlagPattern, FlagRate)

            'Ajout de la ligne de TOTAL
            row = New Elrovo.DLL.cHtmlTableRow
            ' TagTotal pads to the project's level and adds "Total". Loop Until tests after the
            ' body, so at least one blank cell is added. For example, if GetLevel gives 0 and
            ' MaxLevel is 3, the row becomes "Total" plus two blanks.
            Dim MaxLevel As Integer = UsingProject.GetLevelCount
            TagTotal(row, UsingProject)
            Do
                RowCol = New Elrovo.DLL.cHtmlTableCell(Color.Black, Color.White, 1, Elrovo.DLL.cHtmlElement.BorderStyle.Inset)
                RowCol.AddElement(New Elrovo.DLL.cHtmlText("", New Font("Arial", 10, FontStyle.Italic, GraphicsUnit.Point), Elrovo.DLL.cHtmlElement.ObjAlignement.Center))
                row.AddColumn(RowCol)
            Loop Until row.ColumnsCount = MaxLevel
            ' The column lists are already filled by now, so this call writes the whole project's
            ' per-employee values and totals.
            HtmlGenerateAxisX(row, UsingProject, FlagPattern, FlagRate)

            'Ajout de la ligne de TOTAL à la table
            RefTable.AddRow(row)

        Else
            'Sans branche
            If UsingProject.EmployeesDetails.Count > 0 Then
                ' Leaf project with employees: the heading row is stored, and a fresh row with a
                ' "Total" label receives the project's data cells.
                RefTable.AddRow(row)
                row = New Elrovo.DLL.cHtmlTableRow
                TagTotal(row, UsingProject)
                HtmlGenerateAxisX(row, UsingProject, FlagPattern, FlagRate)
            End If
            ' Adds the total row, or only the heading row when the project has no employee
            ' details.
            RefTable.AddRow(row)
        End If

    End Sub
    ''' <summary>
    ''' For each direct subproject this writes an indented title row. A leaf gets its data cells on
    ''' that same row. A subproject with children gets a blank cell instead, its descendants are
    ''' written by recursion, and its total row is appended after them, so each subtotal sits below
    ''' its children.
    ''' </summary>
    Public Sub HtmlGenerateAxis_Y(ByRef RefTable As Elrovo.DLL.cHtmlTable, ByVal UsingProject As cProject, ByRef FlagPattern As ArrayList, ByRef FlagRate As Generic.List(Of Double))

        Dim TotalRow As New Elrovo.DLL.cHtmlTableRow
        Dim RowCol As Elrovo.DLL.cHtmlTableCell
        Dim i As Integer = 0
        TotalRow = Nothing
        For Each subproject As cProject In UsingProject.SubProjects

            Dim row As New Elrovo.DLL.cHtmlTableRow
            ' i counts indent cells. The loop tests after the body, so a subproject at level 2
            ' gets two blank cells and its title lands in the third column.
            i = 0
            TotalRow = Nothing

            'Ajout de la portion de la table vide
            Do
                RowCol = New Elrovo.DLL.cHtmlTableCell(Color.Black, Color.White, 1, Elrovo.DLL.cHtmlElement.BorderStyle.Inset)
                Dim Text As New Elrovo.DLL.cHtmlText("", New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point), Elrovo.DLL.cHtmlElement.ObjAlignement.Left)
                RowCol.AddElement(Text)
                row.AddColumn(RowCol)
                i += 1
            Loop Until i = subproject.Level

            'On place le nom du projet
            RowCol = New Elrovo.DLL.cHtmlTableCell(Color.Black, Color.White, 1, Elrovo.DLL.cHtmlElement.BorderStyle.Inset)
            Dim NewText As New Elrovo.DLL.cHtmlText(subproject.Title, New Font("Arial", 10, FontStyle.Bold, GraphicsUnit.Point), Elrovo.DLL.cHtmlElement.ObjAlignement.Left)
            RowCol.AddElement(NewText)
            row.AddColumn(RowCol)

            ' A branch keeps its figures off the title row; they go on TotalRow, which is built
            ' now and added only after its descendants.
            If subproject.SubProjects.Count > 0 Then
                row.AddColumn(New Elrovo.DLL.cHtmlTableCell("", Color.Black, Color.White, 1, Elrovo.DLL.cHtmlElement.BorderStyle.Inset))
                TotalRow = New Elrovo.DLL.cHtmlTableRow
                Me.TagTotal(TotalRow, subproject)
                HtmlGenerateAxisX(TotalRow, subproject, FlagPattern, FlagRate)
            Else
                HtmlGenerateAxisX(row, subproject, FlagPattern, FlagRate)
            End If

            'On ajoute la table
            RefTable.AddRow(row)

            'Si le sous-project a des sous-projects alors on relance la lopp

            If subproject.SubProjects.Count > 0 Then
                ' The recursion uses a fresh instance, so the two display settings are copied; the
                ' caller's table and column lists are passed in, which keeps the columns aligned.
                Dim NewReport As New cProjectReport
                NewReport.IncludeTimeRequired = Me.mIncludeTimeRequired
                NewReport.RealCost = Me.mRealCost
                NewReport.HtmlGenerateAxis_Y(RefTable, subproject, FlagPattern, FlagRate)
            End If

            ' TotalRow stays Nothing for leaf subprojects, so only branches get a separate total
            ' row.
            If TotalRow Is Nothing Then
            Else
                RefTable.AddRow(TotalRow)
            End If

        Next

    End Sub
    ''' <summary>
    ''' In heading mode it loads each employee's record, writes an abbreviated name and badge
    ''' heading, and records the ID and rate. In data mode it walks the recorded IDs in order,
    ''' writes the value of each matching time entry or "-" when there is none, then adds the total
    ''' and optional required-time cells.
    ''' </summary>
    Public Sub HtmlGenerateAxisX(ByRef RefRow As Elrovo.DLL.cHtmlTableRow, ByRef UsingProject As cProject, ByRef FlagPattern As ArrayList, ByRef FlagRate As Generic.List(Of Double))
        'Si Oui on ajoute un élément table
        Dim XpoorP As Boolean = False
        Dim Text As Elrovo.DLL.cHtmlText
        Dim RowCol As Elrovo.DLL.cHtmlTableCell
        Dim Total As New cEmpTime
        Dim BackColor As Color = Nothing
        Dim oProjectType As New cProjectType
        Dim ProjectTypesCount As Integer = oProjectType.GetLevelCount(UsingProject.ProjectTypeID)

        ' Pads the row with blanks up to the number of project-type levels, so employee cells
        ' start in the same column on every row; rows that are already long enough are left as
        ' they are.
        Do Until RefRow.ColumnsCount >= ProjectTypesCount
            RefRow.AddColumn(New Elrovo.DLL.cHtmlTableCell("", Color.Black, Color.White, 1, Elrovo.DLL.cHtmlElement.BorderStyle.Inset))
        Loop

        ' Rows for projects with subprojects are shaded light gray and leaf rows white; only the
        ' per-employee data cells use this color.
        If UsingProject.SubProjects.Count > 0 Then
            BackColor = Color.LightGray
        Else
            BackColor = Color.White
        End If

        ' The first call after GetHtmlTable sees an empty list. If the project has no employee
        ' details, nothing is recorded and a later call will write headings again.
        If FlagPattern.Count = 0 Then XpoorP = True

        'Si Flag pattern n'a pas été définie 
        If XpoorP = True Then

            'Verification coherence avec les employees du projet
            For Each employee As cEmpTime In UsingProject.EmployeesDetails
                Dim oEmployee As New cEmployee
                oEmployee.LoadEmployee(employee.EmployeeID, False)
                ' The rate from the employee record is stored both on the time entry and in
                ' FlagRate, so later data rows reuse it without reloading the employee.
                employee.Rate = oEmployee.Rate
                RowCol = New Elrovo.DLL.cHtmlTableCell(Color.Black, Color.LightGray, 1, Elrovo.DLL.cHtmlElement.BorderStyle.Inset)
                ' GetShortName keeps at most five characters, so a first name such as "Alexandre"
                ' shows as "Alexa"; the "<br>" tags stack first name, last name and badge in one
                ' cell.
                Text = New Elrovo.DLL.cHtmlText(GetShortName(oEmployee.FirstName) & "<br>" & GetShortName(oEmployee.LastName) & "<br>" & oEmployee.Badge, New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point), Elrovo.DLL.cHtmlElement.ObjAlignement.Center)
                RowCol.AddElement(Text)
                RefRow.AddColumn(RowCol)
                FlagPattern.Add(employee.EmployeeID)
                FlagRate.Add(employee.Rate)
            Next

            'On ajoute toutes les colonnes de Total
            RowCol = New Elrovo.DLL.cHtmlTableCell(Color.Black, Color.LightGray, 1, Elrovo.DLL.cHtmlElement.BorderStyle.Inset)
            Text = New Elrovo.DLL.cHtmlText("Total", New Font("Arial", 9, FontStyle.Bold, GraphicsUnit.Point), Elrovo.DLL.cHtmlElement.ObjAlignement.Center)
            RowCol.AddElement(Text)
            RefRow.AddColumn(RowCol)

            If Me.mIncludeTimeRequired = True Then
                RowCol = New Elrovo.DLL.cHtmlTableCell(Color.Black, Color.LightGray, 1, Elrovo.DLL.cHtmlElement.BorderStyle.Inset)
                Text = New Elrovo.DLL.cHtmlText("T.Req", New Font("Arial", 9, FontStyle.Bold, GraphicsUnit.Point), Elrovo.DLL.cHtmlElement.ObjAlignement.Center)
                RowCol.AddElement(Text)
                RefRow.AddColumn(RowCol)
            End If

        Else
            Dim ExistInProjectEmployee As Boolean = False

            'Vérifie que la flag pattern concorde avec les employee du project
            For Each IDEmployee As Integer In FlagPattern

                ExistInProjectEmployee = False

                For Each employee As cEmpTime In UsingProject.EmployeesDetails

                    'Verifie la coherence avec le flagpattern
                    'S'il existe une personne dans la flag pattern 
                    If employee.EmployeeID = IDEmployee Then
                        ' IndexOf finds the ID's position in FlagPattern, and the rate at the same
                        ' position in FlagRate is put on the entry before its value is displayed.
                        employee.Rate = FlagRate.Item(FlagPattern.IndexOf(IDEmployee))
                        ExistInProjectEmployee = True
                        If mRealCost = True Then
                            Text = New Elrovo.DLL.cHtmlText(employee.Cost, New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point), Elrovo.DLL.cHtmlElement.ObjAlignement.Center)
                        Else
                            Text = New Elrovo.DLL.cHtmlText(employee.TimeShortToString, New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point), Elrovo.DLL.cHtmlElement.ObjAlignement.Center)
                        End If
                        RowCol = New Elrovo.DLL.cHtmlTableCell(Color.Black, BackColor, 1, Elrovo.DLL.cHtmlElement.BorderStyle.Inset)
                        RowCol.AddElement(Text)
                        RefRow.AddColumn(RowCol)

                    End If

                Next

                'S'il n'existe pas dans cette phase
                If Not ExistInProjectEmployee Then
                    ' An employee with no entry in this project still gets a "-" cell, so every
                    ' row keeps one cell per heading column.
                    Text = New Elrovo.DLL.cHtmlText("-", New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point), Elrovo.DLL.cHtmlElement.ObjAlignement.Center)
                    RowCol = New Elrovo.DLL.cHtmlTableCell(Color.Black, BackColor, 1, Elrovo.DLL.cHtmlElement.BorderStyle.Inset)
                    RowCol.AddElement(Text)
                    RefRow.AddColumn(RowCol)
                End If
            Next

            'On ajoute toutes les colonnes de Total
            RowCol = New Elrovo.DLL.cHtmlTableCell(Color.Black, Color.LightGray, 1, Elrovo.DLL.cHtmlElement.BorderStyle.Inset)
            If mRealCost = True Then
                ' Totals are computed over all of the project's employee details, not only over
                ' the employees that have a column.
                Dim Value As Double = Total.GetTotalCost(UsingProject.EmployeesDetails)
                Text = New Elrovo.DLL.cHtmlText(Value.ToString, New Font("Arial", 9, FontStyle.Regular, GraphicsUnit.Point), Elrovo.DLL.cHtmlElement.ObjAlignement.Center)
            Else
                Text = New Elrovo.DLL.cHtmlText(Total.GetTotalTimeToString(UsingProject.EmployeesDetails), New Font("Arial", 9, FontStyle.Regular, GraphicsUnit.Point), Elrovo.DLL.cHtmlElement.ObjAlignement.Center)
            End If

            RowCol.AddElement(Text)
            RefRow.AddColumn(RowCol)

            If Me.mIncludeTimeRequired = True Then
                RowCol = New Elrovo.DLL.cHtmlTableCell(Color.Black, Color.LightGray, 1, Elrovo.DLL.cHtmlElement.BorderStyle.Inset)
                ' Required time is shown as total hours and minutes, so 1 day, 3 hours and 5
                ' minutes displays as "27:05"; the arithmetic is done before the & concatenation.
                Text = New Elrovo.DLL.cHtmlText(UsingProject.TimeReq.Days * 24 + UsingProject.TimeReq.Hours & ":" & UsingProject.TimeReq.Minutes.ToString.PadLeft(2, "0"), New Font("Arial", 9, FontStyle.Italic, GraphicsUnit.Point), Elrovo.DLL.cHtmlElement.ObjAlignement.Center)
                ' The cell is colored only when a required time is set: light green while the
                ' logged total is below it, and salmon when the total equals or exceeds it.
                If UsingProject.TimeReq.TotalMinutes > 0 Then
                    If Total.GetTotalTime(UsingProject.EmployeesDetails) < UsingProject.TimeReq Then
                        RowCol.BackGroundColor = Color.LightGreen
                    Else
                        RowCol.BackGroundColor = Color.Salmon
                    End If
                End If
                RowCol.AddElement(Text)
                RefRow.AddColumn(RowCol)
            End If

        End If

    End Sub
    ''' <summary>
    ''' Pads the row with blanks up to the project's level, then adds a "Total" label; at level 2
    ''' the label lands in the third cell. Blanks are added only while the row is shorter than that
    ''' level.
    ''' </summary>
    Public Sub TagTotal(ByRef RefRow As Elrovo.DLL.cHtmlTableRow, ByVal UsingProject As cProject)

        Dim level As Integer = UsingProject.GetLevel(UsingProject.ID)
        Do Until RefRow.ColumnsCount >= level
            RefRow.AddColumn(New Elrovo.DLL.cHtmlTableCell("", Color.Black, Color.White, 1, Elrovo.DLL.cHtmlElement.BorderStyle.Inset))
        Loop
        RefRow.AddColumn(New Elrovo.DLL.cHtmlTableCell("Total", Color.Black, Color.White, 1, Elrovo.DLL.cHtmlElement.BorderStyle.Inset))

    End Sub

#End Region

#Region "Static Methodes"

    ''' <summary>
    ''' Returns the first five characters, or the whole name when it is shorter; Name.Length throws
    ''' on Nothing.
    ''' </summary>
    Public Function GetShortName(ByVal Name As String) As String

        If Name.Length > 5 Then
            Return Left(Name, 5)
        Else
            Return Name
        End If

    End Function
    ''' <summary>
    ''' Returns a fixed 24-point bold title tag.
    ''' </summary>
    Public Function GetReportHeader(ByVal UsingProject As cProject) As String

        Dim Header As New Elrovo.DLL.cHtmlText("Analyse de projet", New Font("Arial", 24, FontStyle.Bold, GraphicsUnit.Point), Elrovo.DLL.cHtmlElement.ObjAlignement.Left)
        Return Header.GetHtmlTag

    End Function
    ''' <summary>
    ''' Builds a horizontal line, a two-cell table with job number and title, the actual period, and
    ''' a completeness label. The filtered analysis period is added whenever a filter is set.
    ''' </summary>
    Public Function GetProjectHeader(ByVal UsingProject As cProject) As String

        Dim HLine As New Elrovo.DLL.cHtmlLine(Elrovo.DLL.cHtmlElement.ObjAlignement.Left, 50)

        'Création de la table d'entete
        Dim Table As New Elrovo.DLL.cHtmlTable
        Dim Row As New Elrovo.DLL.cHtmlTableRow
        Dim LeftCol As New Elrovo.DLL.cHtmlTableCell(Color.Black, Color.Yellow, 1, Elrovo.DLL.cHtmlElement.BorderStyle.Inset)
        Dim RightCol As New Elrovo.DLL.cHtmlTableCell(Color.Black, Color.LightYellow, 1, Elrovo.DLL.cHtmlElement.BorderStyle.Inset)
        Dim Title As New Elrovo.DLL.cHtmlText(UsingProject.JobNumber, New Font("Arial", 16, FontStyle.Bold, GraphicsUnit.Point), Elrovo.DLL.cHtmlElement.ObjAlignement.Left)
        LeftCol.AddElement(Title)
        LeftCol.CellWidth = 10
        Row.AddColumn(LeftCol)
        Dim Desc As New Elrovo.DLL.cHtmlText(UsingProject.Title, New Font("Arial", 12, FontStyle.Bold, GraphicsUnit.Point), Elrovo.DLL.cHtmlElement.ObjAlignement.Left)
        RightCol.AddElement(Desc)
        RightCol.CellWidth = 40
        Row.AddColumn(RightCol)
        Table.AddRow(Row)

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Dates périodique couverte et Dates périodiques couvertes filtrée
        UsingProject.SetFirstIn(UsingProject.ID)
        UsingProject.SetLastIn(UsingProject.ID)

        ' FirstIN and LastIN are read only after SetFirstIn and SetLastIn above have been called
        ' on the same project.
        Dim DateReport As New Elrovo.DLL.cHtmlText("Du: " & UsingProject.FirstIN.ToShortDateString & " Au: " & UsingProject.LastIN.ToShortDateString & " (Période Réel)", New Font("Arial", 11, FontStyle.Bold, GraphicsUnit.Point), Elrovo.DLL.cHtmlElement.ObjAlignement.Left)
        Dim DateReportFiltered As New Elrovo.DLL.cHtmlText("Du: " & UsingProject.FilterFirstIN.ToShortDateString & " Au: " & UsingProject.FilterLastIN.ToShortDateString & " (Période d'analyse)", New Font("Arial", 11, FontStyle.Bold, GraphicsUnit.Point), Elrovo.DLL.cHtmlElement.ObjAlignement.Left)

        ' Each variable's text is the opposite of its name: CompletePeriodicReport holds "Rapport
        ' périodique partiel" and IncompletePeriodicReport holds "Rapport périodique complet".
        Dim CompletePeriodicReport As New Elrovo.DLL.cHtmlText("Rapport périodique partiel", New Font("Arial", 10, FontStyle.Italic, GraphicsUnit.Point), Elrovo.DLL.cHtmlElement.ObjAlignement.Left)
        Dim IncompletePeriodicReport As New Elrovo.DLL.cHtmlText("Rapport périodique complet", New Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Point), Elrovo.DLL.cHtmlElement.ObjAlignement.Left)

        ' The "complet" label is chosen when the actual period lies strictly inside the filter
        ' period, or when no filter is set (both filter dates at zero ticks). With no filter, only
        ' the actual period is shown; otherwise both periods appear, followed by the matching
        ' label.
        If ((UsingProject.FirstIN > UsingProject.FilterFirstIN) And (UsingProject.LastIN < UsingProject.FilterLastIN)) Or (UsingProject.FilterFirstIN.Ticks = 0 And UsingProject.FilterLastIN.Ticks = 0) Then
            If UsingProject.FilterFirstIN.Ticks = 0 And UsingProject.FilterLastIN.Ticks = 0 Then
                Return HLine.GetHtmlTag + Table.GetHtmlTag + DateReport.GetHtmlTag + IncompletePeriodicReport.GetHtmlTag
            Else
                Return HLine.GetHtmlTag + Table.GetHtmlTag + DateReport.GetHtmlTag + DateReportFiltered.GetHtmlTag + IncompletePeriodicReport.GetHtmlTag
            End If
        Else
            Return HLine.GetHtmlTag + Table.GetHtmlTag + DateReport.GetHtmlTag + DateReportFiltered.GetHtmlTag + CompletePeriodicReport.GetHtmlTag
        End If
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

    End Function

#End Region

End Class
