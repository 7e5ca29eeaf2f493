' Builds a French-language work order ("Bon de travail") for one project and sends it to a
' printer. The constructor reloads the project and loads its type's level definitions and icons.
' Print draws a header, a customer and project summary, a description box and a date/duration row,
' then hands off to PrintSubProject, which walks the sub-project tree. CurrentYincrement starts a
' new page whenever the vertical position passes 1000. The page and Y position are passed by
' reference through the recursion, so after a page break Print adds the current last page before
' printing.
Imports System.Drawing.Printing
Public Class cPrintWorkOrder
    Private mProject As cProject
    Private mLevels As New List(Of cProjectType)
    Private mProjectType As New cProjectType
    Private mIconList As ImageList
    Private mSpliter As New Elrovo.DLL.Common
    Private mTools As New cTools
    Private mTextWidth As Integer = 0
    ''' <summary>
    ''' Passed to every GetTextWidth and StringWrap call alongside the text being measured; it is
    ''' never drawn.
    ''' </summary>
    Private mImage As Image = My.Resources.ResShared.EmployeeMan16
    Private mStringList As New List(Of String)
    ''' <summary>
    ''' When True, PrintSubProject recurses into every level of the tree; otherwise only the direct
    ''' children of the top project are printed.
    ''' </summary>
    Private mExploded As Boolean
    Private mArial10 As Font = New Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Point)
    Private mArial10B As Font = New Font("Arial", 10, FontStyle.Bold, GraphicsUnit.Point)
    Private mArial12 As Font = New Font("Arial", 12, FontStyle.Regular, GraphicsUnit.Point)
    Private mArial12B As Font = New Font("Arial", 12, FontStyle.Bold, GraphicsUnit.Point)
    Private mArial14 As Font = New Font("Arial", 14, FontStyle.Regular, GraphicsUnit.Point)
    Private mArial14B As Font = New Font("Arial", 14, FontStyle.Bold, GraphicsUnit.Point)
    Public Sub New(ByVal Project As cProject, ByVal Exploded As Boolean)
        mProject = New cProject
        ' Only the ID of the passed project is used; the work order is built from the copy
        ' returned by GetProject.
        mProject = mProject.GetProject(Project.ID, True)
        ' mLevels is indexed directly by project Level in PrintSubProject, so it must hold an
        ' entry for every level that appears, plus one beyond the deepest parent.
        mLevels = mProjectType.GetLevels(mProject.ProjectTypeID)
        mIconList = mProjectType.GetImageList
        mExploded = Exploded
    End Sub
    Public Sub Print(ByVal PrinterSettings As PrinterSettings, ByVal DateStart As DateTime, ByVal DateEnd As DateTime, ByVal ListCustomers As List(Of hCustomers), ByVal uSettings As cSettings)
        Dim uDocument As New Elrovo.DLL.cDocumentToPrint(PrinterSettings)
        Dim Logo As Image
        Dim Page As Elrovo.DLL.cPage
        Logo = uSettings.GetLogo
        Logo = mTools.FitImage(Logo, 160, 70)
        Page = New Elrovo.DLL.cPage
        Page.AddElementRectangle(1, 200, 40, 550, 70, True, Color.LightGray, Brushes.LightGray)
        Page.AddElementString("Bon de travail (BT)", 210, 60, New Font("Arial", 22, FontStyle.Bold, GraphicsUnit.Point), Brushes.Black)
        ' Centres the fitted logo on the point (110, 75); a logo fitted to 160 by 50 lands at
        ' x=30, y=50.
        Page.AddElementImage(Logo, (110 - (Logo.Width / 2)), (75 - (Logo.Height / 2)))
        Page.AddElementString(uSettings.CompanyName, 210, 120, mArial10B, Brushes.Black)
        Page.AddElementString(uSettings.Address & ", " & uSettings.Town & ", " & uSettings.State & ", " & uSettings.Zip, 210, 140, mArial10, Brushes.Black)
        Dim VerticalY As Integer = 190
        Page.AddElementRectangle(1, 20, VerticalY, 760, 28, True, Color.Black, Brushes.Black)
        Page.AddElementStringCenter("Sommaire du Bon de travail", 10, VerticalY, 800, 28, mArial12B, Brushes.White)
        VerticalY += 28
        ' With no customers supplied, the project's own customer is loaded, so the summary always
        ' has at least one customer row.
        If ListCustomers Is Nothing Then ListCustomers = New List(Of hCustomers)
        If ListCustomers.Count = 0 Then
            Dim uCustomer As New hCustomers
            uCustomer.LoadCustomerInfo(mProject.CustomerID)
            ListCustomers.Add(uCustomer)
        End If
        For Each Customer As hCustomers In ListCustomers
            'Premiere case a gauche Nom entreprise
            Page.AddElementRectangle(1, 20, VerticalY, 760, 23, True, Color.Black, Brushes.White)
            Page.AddElementString("Nom: ", 25, VerticalY + 2, mArial10B, Brushes.Black)
            mTextWidth = mSpliter.GetTextWidth(mImage, "Nom: ", mArial10B)
            Page.AddElementString(Customer.Info_Name, 25 + mTextWidth, VerticalY + 2, mArial10, Brushes.Black)
            'Deuxieme case a gauche Responsable
            Page.AddElementRectangle(1, 400, VerticalY, 380, 23, True, Color.Black, Brushes.White)
            Page.AddElementString("Responsable: ", 405, VerticalY + 2, mArial10B, Brushes.Black)
            mTextWidth = mSpliter.GetTextWidth(mImage, "Responsable: ", mArial10B)
            Page.AddElementString(Customer.Info_Contact, 405 + mTextWidth, VerticalY + 2, mArial10, Brushes.Black)
            VerticalY += 23
        Next
        'Premiere case a gauche Numero du projet
        Page.AddElementRectangle(1, 20, VerticalY, 280, 23, False, Color.Black, Brushes.White)
        Page.AddElementString("Projet #: ", 25, VerticalY + 2, mArial10B, Brushes.Black)
        mTextWidth = mSpliter.GetTextWidth(mImage, "Projet #: ", mArial10B)
        Page.AddElementString(mProject.JobNumber, 25 + mTextWidth, VerticalY + 2, mArial10, Brushes.Black)
        'Deuxieme case a gauche Titre
        Page.AddElementRectangle(1, 300, VerticalY, 480, 23, False, Color.Black, Brushes.White)
        Page.AddElementString("Titre: ", 305, VerticalY + 2, mArial10B, Brushes.Black)
        mTextWidth = mSpliter.GetTextWidth(mImage, "Titre: ", mArial10B)
        Page.AddElementString(mProject.Title, 305 + mTextWidth, VerticalY + 2, mArial10, Brushes.Black)
        VerticalY = VerticalY + 23
        mStringList = mSpliter.StringWrap(mImage, mProject.Details & "", mArial10B, 660)
        ' Box height allows 17 pixels per wrapped line plus one spare line; with 3 lines it is 68,
        ' and the advance further down uses the same 17*(count+1) so the next row starts right
        ' under the box.
        Page.AddElementRectangle(1, 20, VerticalY, 760, 17 * (mStringList.Count) + 17, True, Color.Black, Brushes.White)
        Page.AddElementString("Description: ", 25, VerticalY + 2, mArial10B, Brushes.Black)
        mTextWidth = mSpliter.GetTextWidth(mImage, "Description: ", mArial10B)
        For i As Integer = 0 To mStringList.Count - 1
            Page.AddElementString(mStringList(i), 25 + mTextWidth, (VerticalY + 2) + (17 * i), mArial10, Brushes.Black)
        Next
        VerticalY = VerticalY + (17 * (mStringList.Count + 1))
        ' The three date boxes are 253, 253 and 254 wide, together filling the same 760-pixel
        ' width from x=20 to x=780.
        Page.AddElementRectangle(1, 20, VerticalY, 253, 23, False, Color.Black, Brushes.White)
        Page.AddElementString("Début du BT: ", 25, VerticalY + 2, mArial10B, Brushes.Black)
        mTextWidth = mSpliter.GetTextWidth(mImage, "Début du BT: ", mArial10B)
        Page.AddElementString(DateStart.ToShortDateString, 25 + mTextWidth, VerticalY + 2, mArial10, Brushes.Black)
        Page.AddElementRectangle(1, 20 + 253, VerticalY, 253, 23, False, Color.Black, Brushes.White)
        Page.AddElementString("Fin du BT: ", 278, VerticalY + 2, mArial10B, Brushes.Black)
        mTextWidth = mSpliter.GetTextWidth(mImage, "Fin du BT: ", mArial10B)
        Page.AddElementString(DateEnd.ToShortDateString, 278 + mTextWidth, VerticalY + 2, mArial10, Brushes.Black)
        Page.AddElementRectangle(1, 20 + 253 + 253, VerticalY, 254, 23, False, Color.Black, Brushes.White)
        Page.AddElementString("Durée Estimée: ", 531, VerticalY + 2, mArial10B, Brushes.Black)
        mTextWidth = mSpliter.GetTextWidth(mImage, "Durée Estimée: ", mArial10B)
        ' Days are folded into hours and minutes are padded to two digits, so 1 day 2 h 5 min
        ' prints as "26h05".
        Page.AddElementString(((mProject.TimeReq.Days * 24) + mProject.TimeReq.Hours).ToString & "h" & mProject.TimeReq.Minutes.ToString.PadLeft(2, "0"), 531 + mTextWidth, VerticalY + 2, mArial10, Brushes.Black)
        VerticalY = VerticalY + 35
        ' PrintSubProject can replace Page on a page break, so the Page added next is whichever
        ' page is current when it returns.
        PrintSubProject(uDocument, Page, mProject, VerticalY)
        uDocument.AddPage(Page)
        uDocument.Print()
    End Sub

    ''' <summary>
    ''' Prints a heading and one block per child (icon, title, description, dates), indenting 30
    ''' pixels per level. CurrentY and Page are ByRef so the caller continues where the recursion
    ''' stopped.
    ''' </summary>
    Private Sub PrintSubProject(ByRef Document As Elrovo.DLL.cDocumentToPrint, ByRef Page As Elrovo.DLL.cPage, ByVal Project As cProject, ByRef CurrentY As Integer)
        ' Leaf projects print nothing, which is what ends the recursion.
        If Project.SubProjects.Count = 0 Then Exit Sub
        CurrentY = CurrentY + 20
        ' The heading names the children's level in its plural form, taken from the entry one past
        ' the parent's level.
        Page.AddElementString(mLevels.Item(Project.Level + 1).NamePlurial, 25 + (Project.Level * 30), CurrentY, New Font("Arial", 12, FontStyle.Underline Or FontStyle.Bold Or FontStyle.Italic, GraphicsUnit.Point), Brushes.Black)
        CurrentY = CurrentY + 25
        For Each SubProject As cProject In Project.SubProjects
            ' The icon is picked by the child's level; a level 1 child draws its icon at x=20,
            ' with the title box and title about 28 to 30 pixels to its right.
            Page.AddElementImage(mIconList.Images.Item(mLevels.Item(SubProject.Level).IconIndex), 20 + ((SubProject.Level - 1) * 30), CurrentY)
            ' The gray title box is the measured bold title width plus 5 pixels, starting 3 pixels
            ' above the text baseline position.
            Page.AddElementRectangle(1, CInt(25 + ((SubProject.Level - 1) * 30) + 28), CInt(CurrentY - 3), CInt(mSpliter.GetTextWidth(mImage, SubProject.Title, mArial10B) + 5), 24, True, Color.Black, Brushes.LightGray)
            Page.AddElementString(SubProject.Title, 25 + ((SubProject.Level - 1) * 30) + 30, CurrentY, mArial10B, Brushes.Black)
            CurrentYincrement(CurrentY, 25, Page, Document)
            Page.AddElementString("Description:", 25 + ((SubProject.Level - 1) * 30) + 30, CurrentY, mArial10B, Brushes.Black)
            ' The wrap width shrinks by 30 per level to match the deeper indent, for example 540
            ' at level 2.
            mStringList = mSpliter.StringWrap(mImage, SubProject.Details, mArial10, 600 - (SubProject.Level * 30))
            For Each Line As String In mStringList
                ' The first wrapped line shares its Y with the "Description:" label, placed to its
                ' right.
                Page.AddElementString(Line, SubProject.Level * 30 + 80 + 30, CurrentY, mArial10, Brushes.Black)
                CurrentYincrement(CurrentY, 20, Page, Document)
            Next
            ' An increment of zero moves nothing; it only checks for a page overflow before the
            ' dates are drawn.
            CurrentYincrement(CurrentY, 0, Page, Document)
            Page.AddElementString("Debut:", 25 + ((SubProject.Level - 1) * 30) + 30, CurrentY, mArial10B, Brushes.Black)
            ' The end date is computed as TimeStart plus TimeReq, and the duration uses the same
            ' hours-and-minutes format as the summary.
            Page.AddElementString(SubProject.TimeStart.ToShortDateString & "       Fin: " & (SubProject.TimeStart + SubProject.TimeReq).ToShortDateString & "     Durée estimée: " & ((SubProject.TimeReq.Days * 24) + SubProject.TimeReq.Hours).ToString & "h" & SubProject.TimeReq.Minutes.ToString.PadLeft(2, "0"), 25 + ((SubProject.Level - 1) * 30) + 110, CurrentY, mArial10B, Brushes.Black)
            CurrentYincrement(CurrentY, 25, Page, Document)
            ' Because CurrentY and Page are ByRef, the next sibling is drawn below everything the
            ' nested call printed, even across page breaks.
            If mExploded Then PrintSubProject(Document, Page, SubProject, CurrentY)
        Next
    End Sub

    ''' <summary>
    ''' Adds AddY and, once the position exceeds 1000, queues the current page in Document and
    ''' starts a fresh page at y=100. Page must be ByRef all the way up the call chain so callers
    ''' draw on the new page.
    ''' </summary>
    Private Sub CurrentYincrement(ByRef CurrentY As Integer, ByVal AddY As Integer, ByRef Page As Elrovo.DLL.cPage, ByRef Document As Elrovo.DLL.cDocumentToPrint)
        CurrentY = CurrentY + AddY
        If CurrentY > 1000 Then
            CurrentY = 100
            Document.AddPage(Page)
            Page = New Elrovo.DLL.cPage
        End If
    End Sub
End Class
