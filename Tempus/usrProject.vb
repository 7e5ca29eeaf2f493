' A Windows Forms user control whose designer-declared fields hold its labels, text boxes,
' buttons, tabs, pickers and lists, alongside private fields for project, customer, shipping,
' project-type and employee state. Field initializers create the helper objects and empty lists
' before the constructor runs. The constructor then builds the controls through
' InitializeComponent. Dispose releases the designer's component container and then always hands
' off to the base control.
Imports System.ServiceModel
Imports Elrovo.DLL

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class usrProject
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring controls WithEvents lets handler methods bind to them with Handles clauses, and
    ''' Friend access lets other code in the same assembly reach them.
    ''' </summary>
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtShipState As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtShipTown As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtShipAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtShipName As System.Windows.Forms.TextBox
    Friend WithEvents btnDefault As System.Windows.Forms.Button
    Friend WithEvents btnShFind As System.Windows.Forms.Button
    Friend WithEvents btnCreateProject As System.Windows.Forms.Button
    ''' <summary>
    ''' This field is typed from the imported Elrovo.DLL library rather than from
    ''' System.Windows.Forms.
    ''' </summary>
    Friend WithEvents UsrTimeReq As Elrovo.DLL.usrTimeSpan
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnMainSave As System.Windows.Forms.Button
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents tabConfig As System.Windows.Forms.TabPage
    Friend WithEvents tabAnalyse As System.Windows.Forms.TabPage
    Friend WithEvents btnBasicAnalysis As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents cklAnlEmployees As System.Windows.Forms.CheckedListBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents treAnlProjectContent As System.Windows.Forms.TreeView
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents optTimeTrigged As System.Windows.Forms.RadioButton
    Friend WithEvents optTimeAuto As System.Windows.Forms.RadioButton
    Friend WithEvents dtpAnlStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents dtpAnlEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents txtAnlJobnumber As System.Windows.Forms.TextBox
    Friend WithEvents txtAnlProjectTitle As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents chkActive As System.Windows.Forms.CheckBox
    Friend WithEvents cklDefault As System.Windows.Forms.ListView
    Friend WithEvents btnGetJobNumber As System.Windows.Forms.Button
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents btnGeneralAnalysis As System.Windows.Forms.Button
    Friend WithEvents btnLoadAnl As System.Windows.Forms.Button
    Friend WithEvents chkTimeOnOnly As System.Windows.Forms.CheckBox
    Friend WithEvents tabProjectContent As System.Windows.Forms.TabPage
    Friend WithEvents lblProjectNumber As System.Windows.Forms.Label
    Friend WithEvents btnAnalyseCost As System.Windows.Forms.Button
    Friend WithEvents chkDelivered As System.Windows.Forms.CheckBox
    Friend WithEvents chkCompleted As System.Windows.Forms.CheckBox
    Friend WithEvents dtpDelivered As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkElementCompleted As System.Windows.Forms.CheckBox
    Friend WithEvents txtProductionOrder As System.Windows.Forms.TextBox
    Friend WithEvents lblProdOrder As System.Windows.Forms.Label

    ''' <summary>
    ''' Because mCtl is created by its own initializer, it already exists before the constructor
    ''' body runs, and WithEvents lets its events be handled declaratively.
    ''' </summary>
    Dim WithEvents mCtl As New usrFind

    ''' <summary>
    ''' Each instance of the control gets its own Form object here.
    ''' </summary>
    Dim lFrm As New Form
    ''' <summary>
    ''' The Integer ID fields start at 0 until they are assigned.
    ''' </summary>
    Dim mProjectID As Integer
    Dim mSelectedProjectID As Integer
    Dim mProject As New cProject
    Dim mCustomerInfo As New hCustomers
    Dim mShippingInfo As New hShipping
    ''' <summary>
    ''' Unlike mProject, this field has no New, so it stays Nothing until assigned and must be
    ''' checked before use.
    ''' </summary>
    Dim mChildProject As cProject
    Dim mProjectType As New cProjectType
    Dim mHeritanceList As New List(Of cProjectType)
    Dim mLevelID As Integer
    Dim mListLevels As New List(Of cProjectType)
    ''' <summary>
    ''' Task.Undefined is the starting value of mTask.
    ''' </summary>
    Dim mTask As Task = Task.Undefined
    Dim mProjectLevel As Integer
    Dim mImageList As New ImageList
    Dim mProjectLevels As New List(Of cProjectType)
    Dim mCustomerID As Integer
    ''' <summary>
    ''' These lists are created empty with the control, so code can add to them without a Nothing
    ''' check.
    ''' </summary>
    Dim mEmployeesProjectInt As New List(Of Integer)
    Dim mEmployees As New List(Of cEmployee)
    Dim mEmployeesWithTime As New List(Of cEmployee)

    ''' <summary>
    ''' Field initializers have already run when this body starts, so InitializeComponent can rely
    ''' on those objects existing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the component container
        ' throws.
        Try
            ' The container is disposed only on an explicit Dispose call (disposing True), and
            ' only when it exists, since components can be Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
