' Prints a project tree as an indented outline on an Elrovo document. The constructor loads the
' levels of the project's type and their icons. Print starts at Y 200 and calls PrintSubProject,
' which recurses through the sub-projects. It places each one under a heading for its level, with
' employee IDs for leaf projects and a column of employee times to the right. The vertical
' position and the current page travel ByRef through every call, and all advancing goes through
' CurrentYinc, which opens a new page when the position passes 1000.
Imports System.Drawing.Printing
Imports Elrovo.DLL

Public Class cPrintProjectReport
    Dim mDocument As cDocumentToPrint
    Dim mPage As cPage
    Dim mCurrentY As Integer
    Dim mGridX() As Integer
    Dim mLevels As New List(Of cProjectType)
    Dim mProjectType As New cProjectType
    Dim mSpliter As New Common
    Dim mTools As New cTools
    Dim mStringList As New List(Of String)
    Dim mTextWidth As Integer = 0
    Dim mProject As cProject
    ''' <summary>
    ''' Fonts are created once and shared by the drawing calls.
    ''' </summary>
    Dim mArial8 As New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point)
    Dim mArial8B As New Font("Arial", 8, FontStyle.Bold, GraphicsUnit.Point)
    Dim mArial9 As New Font("Arial", 9, FontStyle.Regular, GraphicsUnit.Point)
    Dim mArial9B As New Font("Arial", 9, FontStyle.Bold, GraphicsUnit.Point)
    Dim mArial10 As New Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Point)
    Dim mArial10B As New Font("Arial", 10, FontStyle.Bold, GraphicsUnit.Point)
    Dim mArial11 As New Font("Arial", 11, FontStyle.Regular, GraphicsUnit.Point)
    Dim mArial11B As New Font("Arial", 11, FontStyle.Bold, GraphicsUnit.Point)
    Dim mCommon As New Common()
    Dim mIconList As ImageList
    Dim mImage As Image

    Public Sub New(ByVal Project As cProject)
        ' mImage is passed as the first argument of every GetTextWidth call, which sizes the boxes
        ' drawn around text.
        mImage = New Bitmap(My.Resources.ResShared.AddIcon16)

        ' Levels are indexed by cProject.Level, so every level used in the tree must be a valid
        ' index into this list.
        mLevels = mProjectType.GetLevels(Project.ProjectTypeID)
        mProject = Project
        mIconList = mProjectType.GetImageList()
    End Sub

    Public Sub Print(ByVal PrinterSettings As PrinterSettings)
        mDocument = New cDocumentToPrint(PrinterSettings)
        mPage = New cPage
        ' Each call starts a fresh document and page; the first heading lands at 220 after
        ' PrintSubProject adds 20.
        mCurrentY = 200

        ' mPage is passed ByRef and may be replaced by CurrentYinc during the walk, so after the
        ' call it is the last open page, which is added below.
        PrintSubProject(mDocument, mPage, mProject, mCurrentY)

        mDocument.AddPage(mPage)


        mDocument.Print()
    End Sub

    ''' <summary>
    ''' A project with no sub-projects gets its own title as heading, and any other project gets the
    ''' plural name of its level. Headings are indented 30 units per level, so level 2 starts at x
    ''' 85.
    ''' </summary>
    Private Sub PrintSubProject(ByRef Document As cDocumentToPrint, ByRef Page As cPage, ByVal Project As cProject, ByRef CurrentY As Integer)
        CurrentY += 20

        'Print project title
        If Project.SubProjects.Count = 0 Then
            Page.AddElementString(Project.Title, 25 + (Project.Level * 30), CurrentY, New Font("Arial", 12, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline, GraphicsUnit.Point), Brushes.Black)
        Else
            Page.AddElementString(mLevels(Project.Level).NamePlurial, 25 + (Project.Level * 30), CurrentY, New Font("Arial", 12, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline, GraphicsUnit.Point), Brushes.Black)
        End If
        CurrentY += 25

        For Each oSubProject As cProject In Project.SubProjects
            ' The icon sits one indent step left of the sub-project's level column, so level 2
            ' draws at 20 + 30 = 50.
            Page.AddElementImage(mIconList.Images(mLevels(oSubProject.Level).IconIndex), 20 + ((oSubProject.Level - 1) * 30), CurrentY)
            If oSubProject.SubProjects.Count = 0 Then
                ' PrintEmployees and PrintLastLevel draw their rows at index*20 below CurrentY.
                ' They then advance CurrentY past those rows through CurrentYinc.
                PrintEmployees(Document, Page, 25 + (oSubProject.Level * 30), CurrentY, oSubProject)
            Else
                ' A non-leaf sub-project gets its title on a light gray box 5 units wider than the
                ' measured text, starting 3 units above the text's Y.
                Page.AddElementRectangle(1, 25 + ((oSubProject.Level - 1) * 30) + 28, CurrentY - 3, mSpliter.GetTextWidth(mImage, oSubProject.Title, mArial10B) + 5, 24, True, Color.Black, Brushes.LightGray)
                Page.AddElementString(oSubProject.Title, 25 + ((oSubProject.Level - 1) * 30) + 30, CurrentY, mArial10B, Brushes.Black)
            End If
            CurrentYinc(CurrentY, 25, Page, Document)

            ' Each string in mStringList prints on its own line, 20 units apart, indented past the
            ' level column.
            For Each oString As String In mStringList
                Page.AddElementString(oString, (oSubProject.Level * 30) + 80 + 30, CurrentY, mArial10, Brushes.Black)
                CurrentYinc(CurrentY, 20, Page, Document)
            Next

            ' Adding 0 only runs the page-break check.
            CurrentYinc(CurrentY, 0, Page, Document)

            ' Recursion nests the sub-project's children below it at the next indent, sharing
            ' CurrentY and the page. PrintLastLevel then draws the sub-project's time column at x
            ' = level count * 30 + 110, which is 230 with 4 levels, right of every indent.
            PrintSubProject(Document, Page, oSubProject, CurrentY)

            'Print level
            PrintLastLevel(Document, Page, CurrentY, oSubProject, (mLevels.Count * 30) + 110)


        Next

    End Sub

    ''' <summary>
    ''' Stacks the project's employee IDs 20 units apart from CurrentY, each in a box as wide as its
    ''' text. It advances by (Count - 1) * 20, floored at 0, and the caller's 25-unit step clears
    ''' the last row. For example, 3 employees give rows at +0, +20 and +40, an advance of 40, then
    ''' 25 more.
    ''' </summary>
    Private Sub PrintEmployees(ByRef Document As cDocumentToPrint, ByRef Page As cPage, ByVal GridX As Integer, ByRef CurrentY As Integer, ByVal Project As cProject)
        For Each oEmpTime As cEmpTime In Project.EmployeesDetails
            Page.AddElementRectangle(1, GridX, CurrentY + (Project.EmployeesDetails.IndexOf(oEmpTime) * 20), mCommon.GetTextWidth(mImage, oEmpTime.EmployeeID.ToString, mArial8), 20, True, Color.Black, Brushes.White)
            Page.AddElementString(oEmpTime.EmployeeID.ToString, GridX, CurrentY + (Project.EmployeesDetails.IndexOf(oEmpTime) * 20), mArial8, Brushes.Black)
        Next
        CurrentYinc(CurrentY, Math.Max(0, Project.EmployeesDetails.Count - 1) * 20, Page, Document)
    End Sub
    ''' <summary>
    ''' Draws the project title in a box at GridX, then its employees' times stacked 20 apart from
    ''' the same CurrentY, each box sized to its text. It then advances by Count * 20.
    ''' </summary>
    Private Sub PrintLastLevel(ByRef Document As cDocumentToPrint, ByRef Page As cPage, ByRef CurrentY As Integer, ByVal Project As cProject, ByVal GridX As Integer)

        Page.AddElementRectangle(1, GridX, CurrentY, mCommon.GetTextWidth(mImage, Project.Title, mArial8B), 20, True, Color.Black, Brushes.WhiteSmoke)
        Page.AddElementStringCenter(Project.Title, GridX, CurrentY, mCommon.GetTextWidth(mImage, Project.Title, mArial8B), 20, mArial8B, Brushes.Black)

        For Each oEmpTime As cEmpTime In Project.EmployeesDetails
            Page.AddElementRectangle(1, GridX, CurrentY + (Project.EmployeesDetails.IndexOf(oEmpTime) * 20), mCommon.GetTextWidth(mImage, oEmpTime.TimeShortToString, mArial8), 20, True, Color.Black, Brushes.White)
            Page.AddElementStringCenter(oEmpTime.TimeShortToString, GridX, CurrentY + (Project.EmployeesDetails.IndexOf(oEmpTime) * 20), mCommon.GetTextWidth(mImage, oEmpTime.TimeShortToString, mArial8), 20, mArial8, Brushes.Black)
        Next
        CurrentYinc(CurrentY, Project.EmployeesDetails.Count * 20, Page, Document)

    End Sub
    ''' <summary>
    ''' Every vertical move goes through here. When the new position passes 1000, it restarts at 100
    ''' and the current page is queued before a new one opens; Page is ByRef so callers continue on
    ''' the new page. Items already drawn stay put, so 990 plus 25 gives 1015 and the next item goes
    ''' to 100 on the new page.
    ''' </summary>
    Private Sub CurrentYinc(ByRef CurrentY As Integer, ByVal AddY As Integer, ByRef Page As cPage, ByRef Document As cDocumentToPrint)
        CurrentY = CurrentY + AddY
        If CurrentY > 1000 Then
            CurrentY = 100
            Document.AddPage(Page)
            Page = New cPage
        End If
    End Sub

End Class
