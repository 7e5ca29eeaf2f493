<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class usrTerminal
    Inherits System.Windows.Forms.UserControl

#Region "Définition Variables Locales"
    ''' <summary>
    ''' Declared with Integer for dwFlags and IntPtr for dwExtraInfo, matching the native sizes. Each
    ''' synthesized press needs a second call with KEYEVENTF_KEYUP, or the key stays logically held
    ''' down.
    ''' </summary>
    Private Declare Sub keybd_event Lib "user32" (ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Integer, ByVal dwExtraInfo As IntPtr)
    ''' <summary>
    ''' Blocks the calling thread. From this control that is the UI thread, so the screen and
    ''' tmrState stop updating for the whole wait.
    ''' </summary>
    Private Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)

    Private Const KEYEVENTF_KEYUP As Int32 = &H2
    ''' <summary>
    ''' The low-order bit of the result is set while a toggle key such as Num Lock is on. The
    ''' high-order bit is set while the key is physically down, which makes the Short negative.
    ''' </summary>
    Public Declare Function GetKeyState Lib "user32" Alias "GetKeyState" _
    (ByVal ByValnVirtKey As Integer) As Short
    Private Const VK_NUMLOCK As Int32 = &H90
    ''' <summary>
    ''' Num Lock is an extended key. A synthetic toggle sends it with this flag, then again with
    ''' this flag Or KEYEVENTF_KEYUP.
    ''' </summary>
    Private Const KEYEVENTF_EXTENDEDKEY As Int32 = &H1


    Private mCertificate As cCertificate = New cCertificate()
    Private mCertDate As DateTime
    Private mSettings As cSettings = New cSettings()
    ''' <summary>
    ''' Stays Nothing until a project is set, so it must be checked before use.
    ''' </summary>
    Private mProject As cProject
    Private mInnerDelay As Integer = 0

    Private mEmployee As cEmployee
    Private mPunchInfo As cPunch

    Private mListProject As New List(Of cProject)
    Private mRowSelection As Integer = 0
    Private mProjectType As New cProjectType

    Private mProjectSwitch As Boolean
    ''' <summary>
    ''' Because the field is WithEvents, assigning a new instance detaches Handles-bound handlers
    ''' from the old one and attaches them to the new one.
    ''' </summary>
    Private WithEvents mCtlSettings As usrSettings = New usrSettings
    ''' <summary>
    ''' Public, so that frmTerminal can handle it.
    ''' </summary>
    Public Event SetSize As SetSizeEventHandler
    Public Delegate Sub SetSizeEventHandler(ByVal Width As Integer, ByVal Height As Integer)
    Private mInError As Boolean = False
    Private mWasInError As Boolean = False


    Private mServiceAccessible As Boolean = False
    ''' <summary>
    ''' The same WithEvents rule applies here: replacing this instance moves its event handlers to
    ''' the new object.
    ''' </summary>
    Private WithEvents mRpcRemote As cRemoteRPC = New cRemoteRPC

    Private mIsLocked As Boolean = False


    Private mTerminal As New cTerminal
    Private mDecalIndex As Integer = 0
    ''' <summary>
    ''' Holds DateTime.MinValue until it is first assigned.
    ''' </summary>
    Private mLastDateSet As DateTime

#End Region

#Region "Initialisation"
    ''' <summary>
    ''' In Visual Basic, field initializers run before this body, so mCertificate, mSettings,
    ''' mCtlSettings and mRpcRemote already exist here. The designer controls stay Nothing until
    ''' InitializeComponent returns.
    ''' </summary>
    Public Sub New()

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().

    End Sub
#End Region

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base class release its handle even if disposing the
        ' components throws.
        Try
            ' components stays Nothing when the designer adds no non-visual components, so it must
            ' be checked.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents colDay As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTimeIn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTimeOut As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTemps As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblServiceEmployeeName As System.Windows.Forms.Label
    Friend WithEvents pnlPassword As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents lblPasswordTitleLabel As System.Windows.Forms.Label
    Friend WithEvents lblPasswordREq As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblPasswordLogo As System.Windows.Forms.Label
    Friend WithEvents btnPassword As System.Windows.Forms.Button
    Friend WithEvents LineShape7 As elrovo.powerpacks.vs.LineShape
    Friend WithEvents LineShape6 As elrovo.powerpacks.vs.LineShape
    Friend WithEvents LineShape5 As elrovo.powerpacks.vs.LineShape
    Friend WithEvents LineShape4 As elrovo.powerpacks.vs.LineShape
    Friend WithEvents LineShape10 As elrovo.powerpacks.vs.LineShape
    Friend WithEvents LineShape9 As elrovo.powerpacks.vs.LineShape
    Friend WithEvents LineShape8 As elrovo.powerpacks.vs.LineShape
    Friend WithEvents LineShape2 As elrovo.powerpacks.vs.LineShape
    Friend WithEvents LineShape1 As elrovo.powerpacks.vs.LineShape
    Friend WithEvents LineShape3 As elrovo.powerpacks.vs.LineShape
    Friend WithEvents LineShape11 As elrovo.powerpacks.vs.LineShape
    Friend WithEvents txtMatSISO As System.Windows.Forms.TextBox
    Friend WithEvents RectangleShape1 As elrovo.powerpacks.vs.RectangleShape
    Friend WithEvents ColItemNum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colJob As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnDone As System.Windows.Forms.Button

End Class
