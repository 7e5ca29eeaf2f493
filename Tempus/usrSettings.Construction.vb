' Partial class for a settings user control. The constructor builds the designer components and
' Dispose releases them. Fields hold lists and current items for project types, departments,
' users, terminals and holidays, plus a picture browser that is hosted in a separate form.
Imports System.ServiceModel
Imports Elrovo.DLL

Partial Public Class usrSettings
    Inherits System.Windows.Forms.UserControl

    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Dispose sits in Finally so it runs even if disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

#Region "Global Variables"
    Dim WithEvents lPictureBrowser As New usrPictureBrowser
    Dim mFrmPicBrowser As New Form
    Private mListLevels As New List(Of cProjectType)
    Private mListDept As New List(Of cDept)
    Private mDept As New cDept
    Private mProjectType As New cProjectType
    Private mInsertNew As Boolean = False
    Private mUser As New cUser
    Private mListUser As New List(Of cUser)
    Private mListTerminals As New List(Of cTerminal)
    Private mImageList As New ImageList
    Dim mHoliday As New cHoliday
    ''' <summary>
    ''' GetDirectoryName leaves the code base's "file:\" prefix, so removing it and adding a
    ''' trailing backslash gives cLocalSettings a plain folder path.
    ''' </summary>
    Dim mLocalSettings As New cLocalSettings(Replace(IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.CodeBase), "file:\", "") & "\")
#End Region

End Class
