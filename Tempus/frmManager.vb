' Partial Windows Forms class holding the designer's component cleanup and constructor, together
' with per-instance state fields; the constructor builds the controls through InitializeComponent,
' and Dispose releases the designer's component container before the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmManager
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally ensures the base form is disposed even if disposing the component container
        ' throws.
        Try
            ' The container is released only on explicit disposal and only when it was created, so
            ' finalization never touches it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents tstConnectionStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator24 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents JournalDesCorrectionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

#Region "Class definitions"

    ''' <summary>
    ''' mUser and mListUsers start as Nothing, unlike the fields initialized at declaration below.
    ''' </summary>
    Private mUser As cUser
    Private mListUsers As List(Of cUser)
    Private mCertificate As cCertificate = New cCertificate
    Private mPans As List(Of cFlowPan) = New List(Of cFlowPan)
    Private mRightClickedButton As Button
    Private mListInProduction As List(Of Integer) = New List(Of Integer)
    Private mListEmployeesPresent As List(Of Integer) = New List(Of Integer)
    Private mNotConnected As Boolean = False
    Private mLayScroll As Integer
    Private mIntervalRefresh As Integer
    Private mUserInfo As String = String.Empty

#End Region

#Region "Forms and dialog boxes"

#End Region

    ''' <summary>
    ''' Field initializers run before this body, so the declared lists and certificate already exist
    ''' when InitializeComponent runs.
    ''' </summary>
    Public Sub New()


        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().

    End Sub


End Class
